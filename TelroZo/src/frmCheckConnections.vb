''' <summary>
''' Checks the global person, marriage and other-relationship tables for gaps: people without
''' parents, people without any link, IDs that point at nobody, and people who are their own
''' ancestor. The click handler picks one check from the checked radio button. Check1 serves two of
''' the checks and lists its matches in a new fclsChildFind window, while the other two build text
''' for a message box. Every check reads gArrPerson, gArrMarriage and gArrOther as two-dimensional
''' arrays whose second index is the row, starting at 1. Column 0 of gArrPerson holds the ID, and
''' PersonExists is the shared ID lookup used by the reference check.
''' </summary>
Public Class frmCheckConnections

    ''' <summary>
    ''' Scans column 0 one row at a time from row 1, so each call costs one pass over all people. It
    ''' returns False when no row matches or when the table has no rows beyond 0.
    ''' </summary>
    Private Function PersonExists(ByVal sID As String) As Boolean
        Dim i As Integer
        '
        Try
            ' Set first so that an exception inside the loop still leaves False as the result.
            PersonExists = False
            For i = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(0, i) = sID Then
                    PersonExists = True
                    Exit For
                End If
            Next i
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Serves both the "no parents" and the "no connections" checks, choosing between them by
    ''' reading the radio buttons again. Matching row indexes are collected in aFound, whose slot 0
    ''' is never used. They are then written into the grid of a fresh fclsChildFind window before
    ''' this form closes.
    ''' </summary>
    Private Sub Check1()
        Dim aFound() As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim fclsChildFind1 As fclsChildFind
        Dim bNoParents As Boolean
        Dim bMarrExists As Boolean
        Dim bParExists As Boolean
        Dim bChildExists As Boolean
        Dim iCount1 As Integer
        Dim sSex1 As String

        Try
            ' Closes any window of this kind already open, so the new list does not sit beside an
            ' old one.
            CloseForm("fclsChildFind")
            ReDim aFound(0)
            l = 0
            fclsChildFind1 = New fclsChildFind
            ' The tag carries the row currently shown on Form1.
            fclsChildFind1.Tag = Form1.TextBoxCurrentRow.Text
            fclsChildFind1.StartPosition = FormStartPosition.CenterScreen
            fclsChildFind1.Show()      'find dialogue box
            k = 0
            fclsChildFind1.DataGridViewFound.Rows.Clear()
            If RadioButton1.Checked Then
                'no parents
                fclsChildFind1.Text = "People Without Parents"
                For i = 1 To gArrPerson.GetUpperBound(1)
                    If gArrPerson(10, i) = "" And _
                        gArrPerson(11, i) = "" Then
                        ' Grows aFound by one slot for each match. iCount1 ends as the highest
                        ' filled index, which the display loop below uses as its count; if nothing
                        ' matches it stays 0 and no rows are added.
                        iCount1 = aFound.GetUpperBound(0) + 1
                        ReDim Preserve aFound(iCount1)
                        ' The row number is stored as text in a String array and turned back into
                        ' a number with CInt below.
                        aFound(iCount1) = i
                    End If
                Next i
            End If

            If RadioButton3.Checked Then
                'no connections
                fclsChildFind1.Text = "People Without Any Connections"
                bNoParents = False
                bMarrExists = False
                bParExists = False
                bChildExists = False
                For i = 1 To gArrPerson.GetUpperBound(1)
                    bNoParents = False
                    If gArrPerson(10, i) = "" And _
                        gArrPerson(11, i) = "" Then
                        bNoParents = True      'no parents...go check for marriages
                        ' The three flags below mean "nothing found": each starts True and turns
                        ' False once a link is found, and Continue For skips this person at the
                        ' first link. Example: a parentless person named as wife in one marriage
                        ' sets bMarrExists to False and is not listed.
                        bMarrExists = True
                        For j = 1 To gArrMarriage.GetUpperBound(1)
                            If gArrMarriage(1, j) = gArrPerson(0, i) Or _
                                gArrMarriage(2, j) = gArrPerson(0, i) Then
                                bMarrExists = False
                                Exit For          'was find so simply exit loop
                            End If
                        Next j
                        If Not bMarrExists Then Continue For
                        bParExists = True
                        ' Both ID columns of each gArrOther row are checked.
                        For j = 1 To gArrOther.GetUpperBound(1)
                            If gArrOther(1, j) = gArrPerson(0, i) Or _
                                gArrOther(2, j) = gArrPerson(0, i) Then
                                bParExists = False
                                Exit For          'was found so simply exit loop
                            End If
                        Next j
                        If Not bParExists Then Continue For
                        bChildExists = True
                        ' Finally looks for anyone whose father or mother column names this
                        ' person, that is, whether they have children.
                        For j = 1 To gArrPerson.GetUpperBound(1)
                            If gArrPerson(10, j) = gArrPerson(0, i) Or _
                                gArrPerson(11, j) = gArrPerson(0, i) Then
                                bChildExists = False
                                Exit For          'was found so simply exit loop
                            End If
                        Next j
                    End If
                    ' For a person with parents bNoParents is False, so flags left over from an
                    ' earlier row cannot make that person count.
                    If bNoParents = True And bMarrExists = True And _
                        bParExists = True And bChildExists = True Then
                        iCount1 = aFound.GetUpperBound(0) + 1
                        ReDim Preserve aFound(iCount1)
                        aFound(iCount1) = i
                    End If
                Next i
            End If

            ' i is the aFound slot and k the grid row. They move together, so grid row k shows
            ' match i, and cell 0 keeps the gArrPerson row number.
            For i = 1 To iCount1
                l = CInt(aFound(i))
                fclsChildFind1.DataGridViewFound.Rows.Add(1)
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(0).Value = l
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(1).Value = gArrPerson(0, l)
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(2).Value = gArrPerson(4, l) & " " & gArrPerson(2, l)
                ' Shows a year range built from columns 7 and 9 through GetYear.
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(3).Value = GetYear(gArrPerson(7, l)) & "-" & GetYear(gArrPerson(9, l))
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(4).Value = gArrPerson(10, l)
                fclsChildFind1.DataGridViewFound.Rows(k).Cells(5).Value = gArrPerson(11, l)
                sSex1 = gArrPerson(6, l)
                ' Colours the ID, name and years cells by the sex code: M blue, F pink, anything
                ' else (blank included) grey.
                Select Case sSex1
                    Case "M"
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(1).Style.BackColor = Color.LightBlue
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(2).Style.BackColor = Color.LightBlue
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(3).Style.BackColor = Color.LightBlue
                    Case "F"
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(1).Style.BackColor = Color.LightPink
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(2).Style.BackColor = Color.LightPink
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(3).Style.BackColor = Color.LightPink
                    Case Else
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(1).Style.BackColor = Color.LightGray
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(2).Style.BackColor = Color.LightGray
                        fclsChildFind1.DataGridViewFound.Rows(k).Cells(3).Style.BackColor = Color.LightGray
                End Select
                k = k + 1
            Next i

            fclsChildFind1.DataGridViewFound.AllowUserToAddRows = False
            fclsChildFind1.DataGridViewFound.AllowUserToDeleteRows = False
            ' CurrentRow is read only when rows were added. The selection colour copies the colour
            ' of the current row's years cell.
            If k > 0 Then
                fclsChildFind1.DataGridViewFound.DefaultCellStyle.SelectionForeColor = Color.Black
                fclsChildFind1.DataGridViewFound.DefaultCellStyle.SelectionBackColor = fclsChildFind1.DataGridViewFound.CurrentRow.Cells(3).Style.BackColor
            End If
            ' Only this form closes; the results window stays open.
            Me.Close()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a report with one line per broken reference, or an empty string when every ID
    ''' resolves; the caller tests for that empty string.
    ''' </summary>
    Private Function CheckAllIDsExist() As String
        'Description of database: 
        '  gArrPerson(10, ) is ID for Father
        '  gArrPerson(11, ) is ID for Mother
        '  gArrMarriage(1, ) is ID for Husband
        '  gArrMarriage(2, ) is ID for Wife
        '  gArrOther(1, ) is ID for First Person
        '  gArrOther(2, ) is ID for Second Person
        ' As the database represents bi-direction links, we only need to check from
        '   primary person through to the related people.
        ' We must check whether ID exists before attempting
        Dim i As Integer
        Dim sReply As String = ""
        Dim bMissingPeople As Boolean

        Try
            bMissingPeople = False
            ' Blank parent IDs mean "no parent" and are skipped; only non-blank ones are looked
            ' up.
            For i = 1 To gArrPerson.GetUpperBound(1)
                'gArrPerson(10, i) = Father
                If gArrPerson(10, i) <> "" And Not PersonExists(gArrPerson(10, i)) Then
                    sReply = sReply & "Person with ID " & gArrPerson(0, i) & " indicates " & _
                    "a father with ID " & gArrPerson(10, i) & " but there is no one " & _
                      "with this ID." & vbCrLf
                End If
            Next i
            For i = 1 To gArrPerson.GetUpperBound(1)
                'gArrPerson(11, i) = Mother
                If gArrPerson(11, i) <> "" And Not PersonExists(gArrPerson(11, i)) Then
                    sReply = sReply & "Person with ID " & gArrPerson(0, i) & " indicates " & _
                      "a mother with ID " & gArrPerson(11, i) & " but there is no one " & _
                      "with this ID." & vbCrLf
                End If
            Next i
            ' Unlike the parent checks, blank partner IDs are not skipped. A marriage with one
            ' partner left blank is therefore reported, unless some person row itself has a blank
            ' ID.
            For i = 1 To gArrMarriage.GetUpperBound(1)
                'gArrMarriage(1, i) = Husband
                'gArrMarriage(2, i) = Wife
                If Not (PersonExists(gArrMarriage(1, i)) _
                    And PersonExists(gArrMarriage(2, i))) Then
                    sReply = sReply & "Marriage between ID " & gArrMarriage(1, i) & _
                    " and ID " & gArrMarriage(2, i) & _
                    ", at least one of these IDs " & _
                    "doesn't exist." & vbCrLf
                    ' Only marriage problems set this flag; relationship problems are reported
                    ' without the preface.
                    bMissingPeople = True
                End If
            Next i
            For i = 1 To gArrOther.GetUpperBound(1)
                'gArrOther(1, i) = First Person
                'gArrOther(2, i) = Second Person
                If Not (PersonExists(gArrOther(1, i)) And _
                    PersonExists(gArrOther(2, i))) Then
                    sReply = sReply & "Relationship between ID " & gArrOther(1, i) & _
                    " and ID " & gArrOther(2, i) & ", at least one of these IDs " & _
                    "doesn't exist." & vbCrLf
                End If
            Next i
            ' The explanation goes in front of every line gathered so far, including the parent
            ' and relationship lines.
            If bMissingPeople Then
                sReply = "There are missing people in some marriages. This is " & _
                    "commonly caused when" & vbCrLf & _
                  "importing from GEDCOM, where children are born into one-parent families." & vbCrLf & _
                    vbCrLf & sReply
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return sReply
    End Function

    ''' <summary>
    ''' Returns "No problems found." or a single warning line, and shows a separate message box for
    ''' each person found in their own ancestry. The work grows with the number of people times the
    ''' size of each person's ancestry.
    ''' </summary>
    Private Function DuplicatedAncestor() As String
        ' To find whether anyone is their own ancestor, use a "least waster" approach:
        '   first create a table of the parents of each person in the gArrPerson array.
        '   then loop through each row of gArrPerson(0, x) and get parents ID
        '   add to list of ancestors, adding parent IDs until all have been used.
        '   check in the list of parents for the current row
        '   if the person is found then add one to the count
        ' When all rows have been checked, rows with a count greater than one are duplicates.
        '
        Dim arrTable(,) As Integer
        Dim j As Integer        'row in table
        Dim k As Integer        'row in person table
        Dim l As Integer        'row in person table
        Dim arrAncCount() As Integer
        Dim arrListAncestors() As Integer
        Dim iAncPos As Integer
        Dim iAncCnt As Integer
        Dim l2 As Integer
        Dim sAnswer As String = "No problems found."
        DuplicatedAncestor = sAnswer

        Try
            ' Turns each person's parent IDs into row numbers once, so the search below follows
            ' integers instead of repeating ID lookups. Only values above zero are followed as
            ' parent rows.
            ReDim arrTable(1, gArrPerson.GetUpperBound(1))
            For j = 1 To arrTable.GetUpperBound(1)
                k = GetPersonRowFromID(gArrPerson(10, j))
                l = GetPersonRowFromID(gArrPerson(11, j))
                arrTable(0, j) = k
                arrTable(1, j) = l
            Next j
            For j = 1 To gArrPerson.GetUpperBound(1)
                ' Lets the form repaint and show the current row number in the progress box during
                ' the long loop.
                Application.DoEvents()
                TextBoxProgress.Text = j
                ' The counts are reset for each person. arrAncCount(x) is how many times row x has
                ' been added to this person's ancestor list.
                ReDim arrAncCount(arrTable.GetUpperBound(1))
                ReDim arrListAncestors(0)
                iAncPos = 0
                iAncCnt = 0
                l2 = 0
                l2 = j
                ' The list starts with the person and is read in order as a queue: iAncPos is the
                ' read point and iAncCnt the last filled slot.
                arrListAncestors(0) = l2
                arrAncCount(l2) = arrAncCount(l2) + 1
                iAncCnt = arrListAncestors.GetUpperBound(0)      'counter of elements in array
                Do While iAncPos <= iAncCnt
                    l2 = arrListAncestors(iAncPos)
                    ' Only a row's first appearance is expanded, so a loop in the data cannot make
                    ' the list grow forever. Example: A's father is B and B's father is A. The
                    ' list holds A, then B, then A again with a count of 2. A is not expanded a
                    ' second time, and the loop ends.
                    If arrAncCount(l2) = 1 Then
                        If arrTable(0, l2) > 0 Then
                            iAncCnt = iAncCnt + 1
                            ReDim Preserve arrListAncestors(iAncCnt)
                            arrListAncestors(iAncCnt) = arrTable(0, l2)
                            arrAncCount(arrTable(0, l2)) = arrAncCount(arrTable(0, l2)) + 1
                        End If
                        If arrTable(1, l2) > 0 Then
                            iAncCnt = iAncCnt + 1
                            ReDim Preserve arrListAncestors(iAncCnt)
                            arrListAncestors(iAncCnt) = arrTable(1, l2)
                            arrAncCount(arrTable(1, l2)) = arrAncCount(arrTable(1, l2)) + 1
                        End If
                    End If
                    iAncPos = iAncPos + 1
                Loop
                ' A count above one for the starting row means the walk reached this person again
                ' through their own parents, as in the A and B example.
                If arrAncCount(j) > 1 Then
                    sAnswer = "There is at least one person who is an ancestor of themselves!"
                    MsgBox("Person with ID: " & _
                    gArrPerson(0, j) & " - " & gArrPerson(4, j) & " " & _
                    gArrPerson(2, j) & " - is an ancestor of himself/herself.")
                End If
            Next j
            DuplicatedAncestor = sAnswer
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    Private Sub btnCheckConnections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckConnections.Click
        Dim sReply As String

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Select Case True runs the branch of the first checked radio button. Buttons 1 and 3
            ' both go to Check1, which reads the buttons itself to pick its search.
            Select Case True
                Case RadioButton1.Checked
                    Check1()
                Case RadioButton2.Checked
                    sReply = CheckAllIDsExist()
                    If sReply = "" Then
                        MsgBox("Congratulations, all your connected IDs exist.")
                    Else
                        MsgBox(sReply)
                    End If
                Case RadioButton3.Checked
                    Check1()
                Case RadioButton4.Checked
                    ' The returned summary appears after any per-person messages raised during the
                    ' search.
                    MsgBox(DuplicatedAncestor())
            End Select
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' Closes this form without running a check.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
