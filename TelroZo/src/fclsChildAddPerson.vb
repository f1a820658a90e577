''' <summary>
''' A dialog that appends a new person to the global gArrPerson table, where each person is a column
''' of 19 string slots, and can link them as father or mother of a focal person. Load fills the
''' father and mother combos from existing male and female columns, and picking an entry copies its
''' ID into the matching textbox. Save validates the form, writes the new column, may add
''' placeholder unknown parents and a marriage, persists through SavePerson and SaveMarriage,
''' refreshes Form1 and closes. Load and Save both read pstrOpenArgs, so it and piRowFocalPerson
''' must be set before the form loads.
''' </summary>
Public Class fclsChildAddPerson

    ''' <summary>
    ''' Column in gArrPerson of the person whose father (slot 10) or mother (slot 11) becomes the
    ''' new ID; read only when pstrOpenArgs is "father" or "mother".
    ''' </summary>
    Public piRowFocalPerson As Integer
    ''' <summary>
    ''' Mode string: "father" or "mother" links the new person to the focal person, "other" leaves
    ''' them unlinked, and any other value allows placeholder parents to be created.
    ''' </summary>
    Public pstrOpenArgs As String

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim intRow As Integer
        Dim intNum As Integer
        Dim strNum As String
        Dim intRowAdd As Integer
        Dim intEroqCount As Integer
        Dim i As Integer
        Dim iMarriagesUpper As Integer

        Try

            ' MUST HAVE ONE OR MORE GIVEN NAMES AND FAMILY NAME
            If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                MsgBox("Please show at least one given name and one family name.", , "XY Family Tree")
                Exit Sub
            End If

            ' MUST BE SPECIFIED AS M, F or U.Double check cos the combo is dropped down used, not just typed in.
            If ComboBoxSex.Text = "M" Or ComboBoxSex.Text = "F" Or ComboBoxSex.Text = "U" Then
            Else
                MsgBox("Please indicate the sex of this new person as M or F.", , "XY Family Tree")
                Exit Sub
            End If

            ' People are columns because ReDim Preserve can only resize the last dimension; with
            ' an upper bound of 40, the new person goes into column 41.
            intRow = gArrPerson.GetUpperBound(1) + 1
            ReDim Preserve gArrPerson(18, intRow)

            ' Numeric form of the new ID, used to number the placeholder parents as intNum + 1 and
            ' intNum + 2.
            intNum = GetInteger(TextBoxNewID.Text)

            ' Blanks every slot, including 16 to 18, which this form never fills, so no slot of
            ' the new column is left as Nothing.
            For i = 0 To 18
                gArrPerson(i, intRow) = ""
            Next i

            gArrPerson(0, intRow) = Trim(TextBoxNewID.Text)     ' unique ID
            gArrPerson(1, intRow) = "Show"
            gArrPerson(2, intRow) = Trim(TextBoxSurname.Text)
            gArrPerson(3, intRow) = Trim(TextBoxOtherSurname.Text)

            gArrPerson(4, intRow) = Trim(TextBoxForename.Text)
            gArrPerson(5, intRow) = Trim(TextBoxWhereBorn.Text)
            gArrPerson(6, intRow) = UCase(ComboBoxSex.Text)
            gArrPerson(7, intRow) = Trim(TextBoxDOB.Text)
            ' Slot 8 holds the year taken from the date-of-birth text, separately from the full
            ' text in slot 7.
            gArrPerson(8, intRow) = GetYear(TextBoxDOB.Text)

            gArrPerson(9, intRow) = Trim(TextBoxDOD.Text)
            gArrPerson(10, intRow) = Trim(TextBoxFatherID.Text)
            gArrPerson(11, intRow) = Trim(TextBoxMotherID.Text)
            gArrPerson(12, intRow) = Trim(TextBoxWhereDied.Text)
            gArrPerson(13, intRow) = Trim(TextBoxBriefNote.Text)
            gArrPerson(14, intRow) = Trim(TextBoxNotes.Text)
            gArrPerson(15, intRow) = Trim(TextBoxPrivateNotes.Text)

            ' Update focal person; i.e.
            ' the calling person who's parents this one is going to be
            If pstrOpenArgs = "father" Then
                ' Points the focal person's father slot at the new person; the next If does the
                ' same for the mother slot.
                gArrPerson(10, piRowFocalPerson) = TextBoxNewID.Text
            End If
            If pstrOpenArgs = "mother" Then
                gArrPerson(11, piRowFocalPerson) = TextBoxNewID.Text
            End If

            ' IF NO FATHER AND NO MOTHER TYPED,  add unknowns as parents of the new person and marriage
            'i.e. adding a sibling or child where other parent is unknown
            ' but not if calling from familychildAdd, familyAdd or OtherAdd
            'in all these cases one would still be present as open args may be father or mother
            If TextBoxFatherID.TextLength = 0 And TextBoxMotherID.TextLength = 0 Then

                ' Placeholders are made only outside the three named modes, such as when adding a
                ' sibling or child with neither parent given.
                If pstrOpenArgs = "father" Or pstrOpenArgs = "mother" Or pstrOpenArgs = "other" Then    ' ignore
                Else
                    intEroqCount = 0
                    For intRowAdd = 0 To gArrPerson.GetUpperBound(1)
                        If InStr(gArrPerson(4, intRowAdd), "unknown") <> 0 Then
                            intEroqCount = intEroqCount + 1
                        End If
                    Next intRowAdd

                    ' The father placeholder takes the column after the new person and the mother
                    ' the column after that; with intNum 120 in column 41, the father is ID 121 in
                    ' column 42 and the mother ID 122 in column 43.
                    intRowAdd = intRow + 1  ' i.e. the next row to be added
                    ReDim Preserve gArrPerson(18, intRowAdd)

                    For i = 0 To 18
                        gArrPerson(i, intRowAdd) = ""
                    Next i

                    gArrPerson(0, intRowAdd) = intNum + 1
                    gArrPerson(1, intRowAdd) = "Show"
                    gArrPerson(2, intRowAdd) = TextBoxSurname.Text
                    ' Embedding the child's name in the forename slot keeps each set of unknown
                    ' parents distinguishable in lists.
                    gArrPerson(4, intRowAdd) = "unknown father of " & Trim(TextBoxForename.Text) & " " & Trim(TextBoxSurname.Text) & " and siblings"
                    gArrPerson(6, intRowAdd) = "M"

                    gArrPerson(10, intRow) = intNum + 1
                    ' The row at giFocalRow also receives this father, so the new person and the
                    ' focal person share parents.
                    gArrPerson(10, giFocalRow) = intNum + 1

                    intRowAdd = intRow + 2
                    ReDim Preserve gArrPerson(18, intRowAdd)
                    For i = 0 To 18
                        gArrPerson(i, intRowAdd) = ""
                    Next i
                    gArrPerson(0, intRowAdd) = intNum + 2
                    gArrPerson(1, intRowAdd) = "Show"
                    gArrPerson(2, intRowAdd) = TextBoxSurname.Text
                    gArrPerson(4, intRowAdd) = "unknown mother of " & Trim(TextBoxForename.Text) & " " & Trim(TextBoxSurname.Text) & " and siblings"
                    gArrPerson(6, intRowAdd) = "F"

                    gArrPerson(11, intRow) = intNum + 2
                    gArrPerson(11, giFocalRow) = intNum + 2

                    ' Add marriage
                    strNum = GetMaxMarriage(0) + 1
                    ' The marriage table also grows by columns; slot 0 is a number one above
                    ' GetMaxMarriage(0), and slots 1 and 2 hold the two partner IDs.
                    iMarriagesUpper = gArrMarriage.GetUpperBound(1) + 1
                    ReDim Preserve gArrMarriage(7, iMarriagesUpper)
                    ' This loop reuses intRow, so from here on it no longer holds the new person's
                    ' column.
                    For intRow = 0 To 6
                        gArrMarriage(intRow, iMarriagesUpper) = ""
                    Next
                    gArrMarriage(0, iMarriagesUpper) = strNum
                    ' intRowAdd - 1 is the father placeholder's column and intRowAdd the mother's.
                    gArrMarriage(1, iMarriagesUpper) = gArrPerson(0, intRowAdd - 1)
                    gArrMarriage(2, iMarriagesUpper) = gArrPerson(0, intRowAdd)
                    SaveMarriage()

                    MsgBox("When creating this sibling it was necessary to create unknown parents." & vbCrLf & _
                    "To help distinguish between unknowns a description was added automatically.")
                End If
            End If   ' not add person to other 2 chosen

            ' Saving comes after every array edit, so the new person, the focal links and any
            ' placeholders are written together.
            SavePerson()
            gbChanged = False
            gbSourceChanged = False

            'NOTE - IF FATHER OR MOTHER THE NEXT IF'S HELP TO JUDGE WHETHER A MARRIAGE SHOULD BE QUIETLY SAVED
            If pstrOpenArgs = "father" Or pstrOpenArgs = "mother" Then

                'If both parents present assume the marriage has been added
                'Also if both parents are unknown the marriage should not be added
                If gArrPerson(10, giFocalRow) = "" Or gArrPerson(11, giFocalRow) = "" Then
                    ' One of father or mother, but not both
                Else
                    'i.e. give user the opportunity to add marriage
                    If MsgBox("Do you want to show a marriage for the parents of " & Form1.TextBoxName.Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        ' This is reached only when both parent slots of the focal row are filled,
                        ' meaning the new person completes a pair; the marriage takes its partner
                        ' IDs from piRowFocalPerson.
                        strNum = GetMaxMarriage(0) + 1
                        iMarriagesUpper = gArrMarriage.GetUpperBound(1) + 1
                        ReDim Preserve gArrMarriage(7, iMarriagesUpper)
                        For intRow = 0 To 6
                            gArrMarriage(intRow, iMarriagesUpper) = ""
                        Next
                        gArrMarriage(0, iMarriagesUpper) = strNum
                        gArrMarriage(1, iMarriagesUpper) = gArrPerson(10, piRowFocalPerson)
                        gArrMarriage(2, iMarriagesUpper) = gArrPerson(11, piRowFocalPerson)
                        SaveMarriage()

                    End If

                End If
            End If

            ' Redisplays the focal person so the new link shows. Upper bounds are one less than
            ' the column counts, in line with Load's loops starting at column 1.
            Form1.DoubleClickPerson(giFocalRow, 0)  ' show family click marriage
            Form1.lblHowMany.Text = CStr(gArrPerson.GetUpperBound(1)) & " individuals, " & CStr(gArrMarriage.GetUpperBound(1)) & " marriages"
            Me.Close()

        Catch ex As Exception
            ' On any exception the form stays open, and array changes made before the failure are
            ' kept.
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Closes without touching gArrPerson or saving anything.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Me.Close()
    End Sub


    Private Sub fclsChildAddPerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intRow As Integer
        Dim intMotherRow As Integer
        Dim intFatherRow As Integer

        ' Column 0 is skipped; MakeComboItem builds the entry text, which the SelectedIndexChanged
        ' handlers later parse after "ID=".
        For intRow = 1 To gArrPerson.GetUpperBound(1)
            If gArrPerson(6, intRow) = "M" Then
                ComboBoxFatherID.Items.Add(MakeComboItem(intRow))
            End If
        Next intRow

        ' A father ID already in the textbox before Load causes the matching combo entry to be
        ' shown.
        If Len(TextBoxFatherID.Text) <> 0 Then

            intFatherRow = GetGeneralRowFromID(gArrPerson, TextBoxFatherID.Text)
            ComboBoxFatherID.Text = MakeComboItem(intFatherRow)

        End If

        For intRow = 1 To gArrPerson.GetUpperBound(1)
            If gArrPerson(6, intRow) = "F" Then
                ComboBoxMotherID.Items.Add(MakeComboItem(intRow))
            End If
        Next intRow

        If Len(TextBoxMotherID.Text) <> 0 Then

            intMotherRow = GetGeneralRowFromID(gArrPerson, TextBoxMotherID.Text)
            ComboBoxMotherID.Text = MakeComboItem(intMotherRow)

        End If

        If Not gbLicensed Then
            ' When unlicensed, an upper bound of 50 or more disables Save, which blocks adding
            ' further people.
            If gArrPerson.GetUpperBound(1) >= 50 Then ' THIS IS WHERE THE CHECK OF NUMBER OF PEOPLE IS DONE
                btnSave.Enabled = False
                lblNoParent.Text = "No more names can be added until a Full Licence is obtained. On the menu bar choose Help > Donate."
                lblNoParent.Visible = True
            End If
        End If

        If pstrOpenArgs = "other" Then
            lblNoParent.Text = "This person will not be connected to any other and will only be found by searching. It will be possible to make links later if this is your intention."
            lblNoParent.Visible = True
        End If

        ' Keeps this dialog's on-top setting in step with the global flag.
        Me.TopMost = gbTopmost

    End Sub


    Private Sub ComboBoxFatherID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFatherID.SelectedIndexChanged
        Dim intPos As Integer

        ' InStr is 1-based, and adding 3 skips "ID="; if "ID=" starts at position 12, Mid returns
        ' the text from position 15 onward. The textbox is then disabled so the chosen ID cannot
        ' be edited by hand.
        intPos = InStr(ComboBoxFatherID.SelectedItem, "ID=") + 3
        TextBoxFatherID.Text = Mid(ComboBoxFatherID.SelectedItem, intPos)
        TextBoxFatherID.Enabled = False

    End Sub

    Private Sub ComboBoxMotherID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMotherID.SelectedIndexChanged
        Dim intPos As Integer

        ' Same parsing as the father combo, writing into the mother textbox.
        intPos = InStr(ComboBoxMotherID.SelectedItem, "ID=") + 3
        TextBoxMotherID.Text = Mid(ComboBoxMotherID.SelectedItem, intPos)
        TextBoxMotherID.Enabled = False

    End Sub

    Private Sub fclsChildAddPerson_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' In the parent modes the cursor starts in the forename box, the first field that
        ' validation requires.
        If pstrOpenArgs = "father" Or pstrOpenArgs = "mother" Then
            TextBoxForename.Focus()
        End If
    End Sub

End Class
