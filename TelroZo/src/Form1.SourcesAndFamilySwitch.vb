' Manages the source/media panel of the main form and switching between family data sets. Source
' records sit in gArrSource (row 0 an identifier, row 1 a path or URL), and person-to-source links
' sit in gArrLinkPersonSource (row 0 a person identifier, row 1 a source identifier). Adding and
' removing go through shared dialogs whose choice comes back in gsDialogueReturn, and TidyUpSource
' then blanks stale entries and saves both arrays. Most handlers refuse to run while gbChanged or
' gbSourceChanged is set, so pending edits must be saved or cancelled first. Option Compare Text
' makes the string tests and Select Case branches here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Drawing.Printing
Imports Ionic.Zip
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub btnUndoSource_Click(sender As System.Object, e As System.EventArgs) Handles btnUndoSource.Click
        '******************************************************************************
        '** Purpose: Reverse the edit and restore the data as before editing
        '** Date   : 27/10/2011
        '******************************************************************************
        Try
            ' An unsaved edit in the other panel blocks the undo, so only one panel's pending
            ' changes are discarded at a time.
            If gbChanged = True Then
                MsgBox("Please cancel changes in the other panel first.", vbOKOnly, "XY Family Tree")
                Exit Try
            End If
            ' The flag and both buttons are reset before the stored row is reloaded, so the source
            ' panel is no longer marked as edited when it is redisplayed.
            gbSourceChanged = False
            btnSaveSource.Enabled = False
            btnSaveSource.BackColor = System.Drawing.SystemColors.Control
            btnUndoSource.Enabled = False
            btnUndoSource.BackColor = System.Drawing.SystemColors.Control

            ' TextBoxDataGridViewSourceRow holds the grid index of the row being edited;
            ' re-selecting it and calling DataGridRowMove redisplays its stored values over the
            ' edit. Non-numeric text or an out-of-range index throws and ends in the message box.
            Dim iRow As Integer = CType(Me.TextBoxDataGridViewSourceRow.Text, Integer)
            Me.DataGridViewSource.Rows(iRow).Selected = True
            DataGridRowMove(iRow)

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the shared three-button dialog as a choice between a local file and a URL, then acts
    ''' on the choice it reports through gsDialogueReturn and, for a URL, gsURL.
    ''' </summary>
    Private Sub HandleAddSourceButton()
        Try
            fDialogue3Buttons.Text = "Add Media"
            fDialogue3Buttons.Button1.Enabled = True
            fDialogue3Buttons.Button2.Enabled = True
            fDialogue3Buttons.Button3.Enabled = True

            fDialogue3Buttons.Button1.Text = "Local"
            fDialogue3Buttons.Label1.Text = "Add a link to a file on your PC"
            fDialogue3Buttons.Label1.Enabled = fDialogue3Buttons.Button1.Enabled
            fDialogue3Buttons.Button2.Text = "URL"
            ' The second row becomes a URL entry field by hiding Label2 and showing TextBox2;
            ' btnDeleteSource_Click sets these the other way, so each use of the shared dialog
            ' must set both.
            fDialogue3Buttons.Label2.Visible = False
            fDialogue3Buttons.TextBox2.Visible = True
            fDialogue3Buttons.TextBox2.Text = "Paste an URL in here and click the URL button"
            fDialogue3Buttons.Label2.Enabled = fDialogue3Buttons.Button2.Enabled
            fDialogue3Buttons.Button3.Text = "Cancel"
            fDialogue3Buttons.Label3.Text = "Make no changes"

            fDialogue3Buttons.ShowDialog()

            ' Any other return value, such as cancelling, adds nothing, but TidyUpSource still
            ' runs afterwards in every case.
            Select Case gsDialogueReturn
                Case "AddSource" : AddSource("Link")
                Case "AddURL" : AddURL(gsURL)
            End Select
            TidyUpSource()

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub btnAddSource_Click(sender As System.Object, e As System.EventArgs) Handles btnAddSource.Click
        '******************************************************************************
        '** Purpose: manage the adding of new media
        '** Date   : 27/09/2011
        '******************************************************************************
        Dim iCanClose As Integer
        Try
            ' Both change flags are checked because adding media changes the source arrays that
            ' either panel may be editing.
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", vbOKOnly, "XY Family Tree")
                Exit Try
            End If

            ' Yes leads to the local-or-URL dialog and No adds a default source; any other result
            ' does nothing.
            iCanClose = fAddSourceDialog.ShowDialog()
            ' Disposing after each showing means the next access to the default form instance gets
            ' a fresh form.
            fAddSourceDialog.Dispose()

            Select Case iCanClose
                Case DialogResult.Yes : HandleAddSourceButton()
                Case DialogResult.No : AddSource("Default")
            End Select
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try

    End Sub

    Private Sub DeleteSource()
        Try
            ' TextBoxLinkPersonSourceRow holds the index of the current link row; zero or less
            ' means none is selected, and index 0 is never used because every loop here starts at
            ' 1.
            Dim iLen As Integer = GetInteger(TextBoxLinkPersonSourceRow.Text)
            If iLen > 0 Then
                ' Both cells are blanked rather than the row removed. If this was the only live
                ' link to a source, the third pass of TidyUpSource then finds no link for that
                ' source and blanks it too, before DoubleClickPerson redisplays the current
                ' person.
                gArrLinkPersonSource(0, iLen) = ""
                gArrLinkPersonSource(1, iLen) = ""
                TidyUpSource()
                DoubleClickPerson(TextBoxCurrentRow.Text, 0)
            End If
        Catch ex As Exception
            MsgBox("An error occurred trying to remove the link to the source file.", vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub btnDeleteSource_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSource.Click
        '******************************************************************************
        '** Purpose: manage the deleting of media
        '** Date   : 01/12/2012
        '******************************************************************************
        Dim sFileName, sPathName As String
        ' This check runs before the Try, so the handler exits without showing the dialog.
        If gbChanged = True Or gbSourceChanged = True Then
            MsgBox("You cannot carry on until your earlier changes have been saved or canceled.", vbOKOnly, "XY Family Tree")
            Exit Sub
        End If
        Try
            fDialogue3Buttons.Text = "Remove or Unlink Media"
            ' Each option is enabled only when it applies: Unlink needs a non-empty
            ' TextBoxSourceFile (any non-zero length is True), and Remove Default needs an image
            ' in PictureBox1.
            fDialogue3Buttons.Button1.Enabled = CBool(Len(TextBoxSourceFile.Text))
            fDialogue3Buttons.Button2.Enabled = Not IsNothing(PictureBox1.Image)
            fDialogue3Buttons.Button3.Enabled = True

            fDialogue3Buttons.Button1.Text = "Unlink"
            fDialogue3Buttons.Label1.Text = "Remove the link to the current source file"
            fDialogue3Buttons.Label1.Enabled = fDialogue3Buttons.Button1.Enabled
            fDialogue3Buttons.Button2.Text = "Remove Default"
            ' Label2 is shown and TextBox2 hidden again, undoing the URL layout that
            ' HandleAddSourceButton leaves on the shared dialog.
            fDialogue3Buttons.Label2.Visible = True
            fDialogue3Buttons.Label2.Text = "Remove current default picture"
            fDialogue3Buttons.TextBox2.Visible = False
            fDialogue3Buttons.Label2.Enabled = fDialogue3Buttons.Button2.Enabled
            fDialogue3Buttons.Button3.Text = "Cancel"
            fDialogue3Buttons.Label3.Text = "Make no changes"

            fDialogue3Buttons.ShowDialog()

            Select Case gsDialogueReturn
                Case "DeleteSource" : DeleteSource()
                Case "DeleteDefault"
                    If MsgBox("Remove the default picture?", vbOKCancel + vbQuestion, "XY Family Tree") <> vbOK Then Exit Sub
                    ' Tab index 2 gets a second confirmation; cancelling either prompt leaves the
                    ' picture and files untouched.
                    If TabControl1.SelectedIndex = 2 Then
                        If MsgBox("You are about to remove the picture on the Family tab?", vbOKCancel + vbQuestion + vbCritical, "Remove default picture?") = vbCancel Then Exit Sub
                    End If

                    ' The image is disposed before any file work, which releases the picture it
                    ' was drawn from.
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing

                    ' Tag holds the path of the displayed picture; a Nothing tag throws here and
                    ' the error text is shown.
                    sFileName = PictureBox1.Tag.ToString
                    sPathName = My.Computer.FileSystem.GetFileInfo(sFileName).FullName & My.Computer.FileSystem.GetFileInfo(sFileName).Extension
                    If My.Computer.FileSystem.FileExists(sPathName) Then My.Computer.FileSystem.DeleteFile(sPathName)
                    'Need to set the picture links correctly
                    sPathName = My.Computer.FileSystem.GetFileInfo(sFileName).Name & My.Computer.FileSystem.GetFileInfo(sFileName).Extension
                    ' RenameFile takes a bare name, not a path, so the renamed file stays in its
                    ' own folder.
                    My.Computer.FileSystem.RenameFile(sFileName, sPathName)
            End Select

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub TidyUpSource()
        '******************************************************************************
        '** Purpose: correct the GUID of source and LinkPersonSource arrays
        '** Date   : 23/12/2011; 06/12/2012
        '******************************************************************************
        Try
            Dim iRow, iLen, iPers, iLenP, iLenS, iSour, iLenR As Integer
            Dim sStr, sBegin As String
            For iRow = 1 To gArrSource.GetUpperBound(1)
                sStr = gArrSource(1, iRow)
                sBegin = Microsoft.VisualBasic.Left(sStr, 4)
                If sBegin = "www." Or sBegin = "http" Then
                ElseIf My.Computer.FileSystem.FileExists(sStr) Or My.Computer.FileSystem.FileExists(gsFamilyPath & sStr) Then
                Else
                    gArrSource(0, iRow) = ""
                    gArrSource(1, iRow) = ""
                End If
            Next iRow

            ' Second pass: when no person in gArrPerson row 0 matches, the For loop leaves iPers
            ' one past the upper bound (with 5 people it ends at 6). That detects links to deleted
            ' people and blanks their person identifier.
            iLen = gArrLinkPersonSource.GetUpperBound(1)
            For iRow = 1 To iLen
                iLenR = gArrPerson.GetUpperBound(1)
                For iPers = 1 To iLenR
                    If gArrLinkPersonSource(0, iRow) = gArrPerson(0, iPers) Then Exit For
                Next iPers
                If iPers > gArrPerson.GetUpperBound(1) Then gArrLinkPersonSource(0, iRow) = ""
            Next iRow
            SaveLinkPersonSource()

            ' Correct the path
            iLenS = gArrSource.GetUpperBound(1)
            ' Third pass: for each source, look for a link that refers to it and still has a
            ' person; the same exit-for test at the end finds sources with no live link and blanks
            ' them.
            For iRow = 1 To iLenS
                For iSour = 1 To gArrLinkPersonSource.GetUpperBound(1)
                    If gArrSource(0, iRow) = gArrLinkPersonSource(1, iSour) And gArrLinkPersonSource(0, iSour) <> "" Then Exit For
                Next iSour
                ' Paths under the family's links folder become relative. Example: with
                ' gsFamilyPath "C:\F\Smith\" (11 characters), "C:\F\Smith\links\a.jpg" matches on
                ' its first 16 characters and becomes "links\a.jpg".
                If Microsoft.VisualBasic.Left(gArrSource(1, iRow), Len(gsFamilyPath) + 5) = gsFamilyPath & "links" Then
                    gArrSource(1, iRow) = Mid(gArrSource(1, iRow), Len(gsFamilyPath) + 1)
                End If

                If iSour > gArrLinkPersonSource.GetUpperBound(1) Then
                    gArrSource(0, iRow) = ""
                    gArrSource(1, iRow) = ""
                End If
            Next iRow
            SaveSource()

            ' Fourth pass: blanks the person side of any link whose source identifier matches no
            ' non-blank source. The non-blank test stops a link from matching a row that an
            ' earlier pass blanked.
            iLenP = gArrLinkPersonSource.GetUpperBound(1)
            For iRow = 1 To iLenP
                For iSour = 1 To gArrSource.GetUpperBound(1)
                    If gArrLinkPersonSource(1, iRow) = gArrSource(0, iSour) And gArrSource(0, iSour) <> "" Then Exit For
                Next iSour
                If iSour > gArrSource.GetUpperBound(1) Then gArrLinkPersonSource(0, iRow) = ""
            Next iRow
            SaveLinkPersonSource()
        Catch ex As Exception
            ' On failure the user may send the form name, error text and number through SendError;
            ' cancelling just ends the tidy-up, and saves already made by earlier passes stay
            ' made.
            Dim answer As MsgBoxResult = MsgBox(Err.Description & vbNewLine & _
                                          vbNewLine & _
                                          "Click OK to send this error for analysis? " & vbNewLine & _
                                          "This will help to improve the program." & vbNewLine & _
                                          "No private data will be sent.", _
                                          vbCritical + vbQuestion + vbOKCancel, "Whoops! an error has occurred")
            If answer = vbOK Then
                SendError(Me.Name, Err.Description, Err.Number)
            End If
        End Try
    End Sub

    Private Sub ProjectNotesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemToDoList.Click, ToolStripMenuItemProjectNotes.Click
        '******************************************************************************
        '** Purpose: Display any html, text or word file
        '** Date   : 01/08/2013 modified 06/08/2013
        '******************************************************************************

        Try
            Dim sFile, sOpt, sFileProject, sFileTodo As String
            Dim lInPoint As Integer
            Dim sLine As String
            ' Both menu items share this handler; sender.ToString returns the item's text, so an
            ' item whose text contains "Project" opens the project notes and any other opens the
            ' to-do file.
            sOpt = sender.ToString

            sFileProject = "ProjectNotes.txt"
            sFileTodo = "ToDo.txt"
            If InStr(sOpt, "Project") <> 0 Then
                sFile = "project"
            Else
                sFile = "todo"
            End If
            'Read file
            If File.Exists(gsFilePath & "projectfile.cfg") Then
                FileOpen(1, gsFilePath & "projectfile.cfg", OpenMode.Input)

                Do Until EOF(1)
                    sLine = LineInput(1)
                    lInPoint = InStr(1, sLine, "=")
                    If lInPoint > 1 Then
                        If InStr(Mid(sLine, 1, lInPoint - 1), "ProjectNotes") <> 0 Then
                            sFileProject = Trim(Mid(sLine, lInPoint + 1))
                        End If
                        If InStr(Mid(sLine, 1, lInPoint - 1), "ToDo") <> 0 Then
                            sFileTodo = Trim(Mid(sLine, lInPoint + 1))
                        End If
                    End If
                Loop
                FileClose(1)
            End If

            ' The dialog opens in the project folder with the remembered name preselected, so the
            ' usual file is one click away.
            OpenFileDialog1.InitialDirectory = gsFilePath & "project\"
            If sFile = "project" Then
                OpenFileDialog1.FileName = sFileProject
            Else
                OpenFileDialog1.FileName = sFileTodo
            End If

            OpenFileDialog1.Filter = "All files (*.*)|*.*|Document files (*.doc;*.rtf)|*.doc;*.rtf|Text files (*.txt)|*.txt"
            ' Cancelling exits before the config is rewritten, keeping the previous choices.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If sFile = "project" Then
                    sFileProject = OpenFileDialog1.FileName
                    ' Process.Start opens the file in the program associated with its type. A
                    ' failure there lands in the outer catch and shows the unrecognised-type
                    ' message.
                    System.Diagnostics.Process.Start(sFileProject)
                Else
                    sFileTodo = OpenFileDialog1.FileName
                    System.Diagnostics.Process.Start(sFileTodo)
                End If
            Else
                Exit Sub
            End If

            Try
                ' The attribute is reset to Normal first because overwriting a hidden file throws.
                ' The empty catch covers a first run, when the file does not exist yet.
                FileSystem.SetAttr(gsFilePath & "projectfile.cfg", FileAttribute.Normal)
            Catch ex As Exception
            End Try
            ' Both keys are written each time; the full path picked now becomes the preselected
            ' name next time.
            My.Computer.FileSystem.WriteAllText(gsFilePath & "projectfile.cfg", "ProjectNotes=" & sFileProject & vbCrLf & "ToDo=" & sFileTodo, False)
            FileSystem.SetAttr(gsFilePath & "projectfile.cfg", FileAttribute.Hidden)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Unrecognised file type. It couldn't be opened from XY Family Tree.", "XY Family Tree")
        End Try
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles PictureBox1.DoubleClick
        Try
            ' Tag holds the picture's file path, which is opened in the default viewer; an empty
            ' tag is skipped.
            If Len(PictureBox1.Tag) Then
                Process.Start(PictureBox1.Tag)
            End If
        Catch ex As Exception
            MsgBox("Can't enlarge this picture.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
        End Try
    End Sub

    Private Sub PictureBoxSource_DoubleClick(sender As System.Object, e As System.EventArgs) Handles PictureBoxSource.DoubleClick
        Try
            ' No tag check here, so an empty or missing tag ends in the same message as a file
            ' that cannot be opened.
            Process.Start(PictureBoxSource.Tag)
        Catch ex As Exception
            MsgBox("Can't enlarge this picture.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
        End Try
    End Sub

    Private Sub SeePictureFilesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemSeePictureFiles.Click
        frmOpenFile.Text = "Picture and source files in your " & gsFamilyName & "\links folder"
        ' Show is modeless, so the main form stays usable while the file list is open.
        frmOpenFile.Show()
    End Sub

    Private Sub ChangeDataSet(sender As System.Object, e As System.EventArgs) Handles ToolStripCboNames.SelectedIndexChanged
        '******************************************************************************
        '** Purpose: Drop-down list of family files
        '** Date   : 01/04/2012
        '******************************************************************************
        Try
            ' SelectedIndexChanged also fires while the list is being filled, and gbLoaded keeps
            ' those events from reloading data.
            If gbLoaded = False Then Exit Sub
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", vbOKOnly, "XY Family Tree")
                Exit Sub
            End If

            ' OpenForms returns only the first form with that name, so the loop repeats until
            ' every fAscendants window is closed.
            While Not My.Application.OpenForms("fAscendants") Is Nothing
                My.Application.OpenForms("fAscendants").Close()
            End While

            ' DestroyEmptyLock runs while gsFamilyName still names the family being left.
            DestroyEmptyLock()
            giFocalRow = -1 ' Important

            ' The two built-in data sets get their own colours on the label and combo box; any
            ' other family is shown in white.
            Select Case ToolStripCboNames.Text
                Case "Sample_Data"
                    gsFamilyName = "Sample_Data"
                    lblLive.Text = "Sample Data"
                    lblLive.BackColor = Color.LightGreen
                    ToolStripCboNames.BackColor = Color.LightGreen

                Case "CherishedData"
                    gsFamilyName = "CherishedData"
                    lblLive.Text = "Cherished Data"
                    lblLive.BackColor = Color.Yellow
                    ToolStripCboNames.BackColor = Color.Yellow

                Case Else
                    gsFamilyName = ToolStripCboNames.Text
                    lblLive.Text = gsFamilyName & " Data"
                    lblLive.BackColor = Color.White
                    ToolStripCboNames.BackColor = Color.White
            End Select

            ' StartFromScratch reloads with the new gsFamilyName; the caret then goes to the start
            ' of the forename box.
            StartFromScratch()
            TextBoxForename.Select()
            TextBoxForename.Select(0, 0)

        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub ToolStripMenuNew_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuNew.Click
        '******************************************************************************
        '** Purpose: Add a new family file
        '** Date   : 01/04/2012
        '******************************************************************************
        Dim sName As String

        Try
            If gbChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", vbOKOnly, "XY Family Tree")
                Exit Try
            End If

            If gbLicensed = False Then
                ' Unlicensed use allows at most two families: a count of 3 or more refuses.
                If giCountFamilies > 2 Then
                    MsgBox(sMAXFAMILIES)
                    Exit Try
                End If
            End If

            sName = InputBox("Please type a name for the new file.", "New Empty File")
            ' InputBox returns an empty string on cancel, so nothing is created.
            If Len(sName) Then
                If Not FileNameIsOk(sName) Then
                    MsgBox("This would not be a valid file name.", MsgBoxStyle.Exclamation, sName)
                    Exit Try
                End If

                ' CheckFamilyNames returning True means the name is taken, and the existing family
                ' must be deleted first.
                If CheckFamilyNames(sName) Then
                    MsgBox("This family name is already in use." & vbNewLine & _
                           vbNewLine & _
                           "Please delete the name " & sName & " before ceating a new family file.", _
                           MsgBoxStyle.Exclamation, sName)
                    Exit Try
                End If

                DestroyEmptyLock()
                gsFamilyName = sName
                ' Each family lives in families\<name>\ under gsFilePath, with links and my_files
                ' subfolders created alongside.
                gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath)
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "links\")
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "my_files\")
                ' Empty data files are created for people, marriages, others, sources and links
                ' before the list is refreshed and the new family is loaded.
                CreateEmptyPerson()
                CreateEmptyMarriage()
                CreateEmptyOther()
                CreateEmptySource()
                CreateEmptyLinkPersonSource()

                giFocalRow = -1 ' Important
                ' The family list is reloaded so that the new name exists in the combo box before
                ' it is selected and displayed.
                LoadFamilyNames()
                ToolStripCboNames.Text = sName
                lblLive.Text = sName & " Data"
                StartFromScratch()
            End If
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "XY Family Tree")
        End Try
    End Sub

End Class
