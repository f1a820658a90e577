''' <summary>
''' Shows a link to the program's web page and a radio choice. The choice is saved through
''' SaveUpdateVersion whenever the form closes.
''' </summary>
Public Class fCheckVersion

    Private Sub fCheckVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Process.Start with a URL opens it in the system's default handler, and a failure
            ' only shows the error text.
            System.Diagnostics.Process.Start("http://genealogy-app.example/")
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saving here, rather than in btnOK_Click, stores the choice however the form is closed.
    ''' </summary>
    Private Sub fCheckVersion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CheckUpdate reads this back at the next start.
        SaveUpdateVersion(RadioButton1.Checked)
    End Sub

End Class
