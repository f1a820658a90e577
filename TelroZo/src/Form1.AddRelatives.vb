' Launches the dialogs that add a mother, child, spouse, associate or unconnected person to the
' focal person, shows existing marriages and associations, deletes the focal person and records
' the opening person. Every handler first refuses to run while gbChanged (and, in most handlers,
' gbSourceChanged) is set, so it never builds on unsaved edits. Most add actions also apply the
' same licence gate before opening a dialog. Each dialog is filled from this form's controls and
' the shared gArrPerson, gArrMarriage and gArrOther arrays, then shown modally 50 pixels below and
' right of this form. Deletion edits those arrays directly and saves each one before resetting the
' view.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Opens the add-person dialog in mother mode for the person shown on this form, after the
	''' unsaved-changes, licence and existing-mother checks pass.
	''' </summary>
	Private Sub btnMother_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMother.Click

        ' Add a mother to this row
        Try

            ' Or evaluates both flags; either one set blocks the action until the user saves or
            ' cancels.
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            ' Licence gate: unlicensed with a person-array upper bound below 50 only shows a
            ' notice and carries on; at 50 or more it shows the limit message and stops. For
            ' example, an upper bound of 49 gives the notice and continues, while 50 exits.
            If Not gbLicensed Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If

            ' A non-empty mother-row box means a mother is already linked, so no second one is
            ' added.
            If TextBoxMotherRow.Text <> "" Then
                MsgBox("This person already has a mother.", MsgBoxStyle.Exclamation, "XY Family Tree")
                Exit Sub
            End If

            ' Any open instance of the dialog is closed first, so only the new one below is in
            ' use.
            CloseForm("fclsChildAddPerson")

            Dim fclsChildAddPerson As New fclsChildAddPerson

            fclsChildAddPerson.Text = "Adding Mother"

            ' Using the TEXTBOX DO NOT CHANGE the value in it. COMBO triggers Dirty flag

            fclsChildAddPerson.piRowFocalPerson = CInt(TextBoxCurrentRow.Text)
            ' The open-args string tells the dialog which mode to run in; this handler uses
            ' "mother", and others in this form use "child" and "other".
            fclsChildAddPerson.pstrOpenArgs = "mother"
            ' A new mother has no parents to enter here, so the father and mother ID fields and
            ' their labels are hidden.
            fclsChildAddPerson.ComboBoxFatherID.Visible = False
            fclsChildAddPerson.ComboBoxMotherID.Visible = False
            fclsChildAddPerson.TextBoxFatherID.Visible = False
            fclsChildAddPerson.TextBoxMotherID.Visible = False
            fclsChildAddPerson.lblPresumed.Visible = False
            fclsChildAddPerson.Label5.Visible = False
            fclsChildAddPerson.Label9.Visible = False

            ' Proposes the next ID as one above the value GetMaxPerson(0) returns; if that value
            ' is 120, the box shows 121. Option Strict Off lets the Integer go into the Text
            ' property.
            fclsChildAddPerson.TextBoxNewID.Text = GetMaxPerson(0) + 1

            ' A mother is preset to female.
            fclsChildAddPerson.ComboBoxSex.Text = "F"
            fclsChildAddPerson.lblNoParent.Text = "Use this form if the mother is not already in the system. " _
                & vbCrLf & "If the mother already has an ID, you should close this form and change mother to that ID."
            fclsChildAddPerson.lblNoParent.Visible = True

            ' Offsets the dialog by 50 pixels from this form's own position rather than centring
            ' it.
            fclsChildAddPerson.Top = Top + 50
            fclsChildAddPerson.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            fclsChildAddPerson.ShowDialog()

        Catch ex As Exception
            ' Err.Description reflects the exception just caught, so the user sees its message.
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

	End Sub

	''' <summary>
	''' Opens the add-person dialog in child mode, prefilling the focal person as one parent and the
	''' first listed spouse as the presumed other parent.
	''' </summary>
	Private Sub btnChild_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnChild.Click

        ' Add a child to this person
        Dim iRowPresumedFather As Integer
        Dim iRowPresumedMother As Integer
        Dim strMessage As String
        Try

            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If
            ' The family name must be filled in and differ from the SURNAME constant; Option
            ' Compare Text makes this comparison case-insensitive.
            If TextBoxSurname.Text = "" Or TextBoxSurname.Text = SURNAME Then
                MsgBox("Please show a family name before continuing.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            If Not gbLicensed Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If
            ' Sex decides whether the focal person becomes father or mother below, so an unknown
            ' sex ("U") stops the action.
            If ComboBoxSex.Text = "U" Then
                MsgBox("Please establish the sex of this person before adding a child.")
                Exit Sub
            End If

            CloseForm("fclsChildAddPerson")

            Dim fclsChildAddPerson As New fclsChildAddPerson

            ' Row index of the focal person in gArrPerson; column 0 of that row is read as the
            ' person's ID.
            Dim iRowFocal As Integer = GetInteger(TextBoxCurrentRow.Text)
            fclsChildAddPerson.Text = "Adding a Child"
            fclsChildAddPerson.pstrOpenArgs = "child"
            fclsChildAddPerson.TextBoxNewID.Text = GetMaxPerson(0) + 1
            ' "M" (or "m", as comparisons ignore case) places the focal ID as father and copies
            ' the surname; any other sex places it as mother with no surname copied.
            If ComboBoxSex.Text = "M" Then
                fclsChildAddPerson.TextBoxFatherID.Text = gArrPerson(0, iRowFocal)
                fclsChildAddPerson.TextBoxSurname.Text = TextBoxSurname.Text

                ' Because the spouse list may be reordered we cannot use marriage array
                ' to get the Spouse ID.

                If DataGridViewSpouse.Rows.Count > 0 Then
                    ' This should be a ComboBox
                    fclsChildAddPerson.TextBoxMotherID.Text = DataGridViewSpouse.Rows(0).Cells(1).Value
                    ' Places the presumed label 3 pixels below the top of the mother-ID box it
                    ' refers to.
                    fclsChildAddPerson.lblPresumed.Top = fclsChildAddPerson.TextBoxMotherID.Top + 3
                    fclsChildAddPerson.lblPresumed.Visible = True
                End If
            Else
                ' Non-male focal person: its ID fills the mother box, and the first spouse, if
                ' any, becomes presumed father.
                fclsChildAddPerson.TextBoxMotherID.Text = gArrPerson(0, iRowFocal)

                If DataGridViewSpouse.Rows.Count > 0 Then
                    ' This should be a ComboBox
                    fclsChildAddPerson.TextBoxFatherID.Text = DataGridViewSpouse.Rows(0).Cells(1).Value
                    ' Same alignment as above, but beside the father-ID box.
                    fclsChildAddPerson.lblPresumed.Top = fclsChildAddPerson.TextBoxFatherID.Top + 3
                    fclsChildAddPerson.lblPresumed.Visible = True
                End If
            End If
            fclsChildAddPerson.Top = Top + 50
            fclsChildAddPerson.Left = Left + 50
            ' Show as a Modal dialog i.e. nothing else can happen
            ' until we are finished with the form
            fclsChildAddPerson.ShowDialog()

            ' Runs once the modal dialog has returned; a row above zero from GetPersonRowFromID
            ' counts as found and selects the matching combo item.
            iRowPresumedFather = GetPersonRowFromID(fclsChildAddPerson.TextBoxFatherID.Text)
            If iRowPresumedFather > 0 Then fclsChildAddPerson.ComboBoxFatherID.SelectedItem = MakeComboItem(iRowPresumedFather)

            iRowPresumedMother = GetPersonRowFromID(fclsChildAddPerson.TextBoxMotherID.Text)
            If iRowPresumedMother > 0 Then fclsChildAddPerson.ComboBoxMotherID.SelectedItem = MakeComboItem(iRowPresumedMother)

        Catch ex As Exception
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
	''' <summary>
	''' Opens the add-marriage dialog with a new ID and the focal person's details as the known
	''' partner, so the user enters only the new spouse.
	''' </summary>
	Private Sub btnSpouse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSpouse.Click

        Try

            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            If Not gbLicensed Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If

            ' Closes any open form registered as fclsChildMarriage before building the
            ' add-marriage dialog.
            CloseForm("fclsChildMarriage")

            Dim fclsChildAddMarriage As New fclsChildAddMarriage

            ' The new ID is computed here and the box is disabled so the user cannot change it.
            fclsChildAddMarriage.TextBoxNewID.Text = GetMaxPerson(0) + 1
            fclsChildAddMarriage.TextBoxNewID.Enabled = False
            ' "We will add the Spouse to our existing persons array
            ' and also to the marriages array.
            ' It is the SPOUSEID that makes these people Spouse not Child.
            ' These arrays are read from the spouse of the FOCAL PERSON

            If UCase(ComboBoxSex.Text) = "M" Then
                ' The new spouse defaults to the opposite sex: "M" gives "F"; "F", "U" or anything
                ' else gives "M".
                fclsChildAddMarriage.ComboBoxSex.Text = "F"
            Else
                fclsChildAddMarriage.ComboBoxSex.Text = "M"
            End If

            ' These fields describe the focal person, not the new spouse, despite their Spouse
            ' suffix.
            fclsChildAddMarriage.TextBoxForenameSpouse.Text = TextBoxForename.Text
            fclsChildAddMarriage.TextBoxSurnameSpouse.Text = TextBoxSurname.Text
            fclsChildAddMarriage.ComboBoxSexSpouse.Text = ComboBoxSex.Text ' Focal person
            ' Row of the focal person, passed so the dialog can link the new spouse back to it.
            fclsChildAddMarriage.piRowSpouse = CInt(TextBoxCurrentRow.Text)

            ' Focal birth and death dates are passed along with the names.
            fclsChildAddMarriage.TextBoxFocalDOB.Text = TextBoxDOB.Text
            fclsChildAddMarriage.TextBoxFocalDOD.Text = TextBoxDOD.Text

            fclsChildAddMarriage.Top = Top + 50
            fclsChildAddMarriage.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            fclsChildAddMarriage.ShowDialog()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

	End Sub
	''' <summary>
	''' Shows one marriage record; intRow indexes the second dimension of gArrMarriage, where column
	''' 0 is the marriage ID, columns 1 and 2 are the two person IDs, and columns 3 to 5 are date,
	''' end and notes.
	''' </summary>
	Friend Sub SeeMarriage(intRow As Integer)
        Try

            CloseForm("fclsChildMarriage")

            Dim fclsChildMarriage As New fclsChildMarriage

            ' Both party IDs are turned into gArrPerson rows so their name columns can be read.
            Dim iRowFocal As Integer = GetPersonRowFromID(gArrMarriage(1, intRow))
            Dim iRowPartner As Integer = GetPersonRowFromID(gArrMarriage(2, intRow))

            ' The row index goes to the dialog so it knows which gArrMarriage entry it shows.
            fclsChildMarriage.TextBoxMarriageRow.Text = intRow

            ' Each label joins columns 4 and 2 of the person's row with a space; the first party
            ' fills lblMale and the second lblFemale, whatever their recorded sex.
            fclsChildMarriage.lblMale.Text = gArrPerson(4, iRowFocal) & " " & gArrPerson(2, iRowFocal)
            fclsChildMarriage.lblFemale.Text = gArrPerson(4, iRowPartner) & " " & gArrPerson(2, iRowPartner)

            fclsChildMarriage.TextBoxMarriageID.Text = gArrMarriage(0, intRow)
            fclsChildMarriage.TextBoxMarriageDate.Text = gArrMarriage(3, intRow)
            fclsChildMarriage.TextBoxMarriageEnd.Text = gArrMarriage(4, intRow)
            fclsChildMarriage.TextBoxMarriageNotes.Text = gArrMarriage(5, intRow)

            fclsChildMarriage.Top = Top + 50
            fclsChildMarriage.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            fclsChildMarriage.ShowDialog()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
	End Sub
	''' <summary>
	''' With several spouses, opens a reorder-and-view dialog; with exactly one, opens that marriage
	''' directly; with none, does nothing.
	''' </summary>
	Private Sub btnSeeMarriage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSeeMarriage.Click
        Dim iSpouseCount As Integer
        Dim i As Integer
        Dim iRowSelected As Integer

        ' Show the marriage relating to this row in our DataGrid
        Try
            ' Only gbChanged is checked here; unsaved source edits do not block viewing.
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            iSpouseCount = DataGridViewSpouse.Rows.Count
            If iSpouseCount > 0 Then
                If iSpouseCount > 1 Then
                    CloseForm("fSeeReorderRelationship")
                    Dim fSeeReorderRelationship As New fSeeReorderRelationship
                    fSeeReorderRelationship.Text = "See Marriages or Re-Order Spouses"
                    ' Tells the shared reorder dialog that the lists refer to gArrMarriage.
                    fSeeReorderRelationship.TextBoxArray.Text = "Marriage"

                    ' Grid rows are zero-based, so i from 1 to the count reads rows 0 to count-1;
                    ' with 3 spouses it reads rows 0, 1 and 2. The two list boxes are filled in
                    ' step, so the same index in each refers to the same spouse.
                    For i = 1 To iSpouseCount
                        fSeeReorderRelationship.ListBox1.Items.Add(DataGridViewSpouse.Rows(i - 1).Cells(2).Value & " " & DataGridViewSpouse.Rows(i - 1).Cells(3).Value)
                        ' Cell 6 holds the marriage-array row, kept in the second list so a chosen
                        ' name can be mapped back to its marriage.
                        fSeeReorderRelationship.ListBox2.Items.Add(DataGridViewSpouse.Rows(i - 1).Cells(6).Value)
                    Next i
                    fSeeReorderRelationship.Top = Top + 50
                    fSeeReorderRelationship.Left = Left + 50
                    fSeeReorderRelationship.ShowDialog()

                Else
                    ' The single spouse row's cell 6 gives the gArrMarriage row; GetInteger turns
                    ' the cell value into the index SeeMarriage expects.
                    iRowSelected = GetInteger(DataGridViewSpouse.Rows(DataGridViewSpouse.CurrentCell.RowIndex).Cells(6).Value)

                    SeeMarriage(iRowSelected)
                End If
            End If

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
	''' <summary>
	''' Shows one association record from gArrOther, laid out like SeeMarriage: column 0 is the ID,
	''' columns 1 and 2 the two person IDs, and columns 5 and 6 the notes for each side.
	''' </summary>
	Friend Sub SeeOther(intRow As Integer)
        Try

            CloseForm("fclsChildOther")

            Dim FclsChildOther As New fclsChildOther

            Dim iRowFocal As Integer = GetPersonRowFromID(gArrOther(1, intRow))
            Dim iRowPartner As Integer = GetPersonRowFromID(gArrOther(2, intRow))

            ' The row index goes to the dialog so it knows which gArrOther entry it shows.
            FclsChildOther.TextBoxOtherRow.Text = intRow

            FclsChildOther.TextBoxOtherID.Text = gArrOther(0, intRow)

            ' Party names are read the same way as for marriages, from columns 4 and 2 of each
            ' person's row.
            FclsChildOther.lblPartyA.Text = gArrPerson(4, iRowFocal) & " " & gArrPerson(2, iRowFocal)
            FclsChildOther.lblPartyB.Text = gArrPerson(4, iRowPartner) & " " & gArrPerson(2, iRowPartner)

            FclsChildOther.TextBoxOtherLeftNotes.Text = gArrOther(5, intRow)
            FclsChildOther.TextBoxOtherRightNotes.Text = gArrOther(6, intRow)

            FclsChildOther.Top = Top + 50
            FclsChildOther.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            FclsChildOther.ShowDialog()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
	End Sub
	''' <summary>
	''' Associations counterpart of btnSeeMarriage_Click, using DataGridViewOther and the "Other"
	''' array name.
	''' </summary>
	Private Sub btnSeeOther_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSeeOther.Click
        Dim iRow As Integer
        Dim i As Integer
        Dim iRowSelected As Integer

        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            ' Cleared so a stale index from an earlier call is never passed on.
            iRowSelected = 0
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            ' Grid row count picks the path: above 1 opens the reorder dialog, exactly 1 opens
            ' that association directly, 0 does nothing.
            iRow = DataGridViewOther.Rows.Count
            If iRow > 0 Then
                If iRow > 1 Then
                    CloseForm("fSeeReorderRelationship")
                    Dim fSeeReorderRelationship As New fSeeReorderRelationship
                    fSeeReorderRelationship.Text = "See Associations or Re-Order Associates"
                    ' Tells the shared reorder dialog that the lists refer to gArrOther.
                    fSeeReorderRelationship.TextBoxArray.Text = "Other"

                    For i = 1 To iRow
                        fSeeReorderRelationship.ListBox1.Items.Add(DataGridViewOther.Rows(i - 1).Cells(2).Value & " " & DataGridViewOther.Rows(i - 1).Cells(3).Value)
                        ' Cell 6 carries the gArrOther row, kept in step with the names in the
                        ' first list.
                        fSeeReorderRelationship.ListBox2.Items.Add(DataGridViewOther.Rows(i - 1).Cells(6).Value)
                    Next i
                    fSeeReorderRelationship.Top = Top + 50
                    fSeeReorderRelationship.Left = Left + 50
                    fSeeReorderRelationship.ShowDialog()
                Else

                    ' Cell 6 of the current grid row gives the index SeeOther expects.
                    iRowSelected = GetInteger(DataGridViewOther.Rows(DataGridViewOther.CurrentCell.RowIndex).Cells(6).Value)
                    SeeOther(iRowSelected)
                End If
            End If

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub


	''' <summary>
	''' Opens the ancestors window for the focal person.
	''' </summary>
	Private Sub seeAscendantsForm(iRow As Integer)
        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            ' Shown with Show rather than ShowDialog, so this form stays usable while it is open;
            ' it is centred on screen instead of offset from this form.
            Dim fAscendants As New fAscendants
            fAscendants.StartPosition = FormStartPosition.CenterScreen
            fAscendants.Show()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
	End Sub
	''' <summary>
	''' Hides the notes indicator, then opens the ancestors window for the focal row.
	''' </summary>
	Private Sub btnAscendants_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAscendants.Click

        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If
            lblHasNotes.Visible = False
            seeAscendantsForm(giFocalRow)

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
	''' <summary>
	''' Opens the add-association dialog with a new fixed ID and the focal person's details, so the
	''' user describes only the new associate.
	''' </summary>
	Private Sub btnOther_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOther.Click

        Try

            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            If Not gbLicensed Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If
            ' Closes any open form registered as fclsChildOther before building the
            ' add-association dialog.
            CloseForm("fclsChildOther")

            Dim fclsChildAddOther As New fclsChildAddOther

            fclsChildAddOther.TextBoxNewID.Text = GetMaxPerson(0) + 1
            fclsChildAddOther.TextBoxNewID.Enabled = False

            fclsChildAddOther.TextBoxForenameFocal.Text = TextBoxForename.Text
            fclsChildAddOther.TextBoxSurnameFocal.Text = TextBoxSurname.Text
            fclsChildAddOther.ComboBoxSexFocal.Text = ComboBoxSex.Text ' Focal person
            ' Focal row passed so the new associate can be linked to this person.
            fclsChildAddOther.piRowOther = CInt(TextBoxCurrentRow.Text)

            fclsChildAddOther.TextBoxFocalDOB.Text = TextBoxDOB.Text
            fclsChildAddOther.TextBoxFocalDOD.Text = TextBoxDOD.Text

            fclsChildAddOther.Top = Top + 50
            fclsChildAddOther.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            fclsChildAddOther.ShowDialog()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

	End Sub
	''' <summary>
	''' Adds a person with no link to anyone, after the usual checks and two confirmations.
	''' </summary>
	Private Sub btnOtherNotRelated_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOtherNotRelated.Click

        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            If Not gbLicensed Then
                If gArrPerson.GetUpperBound(1) < 50 Then
                    MsgBox(sNOTLICENSED, MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox(sMAXPEOPLE, MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
            End If

            ' First confirmation: Cancel stops here, OK goes on.
            If MsgBox("Only use this option if the person you are adding HAS NO RELATIONSHIP " _
                & "with any other person in this family." _
                & vbCrLf & "Your safest option is to cancel - unless you really intend to add an unconnected person.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Cancel Then
                Exit Sub
            End If


            ' DefaultButton2 makes No the default, so pressing Enter at the second prompt abandons
            ' the add.
            If MsgBox("This option is for advanced users who expect to connect this person later." _
                & vbCrLf & "Do you really intend to add an unconnected person.", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            ' Unlike the mother and child paths, no parents, sex or surname are prefilled; only
            ' the new ID and the "other" mode are set.
            CloseForm("fclsChildAddPerson")

            Dim fclsChildAddPerson As New fclsChildAddPerson

            fclsChildAddPerson.TextBoxNewID.Text = GetMaxPerson(0) + 1

            fclsChildAddPerson.pstrOpenArgs = "other"
            fclsChildAddPerson.Top = Top + 50
            fclsChildAddPerson.Left = Left + 50
            ' Show as a Modal dialog i.e. noting else can happen
            ' until we are finished with the form
            fclsChildAddPerson.ShowDialog()

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
	End Sub
	''' <summary>
	''' Clicking the notes indicator opens the second tab (index 1).
	''' </summary>
	Private Sub lblHasNotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHasNotes.Click
        ' Move to Notes tab
        TabControl1.SelectTab(1)
        ' Clears any text selection in the notes box.
        TextBoxNotes.SelectionLength = 0
    End Sub
	''' <summary>
	''' Deletes the focal person after two confirmations by blanking ID cells instead of removing
	''' array rows, then saves each array and restarts the view.
	''' </summary>
	Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click
        Dim iRow, iStartRow, iFinishRow As Integer
        Dim strFocalID As String
        ' Delete this record from ALL tables
        Dim strDeleteMessage As String

        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            Else
                ' TextBoxName supplies the name shown in the prompt, while the ID removed is read
                ' from giFocalRow below.
                strDeleteMessage = "Are you sure you want to delete " & TextBoxName.Text & "?"
                If MsgBox(strDeleteMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "XY Family Tree - Delete") = MsgBoxResult.No Then
                    Exit Sub
                End If
                If MsgBox("Are absolutely sure? This action cannot be undone.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "XY Family Tree") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' The ID is captured before anything is blanked, so every loop below matches
                ' against the original value.
                strFocalID = gArrPerson(0, giFocalRow)

                ' Delete from PERSON

                iStartRow = 1
                ' Scanning starts at row 1, so row 0 of each array is never touched.
                iFinishRow = gArrPerson.GetUpperBound(1)
                For iRow = iStartRow To iFinishRow
                    ' Any person whose column 10 or 11 holds the deleted ID has that cell emptied;
                    ' the rest of the row is kept.
                    If gArrPerson(10, iRow) = strFocalID Then
                        gArrPerson(10, iRow) = ""
                    End If
                    If gArrPerson(11, iRow) = strFocalID Then
                        gArrPerson(11, iRow) = ""
                    End If
                Next


                ' Delete from MARRIAGE

                iFinishRow = gArrMarriage.GetUpperBound(1)
                ' A marriage row naming the deleted ID as either party has its own ID in column 0
                ' emptied; the other columns stay as they were.
                For iRow = 1 To iFinishRow
                    If gArrMarriage(1, iRow) = strFocalID Or gArrMarriage(2, iRow) = strFocalID Then
                        gArrMarriage(0, iRow) = ""
                    End If
                Next
                ' The marriage array is saved before the other and person arrays, each just after
                ' its own edits.
                SaveMarriage()

                ' Delete from OTHER 

                iFinishRow = gArrOther.GetUpperBound(1)
                ' Same treatment for associations: column 0 is emptied wherever either party is
                ' the deleted ID.
                For iRow = 1 To iFinishRow
                    If gArrOther(1, iRow) = strFocalID Or gArrOther(2, iRow) = strFocalID Then
                        gArrOther(0, iRow) = ""
                    End If
                Next
                SaveOther()

                ' Make focal person lost in space
                gArrPerson(0, giFocalRow) = ""

                ' Now make this change
                SavePerson()

                ' Resets the form once the saves are done.
                StartFromScratch()
            End If

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub

    ''' <summary>
    ''' Sets the current person as the one the program opens with, and saves that choice to the
    ''' config file.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim strMsg As String
        Try


            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            strMsg = "Set this person as the person you always start with." & vbCrLf _
                & vbCrLf & "You can set the style of your opening screen using Tools > Options > Start  "

            ' Only OK records the choice; Cancel leaves the config unchanged.
            If MsgBox(strMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Set opening person") = MsgBoxResult.Ok Then

                ' The text of the ID box goes into giStartPersonID through Option Strict Off
                ' conversion, and the current family name is stored with it before WriteConfigFile
                ' runs.
                giStartPersonID = TextBoxID.Text
                gsStartFamilyName = gsFamilyName
                WriteConfigFile()
            End If

        Catch ex As Exception
            Dim strMessage As String
            strMessage = Err.Description
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

End Class
