' Temporary compile skeleton: replaced by the real form (fTopmost.vb and fTopmost.Designer.vb).
Public Class fTopmost
    Inherits System.Windows.Forms.Form
End Class
