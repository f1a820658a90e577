' Temporary compile skeleton: replaced by the real form (fCheckMessage.vb and fCheckMessage.Designer.vb).
Public Class fCheckMessage
    Inherits System.Windows.Forms.Form
    Friend LabelText As New System.Windows.Forms.Label
End Class
