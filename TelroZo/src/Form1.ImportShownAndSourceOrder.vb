' Event handlers for the main family-tree form: forward navigation through visited people, GEDCOM
' import and export, moving siblings and source links up or down, removing the default picture,
' printing, finding a person by ID, and a background message check. Most handlers first test the
' shared gbChanged and gbSourceChanged flags and refuse to go on while edits are unsaved. Person
' data sits in the shared gArrPerson array, indexed as (field, row); reordering swaps whole rows
' of it, saves, and then redisplays through DoubleClickPerson. The message check runs IsMessage on
' BackgroundWorker1 and leaves its text in msMessage, which the completion handler shows in
' fCheckMessage. Option Compare Text makes string "=" tests and InStr here case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports Ionic.Zip
Imports System.Security.AccessControl
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Steps one entry forward in the garrVisitedPerson history and opens that person, disabling
    ''' the button once the last entry is reached.
    ''' </summary>
    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        Try
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            Else
                gbArrowClickedForward = True
                ' Example: with an upper bound of 5 and giPointer at 4, the pointer becomes 5,
                ' entry 5 is opened, and the test below then disables the button. An entry of 0 or
                ' less is not opened, but the pointer still advances past it.
                If giPointer < garrVisitedPerson.GetUpperBound(0) Then
                    giPointer = giPointer + 1
                    Dim iToID As Integer
                    iToID = garrVisitedPerson(giPointer)
                    If iToID > 0 Then
                        DoubleClickPerson(iToID, 0)
                    End If
                End If
                If giPointer = garrVisitedPerson.GetUpperBound(0) Then
                    btnForward.Enabled = False
                End If
            End If
        Catch er As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Import is refused while edits are unsaved, and an unlicensed copy is refused once
    ''' giCountFamilies exceeds 2, so it already holds three or more families.
    ''' </summary>
    Private Sub ToolStripMenuItemImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemImport.Click
        Try
            If gbChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            Else
                If gbLicensed = False Then
                    If giCountFamilies > 2 Then
                        MsgBox(sMAXFAMILIES)
                        Exit Sub
                    End If
                End If
                DestroyEmptyLock()
                Me.Refresh()
                ' Shell is called with Wait = True and timeout -1, so this thread blocks until
                ' ReadGedcom.exe exits. LoadFamilyNames therefore reads only after the import has
                ' finished. The Refresh above repaints the form before the block.
                Dim iResult As Integer = Shell(Path.Combine(Application.StartupPath, "ReadGedcom.exe"), vbNormalFocus, True, -1)
                LoadFamilyNames()
            End If
        Catch er As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' frmStart is shown modeless, so StartFromScratch runs while it is on screen. gbLoaded is set
    ''' only after StartFromScratch returns.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim registrationForm As frmStart
        registrationForm = New frmStart
        registrationForm.StartPosition = FormStartPosition.CenterScreen
        registrationForm.Show()
        StartFromScratch()
        gbLoaded = True
        ' Sizes are captured before the optional maximize, so they are taken from the window at
        ' its normal, non-maximized size.
        CaptureInitialSizes()
        If gbStartMaximized = True Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub ToolStripMenuItemPrivacyRules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPrivacyRules.Click
        fPrivacy.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exchanges every field, indices 0 to 18, of two rows of gArrPerson through the arrID1 buffer;
    ''' the string IDs are converted to row indexes. Any out-of-range ID throws on its first read,
    ''' before anything is written. A False result therefore leaves the array as it was.
    ''' </summary>
    Private Function SwapIDs(ByVal ID1 As String, ByVal ID2 As String) As Boolean
        Dim j As Integer
        Dim arrTemp(4 + 1 + 13) As String
        Dim arrTemp1(4 + 1 + 13) As String
        Dim arrID1(4 + 1 + 13) As String
        Try
            For j = 0 To 4 + 1 + 13
                arrID1(j) = gArrPerson(j, ID1)
            Next j
            For j = 0 To 4 + 1 + 13
                gArrPerson(j, ID1) = gArrPerson(j, ID2)
            Next j
            For j = 0 To 4 + 1 + 13
                gArrPerson(j, ID2) = arrID1(j)
            Next j
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the shown person one place up among the siblings by swapping their row with the row of
    ''' the sibling listed above.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim i As Integer
        Dim iID1 As Integer = 0
        Dim iID2 As Integer = 0

        Try
            If DataGridViewSiblings.RowCount > 0 Then
                ' Rows are matched on column 1 against TextBoxID; column 0 supplies the row IDs
                ' that are swapped. A match in the first row cannot move up and stops here.
                For i = 0 To DataGridViewSiblings.RowCount - 1
                    If DataGridViewSiblings.Rows(i).Cells(1).Value = TextBoxID.Text Then
                        If i > 0 Then
                            iID1 = DataGridViewSiblings.Rows(i).Cells(0).Value
                            iID2 = DataGridViewSiblings.Rows(i - 1).Cells(0).Value
                        Else
                            MsgBox("Can't move " & TextBoxForename.Text & " " & TextBoxSurname.Text & " up.", MsgBoxStyle.Exclamation, "XY Family Tree")
                            Exit Sub
                        End If
                    End If
                Next i
                Me.Refresh()
                Cursor = Cursors.WaitCursor
                ' Example: if the person's row holds 15 and the row above holds 14, rows 15 and 14
                ' are swapped and row 14 is then opened. Row 14 now holds the moved person, so the
                ' display stays on the same person at their new position.
                If SwapIDs(iID1, iID2) = True Then
                    SavePerson()
                    DoubleClickPerson(iID2, 0)
                End If
                Cursor = Cursors.Arrow
            End If
        Catch
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: it swaps with the sibling in the next grid row, and a match
    ''' in the last row cannot move down.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer
        Dim iID1 As Integer = 0
        Dim iID2 As Integer = 0

        Try
            If DataGridViewSiblings.RowCount > 0 Then
                For i = 0 To DataGridViewSiblings.RowCount - 1
                    If DataGridViewSiblings.Rows(i).Cells(1).Value = TextBoxID.Text Then
                        If i < DataGridViewSiblings.RowCount - 1 Then
                            iID1 = DataGridViewSiblings.Rows(i).Cells(0).Value
                            iID2 = DataGridViewSiblings.Rows(i + 1).Cells(0).Value
                        Else
                            MsgBox("Can't move " & TextBoxForename.Text & " " & TextBoxSurname.Text & " down.", MsgBoxStyle.Exclamation, "XY Family Tree")
                            Exit Sub
                        End If
                    End If
                Next i
                Me.Refresh()
                Cursor = Cursors.WaitCursor
                If SwapIDs(iID1, iID2) = True Then
                    SavePerson()
                    DoubleClickPerson(iID2, 0)
                End If
                Cursor = Cursors.Arrow
            End If
        Catch
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, the picture is disposed and cleared before its file, whose path is held
    ''' in PictureBox1.Tag, is touched.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            If MsgBox("Remove the default picture?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "XY Family Tree") <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            Me.PictureBox1.Image.Dispose()
            Me.PictureBox1.Image = Nothing
            Dim sCurrentFile As String = PictureBox1.Tag.ToString
            ' FullName plus Extension doubles the extension. Example: a file at C:\p\a.jpg gives
            ' C:\p\a.jpg.jpg, and any existing file at that path is deleted first.
            Dim sNewPath As String = My.Computer.FileSystem.GetFileInfo(sCurrentFile).FullName & My.Computer.FileSystem.GetFileInfo(sCurrentFile).Extension
            If My.Computer.FileSystem.FileExists(sNewPath) = True Then
                My.Computer.FileSystem.DeleteFile(sNewPath)
            End If
            ' RenameFile takes a bare name in the same folder. Here it is Name plus Extension, for
            ' example a.jpg.jpg, matching the path cleared above.
            Dim sNewFile As String = My.Computer.FileSystem.GetFileInfo(sCurrentFile).Name & My.Computer.FileSystem.GetFileInfo(sCurrentFile).Extension
            My.Computer.FileSystem.RenameFile(sCurrentFile, sNewFile)
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes answer, sets the shared gbStop flag and hides the progress bar and this button.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            If MsgBox("Quit the process?", MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.Yes Then
                gbStop = True
                ProgressBar1.Visible = False
                btnStop.Visible = False
                Cursor = Cursors.Arrow
            End If
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' The export dialog is created and given the person's name and ID, but it is opened only if
    ''' the person's field 1 is neither "Not Print" nor "Hide". Because of Option Compare Text, that
    ''' test ignores case.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Dim Row As Integer
            Dim Sex As String

            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            End If
            ' Closes any open fDialogueExport before a new instance is built.
            CloseForm("fDialogueExport")
            Dim fDialog As New fDialogueExport
            fDialog.TextBoxTitle.Text = TextBoxForename.Text & " " & TextBoxSurname.Text
            fDialog.TextBoxTitle.Tag = TextBoxID.Text
            Row = GetGeneralRowFromID(gArrPerson, TextBoxID.Text)
            Sex = gArrPerson(1, Row)
            If Sex = "Not Print" Or Sex = "Hide" Then
                MsgBox("This person cannot be printed", MsgBoxStyle.Information, "XY Family Tree")
                Exit Sub
            Else
                fDialog.ShowDialog()
            End If
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' An empty name, which is also what InputBox returns on Cancel, aborts the export.
    ''' CheckBeforeExport is given the name with ".ged" appended, while ExportGedcom receives the
    ''' bare name.
    ''' </summary>
    Private Sub ToolStripMenuItemExportGedcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExportGedcom.Click
        Try
            If gbChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            Else
                Dim sFileName = InputBox("Please type a name for the exported file.", "Export as Gedcom File")
                If Len(sFileName) = 0 Then
                    Exit Sub
                End If
                If CheckBeforeExport(sFileName & ".ged") = False Then
                    Exit Sub
                End If
                ExportGedcom(sFileName)
            End If
        Catch er As Exception
            MsgBox(er.Message, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' While mbDoubleClickedPerson is True, selection changes are ignored. Otherwise GoLive is
    ''' called.
    ''' </summary>
    Private Sub ComboBoxHide_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxHide.SelectedIndexChanged
        Try
            If mbDoubleClickedPerson = True Then
                Exit Sub
            Else
                GoLive()
            End If
        Catch er As Exception
            MsgBox(er.Message, , "XY Family Tree")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            Else
                If MsgBox("Visit genealogy-app.example" & vbNewLine & "Make contact...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "XY Family Tree") = MsgBoxResult.Yes Then
                    System.Diagnostics.Process.Start("http://genealogy-app.example/")
                Else
                    Exit Sub
                End If
            End If
        Catch er As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' GetPersonRowFromID's result counts as found only if it lies from 1 to the upper bound of
    ''' gArrPerson's second dimension. Row 0 and any larger value give the "no person" message.
    ''' </summary>
    Private Sub btnFindID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindID.Click
        Dim iFoundRow As Integer
        If gbChanged = True Or gbSourceChanged = True Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
        Else
            Try
                If TextBoxFindID.Text = "" Then
                    MsgBox("Please put something in the box", MsgBoxStyle.Information, "XY Family Tree")
                    Exit Sub
                End If
                iFoundRow = GetPersonRowFromID(TextBoxFindID.Text)
                If iFoundRow > 0 And iFoundRow <= gArrPerson.GetUpperBound(1) Then
                    DoubleClickPerson(iFoundRow, 0)
                Else
                    MsgBox("There is no person with this ID", MsgBoxStyle.Information, "XY Family Tree")
                End If
            Catch er As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    Private Sub lblNoPicture_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoPicture.DoubleClick
        Try
            If gbChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
                Exit Sub
            End If
            AddSource("default")
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Any keypress in the find box makes btnFindID the form's AcceptButton, so pressing Enter
    ''' there runs the search.
    ''' </summary>
    Private Sub TextBoxFindID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFindID.KeyPress
        Me.AcceptButton = btnFindID
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Dim sMessage As String = "By making a contribution to help with the development" & vbCrLf
        sMessage = sMessage + "of XY family Tree you will be rewarded with a key code" & vbCrLf
        sMessage = sMessage + "to enable its bonus features." & vbCrLf
        sMessage = sMessage + vbCrLf
        sMessage = sMessage + "A contribution could be a donation or it could be other" & vbCrLf
        sMessage = sMessage + "help, such as promotion on another website or blog or" & vbCrLf
        sMessage = sMessage + "by making useful suggestions for improvement." & vbCrLf
        sMessage = sMessage + vbCrLf
        sMessage = sMessage + "Please click OK to proceed."
        ' Shows frmBuy modeless and opens the contribution page in the default browser. A failure
        ' in either step shows the fixed link message.
        Try
            Dim sLink As String
            frmBuy.Show()
            sLink = "http://genealogy-app.example/contribute.php"
            System.Diagnostics.Process.Start(sLink)
        Catch ex As Exception
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub

    ''' <summary>
    ''' Blocked while person edits are unsaved. Only changes made while the box has focus call
    ''' GoLiveSource, so text set from code while focus is elsewhere does not.
    ''' </summary>
    Private Sub TextBoxSourceCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSourceCaption.TextChanged
        If gbChanged = True Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
            Exit Sub
        Else
            If TextBoxSourceCaption.Focused = True Then
                GoLiveSource()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus rule as the source caption box: only typing in the focused box calls
    ''' GoLiveSource.
    ''' </summary>
    Private Sub TextBoxLinkPersonSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxLinkPersonSource.TextChanged
        If gbChanged = True Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", , "XY Family Tree")
            Exit Sub
        Else
            If TextBoxLinkPersonSource.Focused = True Then
                GoLiveSource()
            End If
        End If
    End Sub

    Private Sub TopmostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopmostToolStripMenuItem.Click
        Try
            fTopmost.ShowDialog()
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        ' miFlagLatest is set to 1 before CheckVersion(False) is called.
        miFlagLatest = 1
        CheckVersion(False)
    End Sub

    Private Sub CheckForMessagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForMessagesToolStripMenuItem.Click
        CheckMessage(False)
    End Sub

    ''' <summary>
    ''' Moves the selected source link up one row. Column 5 of the source grid holds the IDs that
    ''' SwapRowsAnyArray exchanges in gArrLinkPersonSource.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim i As Integer
        Dim iID1 As Integer = 0
        Dim iID2 As Integer = 0

        Try
            If gbSourceChanged = True Then
                MsgBox("Please save or cancel changes.", , "XY Family Tree")
                Exit Sub
            End If
            If DataGridViewSource.RowCount > 0 Then
                ' SelectedRows(0) throws if no row is selected; the Catch below then shows the
                ' error. A selection in the first row does nothing.
                i = DataGridViewSource.SelectedRows(0).Index
                If i > 0 Then
                    iID1 = DataGridViewSource.Rows(i).Cells(5).Value
                    iID2 = DataGridViewSource.Rows(i - 1).Cells(5).Value
                    SwapRowsAnyArray(iID1, iID2, gArrLinkPersonSource)
                    ' The order of these steps matters. The swap is saved, and GetSource then
                    ' rebuilds the grid for giFocalRow. Only then is the moved row reselected at i
                    ' - 1 and recorded in TextBoxDataGridViewSourceRow.
                    SaveSource()
                    GetSource(giFocalRow)
                    TextBoxDataGridViewSourceRow.Text = i - 1
                    DataGridViewSource.Rows(i - 1).Selected = True
                    DataGridRowMove(i - 1)
                End If
            End If
        Catch
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler. It swaps with the row below, does nothing for the last row,
    ''' and reselects i + 1.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim i As Integer
        Dim iID1 As Integer = 0
        Dim iID2 As Integer = 0

        Try
            If gbSourceChanged = True Then
                MsgBox("Please save or cancel changes.", , "XY Family Tree")
                Exit Sub
            End If
            If DataGridViewSource.RowCount > 0 Then
                i = DataGridViewSource.SelectedRows(0).Index
                If i < DataGridViewSource.RowCount - 1 Then
                    iID1 = DataGridViewSource.Rows(i).Cells(5).Value
                    iID2 = DataGridViewSource.Rows(i + 1).Cells(5).Value
                    SwapRowsAnyArray(iID1, iID2, gArrLinkPersonSource)
                    SaveSource()
                    GetSource(giFocalRow)
                    TextBoxDataGridViewSourceRow.Text = i + 1
                    DataGridViewSource.Rows(i + 1).Selected = True
                    DataGridRowMove(i + 1)
                End If
            End If
        Catch
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' With CheckLast False the check always starts. Otherwise it starts only if CheckLastMessage
    ''' returns a value below today's yyyyMMdd number. Eight-digit yyyyMMdd values compare in date
    ''' order, so this means at most one automatic check per day.
    ''' </summary>
    Public Sub CheckMessage(Optional ByVal CheckLast As Boolean = True)
        Dim CheckDate As Long
        Try
            If CheckLast = False Then
                ' RunWorkerAsync throws InvalidOperationException if the worker is still busy.
                ' That exception is caught and reported below.
                BackgroundWorker1.RunWorkerAsync()
            Else
                CheckDate = Format(Now, "yyyyMMdd")
                If CheckLastMessage() < CheckDate Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. IsMessage's result is copied to msMessage unless it equals the
    ''' fixed sentinel string tested here; in that case msMessage keeps its previous text.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'Run download on worker thread.
        Dim sMess As String
        Try
            sMess = " "
            sMess = IsMessage()
            If sMess <> "20110101" Then
                msMessage = sMess
            End If
        Catch ex As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after DoWork finishes. Any open fCheckMessage is closed first, so only one is ever
    ''' shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'Update UI to indicate download complete.
        Dim CheckDate As Long
        Try
            If My.Application.OpenForms("fCheckMessage") IsNot Nothing Then
                My.Application.OpenForms("fCheckMessage").Close()
            End If
            CheckDate = Format(Now, "yyyyMMdd")
            ' If CheckLastMessage is already at today or later, the message is always shown, with
            ' any "The requested URL" text replaced by an unavailable notice. Otherwise, messages
            ' containing "Unable to check" or "The requested URL" are dropped silently.
            If CheckLastMessage() >= CheckDate Then
                If InStr(msMessage, "The requested URL", vbTextCompare) Then
                    msMessage = "This service is unavailable at this time."
                End If
                ' The message window is placed 250 pixels below and 50 pixels right of the main
                ' form's top-left corner.
                fCheckMessage.Top = Top + 250
                fCheckMessage.Left = Left + 50
                fCheckMessage.LabelText.Text = msMessage
                fCheckMessage.Show()
            Else
                If InStr(msMessage, "Unable to check", vbTextCompare) Then
                    Exit Sub
                End If
                If InStr(msMessage, "The requested URL", vbTextCompare) Then
                    Exit Sub
                End If
                fCheckMessage.Top = Top + 250
                fCheckMessage.Left = Left + 50
                fCheckMessage.LabelText.Text = msMessage
                fCheckMessage.Show()
            End If
        Catch er As Exception
            MsgBox(Err.Description, , "XY Family Tree")
        End Try
    End Sub

End Class
