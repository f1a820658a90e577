''' <summary>
''' Closes its own window when the close button is clicked.
''' </summary>
Public Class Form2

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As _
     System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
