''' <summary>
''' Shows the focal person's kin from CreateKinshipArray: rows by generation, one column per line
''' (0 the direct line, 2 via the parents, 4 via the grandparents ...), each relative with name and
''' relationship.
''' </summary>
Public Class fKinship

    Private Sub fKinship_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim aKin As System.Array
        Dim i, iY, iRow, iCol, iFirst, iPerson, iMinY, iMaxY, iMaxX As Integer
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
            ' Each generation takes as many rows as its fullest line needs.
            For iY = iMinY To iMaxY
                iFirst = DataGridView1.Rows.Count
                For i = 0 To aKin.GetUpperBound(1)
                    If CInt(aKin(2, i)) = iY Then
                        iCol = CInt(aKin(1, i)) \ 2
                        iRow = iFirst
                        Do While iRow < DataGridView1.Rows.Count AndAlso DataGridView1(iCol, iRow).Value IsNot Nothing
                            iRow += 1
                        Loop
                        If iRow = DataGridView1.Rows.Count Then DataGridView1.Rows.Add()
                        If iRow = iFirst Then DataGridView1.Rows(iRow).HeaderCell.Value = GetRelationshipDesc(0, iY, "")
                        iPerson = GetPersonRowFromID(aKin(0, i))
                        DataGridView1(iCol, iRow).Value = gArrPerson(4, iPerson) & " " & gArrPerson(2, iPerson) & " - " & _
                            GetRelationshipDesc(aKin(1, i), aKin(2, i), aKin(3, i))
                    End If
                Next
            Next
            DataGridView1.AutoResizeColumns()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

End Class
