Option Compare Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Find Part of a name"

    ''' <summary>
    ''' Reduces a possibly multi-word name to the single word used to look up alternative-name
    ''' groups. A single word is returned as it is. For two or more words the user picks one in
    ''' fListNames. Returns an empty string if that dialog is not closed with OK or an error occurs,
    ''' and callers then look up the empty string.
    ''' </summary>
    Private Function WhichPartOfName(ByVal sWhole As String) As String
        'If a name has two parts, like George Robert, which do you want?
        'This name should be used as a guide for showing alternative names

        ' Must handle groups of three names, like "Cerwyn Llewellyn Jones" 

        Dim iListBox As Integer


        WhichPartOfName = ""

        Try
            Dim sStripped As String = StripBrackets(sWhole, False)
            ' Consecutive spaces yield empty entries, and these are listed as choices too. Split
            ' always returns at least one element, so sSplit(0) below exists even for empty input.
            Dim sSplit() As String = sStripped.Split(" "c)
            If sSplit.Length > 1 Then
                ' Closes any fListNames already open so only one picker exists at a time.
                CloseForm("fListNames")
                Dim sTmp As New fListNames
                sTmp.Text = "Possible names to compare"
                For iListBox = 0 To sSplit.Length - 1
                    sTmp.ListBox1.Items.Add(sSplit(iListBox))
                Next

                ' Offsets the picker 50 pixels right and down from this form's top-left corner.
                sTmp.Top = Me.Top + 50      'Put it slightly down and to the left 
                sTmp.Left = Me.Left + 50

                If sTmp.ShowDialog = Windows.Forms.DialogResult.OK Then
                    WhichPartOfName = sTmp.sPartOfName
                End If
                sTmp.Dispose()
            Else
                ' A single word needs no choice and is returned without showing the dialog.
                WhichPartOfName = sSplit(0)
            End If

        Catch EX As Exception
            ' Inside a Catch, the Err object is filled from the caught exception, so this shows
            ' its message.
            MsgBox(Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' sFile selects the table: "Given", "Family", "PlaceOfBirth" or "PlaceOfDeath". Any other
    ''' value matches no Case and nothing happens. Each branch compares the group of the current
    ''' person's value (iGroupNumber) with the group of the typed alternative (iPossGroupNumber),
    ''' where 0 means no group. The branch then joins an existing group, creates a new group, or
    ''' offers a merge.
    ''' </summary>
    Private Sub AddToAltNames(ByVal sFile As String, ByVal sName As String)

        ' Call with either "Given" or "Family" as sFile

        Dim iGroupNumber As Integer
        ' Group already holding the typed alternative, or 0 if it is in none.
        Dim iPossGroupNumber As Integer
        ' Used as the column index of the new array entry, not as a group number.
        Dim iNewGroupNumber As Integer = 0
        Dim sPossibleName As String

        ' A non-numeric group box or current-row box makes CInt throw. The error is shown and
        ' nothing further is added.
        Try
            sPossibleName = ""

            ' Under Option Compare Text this Select Case matches without regard to case.
            Select Case sFile
                Case "Given"      'Find the group number in several ways in an attempt to at least make the user add, as we want the Given contained in the name we're adding

                    ' First check if the group is already known from the xref
                    If TextBoxNamesGivenGroup.Text <> "0" Then
                        ' Group is already known from the xref, so use that
                        iGroupNumber = CInt(TextBoxNamesGivenGroup.Text)
                    Else
                        ' Group is unknown from the xref
                        sPossibleName = TextBoxForename.Text
                        ' Get the name of interest from the name
                        sPossibleName = WhichPartOfName(sPossibleName)
                        If sPossibleName = "" Then Exit Sub

                        ' Find what group number it is - if any
                        iGroupNumber = WhichGroupHasNameInList(sFile, sPossibleName)
                    End If

                    ' Does the name to add exist somewhere?
                    iPossGroupNumber = WhichGroupHasNameInList(sFile, sName)


                    ' We need to make sure the Given is in the name we are adding
                    If iPossGroupNumber <> 0 Then
                        ' The group is known for the name we want
                        If iGroupNumber <> 0 And iGroupNumber <> iPossGroupNumber Then
                            ' The Given and the name exist already in different groups, let the user know
                            MsgBox(sName & " cannot be added here. It is already grouped with:" & vbNewLine & vbNewLine & AllNamesInGroup(sFile, iPossGroupNumber), MsgBoxStyle.Information, "XY Family Tree")
                            ' DefaultButton2 makes No the default, so pressing Enter declines the
                            ' merge.
                            If MsgBox("Do you want to merge them?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "XY Family Tree") = MsgBoxResult.Yes Then
                                ' The literal "Given" is the same as sFile in this branch.
                                MergeTwoGroups("Given", iGroupNumber, iPossGroupNumber)
                            End If
                            ' Leaves without clearing TextBoxAddGiven, merged or not, so the typed
                            ' name stays in the box and is not added as an entry.
                            Exit Sub
                        End If
                    End If

                    ' Only these four cases remain, because differing non-zero groups have already
                    ' left above.
                    If iGroupNumber <> 0 And iPossGroupNumber = 0 Then
                        ' Given exists but name to add doesn't, so add name here
                        iNewGroupNumber = garrNamesGiven.GetUpperBound(1) + 1
                        ' ReDim Preserve can only resize the last dimension, which is why entries
                        ' grow along dimension 1. Row 0 holds the group number as text and row 1
                        ' holds the name. Example: an upper bound of 4 gives a new index of 5, and
                        ' the array becomes 2 x 6.
                        ReDim Preserve garrNamesGiven(1, iNewGroupNumber)
                        garrNamesGiven(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesGiven(1, iNewGroupNumber) = sName
                        ListBoxNamesGiven.Items.Add(sName)

                        ' The array and the list box are updated before this call.
                        AddNameToAltList(sFile, iGroupNumber, sName)

                    ElseIf iGroupNumber = 0 And iPossGroupNumber <> 0 Then
                        ' Name to add exists but with no Given
                        iNewGroupNumber = garrNamesGiven.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesGiven(1, iNewGroupNumber)
                        garrNamesGiven(0, iNewGroupNumber) = CStr(iPossGroupNumber)
                        ' The typed name is already in group iPossGroupNumber. The person's own
                        ' name part joins that group instead, and the typed name is not added
                        ' again.
                        garrNamesGiven(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesGiven.Items.Add(sPossibleName)       ' We may need to add this to the list of given
                        ' Refreshes the alternatives shown for the current row after the person's
                        ' name has joined a group.
                        ShowAltNames(sFile, CInt(TextBoxCurrentRow.Text))
                        AddNameToAltList(sFile, iPossGroupNumber, sPossibleName)

                    ElseIf iGroupNumber <> 0 And iGroupNumber = iPossGroupNumber Then
                        ' Everything already exists and is the same
                        MsgBox(sName & " cannot be added here. It is already in the group.", MsgBoxStyle.Information, "XY Family Tree")

                    Else
                        ' Neither is known so assign new group number and group
                        iGroupNumber = GetHighestNameGroupNumber(sFile) + 1
                        ' This Else is reached only when both lookups gave 0. sPossibleName was
                        ' computed above, because the group box read "0" or gave 0.
                        iNewGroupNumber = garrNamesGiven.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesGiven(1, iNewGroupNumber)
                        ' Group numbers are issued as the highest existing number plus one.
                        ' Example: if the highest is 7, this group becomes 8.
                        garrNamesGiven(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesGiven(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesGiven.Items.Add(sPossibleName)
                        AddNameToAltList(sFile, iGroupNumber, sPossibleName)

                        ' Now add the name already typed, unless it's the same
                        If sName <> sPossibleName Then
                            ' Reached only when the typed name differs from the person's name
                            ' part. Option Compare Text makes that comparison ignore case, so
                            ' "Mary" and "mary" give one entry.
                            iNewGroupNumber = garrNamesGiven.GetUpperBound(1) + 1
                            ReDim Preserve garrNamesGiven(1, iNewGroupNumber)
                            garrNamesGiven(0, iNewGroupNumber) = CStr(iGroupNumber)
                            garrNamesGiven(1, iNewGroupNumber) = sName
                            ListBoxNamesGiven.Items.Add(sName)
                            AddNameToAltList(sFile, iGroupNumber, sName)
                        End If

                        ' Records the new group so the next add for this person takes the
                        ' known-group path instead of asking again.
                        TextBoxNamesGivenGroup.Text = CStr(iGroupNumber)
                    End If
                    ' Cleared after every path that does not exit early, including the "already in
                    ' the group" message.
                    TextBoxAddGiven.Text = ""

                ' Same logic as "Given", applied to garrNamesFamily and the family-name boxes.
                Case "Family"     ' Find the group number in several ways in an attempt to at least make the user add, as we want the Family contained in the name we're adding
                    ' First check if the group is already known from the xref
                    If TextBoxNamesFamilyGroup.Text <> "0" Then
                        ' Group is already known from the xref, so use that
                        iGroupNumber = CInt(TextBoxNamesFamilyGroup.Text)
                    Else
                        ' Group is unknown from the xref
                        sPossibleName = TextBoxSurname.Text
                        ' Get the name of interest from the name
                        sPossibleName = WhichPartOfName(sPossibleName)
                        If sPossibleName = "" Then Exit Sub

                        ' Find what group number it is - if any
                        iGroupNumber = WhichGroupHasNameInList(sFile, sPossibleName)
                    End If

                    ' Does the name to add exist somewhere?
                    iPossGroupNumber = WhichGroupHasNameInList(sFile, sName)

                    ' We need to make sure the family is in the name we are adding
                    If iPossGroupNumber <> 0 Then
                        ' The group is known for the name we want
                        If iGroupNumber <> 0 And iGroupNumber <> iPossGroupNumber Then
                            ' The Family and the name exist already in different groups, let the user know
                            MsgBox(sName & " cannot be added here. It is already grouped with:" & vbNewLine & vbNewLine & AllNamesInGroup(sFile, iPossGroupNumber), MsgBoxStyle.Information, "XY Family Tree")
                            ' DefaultButton2 makes No the default answer.
                            If MsgBox("Do you want to merge them?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "XY Family Tree") = MsgBoxResult.Yes Then
                                MergeTwoGroups(sFile, iGroupNumber, iPossGroupNumber)
                            End If
                            ' Leaves without clearing TextBoxAddFamily.
                            Exit Sub
                        End If
                    End If

                    ' Only these four cases remain once differing non-zero groups have left above.
                    If iGroupNumber <> 0 And iPossGroupNumber = 0 Then
                        ' Family exists but name to add doesn't, so add name here
                        iNewGroupNumber = garrNamesFamily.GetUpperBound(1) + 1
                        ' Only the last dimension may grow under ReDim Preserve. Row 0 is the
                        ' group as text and row 1 is the name.
                        ReDim Preserve garrNamesFamily(1, iNewGroupNumber)
                        garrNamesFamily(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesFamily(1, iNewGroupNumber) = sName
                        ListBoxNamesFamily.Items.Add(sName)
                        AddNameToAltList(sFile, iGroupNumber, sName)

                    ElseIf iGroupNumber = 0 And iPossGroupNumber <> 0 Then
                        ' Name to add exists but with no Family
                        iNewGroupNumber = garrNamesFamily.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesFamily(1, iNewGroupNumber)
                        garrNamesFamily(0, iNewGroupNumber) = CStr(iPossGroupNumber)
                        ' The person's family-name part joins the group that already holds the
                        ' typed name.
                        garrNamesFamily(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesFamily.Items.Add(sPossibleName)     ' We may need to add this to the family list
                        ShowAltNames(sFile, CInt(TextBoxCurrentRow.Text))
                        AddNameToAltList(sFile, iPossGroupNumber, sPossibleName)

                    ElseIf iGroupNumber <> 0 And iGroupNumber = iPossGroupNumber Then
                        ' Everything already exists and is the same
                        MsgBox(sName & " cannot be added here. It is already in the group.", MsgBoxStyle.Information, "XY Family Tree")

                    Else
                        ' Neither is known so assign new group number and group
                        iGroupNumber = GetHighestNameGroupNumber(sFile) + 1
                        ' Reached only when both lookups gave 0.
                        iNewGroupNumber = garrNamesFamily.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesFamily(1, iNewGroupNumber)
                        garrNamesFamily(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesFamily(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesFamily.Items.Add(sPossibleName)
                        AddNameToAltList(sFile, iGroupNumber, sPossibleName)

                        ' Now add the name already typed, unless it's the same
                        If sName <> sPossibleName Then
                            ' Reached only when the typed name differs from the family-name part,
                            ' ignoring case.
                            iNewGroupNumber = garrNamesFamily.GetUpperBound(1) + 1
                            ReDim Preserve garrNamesFamily(1, iNewGroupNumber)
                            garrNamesFamily(0, iNewGroupNumber) = CStr(iGroupNumber)
                            garrNamesFamily(1, iNewGroupNumber) = sName
                            ListBoxNamesFamily.Items.Add(sName)
                            AddNameToAltList(sFile, iGroupNumber, sName)
                        End If

                        ' Makes the new group the known group for the next add.
                        TextBoxNamesFamilyGroup.Text = CStr(iGroupNumber)
                    End If
                    TextBoxAddFamily.Text = ""

                ' Places skip WhichPartOfName, so the whole Where Born text is the looked-up
                ' value.
                Case "PlaceOfBirth"    ' Find the group number in several ways in an attempt to at least make the user add, as we want the PlaceOfBirth contained in the PlaceOfBirth we're adding
                    ' First check if the group is already known from the xref
                    If TextBoxNamesPlaceOBGroup.Text <> "0" Then
                        ' Group is already known from the xref, so use that
                        iGroupNumber = CInt(TextBoxNamesPlaceOBGroup.Text)
                    Else
                        ' Group is unknown from the xref
                        sPossibleName = TextBoxWhereBorn.Text
                        ' Find what group number it is - if any
                        iGroupNumber = WhichGroupHasNameInList(sFile, sPossibleName)
                    End If

                    ' Does the name to add exist somewhere?
                    iPossGroupNumber = WhichGroupHasNameInList(sFile, sName)

                    ' We need to make sure the Place is in the name we are adding
                    If iPossGroupNumber <> 0 Then
                        ' The group is known for the name we want
                        If iGroupNumber <> 0 And iGroupNumber <> iPossGroupNumber Then
                            ' The PlaceOfBirth and the name exist already in different groups, let the user know
                            MsgBox(sName & " cannot be added here. It is already grouped with:" & vbNewLine & vbNewLine & AllNamesInGroup(sFile, iPossGroupNumber), MsgBoxStyle.Information, "XY Family Tree")
                            ' DefaultButton2 makes No the default answer.
                            If MsgBox("Do you want to merge them?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "XY Family Tree") = MsgBoxResult.Yes Then
                                MergeTwoGroups(sFile, iGroupNumber, iPossGroupNumber)
                            End If
                            ' Leaves without clearing TextBoxAddPlace.
                            Exit Sub
                        End If
                    End If

                    If iGroupNumber <> 0 And iPossGroupNumber = 0 Then
                        ' PlaceOfBirth exists but name to add doesn't, so add name here
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ' Places of birth and death share garrNamesPlace, so a group can hold
                        ' names entered from either box. Only the list box differs.
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesPlace(1, iNewGroupNumber) = sName
                        ListBoxNamesPlaceOfBirth.Items.Add(sName)
                        AddNameToAltList(sFile, iGroupNumber, sName)

                    ElseIf iGroupNumber = 0 And iPossGroupNumber <> 0 Then
                        ' Name to add exists but with no PlaceOfBirth
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iPossGroupNumber)
                        ' The whole Where Born text joins the group that already holds the typed
                        ' place.
                        garrNamesPlace(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesPlaceOfBirth.Items.Add(sPossibleName)
                        ShowAltNames(sFile, CInt(TextBoxCurrentRow.Text))
                        AddNameToAltList(sFile, iPossGroupNumber, sPossibleName)

                    ElseIf iGroupNumber <> 0 And iGroupNumber = iPossGroupNumber Then
                        ' Everything already exists and is the same
                        MsgBox(sName & " cannot be added here. It is already in the group.", MsgBoxStyle.Information, "XY Family Tree")

                    Else
                        ' Neither is known so assign new group number and group
                        iGroupNumber = GetHighestNameGroupNumber(sFile) + 1
                        ' Reached only when both lookups gave 0.
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesPlace(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesPlaceOfBirth.Items.Add(sPossibleName)
                        AddNameToAltList(sFile, iGroupNumber, sPossibleName)

                        ' Now add the name already typed, unless it's the same
                        If sName <> sPossibleName Then
                            iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                            ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                            garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                            garrNamesPlace(1, iNewGroupNumber) = sName
                            ListBoxNamesPlaceOfBirth.Items.Add(sName)
                            AddNameToAltList(sFile, iGroupNumber, sName)
                        End If

                        ' Only the birth-place group box is updated, even though the array is
                        ' shared.
                        TextBoxNamesPlaceOBGroup.Text = CStr(iGroupNumber)
                    End If
                    TextBoxAddPlace.Text = ""

                ' Like the PlaceOfBirth branch, but it reads Where Died and fills the death-place
                ' list box.
                Case "PlaceOfDeath"    ' Find the group number in several ways in an attempt to at least make the user add, as we want the PlaceOfDeath contained in the PlaceOfDeath we're adding
                    ' First check if the group is already known from the xref
                    If TextBoxNamesPlaceODGroup.Text <> "0" Then
                        ' Group is already known from the xref, so use that
                        iGroupNumber = CInt(TextBoxNamesPlaceODGroup.Text)
                    Else
                        ' Group is unknown from the xref
                        sPossibleName = TextBoxWhereDied.Text
                        ' Find what group number it is - if any
                        iGroupNumber = WhichGroupHasNameInList(sFile, sPossibleName)
                    End If

                    ' Does the name to add exist somewhere?
                    iPossGroupNumber = WhichGroupHasNameInList(sFile, sName)

                    ' We need to make sure the Place is in the name we are adding
                    If iPossGroupNumber <> 0 Then
                        ' The group is known for the name we want
                        If iGroupNumber <> 0 And iGroupNumber <> iPossGroupNumber Then
                            ' The PlaceOfDeath and the name exist already in different groups, let the user know
                            MsgBox(sName & " cannot be added here. It is already grouped with:" & vbNewLine & vbNewLine & AllNamesInGroup(sFile, iPossGroupNumber), MsgBoxStyle.Information, "XY Family Tree")
                            ' DefaultButton2 makes No the default answer.
                            If MsgBox("Do you want to merge them?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "XY Family Tree") = MsgBoxResult.Yes Then
                                MergeTwoGroups(sFile, iGroupNumber, iPossGroupNumber)
                            End If
                            ' Leaves without clearing TextBoxAddPlace2.
                            Exit Sub
                        End If
                    End If

                    If iGroupNumber <> 0 And iPossGroupNumber = 0 Then
                        ' PlaceOfDeath exists but name to add doesn't, so add name here
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ' Writes to the same garrNamesPlace array as the birth-place branch.
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesPlace(1, iNewGroupNumber) = sName
                        ListBoxNamesPlaceOfDeath.Items.Add(sName)
                        AddNameToAltList(sFile, iGroupNumber, sName)

                    ElseIf iGroupNumber = 0 And iPossGroupNumber <> 0 Then
                        ' Name to add exists but with no PlaceOfDeath
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iPossGroupNumber)
                        garrNamesPlace(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesPlaceOfDeath.Items.Add(sPossibleName)
                        ShowAltNames(sFile, CInt(TextBoxCurrentRow.Text))
                        AddNameToAltList(sFile, iPossGroupNumber, sPossibleName)

                    ElseIf iGroupNumber <> 0 And iGroupNumber = iPossGroupNumber Then
                        ' Everything already exists and is the same
                        MsgBox(sName & " cannot be added here. It is already in the group.", MsgBoxStyle.Information, "XY Family Tree")

                    Else
                        ' Neither is known so assign new group number and group
                        iGroupNumber = GetHighestNameGroupNumber(sFile) + 1
                        ' Reached only when both lookups gave 0.
                        iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                        ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                        garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                        garrNamesPlace(1, iNewGroupNumber) = sPossibleName
                        ListBoxNamesPlaceOfDeath.Items.Add(sPossibleName)
                        AddNameToAltList(sFile, iGroupNumber, sPossibleName)

                        ' Now add the name already typed, unless it's the same
                        If sName <> sPossibleName Then
                            iNewGroupNumber = garrNamesPlace.GetUpperBound(1) + 1
                            ReDim Preserve garrNamesPlace(1, iNewGroupNumber)
                            garrNamesPlace(0, iNewGroupNumber) = CStr(iGroupNumber)
                            garrNamesPlace(1, iNewGroupNumber) = sName
                            ListBoxNamesPlaceOfDeath.Items.Add(sName)
                            AddNameToAltList(sFile, iGroupNumber, sName)
                        End If

                        ' Only the death-place group box is updated.
                        TextBoxNamesPlaceODGroup.Text = CStr(iGroupNumber)
                    End If
                    TextBoxAddPlace2.Text = ""
            End Select

        Catch EX As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub btnAddGiven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGiven.Click
        'Add alternative given name
        Dim sName As String

        Try
            ' Option Compare Text makes the placeholder comparison ignore case. A name equal to
            ' the placeholder counts as blank.
            If TextBoxForename.Text = "" Or TextBoxForename.Text = FORENAME Then
                MsgBox("You can't add an alternative name if Given name is blank.", MsgBoxStyle.Exclamation, "XY Family Tree")
                Exit Sub
            End If

            ' Trimmed before StripBrackets. The result is not trimmed again.
            sName = StripBrackets(Trim(TextBoxAddGiven.Text), False)

            ' Empty or single-character entries are ignored without a message.
            If Len(sName) < 2 Then Exit Sub

            AddToAltNames("Given", sName)


        Catch EX As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub btnAddFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFamily.Click
        'Add alternative family name
        Dim sName As String

        Try
            ' Option Compare Text makes the placeholder comparison ignore case.
            If TextBoxSurname.Text = "" Or TextBoxSurname.Text = SURNAME Then
                MsgBox("You can't add an alternative name if Family name is blank.", MsgBoxStyle.Exclamation, "XY Family Tree")
                Exit Sub
            End If

            sName = StripBrackets(Trim(TextBoxAddFamily.Text), False)

            ' Empty or single-character entries are ignored without a message.
            If Len(sName) < 2 Then Exit Sub

            AddToAltNames("Family", sName)

        Catch EX As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub btnAddPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlace.Click
        'Add alternative place name
        Dim sName As String

        Try
            ' Places have no placeholder text to test, only the empty string.
            If TextBoxWhereBorn.Text = "" Then
                MsgBox("You can't add an alternative name if Where Born is blank.", MsgBoxStyle.Exclamation, "XY Family Tree")
                Exit Sub
            End If

            sName = StripBrackets(Trim(TextBoxAddPlace.Text), False)

            ' Empty or single-character entries are ignored without a message.
            If Len(sName) < 2 Then Exit Sub

            AddToAltNames("PlaceOfBirth", sName)

        Catch EX As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub btnAddPlace2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlace2.Click
        'Add alternative place name
        Dim sName As String

        Try
            ' Places have no placeholder text to test, only the empty string.
            If TextBoxWhereDied.Text = "" Then
                MsgBox("You can't add an alternative name if Where Died is blank.", MsgBoxStyle.Exclamation, "XY Family Tree")
                Exit Sub
            End If

            sName = StripBrackets(Trim(TextBoxAddPlace2.Text), False)

            ' Empty or single-character entries are ignored without a message.
            If Len(sName) < 2 Then Exit Sub

            AddToAltNames("PlaceOfDeath", sName)

        Catch EX As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

#End Region

#Region "Enter key behaves as clicking button"

    ''' <summary>
    ''' AcceptButton changes only once a key is typed in this box. It stays set afterwards, so Enter
    ''' goes to the add button of whichever box was last typed in.
    ''' </summary>
    Private Sub TextBoxAddGiven_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAddGiven.KeyPress
        AcceptButton = btnAddGiven
    End Sub

    Private Sub TextBoxAddFamily_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAddFamily.KeyPress
        AcceptButton = btnAddFamily
    End Sub

    Private Sub TextBoxAddPlace_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAddPlace.KeyPress
        AcceptButton = btnAddPlace
    End Sub

    Private Sub TextBoxAddPlace2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAddPlace2.KeyPress
        AcceptButton = btnAddPlace2
    End Sub

#End Region

#Region "Link to Anysite Web"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Starting a URL opens it in the user's default browser through the shell.
        System.Diagnostics.Process.Start("http://genealogy.example/anysite/")
    End Sub

#End Region

#Region "Link to Privacy Web"

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://genealogy.example/help/privacy/")
    End Sub

#End Region

#Region "Link to Help Web"

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://genealogy.example/help/website/")
    End Sub

#End Region

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Show is modeless, so this returns at once and this form stays usable.
        frmBuy.Show()   'Show the purchase form
    End Sub

End Class
