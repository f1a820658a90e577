' Temporary compile skeleton: replaced by the real form (fAddSourceDialog.vb and fAddSourceDialog.Designer.vb).
Public Class fAddSourceDialog
    Inherits System.Windows.Forms.Form
End Class
