Public Class fStartOptions

    Private Sub fStartOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        CheckBox1.Checked = gbStartAncestralView
        CheckBox2.Checked = gbStartMaximized
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' StartFromScratch reads xyft.cfg again on every reload while StartID is 0, and its empty
        ' Dataset would then switch each family back to Sample_Data, so a start person comes first.
        If giStartPersonID = 0 Then
            MsgBox("Please first choose the person you start with (Make Default).", MsgBoxStyle.Information, MB)
            Exit Sub
        End If
        gbStartAncestralView = CheckBox1.Checked
        gbStartMaximized = CheckBox2.Checked
        WriteConfigFile()
        Me.Close()
    End Sub

End Class
