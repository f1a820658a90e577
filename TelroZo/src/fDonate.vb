''' <summary>
''' Shows a contribution form that follows the global topmost setting, and opens a web page through
''' the system's default handler when its link label is clicked.
''' </summary>
Public Class fDonate

    Private Sub fDonate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' gbTopmost is read only when the form loads, so a later change to it does not affect a
        ' form that is already open.
        Me.TopMost = gbTopmost
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://genealogy-app.example/contribute.php")
        Catch ex As Exception
            ' Any exception from starting the page ends here with a fixed message, not the
            ' exception's own text.
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub

End Class
