' Temporary compile skeleton: replaced by the real form (frmHelp.vb and frmHelp.Designer.vb).
Public Class frmHelp
    Inherits System.Windows.Forms.Form
End Class
