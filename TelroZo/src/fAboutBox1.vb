''' <summary>
''' Fills the about window on load from module state: the topmost flag, program name, version, and
''' either the licensee or free-version text, whose limits are typed in rather than read from
''' giMaxFamilies and giMaxRecords.
''' </summary>
Public Class fAboutBox1

    Private Sub fAboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        Me.Text = "About " & MB
        Label1.Text = MB
        Label2.Text = "Version " & My.Application.Info.Version.ToString
        If gbLicensed Then
            Label3.Text = "Licensed version" & vbCrLf & gsLicensedTo
        Else
            Label3.Text = "Free version: 2 families, each with up to 50 people."
        End If
    End Sub

End Class
