' Temporary compile skeleton: replaced by the real form (fDonate.vb and fDonate.Designer.vb).
Public Class fDonate
    Inherits System.Windows.Forms.Form
End Class
