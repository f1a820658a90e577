''' <summary>
''' A dialog that records a marriage for the person at column piRowSpouse of gArrPerson, whose
''' spouse is either an existing person picked from a list or a new person added here. Load fills
''' the list with people of the opposite sex to the focal row and may lock the form to existing
''' people. Save checks the input, optionally appends and saves the new person, then
''' UpdateMarriageFile appends a marriage row and calls SaveMarriage. Finally it refreshes Form1 and
''' closes. The two check boxes are kept opposite to each other.
''' </summary>
Public Class fclsChildAddMarriage
    ''' <summary>
    ''' Column in gArrPerson of the person gaining the marriage; nothing here assigns it, so it must
    ''' be set before Save is clicked.
    ''' </summary>
    Public piRowSpouse As Integer


    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try

            ' check it's a good spouse selection
            If Me.CheckBox1.Checked = False And Me.CheckBox2.Checked = False Then
                MsgBox("Please choose either a new person or an existing one.", MsgBoxStyle.Information, "PELDAREL Family Tree")
                Exit Sub
            End If

            If Me.CheckBox1.Checked = True Then
                If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                    MsgBox("Please show at least one given name and one family name.", MsgBoxStyle.OkOnly, "PELDAREL Family Tree")
                    Exit Sub
                End If
            End If

            If Me.CheckBox2.Checked = True Then
                If Len(TextBoxSpouseID.Text) = 0 Then
                    MsgBox("Please choose an existing person.", MsgBoxStyle.OkOnly, "PELDAREL Family Tree")
                    Exit Sub
                End If
            End If

            ' handle if spouse is a new person
            If Me.CheckBox1.Checked = True Then
                If Len(TextBoxForename.Text) = 0 Or Len(TextBoxSurname.Text) = 0 Then
                    MsgBox("Please show at least one given name and one family name.", MsgBoxStyle.OkOnly, "PELDAREL Family Tree")
                    Exit Sub
                End If

                ' The comparison is case-sensitive, so only upper-case codes pass.
                If ComboBoxSex.Text = "M" Or ComboBoxSex.Text = "F" Or ComboBoxSex.Text = "U" Then
                    ' People run along the second dimension, and ReDim Preserve can only grow the
                    ' last one, so the new person goes in a new column at upper bound + 1 while
                    ' fields stay 0 to 18.
                    Dim iPos As Integer = gArrPerson.GetUpperBound(1) + 1
                    ReDim Preserve gArrPerson(18, iPos)

                    Dim icnt As Integer
                    ' Blank every field so the ones not filled below hold "" rather than Nothing.
                    For icnt = 0 To 18
                        gArrPerson(icnt, iPos) = ""
                    Next
                    gArrPerson(0, iPos) = Trim(TextBoxNewID.Text)       ' id
                    gArrPerson(2, iPos) = Trim(TextBoxSurname.Text)     'surname
                    gArrPerson(3, iPos) = Trim(TextBoxOtherSurname.Text)    'other
                    gArrPerson(4, iPos) = Trim(TextBoxForename.Text)
                    gArrPerson(6, iPos) = UCase(ComboBoxSex.Text)       'sex
                    gArrPerson(7, iPos) = Trim(TextBoxDOB.Text)         'dob
                    gArrPerson(8, iPos) = GetYear(TextBoxDOB.Text)      'year_birth
                    gArrPerson(9, iPos) = Trim(TextBoxDOD.Text)         'dod

                    Call SavePerson()

                    ' CInt raises an exception for a non-numeric ID, which the Catch below
                    ' reports; by then the person has already been saved.
                    Call UpdateMarriageFile(CInt(TextBoxNewID.Text))

                Else
                    MsgBox("Please indicate the sex of this new person.", MsgBoxStyle.OkOnly, "PELDAREL Family Tree")
                    Exit Sub
                End If

            Else
                Call UpdateMarriageFile(CInt(TextBoxSpouseID.Text))
            End If

            My.Forms.Form1.DoubleClickPerson(piRowSpouse, 0)
            ' The upper bounds are shown as counts, matching the Load loop that starts at index 1.
            My.Forms.Form1.lblHowMany.Text = gArrPerson.GetUpperBound(1) & " individuals, " & gArrMarriage.GetUpperBound(1) & " marriages"

            Me.Close()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub fclsChildAddMarriage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' populate combo with possible spouses
        Dim s As String
        ' Any sex other than "M", including "U" or blank, gets men offered.
        If gArrPerson(6, giFocalRow) = "M" Then
            s = "F"
        Else
            s = "M"
        End If

        Dim i As Integer
        For i = 1 To gArrPerson.GetUpperBound(1)
            If gArrPerson(6, i) = s Then
                ' Items end with "   ID=" plus the person's ID, e.g. "X, Y 1900-1970   ID=42",
                ' which the selection handler parses.
                ComboBoxSpouseID.Items.Add(gArrPerson(2, i) & ", " & gArrPerson(4, i) & " " & GetYear(gArrPerson(7, i)) & "-" & GetYear(gArrPerson(9, i)) & "   ID=" & gArrPerson(0, i))
            End If
        Next

        ' if licensed or tree has 50 people or less then enable adding new people
        ' else must choose existing people
        If gbLicensed = True Or gArrPerson.GetUpperBound(1) <= 50 Then
            ' Ticking CheckBox2 fires its handler, which clears CheckBox1; EnableBoxes runs only
            ' if CheckBox1's state actually changes.
            Me.CheckBox1.Checked = False
            Me.CheckBox1.Enabled = True
            Me.CheckBox2.Checked = True
            Me.CheckBox2.Enabled = True
        Else
            Me.CheckBox1.Checked = False
            Me.CheckBox1.Enabled = False
            Me.CheckBox2.Checked = True
            Me.CheckBox2.Enabled = False
            MsgBox("You can only use an Existing Person.", MsgBoxStyle.OkOnly, "PELDAREL Family Tree")
        End If

        Me.TopMost = gbTopmost

    End Sub

    Private Sub ComboBoxSpouseID_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxSpouseID.SelectedIndexChanged
        ' InStr is 1-based: if "I" of "ID=42" sits at position p, p + 3 points at "4", so Mid
        ' returns "42".
        Dim ipos As Integer = InStr(CStr(ComboBoxSpouseID.SelectedItem), "ID=") + 3
        TextBoxSpouseID.Text = Mid(CStr(ComboBoxSpouseID.SelectedItem), ipos)
        TextBoxSpouseID.Enabled = False
    End Sub

    Private Sub btnUndo_Click(sender As System.Object, e As System.EventArgs) Handles btnUndo.Click
        Me.Close()
    End Sub

    Private Sub UpdateMarriageFile(ByVal iSpouse As Integer)
        ' The new marriage ID is the current maximum from GetMaxMarriage plus one.
        TextBoxMarriageID.Text = CStr(GetMaxMarriage(0) + 1)

        Dim i As Integer
        Dim iPosM As Integer = gArrMarriage.GetUpperBound(1) + 1
        ReDim Preserve gArrMarriage(7, iPosM)

        For i = 0 To 6
            gArrMarriage(i, iPosM) = ""
        Next

        gArrMarriage(0, iPosM) = TextBoxMarriageID.Text

        ' With sex "M" the spouse goes in field 1 and the focal person in field 2; any other text
        ' swaps them.
        If UCase(ComboBoxSex.Text) = "M" Then
            gArrMarriage(1, iPosM) = CStr(iSpouse)
            gArrMarriage(2, iPosM) = gArrPerson(0, piRowSpouse)
        Else
            gArrMarriage(1, iPosM) = gArrPerson(0, piRowSpouse)
            gArrMarriage(2, iPosM) = CStr(iSpouse)
        End If

        gArrMarriage(3, iPosM) = TextBoxMarriageStart.Text
        gArrMarriage(4, iPosM) = TextBoxMarriageEnd.Text
        gArrMarriage(5, iPosM) = TextBoxMarriageNotes.Text

        Call SaveMarriage()

        gbChanged = False
        gbSourceChanged = False

    End Sub
    ''' <summary>
    ''' New-person fields follow CheckBox1 and the spouse list follows CheckBox2; both ID boxes are
    ''' always read-only.
    ''' </summary>
    Private Sub EnableBoxes()
        Me.TextBoxForename.Enabled = Me.CheckBox1.Checked
        Me.TextBoxSurname.Enabled = Me.CheckBox1.Checked
        Me.TextBoxOtherSurname.Enabled = Me.CheckBox1.Checked
        Me.TextBoxDOB.Enabled = Me.CheckBox1.Checked
        Me.TextBoxDOD.Enabled = Me.CheckBox1.Checked
        Me.ComboBoxSex.Enabled = Me.CheckBox1.Checked

        Me.TextBoxNewID.Enabled = False

        Me.ComboBoxSpouseID.Enabled = Me.CheckBox2.Checked
        Me.TextBoxSpouseID.Enabled = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each handler sets the other box, but the chain stops because setting a box to the value
        ' it already has raises no event.
        Me.CheckBox2.Checked = Not Me.CheckBox1.Checked
        Call EnableBoxes()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Only CheckBox1's handler calls EnableBoxes; a change here reaches it by changing
        ' CheckBox1.
        Me.CheckBox1.Checked = Not Me.CheckBox2.Checked
    End Sub
End Class
