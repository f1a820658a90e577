''' <summary>
''' Contribution window. Its contribute button opens a web page through Process.Start with the
''' system's default handler and shows a message if that fails; Close shuts the window.
''' </summary>
Public Class frmBuy

    Private Sub frmBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub

    Private Sub btnContribute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContribute.Click
        Try
            System.Diagnostics.Process.Start("http://genealogy-app.example/contribute.php")
        Catch ex As Exception
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
