''' <summary>
''' Edits gbTopmost, which the forms here read when they load; OK sets the global, saves it with
''' SaveTopmost and closes.
''' </summary>
Public Class fTopmost

    Private Sub fTopmost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        CheckBox1.Checked = gbTopmost
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        gbTopmost = CheckBox1.Checked
        SaveTopmost(gbTopmost)
        Me.Close()
    End Sub

End Class
