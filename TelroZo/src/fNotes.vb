''' <summary>
''' Note window that follows the topmost setting, with nothing selected.
''' </summary>
Public Class fNotes

    Private Sub fNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        Me.TextBox1.SelectionLength = 0
    End Sub
End Class
