Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Ionic.Zip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private gi_GetSource_counter As Integer

    ''' <summary>
    ''' Fills DataGridViewSpouse with every partner of the person at gArrPerson row iRow. A row
    ''' beyond the array end is ignored.
    ''' </summary>
    Public Sub GetSpouse(ByVal iRow As Integer)

        'deal with 1 or more spouses
        'populate data grid view with spouses and side parents
        'ArrMarriage(0 Voided, 1 husband, 2 wife, 3 date from, 4 date to, 5 where, 6 notes, 7 uuid, 8 last modified)

        Try
            'iRow from click on a person (from DataGridViewChildren or DataGridViewSiblings)
            If iRow > gArrPerson.GetUpperBound(1) Then Exit Sub
            'save the id of the person clicked on
            Dim lPersonID As Integer = GetInteger(gArrPerson(0, iRow))
            Dim sWhichSex As String = gArrPerson(6, iRow)

            DataGridViewSpouse.Rows.Clear()

            ' This is the grid row index. It is kept apart from the loop index because ties whose
            ' partner is not found add no row.
            Dim i As Integer = 0
            ' Row 0 is never read. A tie is found from either end: if the person is in column 1
            ' the partner comes from column 2, and the second test below does the reverse.
            For iRowArrMarriage = 1 To gArrMarriage.GetUpperBound(1) 'search through the whole marriage array for both ends of the marriage
                'The DG has the link/key to row in the array in column 6 of the data grid 
                'husband
                If Val(gArrMarriage(1, iRowArrMarriage)) = lPersonID Then
                    'use id of husband or wife to get row in persons, then get their data to put in the dg
                    'ArrMarriage(0 Voided, 1 husband, 2 wife, 3 date from, 4 date to, 5 where, 6 notes, 7 uuid, 8 last modified)
                    'ArrPerson(0 id, 1 hide, 2 surname, 3 other surname, 4 forenames, 5 whereborn, 6 sex, 7 datefrom, 8 yearfrom, 9 dateto, 
                    '10 father, 11 mother, 12 whereto, 13 note, 14 notes, 15 notes2, 16 uuid, 17 lastmodified)
                    Dim iPersonRow As Integer = GetPersonRowFromID(gArrMarriage(2, iRowArrMarriage))
                    ' Only person rows above 0 are shown. A partner ID that GetPersonRowFromID
                    ' does not resolve to such a row adds nothing to the grid.
                    If iPersonRow > 0 Then
                        'check we have the person
                        DataGridViewSpouse.Rows.Add(1)

                        ' DataGridViewSpouse_Click reads this cell to jump to the partner, so it
                        ' must hold the ArrPerson row, not the ID.
                        DataGridViewSpouse.Rows(i).Cells(0).Value = iPersonRow 'row in ArrPerson of the child
                        DataGridViewSpouse.Rows(i).Cells(1).Value = gArrPerson(0, iPersonRow) 'ID
                        DataGridViewSpouse.Rows(i).Cells(2).Value = gArrPerson(4, iPersonRow) + " " + gArrPerson(2, iPersonRow) 'name
                        ' The years from the two date fields are joined by a hyphen. If GetYear
                        ' gives 1850 and 1910, the cell reads "1850-1910".
                        DataGridViewSpouse.Rows(i).Cells(3).Value = GetYear(gArrPerson(7, iPersonRow)) + "-" + GetYear(gArrPerson(9, iPersonRow)) 'a b and year to if known
                        DataGridViewSpouse.Rows(i).Cells(4).Value = gArrPerson(10, iPersonRow) 'father
                        DataGridViewSpouse.Rows(i).Cells(5).Value = gArrPerson(11, iPersonRow) 'mother
                        DataGridViewSpouse.Rows(i).Cells(6).Value = iRowArrMarriage 'row in ArrMarriage

                        'colour the linkedtype column or rows
                        Dim sSex As String = gArrPerson(6, iPersonRow)
                        Select Case sSex
                            Case "M"
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightBlue
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightBlue
                            Case "F"
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightPink
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightPink
                            Case Else
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightGray
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightGray
                        End Select
                        i = i + 1
                    End If
                End If
                'wife
                If Val(gArrMarriage(2, iRowArrMarriage)) = lPersonID Then
                    'use id of husband or wife to get row in persons, then get their data to put in the dg
                    'ArrMarriage(0 Voided, 1 husband, 2 wife, 3 date from, 4 date to, 5 where, 6 notes, 7 uuid, 8 last modified)
                    'ArrPerson(0 id, 1 hide, 2 surname, 3 other surname, 4 forenames, 5 whereborn, 6 sex, 7 datefrom, 8 yearfrom, 9 dateto, 
                    '10 father, 11 mother, 12 whereto, 13 note, 14 notes, 15 notes2, 16 uuid, 17 lastmodified)
                    Dim iPersonRow As Integer = GetPersonRowFromID(gArrMarriage(1, iRowArrMarriage))
                    If iPersonRow > 0 Then
                        'check we have the person
                        DataGridViewSpouse.Rows.Add(1)

                        DataGridViewSpouse.Rows(i).Cells(0).Value = iPersonRow 'row in ArrPerson of the child
                        DataGridViewSpouse.Rows(i).Cells(1).Value = gArrPerson(0, iPersonRow) 'ID
                        DataGridViewSpouse.Rows(i).Cells(2).Value = gArrPerson(4, iPersonRow) + " " + gArrPerson(2, iPersonRow) 'name
                        DataGridViewSpouse.Rows(i).Cells(3).Value = GetYear(gArrPerson(7, iPersonRow)) + "-" + GetYear(gArrPerson(9, iPersonRow)) 'a b and year to if known
                        DataGridViewSpouse.Rows(i).Cells(4).Value = gArrPerson(10, iPersonRow) 'father
                        DataGridViewSpouse.Rows(i).Cells(5).Value = gArrPerson(11, iPersonRow) 'mother
                        DataGridViewSpouse.Rows(i).Cells(6).Value = iRowArrMarriage

                        'colour the linkedtype column or rows
                        Dim sSex As String = gArrPerson(6, iPersonRow)
                        Select Case sSex
                            Case "M"
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightBlue
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightBlue
                            Case "F"
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightPink
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightPink
                            Case Else
                                DataGridViewSpouse.Rows(i).Cells(2).Style.BackColor = Color.LightGray
                                DataGridViewSpouse.Rows(i).Cells(3).Style.BackColor = Color.LightGray
                        End Select
                        i = i + 1
                    End If
                End If
            Next

            DataGridViewSpouse.AllowUserToAddRows = False
            DataGridViewSpouse.AllowUserToDeleteRows = False

            If DataGridViewSpouse.Rows.Count > 0 Then

                DataGridViewSpouse.DefaultCellStyle.SelectionForeColor = Color.Black
                ' The selection colour copies the current row's sex colour (blue, pink or grey)
                ' set above. It is applied to the whole grid through DefaultCellStyle.
                DataGridViewSpouse.DefaultCellStyle.SelectionBackColor = DataGridViewSpouse.CurrentRow.Cells(3).Style.BackColor

            End If

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try

    End Sub
    ''' <summary>
    ''' Fills DataGridViewOther with everyone tied through gArrOther to the person at row iRow,
    ''' using the same grid layout as GetSpouse.
    ''' </summary>
    Public Sub GetOther(ByVal iRow As Integer)

        'deal with 1 or more other ties
        'populate data grid view with others and OTHERS' side parents
        'ArrOther(0 Voided, 1 left, 2 right, 3 memorable, 4 type, 5 notes, 6 uuid, 7 last modified)

        Try
            'iRow from click on a person (from DataGridViewChildren or DataGridViewSiblings)
            If iRow > gArrPerson.GetUpperBound(1) Then Exit Sub
            'save the id of the person clicked on
            Dim lPersonID As Integer = GetInteger(gArrPerson(0, iRow))
            Dim sWhichSex As String = gArrPerson(6, iRow)

            DataGridViewOther.Rows.Clear()

            Dim i As Integer = 0
            ' This uses the same pairing as GetSpouse, with column 1 (left) and column 2 (right)
            ' in place of husband and wife. The loop variable name is shared, but it indexes
            ' gArrOther.
            For iRowArrMarriage = 1 To gArrOther.GetUpperBound(1) 'search through the whole other array for both ends of the marriage
                'The DG has the link/key to row in the array in column 6 of the data grid 
                'husband
                If Val(gArrOther(1, iRowArrMarriage)) = lPersonID Then
                    'use id of husband or wife to get row in persons, then get their data to put in the dg
                    'ArrMarriage(0 Voided, 1 husband, 2 wife, 3 date from, 4 date to, 5 where, 6 notes, 7 uuid, 8 last modified)
                    'ArrPerson(0 id, 1 hide, 2 surname, 3 other surname, 4 forenames, 5 whereborn, 6 sex, 7 datefrom, 8 yearfrom, 9 dateto, 
                    '10 father, 11 mother, 12 whereto, 13 note, 14 notes, 15 notes2, 16 uuid, 17 lastmodified)
                    Dim iPersonRow As Integer = GetPersonRowFromID(gArrOther(2, iRowArrMarriage))
                    If iPersonRow > 0 Then
                        'check we have the person
                        DataGridViewOther.Rows.Add(1)

                        DataGridViewOther.Rows(i).Cells(0).Value = iPersonRow 'row in ArrPerson of the child
                        DataGridViewOther.Rows(i).Cells(1).Value = gArrPerson(0, iPersonRow) 'ID
                        DataGridViewOther.Rows(i).Cells(2).Value = gArrPerson(4, iPersonRow) + " " + gArrPerson(2, iPersonRow) 'name
                        DataGridViewOther.Rows(i).Cells(3).Value = GetYear(gArrPerson(7, iPersonRow)) + "-" + GetYear(gArrPerson(9, iPersonRow)) 'a b and year to if known
                        DataGridViewOther.Rows(i).Cells(4).Value = gArrPerson(10, iPersonRow) 'father
                        DataGridViewOther.Rows(i).Cells(5).Value = gArrPerson(11, iPersonRow) 'mother
                        ' This is the row in gArrOther. Cells(0) still carries the person row that
                        ' DataGridViewOther_Click uses to jump.
                        DataGridViewOther.Rows(i).Cells(6).Value = iRowArrMarriage 'row in ArrOther

                        'colour the linkedtype column or rows
                        Dim sSex As String = gArrPerson(6, iPersonRow)
                        Select Case sSex
                            Case "M"
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightBlue
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightBlue
                            Case "F"
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightPink
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightPink
                            Case Else
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightGray
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightGray
                        End Select
                        i = i + 1
                    End If
                End If
                'wife
                If Val(gArrOther(2, iRowArrMarriage)) = lPersonID Then
                    'use id of husband or wife to get row in persons, then get their data to put in the dg
                    'ArrMarriage(0 Voided, 1 husband, 2 wife, 3 date from, 4 date to, 5 where, 6 notes, 7 uuid, 8 last modified)
                    'ArrPerson(0 id, 1 hide, 2 surname, 3 other surname, 4 forenames, 5 whereborn, 6 sex, 7 datefrom, 8 yearfrom, 9 dateto, 
                    '10 father, 11 mother, 12 whereto, 13 note, 14 notes, 15 notes2, 16 uuid, 17 lastmodified)
                    Dim iPersonRow As Integer = GetPersonRowFromID(gArrOther(1, iRowArrMarriage))
                    If iPersonRow > 0 Then
                        'check we have the person
                        DataGridViewOther.Rows.Add(1)

                        DataGridViewOther.Rows(i).Cells(0).Value = iPersonRow 'row in ArrPerson of the child
                        DataGridViewOther.Rows(i).Cells(1).Value = gArrPerson(0, iPersonRow) 'ID
                        DataGridViewOther.Rows(i).Cells(2).Value = gArrPerson(4, iPersonRow) + " " + gArrPerson(2, iPersonRow) 'name
                        DataGridViewOther.Rows(i).Cells(3).Value = GetYear(gArrPerson(7, iPersonRow)) + "-" + GetYear(gArrPerson(9, iPersonRow)) 'a b and year to if known
                        DataGridViewOther.Rows(i).Cells(4).Value = gArrPerson(10, iPersonRow) 'father
                        DataGridViewOther.Rows(i).Cells(5).Value = gArrPerson(11, iPersonRow) 'mother
                        DataGridViewOther.Rows(i).Cells(6).Value = iRowArrMarriage

                        'colour the linkedtype column or rows
                        Dim sSex As String = gArrPerson(6, iPersonRow)
                        Select Case sSex
                            Case "M"
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightBlue
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightBlue
                            Case "F"
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightPink
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightPink
                            Case Else
                                DataGridViewOther.Rows(i).Cells(2).Style.BackColor = Color.LightGray
                                DataGridViewOther.Rows(i).Cells(3).Style.BackColor = Color.LightGray
                        End Select
                        i = i + 1
                    End If
                End If
            Next

            DataGridViewOther.AllowUserToAddRows = False
            DataGridViewOther.AllowUserToDeleteRows = False

            If DataGridViewOther.Rows.Count > 0 Then

                DataGridViewOther.DefaultCellStyle.SelectionForeColor = Color.Black
                DataGridViewOther.DefaultCellStyle.SelectionBackColor = DataGridViewOther.CurrentRow.Cells(3).Style.BackColor

            End If

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try

    End Sub
    ''' <summary>
    ''' Fills DataGridViewSource with one row per link in gArrLinkPersonSource whose person ID
    ''' matches. Links whose source is not found are skipped.
    ''' </summary>
    Private Sub GetSource(ByVal iRow As Integer)


        'show the source of this person 
        'both the link and the file

        'gArrLinkPersonSource()
        '0 persid, 1 sourceid, 2 where, 3 details, 4 notes, 5 uuid, 6 lastmodified
        'ArrSource 0 id, 1 file, 2 cr, 3 details, 4 type, 5 uuid, 6 lastmodified

        Dim iGridRow As Integer = 0
        Dim sExtension As IO.FileInfo

        Try
            'iRow from click on a person (from DataGridViewChildren or DataGridViewSiblings)
            If iRow > gArrPerson.GetUpperBound(1) Then Exit Sub

            'save the id of the person clicked on
            DataGridViewSource.Rows.Clear()
            Dim lPersonID As Integer = GetInteger(gArrPerson(0, iRow))

            For iRowLinkSource = 1 To gArrLinkPersonSource.GetUpperBound(1)
                If Val(gArrLinkPersonSource(0, iRowLinkSource)) = lPersonID Then
                    'will have found link row for person
                    'now find source from that
                    Dim iSourceRow As Integer = GetGeneralRowFromID(gArrSource, Val(gArrLinkPersonSource(1, iRowLinkSource))) 'row in ArrSource - arrlink[1] = sourceid
                    If iSourceRow > 0 Then
                        DataGridViewSource.Rows.Add(1)

                        DataGridViewSource.Rows(iGridRow).Cells(0).Value = gArrSource(0, iSourceRow) ' id

                        Try
                            ' Existence is checked both as stored and under gsFamilyPath, but the
                            ' extension is read from the stored name alone. FileInfo takes the
                            ' extension from the name string and needs no existing file.
                            If My.Computer.FileSystem.FileExists(gArrSource(1, iSourceRow)) Or My.Computer.FileSystem.FileExists(gsFamilyPath & gArrSource(1, iSourceRow)) Then
                                'files accessed via family path if path known
                                sExtension = My.Computer.FileSystem.GetFileInfo(gArrSource(1, iSourceRow))
                                DataGridViewSource.Rows(iGridRow).Cells(2).Value = sExtension.Extension
                            Else
                                DataGridViewSource.Rows(iGridRow).Cells(2).Value = "not local"
                            End If
                        Catch ex As Exception
                            DataGridViewSource.Rows(iGridRow).Cells(2).Value = "not local"
                        End Try

                        DataGridViewSource.Rows(iGridRow).Cells(1).Value = gArrSource(1, iSourceRow) ' file
                        DataGridViewSource.Rows(iGridRow).Cells(3).Value = gArrSource(2, iSourceRow) ' creator
                        DataGridViewSource.Rows(iGridRow).Cells(4).Value = gArrLinkPersonSource(2, iRowLinkSource) ' where
                        ' This is the row in gArrLinkPersonSource behind this grid row.
                        DataGridViewSource.Rows(iGridRow).Cells(5).Value = iRowLinkSource 'for reference

                        'linktable is multilinkable to person

                        'count how often this source is linked
                        Dim iTally As Integer = 0
                        ' This counts every link row with the same source ID, including the
                        ' current one, so a source linked only here shows a tally of 1.
                        For iRowLinkSourceCount = 0 To gArrLinkPersonSource.GetUpperBound(1)
                            ' Source IDs are compared as text (case-insensitive under Option
                            ' Compare Text), not through Val, so "7" and "07" count as different
                            ' sources.
                            If gArrLinkPersonSource(1, iRowLinkSourceCount) = gArrLinkPersonSource(1, iRowLinkSource) Then
                                iTally = iTally + 1 ' this source shows up elsewhere in the table
                            End If
                        Next iRowLinkSourceCount
                        DataGridViewSource.Rows(iGridRow).Cells(6).Value = iTally ' tally
                        iGridRow = iGridRow + 1
                    End If
                    'don't break - more than one may be connected.
                End If
            Next

            DataGridViewSource.AllowUserToAddRows = False
            DataGridViewSource.AllowUserToDeleteRows = False
            ' This only counts fills that finish without an exception.
            gi_GetSource_counter += 1

        Catch ex As Exception
            MsgBox("Missing connection to source file")
        End Try


        ' This runs after the Try. When an error stops the fill part way, the rows already added
        ' still get the first one selected.
        If DataGridViewSource.Rows.Count > 0 Then

            DataGridViewSource.DefaultCellStyle.SelectionBackColor = Color.AntiqueWhite
            DataGridViewSource.ClearSelection()

            DataGridViewSource.CurrentCell = DataGridViewSource.Rows(0).Cells(1) 'always select the first of the 1 or more rows
            DataGridRowMove(-1)
        End If


    End Sub
    Private Function GetPerson(ByVal iRow As Integer) As String

        Dim sString As String = ""
        Try
            ' This builds two lines: the name, then CR LF, then the "b." and "  d." parts, each
            ' only when its date has text. With years 1850 and 1910 the second line reads "b.1850
            ' d.1910".
            sString = gArrPerson(4, iRow) + " " + gArrPerson(2, iRow) + Chr(13) + Chr(10)
            ' Len is used as the condition here, so any non-zero length counts as True.
            If Len(gArrPerson(7, iRow)) Then
                sString = sString + "b." + GetYear(gArrPerson(7, iRow))
            End If
            If Len(gArrPerson(9, iRow)) Then
                sString = sString + "  d." + GetYear(gArrPerson(9, iRow))
            End If
        Catch ex As Exception
            ' The caller still gets whatever text was built before the error, possibly empty.
            MsgBox("Can't find the person", vbOKOnly, "XY Family Tree")
        End Try


        Return sString

    End Function
    ''' <summary>
    ''' Writes the form into gArrPerson at the row in TextBoxCurrentRow, then calls SavePerson and
    ''' clears the change markers.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            Cursor = Cursors.WaitCursor
            If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                MsgBox("Please show at least one given name and one family name.", vbOKOnly, "XY Family Tree")
                ' Exit Sub inside the Try still runs the Finally block, so the wait cursor is
                ' reset here too.
                Exit Sub
            End If
            ' M, F and U are accepted in any case, and the value is stored upper case in column 6.
            If UCase(ComboBoxSex.Text) = "M" Or UCase(ComboBoxSex.Text) = "F" Or UCase(ComboBoxSex.Text) = "U" Then
                ' Column 0, the ID, is never written here. The edits go into the row named in
                ' TextBoxCurrentRow.
                Dim iRow As Integer = GetInteger(TextBoxCurrentRow.Text)
                'save the data back to db


                'ArrPerson                 (0 id, 
                gArrPerson(1, iRow) = ComboBoxHide.Text       '1 hide, 
                'Deal with the change
                gArrPerson(4, iRow) = Trim(TextBoxForename.Text)  '4 forename, 
                gArrPerson(2, iRow) = Trim(TextBoxSurname.Text)   '2 surname, 
                gArrPerson(3, iRow) = Trim(TextBoxOtherSurname.Text)   '3 other surname, 
                gArrPerson(5, iRow) = Trim(TextBoxWhereBorn.Text)   '5 whereborn, 
                gArrPerson(6, iRow) = UCase(ComboBoxSex.Text)    '6 sex (should be M or F),
                gArrPerson(7, iRow) = Trim(TextBoxDOB.Text)  '7 dateStringFrom, 
                ' Column 8 has no text box. It is recomputed from the birth date text on each
                ' save.
                gArrPerson(8, iRow) = GetYear(TextBoxDOB.Text)  '8 yearfrom, 
                gArrPerson(9, iRow) = Trim(TextBoxDOD.Text)   '9 dateStringTo, 
                gArrPerson(10, iRow) = Trim(TextBoxFatherID.Text)   '10 father, 
                gArrPerson(11, iRow) = Trim(TextBoxMotherID.Text)   '11 mother, 
                gArrPerson(12, iRow) = Trim(TextBoxWhereDied.Text)   '12 whereto, 
                gArrPerson(13, iRow) = Trim(TextBoxBriefNote.Text)   '13 briefnote, 
                gArrPerson(14, iRow) = Trim(TextBoxNotes.Text)  '14 Notes, 
                gArrPerson(15, iRow) = Trim(TextBoxPrivateNotes.Text)   '15 notes2, 
                gArrPerson(16, iRow) = Trim(TextBoxUUID.Text)   '16 uuid, 
                ' This value is not trimmed. It holds the timestamp GoLive stamps on each edit.
                gArrPerson(17, iRow) = TextBoxLastModified.Text   '17 lastmodified

                SavePerson()

                ' This is reached only when SavePerson returns without throwing. On an exception
                ' the flags and the Save and Undo buttons stay on, so the save can be tried again.
                gbChanged = False
                gbSourceChanged = False
                TextBoxFatherID.ReadOnly = True
                TextBoxFatherID.Enabled = False
                TextBoxFatherID.BackColor = Color.LightGray
                TextBoxMotherID.ReadOnly = True
                TextBoxMotherID.Enabled = False
                TextBoxMotherID.BackColor = Color.LightGray
                TextBoxUUID.ReadOnly = True
                btnSave.Enabled = False
                btnSave.BackColor = SystemColors.Control
                btnUndo.Enabled = False
                btnUndo.BackColor = SystemColors.Control

                ' This redisplays from giFocalRow, which need not be the row just saved.
                DoubleClickPerson(giFocalRow, 0)

            Else
                MsgBox("Please indicate the sex of this person as M or F." + Chr(13) + Chr(10) + "(Near the top of the form.)", vbOKOnly, "XY Family Tree")
            End If

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        Finally
            Cursor = Cursors.Arrow
        End Try

    End Sub
    ''' <summary>
    ''' Copies the stored array values back into the form, discarding unsaved edits. Column 8 has no
    ''' box and is left as it is.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click

        'change all the text boxes to the original info
        Try
            Dim iRow As Integer = GetInteger(TextBoxCurrentRow.Text)
            'fill boxes from databases
            'ArrPerson                 (0 id, 
            'Deal with the change
            TextBoxSurname.Text = gArrPerson(2, iRow)   '2 surname, 
            TextBoxOtherSurname.Text = gArrPerson(3, iRow)   '3 other surname, 
            TextBoxForename.Text = gArrPerson(4, iRow)  '4 forename, 
            TextBoxWhereBorn.Text = gArrPerson(5, iRow)   '5 whereborn, 
            ComboBoxSex.Text = gArrPerson(6, iRow)    '6 sex (should be M or F),
            TextBoxDOB.Text = gArrPerson(7, iRow)  '7 dateStringFrom, 
            TextBoxDOD.Text = gArrPerson(9, iRow)   '9 dateStringTo, 
            TextBoxFatherID.Text = gArrPerson(10, iRow)   '10 father, 
            TextBoxMotherID.Text = gArrPerson(11, iRow)   '11 mother, 
            TextBoxWhereDied.Text = gArrPerson(12, iRow)   '12 whereto, 
            TextBoxBriefNote.Text = gArrPerson(13, iRow)   '13 briefnote, 
            TextBoxNotes.Text = gArrPerson(14, iRow)  '14 Notes, 
            TextBoxPrivateNotes.Text = gArrPerson(15, iRow)   '15 notes2, 
            TextBoxUUID.Text = gArrPerson(16, iRow)   '16 uuid, 
            ' This comes after the ComboBoxSex.Text assignment, so it overwrites any timestamp
            ' GoLive stamped during that change.
            TextBoxLastModified.Text = gArrPerson(17, iRow)   '17 lastmodified
            ComboBoxHide.Text = gArrPerson(1, iRow)       '1 hide, 

            ' This reset must come after the text assignments above. Setting ComboBoxSex.Text can
            ' raise ComboBoxSex_TextChanged, which calls GoLive and turns gbChanged and both
            ' buttons back on.
            gbChanged = False
            gbSourceChanged = False
            TextBoxFatherID.ReadOnly = True
            TextBoxFatherID.Enabled = False
            TextBoxFatherID.BackColor = Color.LightGray
            TextBoxMotherID.ReadOnly = True
            TextBoxMotherID.Enabled = False
            TextBoxMotherID.BackColor = Color.LightGray
            TextBoxUUID.ReadOnly = True
            btnSave.Enabled = False
            btnSave.BackColor = SystemColors.Control
            btnUndo.Enabled = False
            btnUndo.BackColor = SystemColors.Control
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub DataGridViewSiblings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewSiblings.Click
        Try
            If DataGridViewSiblings.RowCount > 0 Then
                'got siblings, lets get one
                Dim iPersonRow As Integer = GetInteger(DataGridViewSiblings.Rows(DataGridViewSiblings.CurrentCell.RowIndex).Cells(0).Value)
                DoubleClickPerson(iPersonRow, 1)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub
    Private Sub DataGridViewChildren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewChildren.Click
        Try
            If DataGridViewChildren.RowCount > 0 Then
                'got children, lets get one
                Dim iPersonRow As Integer = GetInteger(DataGridViewChildren.Rows(DataGridViewChildren.CurrentCell.RowIndex).Cells(0).Value)
                DoubleClickPerson(iPersonRow, 0)
            End If
        Catch ex As Exception
            MsgBox("Can't sort. No records")
        End Try
    End Sub
    Private Sub DataGridViewSpouse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewSpouse.Click
        Try
            If DataGridViewSpouse.RowCount > 0 Then
                'got spouses, lets get one
                Dim iPersonRow As Integer = GetInteger(DataGridViewSpouse.Rows(DataGridViewSpouse.CurrentCell.RowIndex).Cells(0).Value)
                DoubleClickPerson(iPersonRow, 0)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub
    Private Sub DataGridViewOther_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewOther.Click
        Try
            If DataGridViewOther.RowCount > 0 Then
                'got other ties, lets get one
                Dim iPersonRow As Integer = GetInteger(DataGridViewOther.Rows(DataGridViewOther.CurrentCell.RowIndex).Cells(0).Value)
                DoubleClickPerson(iPersonRow, 0)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub TextBoxFather_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxFather.Click
        Dim iRow As Integer = GetInteger(TextBoxFatherRow.Text)     'get the row of the father
        ' Only rows above -1 are opened, but focus moves to the siblings grid either way.
        If iRow > -1 Then DoubleClickPerson(iRow, 0) 'get the siblings etc of the father
        DataGridViewSiblings.Focus()
    End Sub
    Private Sub TextBoxMother_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxMother.Click
        Dim iRow As Integer = GetInteger(TextBoxMotherRow.Text)     'get the row of the mother
        If iRow > -1 Then DoubleClickPerson(iRow, 0) 'get the siblings etc of the mother
        DataGridViewSiblings.Focus()
    End Sub
    ''' <summary>
    ''' Marks the person as edited: sets gbChanged, stamps the time and turns on Save and Undo.
    ''' </summary>
    Private Sub GoLive()

        Try
            'Turn on SaveUNDO buttons unless they typed in the alt-field
            Dim bAltKey As Boolean = My.Computer.Keyboard.AltKeyDown
            ' While Alt is held the change is not marked, so there is no flag, timestamp or button
            ' change.
            If bAltKey Then
                Exit Sub
            End If

            ' This reminder repeats on every marked edit while link changes are pending.
            If gbSourceChanged Then MsgBox("Don't forget to save or cancel changes to Links.", vbOKOnly, "XY Family Tree")

            gbChanged = True
            ' This is a 24-hour stamp in the form yyyy-MM-dd HH:mm:ss. It is refreshed on each
            ' edit and saved with the person.
            TextBoxLastModified.Text = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            btnSave.Enabled = True
            btnSave.BackColor = Color.Lime
            btnUndo.Enabled = True
            btnUndo.BackColor = Color.OrangeRed

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub
    Private Sub GoLiveSource()

        Try
            ' If no row is current, this line throws before any flag is set, so nothing is marked.
            TextBoxDataGridViewSourceRow.Text = CStr(DataGridViewSource.CurrentRow.Index)
            gbSourceChanged = True
            btnSaveSource.Enabled = True
            btnSaveSource.BackColor = Color.Lime
            btnUndoSource.Enabled = True
            btnUndoSource.BackColor = Color.OrangeRed
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try

    End Sub

    Private Sub ComboBoxSex_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxSex.TextChanged
        ' While mbDoubleClickedPerson is set, changes to the sex box are not treated as user
        ' edits.
        If mbDoubleClickedPerson Then
            Exit Sub
        End If
        GoLive()
    End Sub

End Class
