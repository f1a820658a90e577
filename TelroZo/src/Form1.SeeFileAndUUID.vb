' Handles source files and links, several menu actions, placeholder text in the name boxes, manual
' editing of the person's UUID, and groups of alternative names. Alternative names live in two-row
' arrays: row 0 holds a group number and row 1 holds the name, and "PlaceOfBirth" and
' "PlaceOfDeath" share one place array. The flags gbChanged and gbSourceChanged block file viewing
' and the Start menu until edits are saved or cancelled. Option Compare Text makes every =
' comparison in this file case-insensitive, including name lookups, placeholder checks and Select
' Case on sFile.
Option Compare Text

Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports Ionic.Zip
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Set to 1 just before TextBoxUUID.Undo so that the TextChanged event raised by the undo is
    ''' skipped once and then reset to 0.
    ''' </summary>
    Dim k As Integer

    ' Labels on data entry boxes.

    Private Sub SeeFile()
        ' Play existing video or sound file not many formats. May not work on some computers.
        ' This used to play "PlayMp3" but that is not as common as PDF which is more common.
        ' Need to be aware that this could front different player on different computers - that may not be ideal.
        If gbChanged = True Or gbSourceChanged = True Then
            ' gbSourceChanged is checked here as well as gbChanged, so an unsaved source edit also
            ' blocks opening its file.
            MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
            Exit Sub
        End If

        ' May have been clicked by mistake. Prompt. 
        Try

            ' btnSeeFile.Tag holds the path or web address. Every branch passes it to
            ' Process.Start, which opens it with whatever program the computer associates with it.
            ' The branches differ only in the OK/Cancel prompt and the gbMediaPlayedAlready flag.
            If btnSeeFile.Text = "Not Viewable" Then
                If MsgBox("Let's go.", MsgBoxStyle.OkCancel, "try to display") = MsgBoxResult.Ok Then
                    Process.Start(btnSeeFile.Tag)
                End If
            Else
                ' Check for web link.
                If btnSeeFile.Tag.ToString.StartsWith("http") Or btnSeeFile.Tag.ToString.StartsWith("www") Then
                    Process.Start(btnSeeFile.Tag)
                Else
                    If gbMediaPlayedAlready = False Then
                        gbMediaPlayedAlready = True
                    End If
                    Process.Start(btnSeeFile.Tag)
                End If
            End If
            ' Focus returns to the source grid only when Process.Start did not throw.
            DataGridViewSource.Focus()

        Catch
            ' Any failure ends here with the same message, including a missing file, no associated
            ' program or an empty Tag.
            MsgBox("Sorry! This file can't be viewed on this computer.", MsgBoxStyle.Information, "XY Family Tree")
        End Try

    End Sub


    Private Sub DataGridViewSource_MouseUp(
  ByVal sender As Object,
  ByVal e As System.Windows.Forms.MouseEventArgs
  ) Handles DataGridViewSource.MouseUp
        Try

            ' mbDoubleClicked is set outside this file. On a plain mouse-up nothing happens.
            If mbDoubleClicked Then
                ' Lets pending window messages, such as the grid's own selection change, finish
                ' before the external program is launched.
                System.Windows.Forms.Application.DoEvents()
                Call SeeFile()

                ' If the current row moved away from the row that was double-clicked, column 3 of
                ' the clicked row is selected again so the highlight stays on the source that was
                ' opened.
                If iClickedRow <> DataGridViewSource.CurrentRow.Index Then
                    DataGridViewSource.Item(3, iClickedRow).Selected = True
                End If

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' Same path as a grid double-click, so the unsaved-change check in SeeFile applies to both.
    ''' </summary>
    Private Sub btnSeeFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeeFile.Click
        SeeFile()
    End Sub


    Private Sub StartToolStripMenuItemStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItemStart.Click
        Try
            ' If start after all strange stuff then security issue.
            If gbChanged = True Then
                ' Only gbChanged is tested here. An unsaved source edit on its own does not block
                ' the start options dialog.
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            End If

            fStartOptions.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DonateToolStripMenuItem.Click
        Try

            ' Licensed users get the donate dialog, modal and centred. Others get the buy form,
            ' shown without blocking the main form.
            If gbLicensed Then
                ' Remove other form
                CloseForm("fDonate")
                ' Any existing fDonate is closed first, so only one donate window is open at a
                ' time.
                Dim fDonate As New fDonate()
                fDonate.StartPosition = FormStartPosition.CenterScreen
                fDonate.ShowDialog()
            Else
                Try

                    frmBuy.Show()
                Catch ex As Exception
                    ' Only a failure to show frmBuy reaches this message. Errors in the licensed
                    ' branch go to the outer handler.
                    MessageBox.Show("Unable to open link that was clicked.")
                End Try
            End If

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxForename_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxForename.Enter
        Try
            ' FORENAME is placeholder text. It is removed on entry so the user types into an empty
            ' box, and because the comparison ignores case, a typed value equal to the placeholder
            ' is also cleared.
            If TextBoxForename.Text = FORENAME Then
                TextBoxForename.Text = ""
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxForename_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxForename.Leave
        Try
            ' Puts the placeholder back when the box is left empty. Enter and Leave together keep
            ' the box showing either a real name or FORENAME.
            If TextBoxForename.Text = "" Then
                TextBoxForename.Text = FORENAME
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxSurname_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSurname.Enter
        Try
            ' Same placeholder pattern as the forename box, using SURNAME.
            If TextBoxSurname.Text = SURNAME Then
                TextBoxSurname.Text = ""
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxSurname_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSurname.Leave
        Try
            If TextBoxSurname.Text = "" Then
                TextBoxSurname.Text = SURNAME
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub btnEditUUID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditUUID.Click
        Try
            ' The UUID box stays read-only unless the user presses OK here. It becomes read-only
            ' again after a duplicate is rejected in TextChanged.
            If MsgBox("Not a good idea to edit this unless to know what you're doing!", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Paste a UUID or quit") = MsgBoxResult.Ok Then
                TextBoxUUID.ReadOnly = False
            End If
        Catch ex As Exception

            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxUUID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUUID.TextChanged
        Try
            ' While mbDoubleClickedPerson is set, text changes are ignored, so filling the box
            ' from code does not trigger the duplicate check or GoLive.
            If mbDoubleClickedPerson = True Then
                Exit Sub
            End If

            ' Consumes the one TextChanged event raised by the Undo below, so the restored value
            ' is not checked again and GoLive is not called.
            If k = 1 Then
                k = 0
                Exit Sub
            End If

            If CheckNotDuplicateUUIDThis(TextBoxUUID.Text) = False Then
                ' k must be set before Undo. Otherwise the undo's own TextChanged would run the
                ' duplicate check on the restored text and could call GoLive.
                k = 1

                TextBoxUUID.Undo()
                TextBoxUUID.ReadOnly = True
                ' The rejected identifier is rolled back. With no earlier edit the record stays
                ' unchanged and both flags stay clear, so SeeFile and the Start menu are not
                ' blocked; earlier edits to other fields stay and can still be saved.
                If gbChanged = False And gbSourceChanged = False Then
                    btnSave.Enabled = False
                    btnSave.BackColor = SystemColors.Control
                    btnUndo.Enabled = False
                    btnUndo.BackColor = SystemColors.Control
                End If
                Exit Sub
            End If
            ' Will want to save but will ask to confirm it is "according to GEDCOM standards"

            GoLive()
        Catch ex As Exception
            ' GoLive runs only for a non-duplicate value, on every keystroke that changes the
            ' text.
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub TextBoxUUID_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUUID.Leave
        Try
            ' The checks run only when the form has unsaved changes, so leaving an untouched box
            ' shows no warnings.
            If gbChanged = True Then
                ' Check for duplicate UUID. This won't be permitted.
                If CheckNotDuplicateUUIDThis(TextBoxUUID.Text) = False Then

                    ' Unlike TextChanged, a duplicate found on leaving also clears both change
                    ' flags, which discards any other unsaved edits as far as the Save and Undo
                    ' buttons are concerned.
                    TextBoxUUID.Undo()

                    btnSave.Enabled = False
                    btnSave.BackColor = SystemColors.Control

                    btnUndo.Enabled = False
                    btnUndo.BackColor = SystemColors.Control

                    gbChanged = False
                    gbSourceChanged = False
                End If
                ' Warn if appear not to be valid UUID.
                If Len(TextBoxUUID.Text) < 32 Then
                    MsgBox("It is unlikely that this is a true UUID. It is not long enough.", MsgBoxStyle.Exclamation, "XY Family Tree")
                End If
                If Len(TextBoxUUID.Text) > 68 Then
                    MsgBox("It is unlikely that this is a true UUID. It is too long.", MsgBoxStyle.Exclamation, "XY Family Tree")
                End If
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


    Private Sub btnFindHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindHelp.Click
        ' Closes any open help form before opening a new one, keeping a single instance.
        CloseForm("frmFindHelp")
        Dim frmFindHelp As New frmFindHelp()
        frmFindHelp.Show()

    End Sub

    ''' <summary>
    ''' Returns every name in group iGroup, each followed by vbCrLf. For example, entries (3,"Ann"),
    ''' (5,"Bob"), (3,"Anne") with iGroup 3 give "Ann" &amp; vbCrLf &amp; "Anne" &amp; vbCrLf. No
    ''' match, an unknown sFile or an error gives "".
    ''' </summary>
    Private Function AllNamesInGroup(ByVal sFile As String, ByVal iGroup As Integer) As String
        AllNamesInGroup = ""

        Dim iCount As Integer
        Dim TempString As String
        Try

            TempString = ""
            Select Case sFile
                Case "Given"
                    ' Loops start at index 1, so column 0 of each array is never read by these
                    ' routines.
                    For iCount = 1 To garrNamesGiven.GetUpperBound(1)
                        If garrNamesGiven(0, iCount) = iGroup Then
                            TempString = TempString & garrNamesGiven(1, iCount) & vbCrLf
                        End If
                    Next
                Case "Family"
                    For iCount = 1 To garrNamesFamily.GetUpperBound(1)
                        If garrNamesFamily(0, iCount) = iGroup Then
                            TempString = TempString & garrNamesFamily(1, iCount) & vbCrLf
                        End If
                    Next
                Case "PlaceOfBirth", "PlaceOfDeath"
                    For iCount = 1 To garrNamesPlace.GetUpperBound(1)
                        If garrNamesPlace(0, iCount) = iGroup Then
                            TempString = TempString & garrNamesPlace(1, iCount) & vbCrLf
                        End If
                    Next

            End Select

            ' The result is assigned only after the loop completes, so an exception partway
            ' through returns "" rather than a partial list.
            AllNamesInGroup = TempString

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try

    End Function

    ''' <summary>
    ''' Returns the group number of the first entry whose name matches sName, ignoring case. If
    ''' nothing matches, or sFile is not one of the listed keys, it returns 0.
    ''' </summary>
    Private Function WhichGroupHasNameInList(ByVal sFile As String, ByVal sName As String) As Integer
        WhichGroupHasNameInList = 0
        Dim iCount As Integer
        Try
            Select Case sFile
                Case "Given"
                    For iCount = 1 To garrNamesGiven.GetUpperBound(1)
                        If garrNamesGiven(1, iCount) = sName Then
                            ' Found the group number
                            WhichGroupHasNameInList = garrNamesGiven(0, iCount)
                            Exit For
                        End If
                    Next

                Case "Family"

                    For iCount = 1 To garrNamesFamily.GetUpperBound(1)
                        If garrNamesFamily(1, iCount) = sName Then
                            ' Found the group number
                            WhichGroupHasNameInList = garrNamesFamily(0, iCount)
                            Exit For
                        End If
                    Next
                Case "PlaceOfBirth", "PlaceOfDeath"

                    For iCount = 1 To garrNamesPlace.GetUpperBound(1)
                        If garrNamesPlace(1, iCount) = sName Then
                            ' Found the group number
                            WhichGroupHasNameInList = garrNamesPlace(0, iCount)
                            Exit For
                        End If
                    Next

            End Select

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try

    End Function

    ''' <summary>
    ''' Scans column 0 for the largest group number. For groups 2, 5 and 3 the result is 5. An empty
    ''' array or all values at or below 0 give 0, because the running maximum starts at 0.
    ''' </summary>
    Private Function GetHighestNameGroupNumber(ByVal sFile As String) As Integer
        GetHighestNameGroupNumber = 0
        Dim iHighestGroupNoSoFar As Integer
        Dim iThisOne As Integer
        Dim iCount As Integer
        Try
            iThisOne = 0
            iHighestGroupNoSoFar = 0

            Select Case sFile
                Case "Given"
                    For iCount = 1 To garrNamesGiven.GetUpperBound(1)
                        iThisOne = garrNamesGiven(0, iCount)
                        If iThisOne > iHighestGroupNoSoFar Then
                            iHighestGroupNoSoFar = iThisOne
                        End If
                    Next
                Case "Family"

                    For iCount = 1 To garrNamesFamily.GetUpperBound(1)
                        iThisOne = garrNamesFamily(0, iCount)
                        If iThisOne > iHighestGroupNoSoFar Then
                            iHighestGroupNoSoFar = iThisOne
                        End If
                    Next
                Case "PlaceOfBirth", "PlaceOfDeath"
                    For iCount = 1 To garrNamesPlace.GetUpperBound(1)
                        iThisOne = garrNamesPlace(0, iCount)
                        If iThisOne > iHighestGroupNoSoFar Then
                            iHighestGroupNoSoFar = iThisOne
                        End If
                    Next
            End Select

            GetHighestNameGroupNumber = iHighestGroupNoSoFar

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Function

    ''' <summary>
    ''' Removes the selected entry from the list box named by sFile and from the stored alternative
    ''' names, then redraws that list from the current row. If nothing is selected, the routine
    ''' returns before the redraw.
    ''' </summary>
    Private Sub RemoveListBoxItem(ByVal sFile As String)
        Dim sb1 As String
        Try
            Select Case sFile
                Case "Given"
                    If ListBoxNamesGiven.SelectedItem Is Nothing Then
                        Exit Sub
                    Else
                        ' The selected entry matches the person's current forename, ignoring case.
                        ' It is removed only when other names are listed and the user confirms.
                        ' When it is the only item, nothing is removed.
                        If ListBoxNamesGiven.SelectedItem = TextBoxForename.Text Then
                            If ListBoxNamesGiven.Items.Count > 1 Then
                                If MsgBox("If you remove this name from the list it will not be found with the other names. Are you sure you want to remove it?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "XY Family Tree") = MsgBoxResult.No Then
                                    Exit Sub
                                Else
                                    ' Removing default name
                                    sb1 = ListBoxNamesGiven.SelectedItem
                                    ListBoxNamesGiven.Items.Remove(sb1)
                                    Call RemoveNameFromAltList("Given", sb1)
                                    ' Display group has now changed
                                    ListBoxNamesGiven.Items.Clear()
                                    TextBoxNamesGivenGroup.Text = ""
                                End If
                            End If
                        Else
                            sb1 = ListBoxNamesGiven.SelectedItem
                            ListBoxNamesGiven.Items.Remove(sb1)
                            Call RemoveNameFromAltList("Given", sb1)
                        End If
                    End If

                Case "Family"
                    If ListBoxNamesFamily.SelectedItem Is Nothing Then
                        Exit Sub
                    Else
                        ' Same rule as the given-name case, comparing with the current surname.
                        If ListBoxNamesFamily.SelectedItem = TextBoxSurname.Text Then
                            If ListBoxNamesFamily.Items.Count > 1 Then
                                If MsgBox("If you remove this name from the list it will not be found with the other names. Are you sure you want to remove it?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "XY Family Tree") = MsgBoxResult.No Then
                                    Exit Sub
                                Else
                                    ' Removing default name
                                    sb1 = ListBoxNamesFamily.SelectedItem
                                    ListBoxNamesFamily.Items.Remove(sb1)
                                    Call RemoveNameFromAltList("Family", sb1)
                                    ' Display group has now changed
                                    ListBoxNamesFamily.Items.Clear()
                                    TextBoxNamesFamilyGroup.Text = ""
                                End If
                            End If
                        Else
                            sb1 = ListBoxNamesFamily.SelectedItem
                            ListBoxNamesFamily.Items.Remove(sb1)
                            Call RemoveNameFromAltList("Family", sb1)
                        End If
                    End If

                ' Place entries have no default-name check and are removed without a prompt.
                Case "PlaceOfBirth"
                    If ListBoxNamesPlaceOfBirth.SelectedItem Is Nothing Then
                        Exit Sub
                    Else
                        sb1 = ListBoxNamesPlaceOfBirth.SelectedItem
                        ListBoxNamesPlaceOfBirth.Items.Remove(sb1)
                        Call RemoveNameFromAltList("PlaceOfBirth", sb1)

                    End If

                Case "PlaceOfDeath"
                    If ListBoxNamesPlaceOfDeath.SelectedItem Is Nothing Then
                        Exit Sub
                    Else
                        sb1 = ListBoxNamesPlaceOfDeath.SelectedItem
                        ListBoxNamesPlaceOfDeath.Items.Remove(sb1)
                        Call RemoveNameFromAltList("PlaceOfDeath", sb1)
                    End If


            End Select

            ' Refresh others.
            Call ShowAltNames(sFile, TextBoxCurrentRow.Text)

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub

    Private Sub btnDelGiven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelGiven.Click
        Call RemoveListBoxItem("Given")
    End Sub


    Private Sub btnDelFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelFamily.Click
        Call RemoveListBoxItem("Family")
    End Sub

    Private Sub btnDelPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelPlace.Click
        Call RemoveListBoxItem("PlaceOfBirth")
    End Sub

    Private Sub btnDelPlace2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelPlace2.Click
        Call RemoveListBoxItem("PlaceOfDeath")
    End Sub

    ''' <summary>
    ''' Every entry in group ig2 is relabelled ig1, leaving ig2 with no members. For example, ig1 =
    ''' 2 and ig2 = 7 puts all group 7 names into group 2. If ig1 equals ig2, nothing changes.
    ''' </summary>
    Private Sub MergeTwoGroups(ByVal sFile As String, ByVal ig1 As Integer, ByVal ig2 As Integer) 'changes ig2 to ig1 in all records in the replace file.
        Try

            Select Case sFile
                Case "Given"
                    Dim iCount As Integer
                    For iCount = 1 To garrNamesGiven.GetUpperBound(1)
                        If garrNamesGiven(0, iCount) = ig2 Then
                            garrNamesGiven(0, iCount) = ig1
                        End If
                    Next
                    ' After the relabel, RemoveNameFromAltList is called with an empty name, and
                    ' ShowAltNames then redisplays the merged group for the current row.
                    Call RemoveNameFromAltList(sFile, "")
                    Call ShowAltNames(sFile, TextBoxCurrentRow.Text)

                Case "Family"

                    Dim iCount As Integer
                    For iCount = 1 To garrNamesFamily.GetUpperBound(1)
                        If garrNamesFamily(0, iCount) = ig2 Then
                            garrNamesFamily(0, iCount) = ig1
                        End If
                    Next
                    Call RemoveNameFromAltList(sFile, "")
                    Call ShowAltNames(sFile, TextBoxCurrentRow.Text)
                ' Both place keys relabel the one shared place array, so merging through either
                ' list affects birth and death places alike.
                Case "PlaceOfBirth", "PlaceOfDeath"

                    Dim iCount As Integer
                    For iCount = 1 To garrNamesPlace.GetUpperBound(1)
                        If garrNamesPlace(0, iCount) = ig2 Then
                            garrNamesPlace(0, iCount) = ig1
                        End If
                    Next
                    Call RemoveNameFromAltList(sFile, "")
                    Call ShowAltNames(sFile, TextBoxCurrentRow.Text)

            End Select

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub


End Class
