Public Class fclsChildFind

    Private Sub DataGridViewFound_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewFound.CellContentClick, DataGridViewFound.CellClick
        Try 'when chosen uses the hidden row as database row properly as a string then finds in ID column to find.
            Dim i As Integer
            ' Cells(0) is the hidden row column, not the visible ID.
            i = GetInteger(CStr(DataGridViewFound.Rows(DataGridViewFound.CurrentCell.RowIndex).Cells(0).Value))

            Me.Tag = i 'this makes public

            ' Stays open while the connection check screen is open, but Tag still keeps the
            ' choice.
            If IsLoaded("frmCheckConnections") Then 'if check connection screen is open then exit.

                Exit Sub

            End If

            Me.Close()
        Catch
            MsgBox("An error has occurred in the find module.", , "XY Family Tree")
            Me.Close()
        End Try
       
    End Sub

    Private Sub fclsChildFind_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without a click leaves Tag Nothing, so no person is shown.
        If Me.Tag Is Nothing Then Exit Sub
        Form1.DoubleClickPerson(GetInteger(Me.Tag.ToString), 0)
    End Sub

End Class
