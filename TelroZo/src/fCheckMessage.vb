''' <summary>
''' Opens with the first choice selected. OK passes the chosen text to SaveLastMessage and closes
''' the form, while Cancel closes it without saving.
''' </summary>
Public Class fCheckMessage

    Private Sub fCheckMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The choices are exactly the texts SaveLastMessage knows.
        SaveLastMessage(ComboBox1.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
