''' <summary>
''' Links the person in gArrPerson column piRowOther to another person by adding a column to
''' gArrOther, where the other person is either picked from the existing list or entered as a new
''' gArrPerson column. On load, three pickers are filled from gArrPerson: everyone, males and
''' females. Each entry ends in "ID=" and an ID, which the selection handlers copy into a locked
''' text box. The two check boxes act as one new-or-existing choice. Both save buttons need
''' piRowOther set before the form is shown, because they refresh Form1 for that column and
''' UpdateOtherFile reads its ID.
''' </summary>
Public Class fclsChildAddOther
    ''' <summary>
    ''' Column in gArrPerson of the person the link is made for. It is read as gArrPerson(0,
    ''' piRowOther) and handed to Form1.DoubleClickPerson.
    ''' </summary>
    Public piRowOther As Integer

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            ' A tick is required, although the check-box handlers normally keep exactly one of the
            ' two boxes ticked.
            If CheckBox1.Checked = False And CheckBox2.Checked = False Then
                MsgBox("Please choose either a new person or an existing one.", MsgBoxStyle.Information, "XY Family Tree")
                Exit Sub
            End If

            If CheckBox1.Checked = True Then
                If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                    MsgBox("Please show at least one given name and one family name.", MsgBoxStyle.OkOnly, "XY Family Tree")
                    Exit Sub
                End If
            End If

            If CheckBox2.Checked = True Then
                If Len(TextBoxOtherPersonID.Text) = 0 Then
                    MsgBox("Please choose an existing person.", MsgBoxStyle.OkOnly, "XY Family Tree")
                    Exit Sub
                End If
            End If

            ' The branch is chosen by whether an existing-person ID is filled in, not by which box
            ' is ticked. The ID is not cleared when the boxes are switched, so a leftover pick
            ' still takes the existing-person path.
            If TextBoxOtherPersonID.Text = "" Then
                If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                    MsgBox("Please show at least one forename and one surname.", MsgBoxStyle.OkOnly, "XY Family Tree")
                    Exit Sub
                End If

                ' The earlier check already exits when the existing-person box is ticked without
                ' an ID, so reaching this point requires a sex of M, F or U.
                If ComboBoxSex.Text = "M" Or ComboBoxSex.Text = "F" Or ComboBoxSex.Text = "U" Or CheckBox2.Checked = True Then
                    Dim i, j As Integer

                    ' ReDim Preserve can only grow the last dimension, so a person is one column
                    ' of 19 rows. The new column index is one past the current upper bound.
                    i = gArrPerson.GetUpperBound(1) + 1
                    ReDim Preserve gArrPerson(18, i)

                    ' Blanks every row first, so rows this form never sets (1, 5 and 12 to 18)
                    ' hold "" rather than Nothing.
                    For j = 0 To 18 : gArrPerson(j, i) = "" : Next
                    ' The new ID is taken as typed and is not generated here; CInt later requires
                    ' it to be numeric.
                    gArrPerson(0, i) = Trim(TextBoxNewID.Text)
                    gArrPerson(2, i) = Trim(TextBoxSurname.Text)
                    gArrPerson(3, i) = Trim(TextBoxOtherSurname.Text)
                    gArrPerson(4, i) = Trim(TextBoxForename.Text)
                    gArrPerson(6, i) = UCase(ComboBoxSex.Text)
                    gArrPerson(7, i) = Trim(TextBoxDOB.Text)
                    gArrPerson(8, i) = GetYear(TextBoxDOB.Text)
                    gArrPerson(9, i) = Trim(TextBoxDOD.Text)
                    gArrPerson(10, i) = Trim(TextBoxFatherID.Text)
                    gArrPerson(11, i) = Trim(TextBoxMotherID.Text)

                    SavePerson()
                    If CheckBox1.Checked = True Then UpdateOtherFile(CInt(TextBoxNewID.Text)) Else UpdateOtherFile(GetInteger(TextBoxOtherPersonID.Text))
                Else
                    MsgBox("Please indicate the sex of this new person.", MsgBoxStyle.OkOnly, "XY Family Tree")
                    Exit Sub
                End If

            Else
                UpdateOtherFile(CInt(TextBoxOtherPersonID.Text))

            End If

            Form1.DoubleClickPerson(piRowOther, 0)
            ' Counts are upper bounds because the lists start at column 1, as the load loops do.
            ' An upper bound of 12 reads "12 individuals".
            Form1.lblHowMany.Text = gArrPerson.GetUpperBound(1) & " individuals, " & gArrMarriage.GetUpperBound(1) & " marriages"
            Me.Close()

        Catch ex As Exception
            ' Any failure, such as CInt on non-numeric text, ends here with only a message;
            ' anything appended before the failure stays in the arrays.
            MsgBox(Err.Description)
        End Try

    End Sub
    ''' <summary>
    ''' Appends one link column to gArrOther between iSpouse and the person at piRowOther, then
    ''' saves and clears the two change flags.
    ''' </summary>
    Private Sub UpdateOtherFile(ByVal iSpouse As Integer)
        Dim i, j As Integer

        ' The new link ID is one more than GetMaxOther(0), and it is also shown on the form.
        TextBoxOtherID.Text = CStr(GetMaxOther(0) + 1)

        i = gArrOther.GetUpperBound(1) + 1
        ReDim Preserve gArrOther(7, i)

        For j = 0 To 6 : gArrOther(j, i) = "" : Next
        gArrOther(0, i) = TextBoxOtherID.Text
        ' The new-person sex decides which of rows 1 and 2 holds each ID: "M" puts iSpouse in row
        ' 1. With an existing person the sex combo is disabled and keeps whatever text it last
        ' had, so an empty value puts iSpouse in row 2.
        If UCase(ComboBoxSex.Text) = "M" Then
            gArrOther(1, i) = CStr(iSpouse)
            gArrOther(2, i) = gArrPerson(0, piRowOther)
        Else
            gArrOther(1, i) = gArrPerson(0, piRowOther)
            gArrOther(2, i) = CStr(iSpouse)
        End If
        gArrOther(5, i) = Trim(TextBoxLeftNotes.Text)
        gArrOther(6, i) = Trim(TextBoxRightNotes.Text)

        SaveOther()
        gbChanged = False
        gbSourceChanged = False

    End Sub
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Me.Close()
    End Sub

    Private Sub ComboBoxOtherID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOtherID.SelectedIndexChanged
        Dim iIDStart As Integer

        ' InStr is 1-based, so adding 3 skips "ID=". For "Smith, John 1900-1950   ID=42", Mid
        ' returns "42". Locking the box keeps the picked ID from being edited by hand.
        iIDStart = InStr(CStr(ComboBoxOtherID.SelectedItem), "ID=") + 3
        TextBoxOtherPersonID.Text = Mid(CStr(ComboBoxOtherID.SelectedItem), iIDStart)
        TextBoxOtherPersonID.Enabled = False

    End Sub

    Private Sub ComboBoxFatherID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFatherID.SelectedIndexChanged

        Dim iIDStart As Integer

        iIDStart = InStr(CStr(ComboBoxFatherID.SelectedItem), "ID=") + 3
        TextBoxFatherID.Text = Mid(CStr(ComboBoxFatherID.SelectedItem), iIDStart)
        TextBoxFatherID.Enabled = False

    End Sub

    Private Sub ComboBoxMotherID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMotherID.SelectedIndexChanged
        Dim iIDStart As Integer

        iIDStart = InStr(CStr(ComboBoxMotherID.SelectedItem), "ID=") + 3
        TextBoxMotherID.Text = Mid(CStr(ComboBoxMotherID.SelectedItem), iIDStart)
        TextBoxMotherID.Enabled = False

    End Sub

    ''' <summary>
    ''' Ticking new-person unlocks the detail fields, and ticking existing-person unlocks the
    ''' picker. This also re-enables the ID box that a pick had locked.
    ''' </summary>
    Private Sub EnableBoxes()
        TextBoxForename.Enabled = CheckBox1.Checked
        TextBoxSurname.Enabled = CheckBox1.Checked
        TextBoxOtherSurname.Enabled = CheckBox1.Checked
        TextBoxDOB.Enabled = CheckBox1.Checked
        TextBoxDOD.Enabled = CheckBox1.Checked
        TextBoxNewID.Enabled = CheckBox1.Checked
        ComboBoxSex.Enabled = CheckBox1.Checked
        ComboBoxFatherID.Enabled = CheckBox1.Checked
        ComboBoxMotherID.Enabled = CheckBox1.Checked

        ComboBoxOtherID.Enabled = CheckBox2.Checked
        TextBoxOtherPersonID.Enabled = CheckBox2.Checked

    End Sub

    ''' <summary>
    ''' Setting CheckBox2 to the opposite value keeps the two boxes exclusive. When CheckBox2
    ''' changes first, its handler flips this box and this handler then runs EnableBoxes. Assigning
    ''' CheckBox2 a value it already has raises no further event, so the handlers do not loop.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        CheckBox2.Checked = (Not CheckBox1.Checked)
        EnableBoxes()

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox1.Checked = (Not CheckBox2.Checked)

    End Sub

    Private Sub fclsChildAddOther_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Column 0 is skipped; each entry is surname, forename, birth and death years, then "ID="
        ' and the ID that the selection handlers parse.
        For i = 1 To gArrPerson.GetUpperBound(1)
            ComboBoxOtherID.Items.Add(gArrPerson(2, i) & ", " & _
                                                gArrPerson(4, i) & " " & GetYear(gArrPerson(7, i)) & _
                                                "-" & GetYear(gArrPerson(9, i)) & "   ID=" & gArrPerson(0, i))
        Next

        For i = 1 To gArrPerson.GetUpperBound(1)
            If gArrPerson(6, i) = "M" Then ComboBoxFatherID.Items.Add(gArrPerson(2, i) & ", " & _
                                                gArrPerson(4, i) & " " & GetYear(gArrPerson(7, i)) & _
                                                "-" & GetYear(gArrPerson(9, i)) & "   ID=" & gArrPerson(0, i))

        Next

        For i = 1 To gArrPerson.GetUpperBound(1)
            If gArrPerson(6, i) = "F" Then ComboBoxMotherID.Items.Add(gArrPerson(2, i) & ", " & _
                                                gArrPerson(4, i) & " " & GetYear(gArrPerson(7, i)) & _
                                                "-" & GetYear(gArrPerson(9, i)) & "   ID=" & gArrPerson(0, i))
        Next

        ' Without gbLicensed and with more than 50 people, both boxes are locked on
        ' existing-person, so no new person can be added here.
        If gbLicensed = True Or gArrPerson.GetUpperBound(1) <= 50 Then
            CheckBox1.Checked = False
            CheckBox1.Enabled = True
            CheckBox2.Checked = True
            CheckBox2.Enabled = True

        Else
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
            CheckBox2.Checked = True
            CheckBox2.Enabled = False
            MsgBox("You can only use an Existing Person.", MsgBoxStyle.OkOnly, "XY Family Tree")

        End If

        TopMost = gbTopmost

    End Sub
    ''' <summary>
    ''' Adds a new person without creating any gArrOther link, then refreshes Form1 and closes.
    ''' </summary>
    Private Sub btnSaveWithoutRelating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveWithoutRelating.Click
        Dim i, j As Integer

        If CheckBox2.Checked = True Then
            MsgBox("This only applies to new entries.", MsgBoxStyle.Information, "XY Family Tree")
            Exit Sub
        End If

        If CheckBox1.Checked = True Then
            If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                MsgBox("Please show at least one given name and one family name.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If
        End If

        ' The comparison is exact, so only the upper-case letters are accepted here.
        If ComboBoxSex.Text = "M" Or ComboBoxSex.Text = "F" Or ComboBoxSex.Text = "U" Then
            i = gArrPerson.GetUpperBound(1) + 1
            ReDim Preserve gArrPerson(18, i)

            For j = 0 To 18 : gArrPerson(j, i) = "" : Next
            gArrPerson(0, i) = Trim(TextBoxNewID.Text)
            gArrPerson(2, i) = Trim(TextBoxSurname.Text)
            gArrPerson(3, i) = Trim(TextBoxOtherSurname.Text)
            gArrPerson(4, i) = Trim(TextBoxForename.Text)
            gArrPerson(6, i) = UCase(ComboBoxSex.Text)
            gArrPerson(7, i) = Trim(TextBoxDOB.Text)
            gArrPerson(8, i) = GetYear(TextBoxDOB.Text)
            gArrPerson(9, i) = Trim(TextBoxDOD.Text)
            gArrPerson(10, i) = Trim(TextBoxFatherID.Text)
            gArrPerson(11, i) = Trim(TextBoxMotherID.Text)

            SavePerson()
        Else
            MsgBox("Please indicate the sex of this new person.", MsgBoxStyle.OkOnly, "XY Family Tree")
            Exit Sub
        End If

        Form1.DoubleClickPerson(piRowOther, 0)
        Form1.lblHowMany.Text = gArrPerson.GetUpperBound(1) & " individuals, " & gArrMarriage.GetUpperBound(1) & " marriages"

        Me.Close()

    End Sub

End Class
