''' <summary>
''' Shows and edits the two start-up flags. OK stores them in gbStartAncestralView and
''' gbStartMaximized and writes them out with WriteConfigFile before closing.
''' </summary>
Public Class fStartOptions

    Private Sub fStartOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        CheckBox1.Checked = gbStartAncestralView
        CheckBox2.Checked = gbStartMaximized
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        gbStartAncestralView = CheckBox1.Checked
        gbStartMaximized = CheckBox2.Checked
        WriteConfigFile()
        Me.Close()
    End Sub

End Class
