''' <summary>
''' Help text window that follows the topmost setting, starts with no text selected and closes on
''' its button.
''' </summary>
Public Class frmFindHelp

    Private Sub frmFindHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        TextBox1.SelectionLength = 0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
