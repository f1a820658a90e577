' Temporary compile skeleton: replaced by the real form (fCheckVersion.vb and fCheckVersion.Designer.vb).
Public Class fCheckVersion
    Inherits System.Windows.Forms.Form
    Friend LinkLabel1 As New System.Windows.Forms.LinkLabel
    Friend RadioButton1 As New System.Windows.Forms.RadioButton
End Class
