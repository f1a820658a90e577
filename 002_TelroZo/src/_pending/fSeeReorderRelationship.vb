' Temporary compile skeleton: replaced by the real form (fSeeReorderRelationship.vb and fSeeReorderRelationship.Designer.vb).
Public Class fSeeReorderRelationship
    Inherits System.Windows.Forms.Form
    Friend TextBoxArray As New System.Windows.Forms.TextBox
    Friend ListBox1 As New System.Windows.Forms.ListBox
    Friend ListBox2 As New System.Windows.Forms.ListBox
End Class
