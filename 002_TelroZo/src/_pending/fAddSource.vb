' Temporary compile skeleton: replaced by the real form (fAddSource.vb and fAddSource.Designer.vb).
Public Class fAddSource
    Inherits System.Windows.Forms.Form
    Friend TextBoxSourceDescription As New System.Windows.Forms.TextBox
    Friend TextBoxSourceID As New System.Windows.Forms.TextBox
    Friend TextBoxSourceFile As New System.Windows.Forms.TextBox
    Friend TextBoxFocalName As New System.Windows.Forms.TextBox
    Friend PictureBox1 As New System.Windows.Forms.PictureBox
    Friend TextBoxSourcePersonNotes As New System.Windows.Forms.TextBox
    Friend TextBoxPersonID As New System.Windows.Forms.TextBox
    Friend TextBoxLinkRow As New System.Windows.Forms.TextBox
    Friend btnSaveAsID As New System.Windows.Forms.Button
    Friend btnSave As New System.Windows.Forms.Button
    Friend Label1 As New System.Windows.Forms.Label
    Friend Label2 As New System.Windows.Forms.Label
    Friend Label3 As New System.Windows.Forms.Label
End Class
