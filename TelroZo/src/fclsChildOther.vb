''' <summary>
''' A dialog that edits or removes one row of the shared gArrOther table, choosing the row from
''' TextBoxOtherRow; Save writes the two notes into columns 5 and 6, Delete blanks columns 0 to 2,
''' and both call SaveOther before closing.
''' </summary>
Public Class fclsChildOther

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        gArrOther(5, GetInteger(TextBoxOtherRow.Text)) = TextBoxOtherLeftNotes.Text
        gArrOther(6, GetInteger(TextBoxOtherRow.Text)) = TextBoxOtherRightNotes.Text
        SaveOther()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing here writes nothing, so gArrOther keeps its earlier values.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MsgBox("Are you sure you want to delete this association?", MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Only columns 0 to 2 are cleared, so the notes in columns 5 and 6 stay in the row.
        gArrOther(0, GetInteger(TextBoxOtherRow.Text)) = ""
        gArrOther(1, GetInteger(TextBoxOtherRow.Text)) = ""
        gArrOther(2, GetInteger(TextBoxOtherRow.Text)) = ""

        SaveOther()
        Form1.DoubleClickPerson(giFocalRow, 0)

        Me.Close()
    End Sub

    Private Sub fclsChildOther_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the on-top setting from the shared gbTopmost flag each time the dialog loads.
        Me.TopMost = gbTopmost
    End Sub
End Class
