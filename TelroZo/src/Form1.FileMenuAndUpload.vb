' Runs the form's family-file menu commands, the web-upload buttons, private-note export and
' back/home navigation. Most handlers first refuse to run while gbChanged is set (some also check
' gbSourceChanged) and catch their own errors into a message box. The four handlers that switch
' family (copy, extract, rename, delete) follow one order: DestroyEmptyLock, repoint gsFamilyName
' and gsFamilyPath under gsFilePath & "families\", set giFocalRow to -1, LoadFamilyNames, update
' the name combo and label, then StartFromScratch to redraw. Option Compare Text makes the string
' comparisons here, such as the Sample_Data checks, case-insensitive.
Option Compare Text
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region

    ''' <summary>
    ''' Makes a new family folder holding a full copy of the current family's data, then switches
    ''' the form to it. Unlicensed users are refused once giCountFamilies exceeds 2, so with 3
    ''' families the menu stops before any prompt.
    ''' </summary>
    Private Sub ToolStripMenuItemNewCompleteCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewCompleteCopyToolStripMenuItem.Click
        Dim sCopy, sOldName As String
        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            If Not gbLicensed Then
                If giCountFamilies > 2 Then
                    MsgBox(sMAXFAMILIES)
                    Exit Sub
                End If
            End If
            If MsgBox("Proceeding with this choice will create a new file which will be a copy the current family." & vbCrLf & vbCrLf & _
            "The original file will not be changed.", MsgBoxStyle.OKCancel + MsgBoxStyle.Information, "XY Family Tree") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' The old path must be captured here, because gsFamilyPath is overwritten below before
            ' CreateCopyFile needs it as the source.
            sOldName = gsFamilyPath
            sCopy = InputBox("Please type a name for the new file.", "New File based on " & gsFamilyName & " data")
            ' InputBox returns an empty string on Cancel, and Len of that is 0, which If treats as
            ' False, so cancelling silently does nothing.
            If Len(sCopy) Then
                If Not FileNameIsOk(sCopy) Then
                    MsgBox("This would not be a valid file name.", MsgBoxStyle.Exclamation, sCopy)
                    Exit Sub
                End If
                ' CheckFamilyNames returning True means the name already exists; stopping here
                ' keeps an existing folder from being reused as the copy target.
                If CheckFamilyNames(sCopy) Then
                    MsgBox("This family name is already in use." & vbCrLf & vbCrLf & _
                    "Please delete the name " & sCopy & " before ceating a new family file.", MsgBoxStyle.Exclamation, sCopy)
                    Exit Sub
                End If
                ' Runs while the globals still point at the current family, before they are moved
                ' to the new name.
                DestroyEmptyLock()
                gsFamilyName = sCopy
                gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"
                ' The family folder and its links and my_files subfolders are created before
                ' copying so the copy has a place to land.
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath)
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "links\")
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "my_files\")
                ' create a copy of the family file
                CreateCopyFile(sOldName)
                ' Resets the focal row to -1 and reloads the name list so the combo includes the
                ' new family before it is selected and the display is rebuilt.
                giFocalRow = -1
                LoadFamilyNames()
                ToolStripCboNames.Text = sCopy
                lblLive.Text = sCopy & " Data"
                StartFromScratch()
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OKOnly, "XY Family Tree")
        End Try
    End Sub


    ''' <summary>
    ''' Same flow as the complete copy, but CreateExtractedFile builds the new family from the
    ''' person on screen instead of copying everything.
    ''' </summary>
    Private Sub ToolStripMenuNewCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuNewCopy.Click
        Dim sCopy, sOldName As String
        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            If Not gbLicensed Then
                If giCountFamilies > 2 Then
                    MsgBox(sMAXFAMILIES)
                    Exit Sub
                End If
            End If
            If MsgBox("Proceeding with this choice will create a new file based on the person currently on the screen." & vbCrLf & vbCrLf & _
            "The new file will include a fountain of direct ancestors, reaching to the very earliest" & vbCrLf & _
            "and cascading to include all direct ancestors, their descendants and spouses." & vbCrLf & vbCrLf & _
            "The original file will not be changed.", MsgBoxStyle.OKCancel + MsgBoxStyle.Information, "XY Family Tree") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            ' The wait cursor is set before the name prompt, so the early Exit Sub paths below
            ' rely on the Finally block to restore the arrow.
            Me.Cursor = Cursors.WaitCursor

            ' Captured before gsFamilyPath is repointed, since CreateExtractedFile reads from this
            ' old path.
            sOldName = gsFamilyPath
            sCopy = InputBox("Please type a name for the new file.", "New File based on " & TextBoxName.Text)
            If Len(sCopy) Then
                If Not FileNameIsOk(sCopy) Then
                    MsgBox("This would not be a valid file name.", MsgBoxStyle.Exclamation, sCopy)
                    Exit Sub
                End If
                If CheckFamilyNames(sCopy) Then
                    MsgBox("This family name is already in use." & vbCrLf & vbCrLf & _
                    "Please delete the name " & sCopy & " before ceating a new family file.", MsgBoxStyle.Exclamation, sCopy)
                    Exit Sub
                End If
                DestroyEmptyLock()
                gsFamilyName = sCopy
                gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"

                My.Computer.FileSystem.CreateDirectory(gsFamilyPath)
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "links\")
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath & "my_files\")

                'create a file from this point
                CreateExtractedFile(sOldName)
                giFocalRow = -1
                LoadFamilyNames()
                ToolStripCboNames.Text = sCopy
                lblLive.Text = sCopy & " Data"
                ' Restored before StartFromScratch as well as in Finally, so the redraw runs with
                ' a normal cursor.
                Me.Cursor = Cursors.Arrow
                StartFromScratch()
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OKOnly, "XY Family Tree")
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub
    ''' <summary>
    ''' Renames the current family folder. There is no CheckFamilyNames test here, so a name clash
    ''' surfaces as an exception from RenameDirectory, shown by the Catch.
    ''' </summary>
    Private Sub ToolStripMenuItemRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemRename.Click
        Dim sNewFamily As String
        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            ' With Option Compare Text this also matches any capitalisation of Sample_Data, so the
            ' bundled set cannot be renamed.
            If gsFamilyName = "Sample_Data" Then
                MsgBox("Sample Data cannot be renamed or deleted. Only 'user-added' data sets can be changed.", MsgBoxStyle.Information, "XY Family Tree")
                Exit Sub
            End If
            sNewFamily = InputBox("Please type a name for the renamed file.", "Rename " & gsFamilyName & " File")
            If Len(sNewFamily) Then
                If Not FileNameIsOk(sNewFamily) Then
                    MsgBox("Only letters and numbers are allowed in the family name.", MsgBoxStyle.Exclamation, sNewFamily)
                    Exit Sub
                End If
                DestroyEmptyLock()
                ' RenameDirectory takes a bare new name, not a path. The globals are updated only
                ' after it succeeds, so a failure leaves the form still pointing at the old
                ' folder.
                My.Computer.FileSystem.RenameDirectory(gsFamilyPath, sNewFamily)
                gsFamilyName = sNewFamily
                gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"
                giFocalRow = -1
                LoadFamilyNames()
                ToolStripCboNames.Text = sNewFamily
                lblLive.Text = sNewFamily & " Data"
                StartFromScratch()
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OKOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the whole current family folder after two confirmations, the second defaulting to
    ''' Cancel, then falls back to Sample_Data.
    ''' </summary>
    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDelete.Click
        Dim sDied As String
        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            If gsFamilyName = "Sample_Data" Then
                MsgBox("Sample Data cannot be renamed or deleted. Only 'user-added' data sets can be changed.", MsgBoxStyle.Information, "XY Family Tree")
                Exit Sub
            End If
            If MsgBox("Are you sure you want to delete the whole family " & gsFamilyName & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete " & gsFamilyName & " File") = MsgBoxResult.No Then
                Exit Sub
            End If
            If MsgBox("This action cannot be undone. Click OK to delete this file or Cancel to leave it intact.", MsgBoxStyle.OKCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Delete " & gsFamilyName & " File") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            DestroyEmptyLock()
            ' Both displayed images are disposed and cleared before the folder they may have come
            ' from is removed.
            If Not PictureBox1.Image Is Nothing Then
                PictureBox1.Image.Dispose()
                PictureBox1.Image = Nothing
            End If
            If Not PictureBoxSource.Image Is Nothing Then
                PictureBoxSource.Image.Dispose()
                PictureBoxSource.Image = Nothing
            End If
            ' The doomed path is kept, then the form switches to Sample_Data and redraws first, so
            ' nothing on screen refers to the folder when it is deleted.
            sDied = gsFamilyPath
            gsFamilyName = "Sample_Data"
            gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"
            giFocalRow = -1
            LoadFamilyNames()
            ToolStripCboNames.Text = "Sample Data"
            lblLive.Text = "Sample Data"
            StartFromScratch()
            ' Lets pending window messages run after the redraw before the delete starts.
            My.Application.DoEvents()
            ' Removes the folder and everything under it. If this throws, the Catch reports it,
            ' but the form has already switched to Sample_Data.
            My.Computer.FileSystem.DeleteDirectory(sDied, FileIO.DeleteDirectoryOption.DeleteAllContents)
            ' Second reload so the deleted name drops out of the list; the first reload above ran
            ' while the folder still existed.
            LoadFamilyNames()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OKOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub ToolStripCboNames_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripCboNames.MouseDown
    End Sub


    ''' <summary>
    ''' Collects every person's private note into one text block and places it on the clipboard.
    ''' Column 0 of gArrPerson is skipped, and only columns whose field 15 is non-empty are
    ''' included. Example: fields 4="John", 2="Smith", 3 empty, 7="1900", 9 empty, 15="Note" give
    ''' "John Smith  b.1900" (two spaces, from the trailing space plus " b."), then "Note" and a
    ''' blank line.
    ''' </summary>
    Private Sub PutNotesOnClipboard()
        Dim l As Integer
        Dim s As String
        Try
            ' Cleared first, so if building the text fails the clipboard is left empty rather than
            ' holding old content.
            My.Computer.Clipboard.Clear()
            s = ""
            For l = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(15, l) <> "" Then
                    s = s & gArrPerson(4, l) & " " & gArrPerson(2, l) & " "
                    If gArrPerson(3, l) <> "" Then s = s & " (" & gArrPerson(3, l) & ")"
                    If gArrPerson(7, l) <> "" Then s = s & " b." & gArrPerson(7, l)
                    If gArrPerson(9, l) <> "" Then s = s & " d." & gArrPerson(9, l)
                    s = s & vbCrLf
                    s = s & gArrPerson(15, l) & vbCrLf & vbCrLf
                End If
            Next l
            ' With no notes found a placeholder is copied, yet the same "all private notes"
            ' message still appears.
            If s = "" Then s = "No private notes found."
            My.Computer.Clipboard.SetText(s)
            MsgBox("All private notes are now on the clipboard. You can paste them into a document for printing.", MsgBoxStyle.Information, "XY Family Tree")
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' The print menu item does no printing itself; it only puts the notes on the clipboard for
    ''' pasting elsewhere.
    ''' </summary>
    Private Sub PrintPrivateNotesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPrivateNotesToolStripMenuItem.Click
        PutNotesOnClipboard()
    End Sub

    Private Sub btnUploadFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadFiles.Click
        Dim sRead, sDoNotLicense As String
        Try
            sDoNotLicense = "When you have donated you get a Key Code." & vbCrLf & _
            "You must have a Key Code before you can" & vbCrLf & _
            "upload anything to the website."
            If Not gbLicensed Then
                MsgBox(sDoNotLicense, MsgBoxStyle.Information)
                Exit Sub
            End If
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            ' The confirmation is only asked when a family name is set; with an empty name the
            ' upload proceeds without it.
            If gsFamilyName <> "" Then
                If MsgBox("You can upload your " & gsFamilyName & " files." & vbCrLf & _
                "These will become the files in your XY Family Tree folder on the website." & vbCrLf & vbCrLf & _
                "If you have set privacy rules (Tools>Options), these will be applied.", _
                Microsoft.VisualBasic.MsgBoxStyle.Question Or _
                MsgBoxStyle.DefaultButton2 Or _
                Microsoft.VisualBasic.MsgBoxStyle.OkCancel Or _
                MsgBoxStyle.Critical, _
                "Please check") = MsgBoxResult.Cancel Then Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Refresh repaints the form so the wait cursor and layout show before the long save
            ' work starts.
            Me.Refresh()
            'save all family data needed
            SavePerson()
            SaveMarriage()
            SaveOther()
            SavePersonForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            SaveChildrenForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            SaveMarriageForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            SavePersonMarriageForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            SaveOtherForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            SavePersonOtherForUpload()
            If gbStop Then
                gbStop = False
                Exit Sub
            End If
            ' WriteAllText truncates any previous upload.me. Each section is then a separator
            ' line, the section's file name line and that file's full text, always in this order:
            ' person, person_children, marriage, person_marriage, other, person_other.
            System.IO.File.WriteAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            '        person_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "person_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\person_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            '        person_children_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "person_children_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\person_children_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            '        marriage_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "marriage_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\marriage_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            '        person_marriage_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "person_marriage_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\person_marriage_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            '       other_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "other_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\other_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            '       person_other_web.xyt
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "person_other_web.xyt" & vbCrLf)
            sRead = System.IO.File.ReadAllText(gsFilePath & "upload\person_other_web.xyt")
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            'end of data
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "xytxytxyt=========xytxytxyt" & vbCrLf)
            ' The end.xyt marker closes the data sections. The licence text, when the file exists,
            ' follows it, and stop.xyt ends the whole bundle.
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "end.xyt" & vbCrLf)
            'licence
            If My.Computer.FileSystem.FileExists(gsFilePath & "licence.xyt") Then
                sRead = System.IO.File.ReadAllText(gsFilePath & "licence.xyt")
                System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", sRead)
            End If
            System.IO.File.AppendAllText(gsFilePath & "upload\upload.me", "stop.xyt" & vbCrLf)
            ' The six intermediate files are deleted only after all were copied in; a failure
            ' earlier jumps to Catch and leaves them in place.
            System.IO.File.Delete(gsFilePath & "upload\person_web.xyt")
            System.IO.File.Delete(gsFilePath & "upload\person_children_web.xyt")
            System.IO.File.Delete(gsFilePath & "upload\marriage_web.xyt")
            System.IO.File.Delete(gsFilePath & "upload\person_marriage_web.xyt")
            System.IO.File.Delete(gsFilePath & "upload\other_web.xyt")
            System.IO.File.Delete(gsFilePath & "upload\person_other_web.xyt")
            ProgressBar1.Visible = False
            btnStop.Visible = False
            gbStop = False
            Me.Cursor = Cursors.Arrow
            Process.Start("http://genealogy-hub.example/uploaddata.php")
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ProgressBar1.Visible = False
            btnStop.Visible = False
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same licence, unsaved-change and confirmation checks as the data upload, then
    ''' only opens the media upload page; nothing is written locally.
    ''' </summary>
    Private Sub btnUploadMedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadMedia.Click
        Dim sDoNotLicense As String
        Try
            sDoNotLicense = "When you have donated you get a Key Code." & vbCrLf & _
            "You must have a Key Code before you can" & vbCrLf & _
            "upload anything to the website."
            If Not gbLicensed Then
                MsgBox(sDoNotLicense, MsgBoxStyle.Information)
                Exit Sub
            End If
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            If gsFamilyName <> "" Then
                If MsgBox("Click OK upload " & gsFamilyName & " media files.", _
                Microsoft.VisualBasic.MsgBoxStyle.Question Or _
                MsgBoxStyle.DefaultButton2 Or _
                Microsoft.VisualBasic.MsgBoxStyle.OkCancel Or _
                MsgBoxStyle.Critical, _
                "Please check") = MsgBoxResult.Cancel Then Exit Sub
            End If
            Process.Start("http://genealogy-hub.example/uploadmedia.php")
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the user's web folder page in the browser. GetUserFolder returning an empty string
    ''' means no folder is set, and the user is sent to Tools &gt; Options. Only gbChanged is
    ''' checked here, not gbSourceChanged.
    ''' </summary>
    Private Sub btnSeeWebFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeeWebFolder.Click
        Dim sUserFolder As String
        Dim sDoNotLicense As String
        Try
            sDoNotLicense = "When you have donated you get a Key Code." & vbCrLf & _
            "You must have a Key Code before you can" & vbCrLf & _
            "have a folder at XY Family Tree."
            If Not gbLicensed Then
                MsgBox(sDoNotLicense, MsgBoxStyle.Information)
                Exit Sub
            End If
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            sUserFolder = GetUserFolder()
            If sUserFolder <> "" Then
                If MsgBox("Browse to genealogy-hub.example/family/" & sUserFolder & "  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "XY Family Tree") = MsgBoxResult.Yes Then
                    Process.Start("http://genealogy-hub.example/family/" & sUserFolder)
                Else
                    Exit Sub
                End If
            Else
                MsgBox("You need to name a web folder. Use Tools > Options")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' ShowDialog is modal, so StartFromScratch redraws only after the dialog closes, picking up
    ''' any new date format.
    ''' </summary>
    Private Sub ToolStripMenuItemDateFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDateFormat.Click
        Try
            fYearFormat.ShowDialog()
            StartFromScratch()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OKOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' The box is prefilled with the current folder name. Cancel returns an empty string, which
    ''' leaves the saved folder unchanged; a non-empty entry is stored in lower case.
    ''' </summary>
    Private Sub ToolStripMenuItemWebFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWebFolder.Click
        Dim sLink As String
        Try
            sLink = GetUserFolder()
            sLink = InputBox("Please put the name of your XY Family Tree" & vbCrLf & "web folder in the box below." & vbCrLf & _
            "If you do not have a folder please register at" & vbCrLf & "genealogy-hub.example", "Your XY Family Tree web folder", sLink)
            If Len(sLink) Then SaveUserFolder(LCase(sLink))
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            ' Sets giFocalRow to 0, unlike the -1 used after switching files, and rebuilds the
            ' display from it.
            giFocalRow = 0
            StartFromScratch()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


    ''' <summary>
    ''' Steps back through the visited-person history in garrVisitedPerson. Example: with giPointer
    ''' at 2 it becomes 1, entry 1 is read and, if positive, that person is shown. Reaching 0
    ''' disables the Back button.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim i As Integer
        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OKOnly, "XY Family Tree")
                Exit Sub
            End If
            ' The backward flag is set before DoubleClickPerson runs, and it is set even when the
            ' pointer is already 0 and nothing is navigated.
            gbArrowClickedBackward = True
            If giPointer > 0 Then
                giPointer = giPointer - 1
                i = garrVisitedPerson(giPointer)
                If i > 0 Then DoubleClickPerson(i, 0)
            End If
            If giPointer = 0 Then btnBack.Enabled = False
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

End Class
