' Temporary compile skeleton: replaced by the real form (fStartOptions.vb and fStartOptions.Designer.vb).
Public Class fStartOptions
    Inherits System.Windows.Forms.Form
End Class
