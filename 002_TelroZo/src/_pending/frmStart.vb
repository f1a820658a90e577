' Temporary compile skeleton: replaced by the real form (frmStart.vb and frmStart.Designer.vb).
Public Class frmStart
    Inherits System.Windows.Forms.Form
End Class
