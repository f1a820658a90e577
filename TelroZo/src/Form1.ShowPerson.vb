' Makes one row of the person array the focal person and fills the form from it. DoubleClickPerson
' is the entry point: it may append a blank row, refuses to move while edits are unsaved, then
' calls GetFather, GetMother, GetSiblings, GetChildren and the other relationship fillers before
' copying the row's fields into the controls. It also records the move in the back/forward history
' held in garrVisitedPerson and giPointer. All methods read the shared gArrPerson table, whose
' columns used here are 0 ID, 1 Show/Hide, 2 surname, 4 forename, 6 sex, 7 birth, 9 death, 10
' father ID and 11 mother ID. Option Compare Text makes every string comparison below
' case-insensitive, so "hide" matches "Hide" and "m" matches "M".
Option Compare Text

Imports System.ComponentModel

Imports System.Data.SqlTypes

Imports System.Data.SqlClient 'required for ms sql

Imports System.IO
Imports System.IO.Directory

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports Microsoft.Win32

Imports System.Web

Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private d As String
    ''' <summary>
    ''' GetSiblings sets this to 0 whenever it is called with a LastClick other than 1, so a
    ''' LastClick of 1 keeps its previous value.
    ''' </summary>
    Private h As Integer


    ''' <summary>
    ''' i is an index into the second dimension of gArrPerson, and LastClick is passed on unchanged
    ''' to GetSiblings. mbDoubleClickedPerson stays True for the whole run and is reset after the
    ''' Try block, so it is cleared even when an error is caught.
    ''' </summary>
    Public Sub DoubleClickPerson(ByVal i As Integer, Optional ByVal LastClick As Integer = 0)

        'LastClick is optional.
        'this is called by the child, sibling and parent double-clicks, then form load and datagridviewmain_doubleclick
        mbDoubleClickedPerson = True

        Dim iRow As Integer
        Dim strDispName As String
        Dim iCol As Integer
        Try
            Me.TextBoxDataGridViewSourceRow.Text = 0 'set the gridview row to 0

            ' An index past the end appends one blank row with the next free ID, for example 42
            ' when the highest is 41. Nothing is appended while there are unsaved changes.
            If i > UBound(gArrPerson, 2) And gbChanged = False And gbSourceChanged = False Then
                'clear the array.
                iRow = UBound(gArrPerson, 2)
                ' ReDim Preserve may only grow the last dimension, which is why rows live in the
                ' second index and the 19 columns (0 to 18) stay fixed.
                iRow = iRow + 1
                ReDim Preserve gArrPerson(18, iRow)
                For iCol = 0 To 18
                    gArrPerson(iCol, iRow) = ""
                Next iCol

                ' The new row takes the default name values FORENAME and SURNAME, and every other
                ' column stays as an empty string.
                gArrPerson(0, iRow) = GetMaxPerson(0) + 1
                gArrPerson(4, iRow) = FORENAME
                gArrPerson(2, iRow) = SURNAME
            Else
                iRow = i
            End If

            ' This check runs after the append step, so a refused move never leaves a half-made
            ' row. CloseForm further down still runs in the refused case.
            If gbChanged = True Or gbSourceChanged = True Then
                'dont allow movement to new person until saved or cancelled
                MsgBox("You cannot move until your changes have been saved or canceled.", vbOKOnly, "PELDAREL Family Tree")
            Else

                ' The newly loaded record has no edits yet, so both the person and source
                ' save/undo buttons start disabled and unhighlighted.
                Me.btnSave.Enabled = False : Me.btnSave.BackColor = System.Drawing.SystemColors.Control
                Me.btnUndo.Enabled = False : Me.btnUndo.BackColor = System.Drawing.SystemColors.Control
                Me.btnSaveSource.Enabled = False : Me.btnSaveSource.BackColor = System.Drawing.SystemColors.Control
                Me.btnUndoSource.Enabled = False : Me.btnUndoSource.BackColor = System.Drawing.SystemColors.Control

                ' The relationship panes are filled before the person's own fields. Each filler
                ' reads only gArrPerson and iRow, so their order among themselves does not matter
                ' here.
                Call GetFather(iRow)
                Call GetMother(iRow)
                Call GetSiblings(iRow, LastClick)
                Call GetChildren(iRow)
                Call GetSpouse(iRow)
                Call GetOther(iRow)
                Call GetSource(iRow)

                ' The spaces pad the name inside the text box, for example " John Smith ". The
                ' birth and death parts are appended after it.
                strDispName = " " & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " "

                Call ShowAltNames("Given", iRow)
                Call ShowAltNames("Family", iRow)
                Call ShowAltNames("PlaceOfBirth", iRow)
                Call ShowAltNames("PlaceOfDeath", iRow)

                ' A date string needs at least four characters before a year is shown. A DOB of
                ' "1850" passes and adds " b:" plus GetYear of it, while an empty or two-character
                ' value adds nothing.
                If Len(gArrPerson(7, iRow)) > 3 Then strDispName = strDispName & " b:" & GetYear(gArrPerson(7, iRow))
                If Len(gArrPerson(9, iRow)) > 3 Then strDispName = strDispName & " d:" & GetYear(gArrPerson(9, iRow))

                Me.TextBoxName.Text = strDispName

                Me.TextBoxCurrentRow.Text = iRow

                Me.TextBoxID.Text = gArrPerson(0, iRow)

                ' Any value shorter than three characters, including empty, becomes "Show". The
                ' default is written back into the array as well as into the combo box.
                If Len(gArrPerson(1, iRow)) < 3 Then
                    gArrPerson(1, iRow) = "Show"
                End If

                Me.ComboBoxHide.Text = gArrPerson(1, iRow)
                ' A hidden person is drawn with grey text on a dark grey form. Everyone else gets
                ' black text and the menu item's background colour.
                If gArrPerson(1, iRow) = "Hide" Then
                    Me.TextBoxName.ForeColor = Color.LightGray
                    Me.BackColor = Color.DarkGray
                Else
                    Me.TextBoxName.ForeColor = Color.Black
                    Me.BackColor = Me.ToolStripMenuItem1.BackColor
                End If

                Me.TextBoxForename.Text = gArrPerson(4, iRow)
                Me.TextBoxSurname.Text = gArrPerson(2, iRow)
                Me.TextBoxOtherSurname.Text = gArrPerson(3, iRow)
                Me.TextBoxWhereBorn.Text = gArrPerson(5, iRow)
                ' An empty sex is stored back as "U". GetSiblings and GetChildren then colour that
                ' person grey, because it is neither "M" nor "F".
                If gArrPerson(6, iRow) = "" Then gArrPerson(6, iRow) = "U"
                Me.ComboBoxSex.Text = gArrPerson(6, iRow)
                Me.TextBoxDOB.Text = gArrPerson(7, iRow)
                Me.TextBoxDOD.Text = gArrPerson(9, iRow)
                Me.TextBoxFatherID.Text = gArrPerson(10, iRow)
                Me.TextBoxMotherID.Text = gArrPerson(11, iRow)
                Me.TextBoxWhereDied.Text = gArrPerson(12, iRow)
                Me.TextBoxBriefNote.Text = gArrPerson(13, iRow)
                Me.TextBoxNotes.Text = gArrPerson(14, iRow)
                Me.TextBoxPrivateNotes.Text = gArrPerson(15, iRow)

                Me.lblHasNotes.Text = "" 'this label is used to store the notes and it is used more widely
                If gArrPerson(14, iRow) <> "" Then
                    'set a value here
                    Me.lblHasNotes.Text = gArrPerson(14, iRow)
                End If
                ' The label becomes visible if either public or private notes exist, but its Text
                ' holds only the public notes.
                Me.lblHasNotes.Visible = (gArrPerson(14, iRow) <> "" Or gArrPerson(15, iRow) <> "")

                Me.TextBoxUUID.Text = gArrPerson(16, iRow)
                Me.TextBoxLastModified.Text = gArrPerson(17, iRow)

                Me.lblNoPicture.Visible = False
                ' The picture file name is built as forename, surname, " id" and the ID, for
                ' example "John Smith id42.jpg". The .gif and .jpeg names are tried only while
                ' PictureBox1 still has no image, and the "no picture" label shows only if all
                ' three attempts leave it empty.
                Me.ShowMyImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpg")
                If Me.PictureBox1.Image Is Nothing Then Me.ShowMyImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".gif")
                If Me.PictureBox1.Image Is Nothing Then Me.ShowMyImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpeg")
                If Me.PictureBox1.Image Is Nothing Then Me.lblNoPicture.Visible = True

                'clear the sources
                Me.TextBoxLinkPersonSourceRow.Text = ""
                ' No source is selected for the new person, so every source field is blanked and
                ' the source buttons are hidden until a source row is picked.
                Me.TextBoxSourceRow.Text = ""
                Me.TextBoxSourceFile.Text = ""
                Me.TextBoxSourceCaption.Text = ""
                Me.TextBoxLinkPersonSource.Text = ""
                Me.btnSeeFile.Text = "No file selected"
                Me.btnSeeFile.Visible = False
                Me.btnSeeOthersLinkedToSource.Text = "No link yet"
                Me.btnSeeOthersLinkedToSource.Visible = False
                Me.TextBoxSourceCaption.Enabled = False
                Me.TextBoxLinkPersonSource.Enabled = False
                Me.PictureBoxSource.Image = Nothing

                ' Parent IDs are shown but locked and greyed, so they cannot be typed into
                ' directly from this view.
                Me.TextBoxFatherID.ReadOnly = True
                Me.TextBoxFatherID.Enabled = False
                Me.TextBoxFatherID.BackColor = Color.LightGray
                Me.TextBoxMotherID.ReadOnly = True
                Me.TextBoxMotherID.Enabled = False
                Me.TextBoxMotherID.BackColor = Color.LightGray

                Me.TextBoxUUID.ReadOnly = True

                gbChanged = False 'set this false after running 'code that may trigger changes
                gbSourceChanged = False

                ' giFocalRow is set only after a successful move, so a refused move leaves it
                ' pointing at the previous person.
                giFocalRow = iRow 'set the global

                'Handle the buttons
                If gbArrowClickedForward = True Or gbArrowClickedBackward = True Then
                    'forward button or back button has been clicked
                    Me.btnForward.Enabled = False
                    ' After a back or forward step the history itself is not changed. Forward
                    ' stays enabled only if the next slot holds a nonzero row, because 0 marks an
                    ' empty slot.
                    If giPointer < UBound(garrVisitedPerson) Then
                        If garrVisitedPerson(giPointer + 1) <> 0 Then
                            'forward button can only be visible if we have gone backwards
                            Me.btnForward.Enabled = True
                        End If
                    End If
                    If giPointer > 0 Then
                        Me.btnBack.Enabled = True
                    Else
                        Me.btnBack.Enabled = False
                    End If
                    ' Both arrow flags are cleared so the next ordinary double-click is recorded
                    ' as a new visit.
                    gbArrowClickedForward = False
                    gbArrowClickedBackward = False
                Else
                    'we have clicked a new person
                    If garrVisitedPerson(giPointer) <> iRow Then
                        'we have clicked a new person so add it to the pointer
                        giPointer = giPointer + 1
                        ' When the pointer runs past the end, every entry shifts left by one and
                        ' the oldest is dropped. For example, with UBound 4 and the pointer moving
                        ' from 4 to 5, entries 1 to 4 move into 0 to 3 and the pointer returns to
                        ' 4.
                        If giPointer > UBound(garrVisitedPerson) Then
                            For iCol = 0 To UBound(garrVisitedPerson) - 1
                                garrVisitedPerson(iCol) = garrVisitedPerson(iCol + 1)
                            Next iCol
                            'lose the oldest one if needed
                            giPointer = UBound(garrVisitedPerson)
                        End If
                        ' A new visit becomes the newest entry, and the slots after it are zeroed,
                        ' which discards any forward history. That is why Forward is then
                        ' disabled.
                        garrVisitedPerson(giPointer) = iRow
                        'set all following rows to 0
                        For iCol = giPointer + 1 To UBound(garrVisitedPerson)
                            garrVisitedPerson(iCol) = 0
                        Next
                        Me.btnForward.Enabled = False
                        'the back button is visible if we have gone forwards
                        If giPointer > 0 Then
                            ' Back is enabled only when an earlier visit exists in the history,
                            ' that is when the pointer is above 0.
                            Me.btnBack.Enabled = True
                        Else
                            Me.btnBack.Enabled = False
                        End If
                    Else
                        'no change
                    End If
                End If

                ' Any running long task is reset: the progress bar and Stop button are hidden and
                ' the stop request is cleared.
                Me.ProgressBar1.Visible = False
                Me.btnStop.Visible = False
                gbStop = False

                Call DataGridRowMove(-1)
            End If

            ' The fAscendants form is closed whether or not the move happened.
            Call CloseForm("fAscendants")

        Catch ex As Exception
            ' Errors are reported with Err.Description and the method continues, so the flag reset
            ' below still runs.
            MsgBox(Err.Description)
        End Try

        mbDoubleClickedPerson = False

    End Sub

    ''' <summary>
    ''' Finds the father by the ID in column 10 of the focal row, with a linear scan of rows 1 to
    ''' UBound that compares the Val of each ID. The first match wins and supplies the name, years
    ''' and row index. For example, a father ID of "7" matching row 3 sets TextBoxFatherRow to 3.
    ''' </summary>
    Private Sub GetFather(ByVal iRow As Integer) 'iRow is the focal row

        Dim i As Integer
        Dim iLoop As Integer

        Try
            ' The boxes are cleared first, so an out-of-range row or an unmatched ID leaves them
            ' empty.
            Me.TextBoxFather.Text = ""
            Me.TextBoxFatherRow.Text = ""

            If iRow > UBound(gArrPerson, 2) Then
                Exit Sub
            End If

            i = GetInteger(gArrPerson(10, iRow))
            For iLoop = 1 To UBound(gArrPerson, 2)
                If Val(gArrPerson(0, iLoop)) = i Then
                    ' The format is forename, surname, then GetYear of birth and death joined by
                    ' "-".
                    Me.TextBoxFather.Text = gArrPerson(4, iLoop) & " " & gArrPerson(2, iLoop) & " " & GetYear(gArrPerson(7, iLoop)) & "-" & GetYear(gArrPerson(9, iLoop))
                    Me.TextBoxFatherRow.Text = iLoop
                    Exit For
                End If
            Next iLoop

        Catch ex As Exception
            MsgBox(Err.Description, , "PELDAREL Family Tree")
        End Try

    End Sub
    ''' <summary>
    ''' Works exactly like GetFather, but reads the mother ID from column 11 and fills the mother
    ''' boxes.
    ''' </summary>
    Private Sub GetMother(ByVal iRow As Integer) 'iRow is the focal row

        Dim i As Integer
        Dim iLoop As Integer

        Try
            Me.TextBoxMother.Text = ""
            Me.TextBoxMotherRow.Text = ""

            If iRow > UBound(gArrPerson, 2) Then
                Exit Sub
            End If

            i = GetInteger(gArrPerson(11, iRow))
            For iLoop = 1 To UBound(gArrPerson, 2)
                If Val(gArrPerson(0, iLoop)) = i Then
                    Me.TextBoxMother.Text = gArrPerson(4, iLoop) & " " & gArrPerson(2, iLoop) & " " & GetYear(gArrPerson(7, iLoop)) & "-" & GetYear(gArrPerson(9, iLoop))
                    Me.TextBoxMotherRow.Text = iLoop
                    Exit For
                End If
            Next iLoop

        Catch ex As Exception
            MsgBox(Err.Description, , "PELDAREL Family Tree")
        End Try

    End Sub
    ''' <summary>
    ''' Lists everyone who shares the focal person's father ID or mother ID, including the focal
    ''' person. Grid columns are 0 array row, 1 ID, 2 name, 3 years, 4 father ID and 5 mother ID.
    ''' </summary>
    Private Sub GetSiblings(ByVal iRow As Integer, Optional ByVal LastClick As Integer = 0) 'iRow is the focal row

        Dim iDgRow As Integer
        Dim iLoop As Integer
        Dim iFatherID As Integer
        Dim iMotherID As Integer

        Dim strSex As String

        Dim bgColor As Color

        Try
            If LastClick <> 1 Then
                h = 0
            End If

            If iRow > UBound(gArrPerson, 2) Then
                Exit Sub
            End If

            iFatherID = GetInteger(gArrPerson(10, iRow))
            iMotherID = GetInteger(gArrPerson(11, iRow))
            ' The grid is rebuilt from scratch on every call.
            Me.DataGridViewSiblings.Rows.Clear()

            ' The code treats -1 as "no parent". With both parents missing, only the focal person
            ' is listed, and only its years cell is coloured by sex.
            If iFatherID = -1 And iMotherID = -1 Then
                'no father and no mother so just put the initial row in
                Me.DataGridViewSiblings.Rows.Add(1)
                ' iDgRow is still 0 here, so this fills the single row just added.
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(0).Value = iRow 'row record in gArrPerson
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(1).Value = gArrPerson(0, iRow)
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Value = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow)
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Value = GetYear(gArrPerson(7, iRow)) & "-" & GetYear(gArrPerson(9, iRow))
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(4).Value = gArrPerson(10, iRow)
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(5).Value = gArrPerson(11, iRow)
                strSex = gArrPerson(6, iRow)
                If strSex = "M" Then
                    Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightBlue
                ElseIf strSex = "F" Then
                    Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightPink
                Else
                    'sex is unknown
                    Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightGray
                End If
                'for the main person, ie the one double-clicked on, they are have live font
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.Font = Me.lblLive.Font
                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.BackColor = Me.TextBoxName.BackColor
                Me.DataGridViewSiblings.DefaultCellStyle.SelectionBackColor = Me.TextBoxName.BackColor
            Else
                'gather the siblings
                For iLoop = 1 To UBound(gArrPerson, 2)
                    ' The match uses Or, so half-siblings through either parent are included as
                    ' well as full siblings.
                    If Val(gArrPerson(10, iLoop)) = iFatherID Or Val(gArrPerson(11, iLoop)) = iMotherID Then
                        Me.DataGridViewSiblings.Rows.Add(1)
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(0).Value = iLoop 'row record in gArrPerson
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(1).Value = gArrPerson(0, iLoop)
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Value = gArrPerson(4, iLoop) & " " & gArrPerson(2, iLoop)
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Value = GetYear(gArrPerson(7, iLoop)) & "-" & GetYear(gArrPerson(9, iLoop))
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(4).Value = gArrPerson(10, iLoop)
                        Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(5).Value = gArrPerson(11, iLoop)
                        strSex = gArrPerson(6, iLoop)
                        If strSex = "M" Then
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightBlue
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightBlue
                        ElseIf strSex = "F" Then
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightPink
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightPink
                        Else
                            'sex is unknown
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightGray
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightGray
                        End If

                        'for the main person, ie the one double-clicked on, they are have live font
                        If iLoop = iRow Then
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.Font = Me.lblLive.Font
                            Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Style.BackColor = Me.TextBoxName.BackColor
                            If iDgRow = 0 Then 'the main clicked
                                Me.DataGridViewSiblings.DefaultCellStyle.SelectionBackColor = Me.TextBoxName.BackColor
                            Else
                                Me.DataGridViewSiblings.DefaultCellStyle.SelectionBackColor = Me.DataGridViewSiblings.Rows.Item(0).Cells(3).Style.BackColor
                            End If
                        End If

                        ' Because rows match on either parent, a differing father implies a shared
                        ' mother. For example, with a focal father 5 and mother 6, a row with
                        ' father 9 and mother 6 gets "(Same mother)".
                        If Val(gArrPerson(10, iLoop)) = iFatherID And Val(gArrPerson(11, iLoop)) = iMotherID Then
                            'full sibling
                        Else
                            'not the same father and mother so one is a half sibling
                            If Val(gArrPerson(10, iLoop)) <> iFatherID And iFatherID <> -1 Then
                                Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Value += " " & "(Same mother)"
                            Else
                                ' This is reached only when the fathers agree or the focal father
                                ' is -1, so a differing mother here is labelled "(Same father)" if
                                ' the focal mother is known.
                                If Val(gArrPerson(11, iLoop)) <> iMotherID And iMotherID <> -1 Then
                                    Me.DataGridViewSiblings.Rows.Item(iDgRow).Cells(2).Value += " " & "(Same father)"
                                End If
                            End If
                        End If

                        ' iDgRow advances only for rows added, so it always indexes the grid row
                        ' just filled.
                        iDgRow = iDgRow + 1
                    End If
                Next iLoop
            End If

            ' Users cannot add or delete rows in the rebuilt grid.
            Me.DataGridViewSiblings.AllowUserToAddRows = False
            Me.DataGridViewSiblings.AllowUserToDeleteRows = False
            Me.DataGridViewSiblings.DefaultCellStyle.SelectionForeColor = Color.Black

        Catch ex As Exception
            MsgBox(Err.Description, , "PELDAREL Family Tree")
        End Try

    End Sub
    ''' <summary>
    ''' Lists every row whose father or mother ID equals the focal person's ID. For example, with a
    ''' focal ID of 12, a row whose column 11 is "12" is listed. It uses the same column layout and
    ''' sex colours as the sibling grid.
    ''' </summary>
    Private Sub GetChildren(ByVal iRow As Integer) 'iRow is the focal row

        Dim iDgRow As Integer
        Dim iLoop As Integer
        Dim iID As Integer

        Dim strSex As String

        Dim bgColor As Color

        If iRow > UBound(gArrPerson, 2) Or iRow = 0 Then 'iRow is one person before the total people and to stop an error the first time the form is opened
            Exit Sub
        End If

        Try
            ' The ID is taken from column 0 of the focal row and compared against each row's
            ' parent columns with Val.
            iID = gArrPerson(0, iRow)

            ' The grid is cleared only after the guard above, so an early exit leaves the previous
            ' children in place.
            Me.DataGridViewChildren.Rows.Clear()

            'gather the children
            For iLoop = 1 To UBound(gArrPerson, 2)
                If Val(gArrPerson(10, iLoop)) = iID Or Val(gArrPerson(11, iLoop)) = iID Then
                    Me.DataGridViewChildren.Rows.Add(1)
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(0).Value = iLoop 'row record in gArrPerson
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(1).Value = gArrPerson(0, iLoop)
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(2).Value = gArrPerson(4, iLoop) & " " & gArrPerson(2, iLoop)
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(3).Value = GetYear(gArrPerson(7, iLoop)) & "-" & GetYear(gArrPerson(9, iLoop))
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(4).Value = gArrPerson(10, iLoop)
                    Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(5).Value = gArrPerson(11, iLoop)
                    strSex = gArrPerson(6, iLoop)
                    If strSex = "M" Then
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightBlue
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightBlue
                    ElseIf strSex = "F" Then
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightPink
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightPink
                    Else
                        'sex is unknown
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(2).Style.BackColor = Color.LightGray
                        Me.DataGridViewChildren.Rows.Item(iDgRow).Cells(3).Style.BackColor = Color.LightGray
                    End If
                    iDgRow = iDgRow + 1
                End If
            Next iLoop

            Me.DataGridViewChildren.AllowUserToAddRows = False
            Me.DataGridViewChildren.AllowUserToDeleteRows = False

            ' The selection colour is copied from the current row's years cell only when at least
            ' one child was added.
            If Me.DataGridViewChildren.Rows.Count > 0 Then
                Me.DataGridViewChildren.DefaultCellStyle.SelectionForeColor = Color.Black
                Me.DataGridViewChildren.DefaultCellStyle.SelectionBackColor = Me.DataGridViewChildren.CurrentRow.Cells(3).Style.BackColor
            End If

        Catch ex As Exception
            ' Unlike the other fillers, this one shows a fixed message instead of the error text.
            MsgBox("An error has occurred in the 'get children' function.", vbOKOnly, "PELDAREL Family Tree")
        End Try

    End Sub

End Class
