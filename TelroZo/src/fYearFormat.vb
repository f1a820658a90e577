Public Class fYearFormat

    Private Sub fYearFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        ' The two positions GetYear knows: 0 = year at the left, 1 = year at the right.
        RadioButton1.Checked = (giYearPos = 0)
        RadioButton2.Checked = (giYearPos <> 0)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If RadioButton1.Checked Then
            SaveYearFormat(0)
        Else
            SaveYearFormat(1)
        End If
        Me.Close()
    End Sub

End Class
