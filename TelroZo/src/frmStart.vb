''' <summary>
''' The start window: name, version and licence, and the start-up checks for a newer version and
''' a message, each run only when update.cfg / message.cfg allow it.
''' </summary>
Public Class frmStart

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        Label1.Text = MB & vbCrLf & "Version " & My.Application.Info.Version.ToString
        If gbLicensed Then
            Label2.Text = "Licensed version" & vbCrLf & gsLicensedTo
        Else
            Label2.Text = "Free version: 2 families, each with up to 50 people."
        End If
        Form1.CheckVersion()
        Form1.CheckMessage()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
