' Temporary compile skeleton: replaced by the real form (frmBuy.vb and frmBuy.Designer.vb).
Public Class frmBuy
    Inherits System.Windows.Forms.Form
End Class
