' Temporary compile skeleton: replaced by the real form (fNotes.vb and fNotes.Designer.vb).
Public Class fNotes
    Inherits System.Windows.Forms.Form
    Friend TextBox1 As New System.Windows.Forms.TextBox
End Class
