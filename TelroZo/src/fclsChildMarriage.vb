Public Class fclsChildMarriage
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The row index is read from TextBoxMarriageRow on each line, and columns 3, 4 and 5 of
        ' that row take the date, end and notes, so all three writes go to the same row.
        gArrMarriage(3, GetInteger(TextBoxMarriageRow.Text)) = TextBoxMarriageDate.Text
        gArrMarriage(4, GetInteger(TextBoxMarriageRow.Text)) = TextBoxMarriageEnd.Text
        gArrMarriage(5, GetInteger(TextBoxMarriageRow.Text)) = TextBoxMarriageNotes.Text
        ' SaveMarriage runs after all three columns are set, so it sees the edited row.
        SaveMarriage()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without writing, so gArrMarriage keeps its prior values.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MsgBox("Are you sure you want to delete this marriage?", MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Only columns 0 to 2 are blanked; columns 3 to 5 of the row keep their text.
        gArrMarriage(0, GetInteger(TextBoxMarriageRow.Text)) = ""
        gArrMarriage(1, GetInteger(TextBoxMarriageRow.Text)) = ""
        gArrMarriage(2, GetInteger(TextBoxMarriageRow.Text)) = ""
        SaveMarriage()
        ' Runs after the save, calling Form1's DoubleClickPerson for giFocalRow before this form
        ' closes.
        My.Forms.Form1.DoubleClickPerson(giFocalRow, 0)
        Me.Close()
    End Sub

    Private Sub fclsChildMarriage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        ' Clears any selection in the notes box.
        Me.TextBoxMarriageNotes.SelectionLength = 0

    End Sub

End Class
