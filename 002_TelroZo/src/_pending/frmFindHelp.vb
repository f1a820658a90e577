' Temporary compile skeleton: replaced by the real form (frmFindHelp.vb and frmFindHelp.Designer.vb).
Public Class frmFindHelp
    Inherits System.Windows.Forms.Form
End Class
