Option Compare Text
Imports System.IO
Imports Ionic
Imports Ionic.Zip
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private strLink As String = ""

    Private Sub btnChangeFather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeFather.Click
        Dim s As String
        Try
            ' Either pending flag blocks the unlock. Otherwise the box is made fully editable by
            ' clearing ReadOnly, enabling it and setting a white background.
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub 'only allows click if file is saved
            End If
            s = "This option is appropriate if the father of this person is already in the database. " & vbNewLine & vbNewLine & "If you want to change this person's father click yes and change the ID of the father."
            If MsgBox(s, MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.Yes Then
                TextBoxFatherID.ReadOnly = False
                TextBoxFatherID.Enabled = True
                TextBoxFatherID.BackColor = Color.White
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
    Private Sub btnChangeMother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeMother.Click
        Dim s As String
        Try
            If gbChanged = True Or gbSourceChanged = True Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub 'only allows click if file is saved
            End If
            s = "This option is appropriate if the mother of this person is already in the database. " & vbNewLine & vbNewLine & "If you want to change this person's mother click yes and change the ID of the mother."
            If MsgBox(s, MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.Yes Then
                TextBoxMotherID.ReadOnly = False
                TextBoxMotherID.Enabled = True
                TextBoxMotherID.BackColor = Color.White
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
    Private Sub btbHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            CloseForm("frmHelp")
            Dim frmHelp As New frmHelp
            frmHelp.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub CloseMe(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExit.Click
        CloseForm(Me.Name)
    End Sub
    Private Sub ShowAbout(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAbout.Click
        Try
            fAboutBox1.Top = Me.Top + 50
            fAboutBox1.Left = Me.Left + 50
            fAboutBox1.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemContents.Click
        Try
            ' gsFilePath must end with a path separator, because the file name is appended
            ' directly.
            HelpProvider1.HelpNamespace = gsFilePath & "xyft_help.pdf"
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, Err.Number)
        End Try
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This opens whatever HelpNamespace was last set, such as by the Contents item.
        Help.ShowHelpIndex(Me, HelpProvider1.HelpNamespace)

    End Sub
    Private Sub DataGridRowMove(Optional ByVal iCurrentRow As Integer = -1)
        Dim iCount As Integer
        ' This value survives between calls. After a pending ID is matched, that row index stays
        ' here, so the next call made without a row falls back to it once before it is cleared.
        Static iClickedRowIndex As Integer = -1
        Try
            'this exits the sub if there are no rows in the datagridview
            If DataGridViewSource.RowCount < 1 Then Exit Sub
            'this hides the buttons for 'see file' and others linked because the image isn't loaded
            btnSeeFile.Visible = False
            btnSeeOthersLinkedToSource.Visible = False
            If DataGridViewSource.Rows.Count > 0 Then 'if there is more than row in the view
                ' "-2" means no row is waiting to be reselected. A pending ID takes priority over
                ' the iCurrentRow argument: the matching row replaces whatever row the caller
                ' passed. The ID is then reset, so it is used only once.
                If gstrLastPictureID <> "-2" Then 'if last
                    Dim sPicID As String = gstrLastPictureID
                    gstrLastPictureID = "-2" 'ensures that it not readopted
                    For iIndex As Integer = 0 To DataGridViewSource.Rows.Count - 1
                        If DataGridViewSource.Rows(iIndex).Cells(0).Value = sPicID Then
                            iCurrentRow = DataGridViewSource.Rows(iIndex).Index
                            DataGridViewSource.Rows(iCurrentRow).Selected = True
                            iClickedRowIndex = iCurrentRow
                            Exit For
                        End If
                    Next
                End If 'if not lastpictureid=
            Else
                iClickedRowIndex = -1
            End If '>0
            If iCurrentRow = -1 Then
                iCurrentRow = iClickedRowIndex
                iClickedRowIndex = -1
            End If
            'if the currentrowindex is -1 set it to the current row index
            If iCurrentRow = -1 Then
                ' CurrentRow can be Nothing; the resulting error 91 is swallowed below.
                iCurrentRow = DataGridViewSource.CurrentRow.Index 'the row number the mouse is over
                DataGridViewSource.Rows(iCurrentRow).Selected = True
            End If
            ' This check runs after the row is selected, so the highlight has already moved when
            ' the user is told to save. Exiting here also skips the preview and leaves the save
            ' and undo buttons as they are.
            If gbSourceChanged = True Then
                MsgBox("Please save or cancel changes.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If
            DataGridViewSource.RowsDefaultCellStyle.SelectionBackColor = Color.AntiqueWhite
            DataGridViewSource.RowsDefaultCellStyle.SelectionForeColor = Color.Blue
            ' An index past the end falls back to row 0 with iCount left at 0, so the
            ' linked-people button stays hidden.
            If DataGridViewSource.RowCount < iCurrentRow + 1 Then
                iCurrentRow = 0
            Else
                ' The method relies on this column layout: 0 source ID, 1 file or URL, 2 extension
                ' with its leading dot, 3 caption, 4 person-link notes, 5 row in
                ' gArrLinkPersonSource, 6 number of people linked. A count above 1 means other
                ' people share this source.
                iCount = CInt(DataGridViewSource.Rows(iCurrentRow).Cells(6).Value) 'gets the number of links to the source
            End If
            TextBoxSourceCaption.Enabled = True
            If iCount > 1 Then
                btnSeeOthersLinkedToSource.Text = "See all " & iCount & " linked"
                btnSeeOthersLinkedToSource.Visible = True
                TextBoxLinkPersonSource.Enabled = True
            Else
                btnSeeOthersLinkedToSource.Text = "File is only for me"
                btnSeeOthersLinkedToSource.Visible = False
                TextBoxLinkPersonSource.Enabled = False
            End If
        Catch ex As Exception
            ' Error 91 is the object-not-set error, for example when there is no current row. It
            ' is ignored without a message, but execution still carries on into the preview block
            ' with iCurrentRow possibly still -1, where the row lookup raises the second message.
            If Err.Number <> 91 Then MsgBox("DataGridRowMove 0 " & Err.Description, MsgBoxStyle.OkOnly, Err.Number)
        End Try

        Try
            ' This lets queued paint and input messages run before the image load. Any event
            ' handler can run here, including one that re-enters this method.
            My.Application.DoEvents()
            lblNoImage.Visible = False
            'picturebox...: if there are rows in the datagridview...:
            If DataGridViewSource.RowCount > 0 Then
                Dim strFile As String = DataGridViewSource.Rows(iCurrentRow).Cells(1).Value
                Dim strExt As String = DataGridViewSource.Rows(iCurrentRow).Cells(2).Value
                TextBoxSourceRow.Text = GetGeneralRowFromID(gArrSource, DataGridViewSource.Rows(iCurrentRow).Cells(0).Value)
                TextBoxLinkPersonSourceRow.Text = DataGridViewSource.Rows(iCurrentRow).Cells(5).Value
                TextBoxSourceFile.Text = strFile
                TextBoxSourceCaption.Text = DataGridViewSource.Rows(iCurrentRow).Cells(3).Value
                TextBoxSourceCaption.Enabled = Len(strFile) > 0
                TextBoxLinkPersonSource.Text = DataGridViewSource.Rows(iCurrentRow).Cells(4).Value
                TextBoxLinkPersonSource.Enabled = Len(strFile) > 0
                ' Relative paths start with "links" and get gsFamilyPath put back in front. That
                ' path must end with a separator for the join to work. Option Compare Text lets
                ' "Links" match too.
                If Strings.Left(strFile, 5) = "links" Then strFile = gsFamilyPath & strFile
                If File.Exists(strFile) = True Then
                    btnDeleteSource.Enabled = True
                    btnSeeFile.Tag = strFile
                    'show the file if it is an image
                    Select Case strExt
                        ' Option Compare Text makes these case-insensitive, so ".JPG" also
                        ' matches.
                        Case ".jpg", ".jpeg", ".gif", ".tif", ".tiff", ".bmp", ".png"
                            btnSeeFile.Text = "See/Play File"
                            btnSeeFile.Visible = True
                            btnSeeFile.Tag = strFile
                            ' A preview failure only hides the button; the outer message is not
                            ' shown.
                            Try 'this is to take care of movie files and the like - an error occurs with some movies but it's not important. 
                                ShowSourceImage(strFile)
                            Catch ex As Exception
                                btnSeeFile.Text = "------------"
                                btnSeeFile.Visible = False
                            End Try

                        Case Else
                            PictureBoxSource.Image = Nothing
                            lblNoImage.Visible = True
                            PictureBoxSource.Tag = strFile
                            'reveal the "see file" button because the file is an unrecognised file
                            btnSeeFile.Text = "See/Play File"
                            btnSeeFile.Visible = True
                    End Select
                Else 'if the file source doesn't exist
                    PictureBoxSource.Image = Nothing
                    lblNoImage.Visible = True
                    Try
                        If strFile.StartsWith("http://") Or strFile.StartsWith("https://") = True Then
                            btnSeeFile.Tag = strFile
                            PictureBoxSource.Image = Nothing
                            lblNoImage.Visible = True
                            btnSeeFile.Text = "See File"
                            btnSeeFile.Visible = True
                        ElseIf strFile.StartsWith("www.") Or strFile.EndsWith(".co.uk") Or strFile.EndsWith(".com") = True Then
                            ' Only the tag gets the scheme; TextBoxSourceFile keeps the text as
                            ' stored.
                            btnSeeFile.Tag = "http://" & strFile
                            PictureBoxSource.Image = Nothing
                            lblNoImage.Visible = True
                            btnSeeFile.Text = "See File"
                            btnSeeFile.Visible = True
                        Else 'handles the setting of strlink in case there has been a problem with an internet link
                            If strLink <> strFile Then strLink = strFile
                        End If
                    Catch ex As Exception
                        MsgBox("hyperlink doesn't work")
                    End Try
                End If
            End If 'if there are rows in the datagridview
        Catch ex As Exception
            MsgBox("DataGridRowMove: 1 A problem has occurred trying to show the Source.", MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

        Try
            ' This keeps two rows visible above the selection: for row 7, the grid scrolls so row
            ' 5 is the first one on screen. Rows 0 to 2 need no scroll.
            If iCurrentRow >= 3 Then
                DataGridViewSource.FirstDisplayedScrollingRowIndex = iCurrentRow - 2
            End If
        Catch ex As Exception
            MsgBox("DataGridRowMove: 2 " & Err.Description)
        End Try

        ' This is reached after every redraw that isn't stopped early, because a freshly shown row
        ' has no pending edits.
        btnSaveSource.Enabled = False
        btnUndoSource.Enabled = False
    End Sub
    Private Sub AddSource(Optional ByVal sLocation As String = "Link") 'add source to people file 'sLocation can be default - for no handling of people source, Link is when called for the opening of a person file, 
        Dim sSourceFile As String = ""
        Dim sAddFile As String = ""
        Dim iMainFormPeopleRow, iLinkPersonSourceRow As Integer
        Dim bLinkedAlready, bLinked As Boolean 'true if linked in the person file false if it's linked in another person file
        Dim iFormImageLen As Integer
        Dim iCount As Long
        Dim iSourcePeopleUBound, iLinkPersonSourceUbound As Long
        Dim frmAddSource As fAddSource
        Try
            bLinkedAlready = False 'true if the file has already been linked to another person 
            bLinked = False 'true if file with already been linked with this person
            If Len(sAddFile) = 0 Then
                OpenFileDialog1.InitialDirectory = gsFamilyPath & "links\"
                OpenFileDialog1.Filter = "All files (*.*)|*.*"
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    sSourceFile = OpenFileDialog1.FileName
                Else
                    Exit Sub
                End If
            Else
                sSourceFile = sAddFile
            End If
            iFormImageLen = Len(gsFamilyPath)
            ' Files inside the family folder are stored relative to it. With gsFamilyPath
            ' "C:\Tree\", the path "C:\Tree\links\a.jpg" becomes "links\a.jpg", which
            ' DataGridRowMove joins back onto gsFamilyPath. Option Compare Text makes the prefix
            ' test ignore case.
            If Strings.Left(sSourceFile, iFormImageLen) = gsFamilyPath Then
                sSourceFile = Mid(sSourceFile, iFormImageLen + 1)
            End If
            ' "Default" skips the duplicate search, so a new source row is always added, even for
            ' a file already listed.
            If sLocation = "Default" Then 'don't handle people source
                iSourcePeopleUBound = gArrSource.GetUpperBound(1)
            Else 'not handled people source
                iSourcePeopleUBound = gArrSource.GetUpperBound(1)
                'cycle through the file for a source which matches the source of the addfile. 
                'if it matches ibp has the row of the people source 
                For iCount = 0 To iSourcePeopleUBound
                    ' A match means the same path is already a source. Its existing row is reused
                    ' instead of adding a duplicate.
                    If gArrSource(1, iCount) = sSourceFile Then
                        MsgBox("This file is already linked to another person in XY Family Tree. " & vbNewLine & "It may already have notes about the file." & vbNewLine & "Please continue, and add notes about this person's link to the file.")
                        bLinkedAlready = True
                        Exit For
                    End If
                Next iCount

            End If 'not handled people source

            'sets up an instance of the addppl form 
            'Can't foreseeably in the near future comprehend how to send data to the right fld or rows in record like this without resorting to globals and messing.
            'So send the row/fld info with the filename

            'load the form
            CloseForm("fAddSource")
            frmAddSource = New fAddSource
            'set up the form 
            frmAddSource.Text = "Connecting to a source"
            If bLinkedAlready = True Then
                ' iCount still holds the matching row from the search loop, because Exit For
                ' leaves it there and nothing changes it in between.
                iMainFormPeopleRow = iCount
                ' The description belongs to the shared source, so it is locked when an existing
                ' row is reused.
                frmAddSource.TextBoxSourceDescription.Enabled = False
            Else
                iMainFormPeopleRow = iSourcePeopleUBound + 1
                ' ReDim Preserve can only resize the last dimension, which is why rows run along
                ' dimension 1 and the fields along dimension 0. The row is added to the global
                ' array now, before fAddSource is shown.
                ReDim Preserve gArrSource(3, iMainFormPeopleRow)
                gArrSource(0, iMainFormPeopleRow) = GetMaxArray(gArrSource, 0) + 1
                gArrSource(1, iMainFormPeopleRow) = sSourceFile
                gArrSource(2, iMainFormPeopleRow) = "description of source"
            End If
            frmAddSource.TextBoxSourceID.Text = gArrSource(0, iMainFormPeopleRow)
            frmAddSource.TextBoxSourceFile.Text = gArrSource(1, iMainFormPeopleRow)
            frmAddSource.TextBoxSourceDescription.Text = gArrSource(2, iMainFormPeopleRow)

            'focal source label at top of addsource form
            frmAddSource.TextBoxFocalName.Text = TextBoxForename.Text & " " & TextBoxSurname.Text & " id" & TextBoxID.Text

            'tries to load the image 
            Try
                ' The path relative to the family folder is tried first, then the path as given,
                ' for files outside it. A file that isn't an image fails in Bitmap, and the empty
                ' Catch leaves PictureBox1 without the new picture.
                If My.Computer.FileSystem.FileExists(gsFamilyPath & gArrSource(1, iMainFormPeopleRow)) = True Then
                    frmAddSource.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                    MyImage = New System.Drawing.Bitmap(gsFamilyPath & gArrSource(1, iMainFormPeopleRow))
                    frmAddSource.PictureBox1.Image = MyImage
                    frmAddSource.PictureBox1.Tag = gsFamilyPath & gArrSource(1, iMainFormPeopleRow)
                Else
                    If My.Computer.FileSystem.FileExists(gArrSource(1, iMainFormPeopleRow)) = True Then
                        frmAddSource.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                        MyImage = New System.Drawing.Bitmap(gArrSource(1, iMainFormPeopleRow))
                        frmAddSource.PictureBox1.Image = MyImage
                        frmAddSource.PictureBox1.Tag = gArrSource(1, iMainFormPeopleRow)
                    Else
                        frmAddSource.PictureBox1.Image = Nothing
                        frmAddSource.PictureBox1.Tag = ""
                    End If
                End If
            Catch ex As Exception

            End Try

            frmAddSource.Tag = iMainFormPeopleRow

            'if this person already has a sourcelink, show the existing link
            iLinkPersonSourceUbound = gArrLinkPersonSource.GetUpperBound(1)
            For iCount = 0 To iLinkPersonSourceUbound
                ' A link is matched on both person ID and source ID text, so each person-source
                ' pair gets at most one link row from this method.
                If gArrLinkPersonSource(0, iCount) = TextBoxID.Text And gArrLinkPersonSource(1, iCount) = frmAddSource.TextBoxSourceID.Text Then
                    frmAddSource.TextBoxSourcePersonNotes.Text = gArrLinkPersonSource(2, iCount)
                    bLinked = True
                    iLinkPersonSourceRow = iCount
                    Exit For
                End If
            Next iCount

            If bLinked = False Then
                iLinkPersonSourceRow = iLinkPersonSourceUbound + 1
                ReDim Preserve gArrLinkPersonSource(3, iLinkPersonSourceRow)
                gArrLinkPersonSource(0, iLinkPersonSourceRow) = TextBoxID.Text
                gArrLinkPersonSource(1, iLinkPersonSourceRow) = frmAddSource.TextBoxSourceID.Text
                gArrLinkPersonSource(2, iLinkPersonSourceRow) = "description of link"
            End If
            frmAddSource.TextBoxPersonID.Text = TextBoxID.Text
            frmAddSource.TextBoxLinkRow.Text = iLinkPersonSourceRow
            frmAddSource.TextBoxSourcePersonNotes.Text = gArrLinkPersonSource(2, iLinkPersonSourceRow)
            ' Only the default "Link" keeps the notes fields and btnSave. Any other value,
            ' "Default" included, hides them and does not hide btnSaveAsID.
            If sLocation = "Link" Then 'handle just the people link 
                frmAddSource.btnSaveAsID.Visible = False
            Else ' handle link and identify source 
                frmAddSource.Label2.Visible = False
                frmAddSource.Label3.Visible = False
                frmAddSource.TextBoxSourceDescription.Visible = False
                frmAddSource.TextBoxSourcePersonNotes.Visible = False
                frmAddSource.btnSave.Visible = False
            End If
            frmAddSource.StartPosition = FormStartPosition.CenterScreen
            frmAddSource.Show()

        Catch ex As Exception
            MsgBox("Can't add a source like this.", vbInformation, "XY Family Tree")
        End Try
    End Sub
    Private Sub AddURL(ByVal strURL As String)
        Dim sSourceFile As String = ""
        Dim iMainFormPeopleRow As Integer
        Dim bLinkedAlready, bLinked As Boolean 'true if linked in the person file false if it's linked in another person file
        Dim iCount As Long
        Dim iSourcePeopleUBound, iLinkPersonSourceUbound As Long
        Dim frmAddSource As fAddSource
        Try
            bLinkedAlready = False 'true if the file has already been linked to another person 
            bLinked = False 'true if file with already been linked with this person

            sSourceFile = strURL

            'cycle through the file for a source which matches the source of the addfile. 
            'if it matches ibp has the row of the people source 
            iSourcePeopleUBound = gArrSource.GetUpperBound(1)
            For iCount = 0 To iSourcePeopleUBound
                ' The URL is compared as typed, so the same address with and without a scheme
                ' counts as two sources.
                If gArrSource(1, iCount) = sSourceFile Then
                    MsgBox("This file is already linked to another person in XY Family Tree. It may already have notes about the file." & vbNewLine & "Please continue, and add notes about this person's link to the file.")
                    bLinkedAlready = True
                    Exit For
                End If
            Next iCount

            'sets up an instance of the addppl form 
            'Can't foreseeably in the near future comprehend how to send data to the right fld or rows in record like this without resorting to globals and messing.
            'So send the row/fld info with the filename

            'load the form
            CloseForm("fAddSource")
            frmAddSource = New fAddSource
            'set up the form 
            frmAddSource.MdiParent = Me.MdiParent
            frmAddSource.Text = "Connecting to an URL"
            frmAddSource.Label1.Text = "URL"
            frmAddSource.btnSaveAsID.Enabled = False
            If bLinkedAlready = True Then
                ' As in AddSource, iCount still holds the matching row after Exit For.
                iMainFormPeopleRow = iCount
            Else
                iMainFormPeopleRow = iSourcePeopleUBound + 1
                ReDim Preserve gArrSource(3, iMainFormPeopleRow)
                gArrSource(0, iMainFormPeopleRow) = GetMaxArray(gArrSource, 0) + 1
                gArrSource(1, iMainFormPeopleRow) = sSourceFile
                gArrSource(2, iMainFormPeopleRow) = "description of source"
            End If
            frmAddSource.TextBoxSourceID.Text = gArrSource(0, iMainFormPeopleRow)
            frmAddSource.TextBoxSourceFile.Text = gArrSource(1, iMainFormPeopleRow)
            frmAddSource.TextBoxSourceDescription.Text = gArrSource(2, iMainFormPeopleRow)

            'focal source label at top of addsource form
            frmAddSource.TextBoxFocalName.Text = TextBoxForename.Text & " " & TextBoxSurname.Text & " id" & TextBoxID.Text

            frmAddSource.Tag = iMainFormPeopleRow

            'if this person already has a sourcelink, show the existing link
            iLinkPersonSourceUbound = gArrLinkPersonSource.GetUpperBound(1)
            Dim iredundant As Integer
            For iCount = 0 To iLinkPersonSourceUbound
                If gArrLinkPersonSource(0, iCount) = TextBoxID.Text And gArrLinkPersonSource(1, iCount) = frmAddSource.TextBoxSourceID.Text Then
                    frmAddSource.TextBoxSourcePersonNotes.Text = gArrLinkPersonSource(2, iCount)
                    bLinked = True
                    iredundant = iCount
                    Exit For
                End If
            Next iCount

            If bLinked = False Then
                iredundant = iLinkPersonSourceUbound + 1
                ReDim Preserve gArrLinkPersonSource(3, iredundant)
                gArrLinkPersonSource(0, iredundant) = TextBoxID.Text
                gArrLinkPersonSource(1, iredundant) = frmAddSource.TextBoxSourceID.Text
                gArrLinkPersonSource(2, iredundant) = "description of link"
            End If
            frmAddSource.TextBoxPersonID.Text = TextBoxID.Text
            frmAddSource.TextBoxLinkRow.Text = iredundant
            frmAddSource.TextBoxSourcePersonNotes.Text = gArrLinkPersonSource(2, iredundant)
            frmAddSource.StartPosition = FormStartPosition.CenterScreen
            frmAddSource.Show()

        Catch ex As Exception
            MsgBox("Can't add a source at this moment.", vbInformation, "XY Family Tree")
        End Try
    End Sub
    Private Sub btnSaveSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSource.Click
        Dim lCurrentRow, lSaveRow As Integer
        Try
            ' The ID is remembered so that DataGridRowMove reselects this source by ID after
            ' GetSource reloads the grid, even if row positions shift.
            gstrLastPictureID = DataGridViewSource.CurrentRow.Cells(0).Value
            btnFind.Tag = gstrLastPictureID
            lCurrentRow = GetInteger(TextBoxSourceRow.Text)
            ' TextBoxSourceRow holds the gArrSource row index and TextBoxLinkPersonSourceRow holds
            ' the gArrLinkPersonSource row, both filled by DataGridRowMove.
            gArrSource(1, lCurrentRow) = TextBoxSourceFile.Text
            gArrSource(2, lCurrentRow) = TextBoxSourceCaption.Text
            gArrLinkPersonSource(2, GetInteger(TextBoxLinkPersonSourceRow.Text)) = TextBoxLinkPersonSource.Text
            ' The arrays are written first, and the flag is cleared only after SaveSource returns.
            ' If it throws, gbSourceChanged stays True and the save can be tried again.
            SaveSource()
            gbSourceChanged = False
            btnSaveSource.Enabled = False
            btnSaveSource.BackColor = System.Drawing.SystemColors.Control
            btnUndoSource.Enabled = False
            btnUndoSource.BackColor = System.Drawing.SystemColors.Control
            GetSource(CInt(TextBoxCurrentRow.Text))
            lSaveRow = CInt(TextBoxDataGridViewSourceRow.Text)
            DataGridViewSource.Rows(lSaveRow).Selected = True
            ' If the remembered ID is found, its row overrides lSaveRow.
            DataGridRowMove(lSaveRow) 'redraws the datagridview rows to reset the current row value and the tag to the datagrid.cellenter event..
        Catch
            ' This same message appears when saving worked but the reload or reselect after it
            ' failed.
            MsgBox("SaveSource couldn't save the file.", MsgBoxStyle.Exclamation, "XY Family Tree")
        End Try
    End Sub
End Class
