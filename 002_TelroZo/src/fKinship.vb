''' <summary>
''' Shows the focal person's kin from CreateKinshipArray: one row per generation, one column per
''' line (0 the direct line, 2 via the parents, 4 via the grandparents ...), each relative with
''' name and relationship.
''' </summary>
Public Class fKinship

    Private Sub fKinship_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim aKin As System.Array
        Dim i, iRow, iMinY, iMaxY, iMaxX As Integer
        Dim cell As DataGridViewCell
        Me.TopMost = gbTopmost
        Try
            aKin = CreateKinshipArray()
            If aKin Is Nothing Then Exit Sub
            For i = 0 To aKin.GetUpperBound(1)
                iMinY = Math.Min(iMinY, CInt(aKin(2, i)))
                iMaxY = Math.Max(iMaxY, CInt(aKin(2, i)))
                iMaxX = Math.Max(iMaxX, CInt(aKin(1, i)))
            Next
            For i = 0 To iMaxX Step 2
                DataGridView1.Columns.Add("Line" & i, If(i = 0, "Direct line", "Via " & GetRelationshipDesc(0, -i \ 2, "") & "s"))
            Next
            For i = iMinY To iMaxY
                iRow = DataGridView1.Rows.Add()
                DataGridView1.Rows(iRow).HeaderCell.Value = GetRelationshipDesc(0, i, "")
            Next
            For i = 0 To aKin.GetUpperBound(1)
                iRow = GetPersonRowFromID(aKin(0, i))
                cell = DataGridView1(CInt(aKin(1, i)) \ 2, CInt(aKin(2, i)) - iMinY)
                cell.Value = If(cell.Value Is Nothing, "", cell.Value & vbCrLf) & _
                    gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " - " & GetRelationshipDesc(aKin(1, i), aKin(2, i), aKin(3, i))
            Next
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

End Class
