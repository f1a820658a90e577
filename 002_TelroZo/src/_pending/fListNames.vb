' Temporary compile skeleton: replaced by the real form (fListNames.vb and fListNames.Designer.vb).
Public Class fListNames
    Inherits System.Windows.Forms.Form
    Friend ListBox1 As New System.Windows.Forms.ListBox
    Public sPartOfName As String
End Class
