' Option Compare Text makes the string comparisons below case-insensitive, including =, Like,
' Select Case and InStr without a compare argument. The TextChanged handlers mark the record as
' edited through GoLive, unless mbDoubleClickedPerson is set. ShowMyImage and ShowSourceImage load
' pictures into the two picture boxes. btnFind_Click collects matching person rows from gArrPerson
' by wildcard text, alternative-name groups or source links, and lists them, without duplicates,
' in a new fclsChildFind window. The sibling and father buttons open a prefilled
' fclsChildAddPerson dialog, but only while no unsaved changes are flagged.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While mbDoubleClickedPerson is set, the boxes are being filled from a stored person, so that
    ''' text change must not count as a user edit; otherwise GoLive is called.
    ''' </summary>
    Private Sub TextBoxForename_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxForename.TextChanged
        If mbDoubleClickedPerson = True Then
            ' do not change - will generate unwanted changes.
        Else
            ' An empty box or the FORENAME placeholder text is not treated as an edit, so showing
            ' the placeholder never calls GoLive.
            If TextBoxForename.Text = ("") Or TextBoxForename.Text = (FORENAME) Then Exit Sub
            GoLive()
        End If
    End Sub

    Private Sub TextBoxSurname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSurname.TextChanged
        If mbDoubleClickedPerson = True Then
            ' do not change - will generate unwanted changes.
        Else
            ' The SURNAME placeholder and an empty box are ignored, as for the forename.
            If TextBoxSurname.Text = ("") Or TextBoxSurname.Text = (SURNAME) Then Exit Sub
            GoLive()
        End If
    End Sub


    ''' <summary>
    ''' Unlike the two name boxes, this handler has no placeholder check, so any change, including
    ''' clearing the box, calls GoLive.
    ''' </summary>
    Private Sub TextBoxOtherSurname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxOtherSurname.TextChanged
        If mbDoubleClickedPerson = True Then
            'leave don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub


    Private Sub TextBoxWhereBorn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWhereBorn.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave do not change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    Private Sub TextBoxWhereDied_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWhereDied.TextChanged
        If mbDoubleClickedPerson = True Then
            'don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub


    Private Sub TextBoxDOB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDOB.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    Private Sub TextBoxDOD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDOD.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave do not change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    ''' <summary>
    ''' Typing a father ID counts as an edit just like the text fields do.
    ''' </summary>
    Private Sub TextBoxFatherID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFatherID.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave this, it will generate unwanted changes.
        Else
            GoLive()
        End If

    End Sub

    Private Sub TextBoxMotherID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMotherID.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave this, it will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub


    Private Sub TextBoxBriefNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBriefNote.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    Private Sub TextBoxNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNotes.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    Private Sub TextBoxPrivateNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPrivateNotes.TextChanged
        If mbDoubleClickedPerson = True Then
            ' leave don't change - will generate unwanted changes.
        Else
            GoLive()
        End If
    End Sub

    ''' <summary>
    ''' Takes a file name relative to the family's links folder, not a full path.
    ''' </summary>
    Private Sub ShowMyImage(ByVal fileToDisplay As String)
        Try
            ' The previous bitmap is disposed before a new one is loaded, so the file it was read
            ' from is released.
            If MyImage Is Nothing = False Then
                MyImage.Dispose()
            End If
            ' Display a file.
            Dim strLinkFolder As String = Replace(gsFamilyPath & "links\", "\", Path.DirectorySeparatorChar)
            If My.Computer.FileSystem.FileExists(strLinkFolder & fileToDisplay) Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                MyImage = New Bitmap(strLinkFolder & fileToDisplay)
                PictureBox1.Image = MyImage
                ' Tag keeps the full path of the shown file; it is set to empty whenever no
                ' picture is shown.
                PictureBox1.Tag = strLinkFolder & fileToDisplay
            Else
                PictureBox1.Image = Nothing
                PictureBox1.Tag = ""
            End If
        Catch ex As Exception
            PictureBox1.Image = Nothing
            PictureBox1.Tag = ""
            MsgBox("There is something wrong with the picture: " & fileToDisplay, , "XY Family Tree")
        End Try
    End Sub
    ''' <summary>
    ''' Unlike ShowMyImage, this takes a full path; the existence check uses it as given, and only
    ''' the Bitmap load converts its separators.
    ''' </summary>
    Private Sub ShowSourceImage(ByVal fileToDisplay As String)
        Try
            If MySourceImage Is Nothing = False Then
                MySourceImage.Dispose()
            End If
            ' Display a file.
            If My.Computer.FileSystem.FileExists(fileToDisplay) Then
                PictureBoxSource.SizeMode = PictureBoxSizeMode.Zoom
                MySourceImage = New Bitmap(Replace(fileToDisplay, "\", Path.DirectorySeparatorChar))
                PictureBoxSource.Image = MySourceImage
                PictureBoxSource.Tag = fileToDisplay
                ' lblNoImage is visible exactly when PictureBoxSource has no image.
                lblNoImage.Visible = False
            Else
                PictureBoxSource.Image = Nothing
                PictureBoxSource.Tag = ""
                lblNoImage.Visible = True
            End If
        Catch ex As Exception
            ' is not an image file, so cannot display. Must fall back to opening it in Windows.
            PictureBoxSource.Image = Nothing
            lblNoImage.Visible = True
            ' Blanking these captions matters elsewhere: btnFind_Click picks its branch by
            ' comparing the sender's text with button captions.
            btnSeeFile.Text = ""
            btnSeeOthersLinkedToSource.Text = ""
            Try
                ' The path in btnSeeFile.Tag is handed to the operating system to open with its
                ' default program; if that also fails, the user gets a message instead.
                System.Diagnostics.Process.Start(btnSeeFile.Tag)
            Catch ex2 As Exception
                MsgBox("XY cannot display this type of file.", , "XY Family Tree")
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Handles both btnFind and btnSeeOthersLinkedToSource, and can also be called with other
    ''' senders. Every branch fills sArr with person row numbers; the results are then de-duplicated
    ''' and written into the find window's grid.
    ''' </summary>
    Public Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click, btnSeeOthersLinkedToSource.Click
        ' Searching is blocked while person or source edits are unsaved.
        If gbChanged = True Or gbSourceChanged = True Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
            Exit Sub
        End If
        Try
            Dim RowCounter As Integer
            If DataGridViewSource.Rows.Count > 0 Then
                ' The value "nowt" in btnFind.Tag means no picture ID has been remembered yet. The
                ' ID is then read from the first cell of the current source row and kept in the
                ' Tag; later calls reuse the Tag.
                If btnFind.Tag = ("nowt") Then
                    gstrLastPictureID = DataGridViewSource.CurrentRow.Cells.Item(0).Value
                    btnFind.Tag = gstrLastPictureID
                Else
                    gstrLastPictureID = btnFind.Tag
                End If
            End If

            ' Any open find window is closed first, so only one result list exists at a time.
            CloseForm("fclsChildFind")

            ' Results start at index 1, and slot 0 is never a result. intArrPointer holds the last
            ' used index, so it stays 0 when nothing matches and the output loop does not run.
            Dim sArr(0) As String
            Dim intArrPointer As Integer
            ' need to put a string in the box to ensure wild search on String 
            Dim f As New fclsChildFind

            f.Show()
            ' The new window's Tag receives the current person's row text.
            f.Tag = TextBoxCurrentRow.Text
            Dim sFind As String = TextBoxFind.Text
            ' Each pass halves every run of spaces, rounded up. Five passes bring a run of up to
            ' 32 spaces down to one; for example, 32 becomes 16, 8, 4, 2, then 1.
            For RowCounter = 1 To 5
                sFind = Replace(sFind, "  ", " ")
            Next


            ' change spaces to wildcards for each word. e.g. mat riz -> *mat*riz* 
            sFind = "*" & (Replace(sFind, " ", "*")) & "*"
            ' j counts the grid rows actually written, which can be fewer than the matches because
            ' of duplicates.
            Dim i, PersonRow, FindGroupID As Integer
            Dim j As Integer
            f.DataGridViewFound.Rows.Clear()
            ' Button.ToString yields "System.Windows.Forms.Button, Text: " followed by the
            ' caption, so the branch depends on the button captions at the moment of the call.
            If sender.ToString = "System.Windows.Forms.Button, Text: " & btnFind.Text Then
                ' An empty find box gives "**", which would match every person.
                If sFind = "**" Then
                    MsgBox("Please put some text in the box")
                    Exit Sub
                End If
                ' search is for text in fields 4, 2, 3, 7, 9, 13, 5, 12, 14, 15, 16
                For i = 1 To gArrPerson.GetUpperBound(1)
                    Dim match As Boolean

                    match = (gArrPerson(4, i) & " " & gArrPerson(2, i) & " " & gArrPerson(3, i) & " " & gArrPerson(7, i) &
                             " " & gArrPerson(9, i) & " " & gArrPerson(13, i) & " " & gArrPerson(5, i) & " " & gArrPerson(12, i) & " " &
                             gArrPerson(14, i) & " " & gArrPerson(15, i) & " " & gArrPerson(16, i) Like sFind)
                    If match Then
                        intArrPointer = sArr.GetUpperBound(0) + 1
                        ReDim Preserve sArr(intArrPointer)
                        sArr(intArrPointer) = i
                    End If
                Next
                ' now check any alternative names
                If chkAltNames.Checked = True Then
                    ' WhichGroupHasNameInList gives the group ID for the typed text. Every name
                    ' list entry whose column 0 holds that ID is then searched for in the
                    ' given-name column 4.
                    FindGroupID = WhichGroupHasNameInList("Given", Me.TextBoxFind.Text)
                    If FindGroupID > 0 Then MsgBox("Will also find in Given Names: " & vbCrLf & vbCrLf & AllNamesInGroup("Given", FindGroupID))
                    For j = 1 To garrNamesGiven.GetUpperBound(1)
                        'check if it's in the same group
                        If FindGroupID = garrNamesGiven(0, j) Then
                            For PersonRow = 1 To gArrPerson.GetUpperBound(1)
                                ' then check find name as group matches?
                                If InStr(gArrPerson(4, PersonRow) & " ", garrNamesGiven(1, j)) Then
                                    intArrPointer = sArr.GetUpperBound(0) + 1
                                    ReDim Preserve sArr(intArrPointer)
                                    sArr(intArrPointer) = PersonRow
                                End If
                            Next
                        End If
                    Next
                    ' Family names?
                    FindGroupID = WhichGroupHasNameInList("Family", Me.TextBoxFind.Text)
                    If FindGroupID > 0 Then MsgBox("Will also find in Family Names: " & vbCrLf & vbCrLf & AllNamesInGroup("Family", FindGroupID))
                    For j = 1 To garrNamesFamily.GetUpperBound(1)
                        'check if it's in the same group
                        If FindGroupID = garrNamesFamily(0, j) Then
                            For PersonRow = 1 To gArrPerson.GetUpperBound(1)
                                ' then check find name as group matches?
                                If InStr(gArrPerson(2, PersonRow) & " ", garrNamesFamily(1, j)) Then
                                    intArrPointer = sArr.GetUpperBound(0) + 1
                                    ReDim Preserve sArr(intArrPointer)
                                    sArr(intArrPointer) = PersonRow
                                End If
                            Next
                        End If
                    Next
                    ' Places alt names?
                    FindGroupID = WhichGroupHasNameInList("PlaceOfBirth", Me.TextBoxFind.Text)
                    If FindGroupID > 0 Then MsgBox("Will also find in Places of Birth and Death: " & vbCrLf & vbCrLf & AllNamesInGroup("PlaceOfBirth", FindGroupID))
                    For j = 1 To garrNamesPlace.GetUpperBound(1)
                        'check if it's in the same group
                        If FindGroupID = garrNamesPlace(0, j) Then
                            For PersonRow = 1 To gArrPerson.GetUpperBound(1)
                                ' then check find name as group matches?
                                If InStr(gArrPerson(5, PersonRow) & " " & gArrPerson(12, PersonRow) & " ", garrNamesPlace(1, j)) Then
                                    intArrPointer = sArr.GetUpperBound(0) + 1
                                    ReDim Preserve sArr(intArrPointer)
                                    sArr(intArrPointer) = PersonRow
                                End If
                            Next
                        End If
                    Next
                End If
            ElseIf sender.ToString = "System.Windows.Forms.Button, Text: " & btnFindSource.Text Then
                ' The box must not be empty, but the match itself uses the source ID from
                ' gArrSource at the row held in TextBoxSourceRow. If that text is not a number,
                ' CInt throws and the outer handler shows the error.
                If TextBoxFindSource.Text = ("") Then
                    MsgBox("Please put something in the box.", MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
                Dim iPersonRow As Integer
                f.Text = "People sharing a source"
                For i = 1 To gArrLinkPersonSource.GetUpperBound(1)
                    If gArrLinkPersonSource(1, i) = gArrSource(0, CInt(TextBoxSourceRow.Text)) Then
                        ' Link rows store a person ID in column 0 and a source ID in column 1;
                        ' GetPersonRowFromID turns the person ID into a gArrPerson row.
                        iPersonRow = GetPersonRowFromID(gArrLinkPersonSource(0, i))

                        intArrPointer = sArr.GetUpperBound(0) + 1
                        ReDim Preserve sArr(intArrPointer)
                        sArr(intArrPointer) = iPersonRow
                    End If
                Next
            ElseIf sender.ToString = "System.Windows.Forms.Button, Text: " & btnSeeOthersLinkedToSource.Text Then
                ' See others linked to this source button
                Dim iPersonRow As Integer
                f.Text = "People sharing a source"
                For i = 1 To gArrLinkPersonSource.GetUpperBound(1)
                    If gArrLinkPersonSource(1, i) = gArrSource(0, CInt(TextBoxSourceRow.Text)) Then
                        iPersonRow = GetPersonRowFromID(gArrLinkPersonSource(0, i))

                        intArrPointer = sArr.GetUpperBound(0) + 1
                        ReDim Preserve sArr(intArrPointer)
                        sArr(intArrPointer) = iPersonRow
                    End If
                Next
            Else ' probably from selecting a file in the Sources grid in the source table. 
                ' When the sender is not one of the buttons, its ToString value is matched
                ' directly against the source column of gArrLinkPersonSource.
                f.Text = "People sharing a source file"
                For i = 1 To gArrLinkPersonSource.GetUpperBound(1)
                    If gArrLinkPersonSource(1, i) = (sender.ToString) Then
                        PersonRow = GetPersonRowFromID(gArrLinkPersonSource(0, i))
                        intArrPointer = sArr.GetUpperBound(0) + 1
                        ReDim Preserve sArr(intArrPointer)
                        sArr(intArrPointer) = PersonRow
                    End If
                Next
            End If

            ' now add all results to datagrid
            j = 0

            Dim writeTheRow As Boolean
            ' Each candidate is compared with every earlier slot, so only its first occurrence is
            ' written. For example, sArr holding 5, 9, 5 from index 1 writes rows 5 and 9 and
            ' skips the second 5.
            For i = 1 To intArrPointer
                PersonRow = sArr(i)
                ' make sure there's no duplicates!
                writeTheRow = True
                For k As Integer = 0 To i - 1
                    If PersonRow = sArr(k) Then
                        writeTheRow = False
                        Exit For
                    End If
                Next
                If writeTheRow = False Then Continue For

                ' The grid was cleared at the start, so the row just added has index j.
                f.DataGridViewFound.Rows.Add(1)
                ' Cell 0 holds the gArrPerson row and cell 1 the person ID. Cell 2 joins the given
                ' and family names, and cell 3 shows birth-death years from columns 7 and 9. Cells
                ' 4 and 5 show columns 10 and 11, the father and mother IDs.
                f.DataGridViewFound.Rows.Item(j).Cells(0).Value = PersonRow
                f.DataGridViewFound.Rows.Item(j).Cells(1).Value = gArrPerson(0, PersonRow)

                f.DataGridViewFound.Rows.Item(j).Cells(2).Value = gArrPerson(4, PersonRow) & " " & gArrPerson(2, PersonRow)
                f.DataGridViewFound.Rows.Item(j).Cells(3).Value = GetYear(gArrPerson(7, PersonRow)) & "-" & GetYear(gArrPerson(9, PersonRow))
                f.DataGridViewFound.Rows.Item(j).Cells(4).Value = gArrPerson(10, PersonRow)
                f.DataGridViewFound.Rows.Item(j).Cells(5).Value = gArrPerson(11, PersonRow)
                ' The sex in column 6 colours the first three visible cells. Under Option Compare
                ' Text, lower-case "m" and "f" also match; any other value is grey.
                Select Case gArrPerson(6, PersonRow)
                    Case "M"
                        f.DataGridViewFound.Rows.Item(j).Cells(1).Style.BackColor = Color.LightBlue
                        f.DataGridViewFound.Rows.Item(j).Cells(2).Style.BackColor = Color.LightBlue
                        f.DataGridViewFound.Rows.Item(j).Cells(3).Style.BackColor = Color.LightBlue
                    Case "F"
                        f.DataGridViewFound.Rows.Item(j).Cells(1).Style.BackColor = Color.LightPink
                        f.DataGridViewFound.Rows.Item(j).Cells(2).Style.BackColor = Color.LightPink
                        f.DataGridViewFound.Rows.Item(j).Cells(3).Style.BackColor = Color.LightPink
                    Case Else
                        f.DataGridViewFound.Rows.Item(j).Cells(1).Style.BackColor = Color.LightGray
                        f.DataGridViewFound.Rows.Item(j).Cells(2).Style.BackColor = Color.LightGray
                        f.DataGridViewFound.Rows.Item(j).Cells(3).Style.BackColor = Color.LightGray
                End Select
                j = j + 1
            Next
            f.DataGridViewFound.AllowUserToAddRows = False
            f.DataGridViewFound.AllowUserToDeleteRows = False
            ' With at least one row, a current row exists; selection then keeps that row's colour
            ' with black text instead of the default highlight.
            If j > 0 Then
                f.DataGridViewFound.DefaultCellStyle.SelectionForeColor = Color.Black
                f.DataGridViewFound.DefaultCellStyle.SelectionBackColor = f.DataGridViewFound.CurrentRow.Cells(3).Style.BackColor
            End If
            ' Enter no longer triggers a search; TextBoxFind_KeyPress restores btnFind as the
            ' accept button on the next key typed in the find box.
            Me.AcceptButton = Nothing
        Catch ex As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    Private Sub TextBoxFind_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFind.KeyPress
        ' Any key typed in the find box makes Enter run btnFind.
        AcceptButton = btnFind
    End Sub


    Private Sub btnSibling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSibling.Click
        Try
            ' Adding is blocked while unsaved edits exist, as in btnFind_Click.
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            End If

            If TextBoxSurname.Text = "" Or TextBoxSurname.Text = SURNAME Then
                MsgBox("Please show a family name before continuing.", , "XY Family Tree")
                Exit Sub
            End If

            ' check for license and # of people
            If gbLicensed = False Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If

            Dim iFath, iMoth As Integer
            CloseForm("fclsChildAddPerson")
            Dim f As New fclsChildAddPerson
            f.Text = "Adding a Sibling"
            ' The new person ID is one above the value GetMaxPerson(0) returns.
            f.TextBoxNewID.Text = GetMaxPerson(0) + 1

            ' The sibling inherits the current person's father and mother IDs from columns 10 and
            ' 11, but only when the matching parent row box is not empty.
            If Len(TextBoxFatherRow.Text) <> 0 Then f.TextBoxFatherID.Text = gArrPerson(10, GetInteger(TextBoxCurrentRow.Text))
            If Len(TextBoxMotherRow.Text) <> 0 Then f.TextBoxMotherID.Text = gArrPerson(11, GetInteger(TextBoxCurrentRow.Text))
            ' Len compared with False is true for zero length, so the no-parent label shows only
            ' when neither parent row is known.
            If Len(TextBoxFatherRow.Text) = False And Len(TextBoxMotherRow.Text) = False Then
                f.lblNoParent.Visible = True
            Else
                f.lblNoParent.Visible = False
            End If
            ' pstrOpenArgs passes the mode string to the add-person dialog.
            f.pstrOpenArgs = "sibling"
            f.TextBoxSurname.Text = TextBoxSurname.Text
            f.Top = Me.Top + (50)
            f.Left = Me.Left + (50)

            ' ShowDialog blocks, so the following lines run only after the dialog has closed.
            f.ShowDialog()

            ' The parent IDs left in the dialog's text boxes are turned back into rows. A combo
            ' item is selected only when the lookup returns a positive row.
            iFath = GetPersonRowFromID(f.TextBoxFatherID.Text)
            If iFath > 0 Then f.ComboBoxFatherID.SelectedItem = MakeComboItem(iFath)

            iMoth = GetPersonRowFromID(f.TextBoxMotherID.Text)
            If iMoth > 0 Then f.ComboBoxMotherID.SelectedItem = MakeComboItem(iMoth)

        Catch ex As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    Private Sub btnFather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFather.Click
        Try
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            End If
            ' A family name is required because the dialog copies a surname from the current
            ' person.
            If TextBoxSurname.Text = "" Or TextBoxSurname.Text = SURNAME Then
                MsgBox("Please show a family name before continuing.", , "XY Family Tree")
                Exit Sub
            End If

            ' check for license and # of people
            If gbLicensed = False Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If

            ' A person already holding a father row cannot get another father this way.
            If TextBoxFatherRow.Text <> "" Then
                MsgBox("This person already has a father.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            CloseForm("fclsChildAddPerson")
            Dim f As New fclsChildAddPerson
            f.Text = "Adding Father"

            ' The parent pickers and their labels are hidden, since the person being added is
            ' himself the parent.
            f.ComboBoxFatherID.Visible = False
            f.ComboBoxMotherID.Visible = False
            f.TextBoxFatherID.Visible = False
            f.TextBoxMotherID.Visible = False
            f.lblPresumed.Visible = False
            f.Label5.Visible = False
            f.Label9.Visible = False

            ' piRowFocalPerson tells the dialog which existing row the new father belongs to.
            f.piRowFocalPerson = TextBoxCurrentRow.Text
            f.pstrOpenArgs = "father"
            f.TextBoxNewID.Text = GetMaxPerson(0) + 1
            f.ComboBoxSex.Text = "M"
            ' The surname comes from column 2 of the stored current row, not from the surname text
            ' box, so unsaved typing there is not used.
            f.TextBoxSurname.Text = gArrPerson(2, GetInteger(TextBoxCurrentRow.Text))
            f.lblNoParent.Text = "Use this form if the father is not already in the system. " & vbCrLf & "If the father already has an ID, you should close this form and change father to that ID."
            f.lblNoParent.Visible = True
            f.Top = Me.Top + (50)
            f.Left = Me.Left + (50)

            f.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub


End Class
