' Checks for program updates, opens secondary windows (kinship, browser choice, import and export,
' source and family search) and handles several main-form events: resizing, grid column widths,
' the maps tab and clicks on the source grid. The update check runs IsLatestVersion on a
' BackgroundWorker, stores its message in msLatest and shows fCheckVersion from the completed
' handler, which runs on the UI thread. Most actions that move to another person or family first
' refuse to run while gbChanged or gbSourceChanged is set, so unsaved edits are not lost. Option
' Compare Text makes every "=" string test here case-insensitive, including the "A newer" prefix
' and the "TabPage4" name.
Option Compare Text
Imports System.ComponentModel
Imports System.Web
Imports System.IO
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' With Check False the worker always starts; otherwise it starts only when CheckUpdate()
    ''' returns True. If the worker is already busy, RunWorkerAsync throws, and the Catch shows that
    ''' error in a message box.
    ''' </summary>
    Public Sub CheckVersion(Optional Check As Boolean = True)
        Try
            ' Choice checking menus versus Help -> Check for Updates
            If Check = False Then
                BackgroundWorker2.RunWorkerAsync()
            Else
                If CheckUpdate() Then
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and only stores the result in msLatest; all of the UI work is left
    ''' to RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        msLatest = IsLatestVersion()
    End Sub

    ''' <summary>
    ''' Any fCheckVersion window still open is closed first, so only one result window is shown at a
    ''' time.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

        If Not My.Application.OpenForms("fCheckVersion") Is Nothing Then
            My.Application.OpenForms.Item("fCheckVersion").Close()
        End If

        ' InStr returns 0 when the text is absent and a position otherwise, so any nonzero
        ' position means the check failed. The failure text is then shown with a zero-length
        ' LinkArea, so none of it is clickable.
        If InStr(msLatest, "Unable to check", CompareMethod.Text) Then
            fCheckVersion.LinkLabel1.Text = msLatest
            fCheckVersion.LinkLabel1.LinkArea = New LinkArea(1, 0)
            fCheckVersion.RadioButton1.Checked = True
            fCheckVersion.Top = Me.Top + 50
            fCheckVersion.Left = Me.Left + 50
            fCheckVersion.Show()

        Else
            ' miFlagLatest decides when the result is shown: 0 re-checks CheckUpdate() and shows
            ' the window only for a message starting "A newer"; 1 shows every message; any other
            ' value shows nothing.
            Select Case miFlagLatest
                Case 0 ' if via Check for Updates
                    If CheckUpdate() Then
                        If Strings.Left(msLatest, 7) = "A newer" Then
                            fCheckVersion.LinkLabel1.Text = msLatest
                            ' Characters 48 to 57 of the message, ten in all, become the clickable
                            ' link.
                            fCheckVersion.LinkLabel1.LinkArea = New LinkArea(48, 10)
                            fCheckVersion.RadioButton1.Checked = True
                            fCheckVersion.Top = Me.Top + 50
                            fCheckVersion.Left = Me.Left + 50
                            fCheckVersion.Show()
                        End If
                    End If
                Case 1 ' If via OS menu startup
                    fCheckVersion.LinkLabel1.Text = msLatest
                    fCheckVersion.LinkLabel1.LinkArea = New LinkArea(48, 10)
                    fCheckVersion.RadioButton1.Checked = True
                    fCheckVersion.Top = Me.Top + 50
                    fCheckVersion.Left = Me.Left + 50
                    fCheckVersion.Show()
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Only one kinship window can exist at a time. The caption uses columns 4 and 2 of gArrPerson
    ''' at giFocalRow, not iRow, and the wait cursor is restored once the modal dialog returns.
    ''' </summary>
    Private Sub seeKinshipForm(ByVal iRow As Integer)
        Try
            If Not My.Application.OpenForms("fKinship") Is Nothing Then My.Application.OpenForms.Item("fKinship").Close()

            Dim frm As New fKinship

            Me.Cursor = Cursors.WaitCursor

            'set caption
            frm.Text = "Kinship of " & gArrPerson(4, giFocalRow) & " " & gArrPerson(2, giFocalRow)

            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub btnKinship_Click(sender As System.Object, e As System.EventArgs) Handles btnKinship.Click
        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            Else

                ' Lets pending UI messages be processed before the modal kinship dialog opens.
                My.Application.DoEvents()

                seeKinshipForm(giFocalRow)

            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Closes any open browser-choice window, then shows a new one modally.
    ''' </summary>
    Sub ChooseBrowser()
        Try
            If Not My.Application.OpenForms("fBrowser") Is Nothing Then My.Application.OpenForms.Item("fBrowser").Close()

            Dim frmBrowser As New fBrowser
            frmBrowser.StartPosition = FormStartPosition.CenterScreen
            frmBrowser.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub BrowserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemBrowser.Click
        Try
            ChooseBrowser()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the person one row before the current ID. For example, ID on row 5 gives row 4,
    ''' which is opened with DoubleClickPerson(4, 0), while a result of row 0 or less shows the
    ''' "first ID" message.
    ''' </summary>
    Private Sub btnIDless_Click(sender As System.Object, e As System.EventArgs) Handles btnIDless.Click
        Dim iRow As Integer
        ' This check sits outside the Try because it only shows a message and leaves the handler.
        If gbChanged Or gbSourceChanged Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            Exit Sub
        End If

        Try
            iRow = GetPersonRowFromID(TextBoxID.Text) - 1
            If iRow > 0 And iRow <= gArrPerson.GetUpperBound(1) Then
                Call DoubleClickPerson(iRow, 0)
            Else
                MsgBox("You are already at the first ID", vbOKOnly + vbInformation, "XY Family Tree")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the person one row after the current ID. If the upper bound of gArrPerson's second
    ''' dimension is 120 and the current row is 120, the target 121 fails the bound test and the
    ''' "last ID" message is shown.
    ''' </summary>
    Private Sub btnIDmore_Click(sender As System.Object, e As System.EventArgs) Handles btnIDmore.Click
        Dim iRow As Integer
        ' go to next person
        If gbChanged Or gbSourceChanged Then
            MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            Exit Sub
        End If

        Try
            iRow = GetPersonRowFromID(TextBoxID.Text) + 1
            If iRow > 0 And iRow <= gArrPerson.GetUpperBound(1) Then
                Call DoubleClickPerson(iRow, 0)
            Else
                MsgBox("You are already at the last ID", vbOKOnly + vbInformation, "XY Family Tree")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, only gbChanged blocks the import. Without a licence, the import
    ''' is refused once giCountFamilies is above 2.
    ''' </summary>
    Private Sub ImportXYXchangeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportXYXchangeToolStripMenuItem.Click

        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            If gbLicensed = False Then
                If giCountFamilies > 2 Then
                    MsgBox(sMAXFAMILIES)
                    Exit Sub
                End If
            End If

            ' The empty lock is removed before the import dialog opens. LoadFamilyNames runs after
            ' the dialog closes so that an imported family appears in the family list.
            DestroyEmptyLock()

            If Not My.Application.OpenForms("fImportXYX") Is Nothing Then My.Application.OpenForms.Item("fImportXYX").Close()

            Dim frmImportXYX As New fImportXYX
            frmImportXYX.StartPosition = FormStartPosition.CenterScreen
            frmImportXYX.ShowDialog()
            LoadFamilyNames()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Zips the family folder into a file named from the user's text. For example, "smith" gives
    ''' gsFamilyPath &amp; "my_files\smith_zipped.xyx", so gsFamilyPath must already end with a path
    ''' separator.
    ''' </summary>
    Private Sub ExportXYXchangeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportXYXchangeToolStripMenuItem.Click
        Dim sName As String
        Dim sMsg As String

        Try
            If gbChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            sName = InputBox("Please type a name for the exported file.", "Export as XYXchange File")

            ' InputBox returns an empty string on Cancel or on empty input, and either one skips
            ' the export.
            If Len(sName) <> 0 Then
                If CheckBeforeExport(sName & "_zipped.xyx") Then

                    Me.Cursor = Cursors.WaitCursor
                    ' The empty lock is removed before zipping and recreated afterwards, whether
                    ' or not ZipToXYX succeeded.
                    DestroyEmptyLock()

                    If ZipToXYX(gsFamilyPath, gsFamilyPath & "my_files\" & sName & "_zipped.xyx") Then
                        sMsg = "Your XYXchange file has been created as:" & vbCrLf &
                            gsFamilyPath & "my_files\" & sName & "_zipped.xyx " & vbCrLf &
                            "This can be attached to an email."
                    Else
                        sMsg = "Your XYXchange file could not be created."
                    End If
                    CreateEmptyLock()
                    Me.Cursor = Cursors.Arrow

                    MsgBox(sMsg, vbOKOnly + vbInformation, "XY Family Tree")

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "XY Family Tree")

        End Try
    End Sub

    ''' <summary>
    ''' Passing an empty string for one name limits SearchNames to the other name; the "both names"
    ''' button passes both.
    ''' </summary>
    Private Sub btnSimilarForenames_Click(sender As System.Object, e As System.EventArgs) Handles btnSimilarForenames.Click
        SearchNames(TextBoxForename.Text, "")
    End Sub

    Private Sub btnSimilarSurnames_Click(sender As System.Object, e As System.EventArgs) Handles btnSimilarSurnames.Click
        SearchNames("", TextBoxSurname.Text)

    End Sub

    Private Sub btnSimilarBothnames_Click(sender As System.Object, e As System.EventArgs) Handles btnSimilarBothnames.Click
        SearchNames(TextBoxForename.Text, TextBoxSurname.Text)

    End Sub

    ''' <summary>
    ''' Xratio and Yratio compare the new size with the previous one held in intX and intY. For
    ''' example, intX 800 and a new width of 1200 give Xratio 1.5. Nothing happens when the form is
    ''' minimized, so the stored size is kept.
    ''' </summary>
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Resize the controls - but in this event seems to randomly fail
        ' (maybe if old version of .net) hence the four extra size change events
        Try
            ' When maximized, intX and intY are not updated, so the ratios stay relative to the
            ' last normal size.
            If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
                ' When maximized
                Xratio = Me.Width / intX
                Yratio = Me.Height / intY
                ResizeThem()

                ' The combo's width is divided by Xratio after ResizeThem runs; for example, 300
                ' with a ratio of 1.5 becomes 200.
                ToolStripCboNames.Width = ToolStripCboNames.Width / Xratio

            ElseIf Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                Xratio = Me.Width / intX
                Yratio = Me.Height / intY
                ResizeThem()
                ' Storing the new size means the next resize is scaled relative to this one, not
                ' to the starting size.
                intX = Me.Width
                intY = Me.Height
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub

    ''' <summary>
    ''' Column 2 gets 75% and column 3 gets 20% of the grid width; for example, a 400-pixel grid
    ''' gives 300 and 80. The Double results are converted to Integer widths, and a grid with fewer
    ''' than four columns raises an error that is shown in a message box. The three grid handlers
    ''' below use the same split.
    ''' </summary>
    Private Sub DataGridViewSiblings_SizeChanged(sender As Object, e As System.EventArgs) Handles DataGridViewSiblings.SizeChanged
        Try
            DataGridViewSiblings.Columns(2).Width = DataGridViewSiblings.Width * 0.75
            DataGridViewSiblings.Columns(3).Width = DataGridViewSiblings.Width * 0.2
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub DataGridViewChildren_SizeChanged(sender As Object, e As System.EventArgs) Handles DataGridViewChildren.SizeChanged
        Try
            DataGridViewChildren.Columns(2).Width = DataGridViewChildren.Width * 0.75
            DataGridViewChildren.Columns(3).Width = DataGridViewChildren.Width * 0.2
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub DataGridViewSpouse_SizeChanged(sender As Object, e As System.EventArgs) Handles DataGridViewSpouse.SizeChanged
        Try
            DataGridViewSpouse.Columns(2).Width = DataGridViewSpouse.Width * 0.75
            DataGridViewSpouse.Columns(3).Width = DataGridViewSpouse.Width * 0.2
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub DataGridViewOther_SizeChanged(sender As Object, e As System.EventArgs) Handles DataGridViewOther.SizeChanged
        Try
            DataGridViewOther.Columns(2).Width = DataGridViewOther.Width * 0.75
            DataGridViewOther.Columns(3).Width = DataGridViewOther.Width * 0.2
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' The file window is shown before PopulateByNotes is called, so it fills after it is already
    ''' visible. An empty search box is refused.
    ''' </summary>
    Private Sub btnFindSource_Click(sender As System.Object, e As System.EventArgs) Handles btnFindSource.Click
        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            ElseIf TextBoxFindSource.Text = "" Then
                MsgBox("Please put some text in the box.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
            Else
                ' Find any files whose notes contain the text in the box.
                frmOpenFile.Text = "Picture and source files in your " & gsFamilyName & "\links folder"
                frmOpenFile.Show()
                frmOpenFile.PopulateByNotes(TextBoxFindSource.Text)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    ''' <summary>
    ''' Typing in this box makes Enter press the matching find button; the families box below does
    ''' the same for its own button.
    ''' </summary>
    Private Sub TextBoxFindSource_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFindSource.KeyPress
        Me.AcceptButton = btnFindSource
    End Sub

    Private Sub TextBoxFindFamilies_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFindFamilies.KeyPress
        Me.AcceptButton = btnFindFamilies
    End Sub

    ''' <summary>
    ''' The caption quotes the search text, and frmOpenFamily.Populate then lists the matching
    ''' family folders.
    ''' </summary>
    Private Sub btnFindFamilies_Click(sender As System.Object, e As System.EventArgs) Handles btnFindFamilies.Click
        Try
            If gbChanged Or gbSourceChanged Then
                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            ElseIf TextBoxFindFamilies.Text = "" Then
                MsgBox("Please put some text in the box.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "XY Family Tree")
            Else
                frmOpenFamily.Text = "Family Folders containing the text """ & TextBoxFindFamilies.Text & """"
                frmOpenFamily.Show()
                frmOpenFamily.Populate(TextBoxFindFamilies.Text)
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub ToolStripMenuCheckConnections_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuCheckConnections.Click
        ' Display frmCheckConnections
        frmCheckConnections.Show()
    End Sub

    ''' <summary>
    ''' Stops the user leaving the current tab while source edits are unsaved, by cancelling the tab
    ''' change.
    ''' </summary>
    Private Sub TabControl1_Deselecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Deselecting
        If gbSourceChanged Then
            MsgBox("Please save or cancel changes to your source data.", MsgBoxStyle.OkOnly, "XY Family Tree")
            e.Cancel = True
        End If
    End Sub

    Private Sub OnlineHelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://software-help.example/help.htm")
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


    Private Sub OutputMainTablesAsCSVFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutputMainTablesAsCSVFilesToolStripMenuItem.Click
        SaveFamilyCSV()
    End Sub

    ''' <summary>
    ''' Runs only when the selected tab is named "TabPage4". The URL is read from between the first
    ''' &lt;xymap&gt; and the first &lt;/xymap&gt; in the private notes; if none is usable, sText is
    ''' shown instead.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Dim he As HtmlElement
        Dim lStart As Long
        Dim lEnd As Long
        Dim sMap As String
        Dim sText As String

        Try

            If TabControl1.SelectedTab.Name = "TabPage4" Then

                lStart = 0
                lEnd = 0
                sMap = ""
                ' The tags are written as &lt; and &gt; so the page shows them as text instead of
                ' parsing them as elements.
                sText = "The Maps feature of XY Family Tree is experimental. It is very flexible and " & _
                    "simply opens a browser window using any URL placed between " & _
                    " &lt;xymap&gt; and &lt;/xymap&gt; somewhere in the text of Private Notes. Some examples are given here:<br><br>" & _
                    "&lt;xymap&gt;http://gmaps-utility-library-dev.googlecode.com/svn/tags/markerclusterer/1.0/examples/advanced_example.html&lt;/xymap&gt;" & _
                    "<br><br>or<br>" & _
                    "&lt;xymap&gt;http://sebr.org.uk/members/seemap.php?gr=485575,189028&dt=2015-09-02&lt;/xymap&gt;" & _
                    "<br><br>or<br>" & _
                    "&lt;xymap&gt;http://www.bbc.co.uk/&lt;/xymap&gt; which is a website not a map, but you get the idea." & _
                    "<br><br>The Maps feature could be used to show where people are born, where they lived and where they died. The problem is that, in many cases, you would need to guess a precise map point for each of these and online mapping can be difficult to use. Also, XY Family Tree has no control over the way external online mapping services may change. If there is enough demand I might take this forward otherwise it might be dropped from future versions."
                lStart = InStr(TextBoxPrivateNotes.Text, "<xymap>", vbTextCompare)
                lEnd = InStr(TextBoxPrivateNotes.Text, "</xymap>", vbTextCompare)
                ' lEnd equal to lStart + 7 means empty tags, which give a zero-length string. A
                ' closing tag that comes before the opening tag is ignored, and sMap stays empty.
                If lStart > 0 And lEnd >= lStart + 7 Then
                    sMap = Mid(TextBoxPrivateNotes.Text, lStart + 7, lEnd - lStart - 7)
                End If
                ' Loading a blank page and processing messages first clears any earlier map and
                ' gives WebBrowser1 a document that the OpenNew branch can write into.
                WebBrowser1.Navigate("about:blank")
                Application.DoEvents()
                ' Text of five characters or fewer is not treated as a URL, so the explanation
                ' page is shown instead.
                If Len(sMap) > 5 Then
                    If InStr(sMap, "google") Then
                        WebBrowser1.Navigate(sMap)
                    Else
                        WebBrowser1.Navigate(sMap)

                    End If

                Else
                    WebBrowser1.Document.OpenNew(False).Write(sText)
                    ' Each element written from sText gets "unselectable" off and
                    ' "contenteditable" false.
                    For Each he In WebBrowser1.Document.All
                        he.SetAttribute("unselectable", "off")
                        he.SetAttribute("contenteditable", "false")
                    Next
                End If

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current row index of the source grid into the row text box and moves to that row
    ''' with DataGridRowMove. Setting btnFind.Tag to "nowt" marks that the row was reached by
    ''' clicking.
    ''' </summary>
    Private Sub OneClickDataGridViewSource()
        Dim iRow As Integer
        Try
            iRow = DataGridViewSource.CurrentRow.Index.ToString
            TextBoxDataGridViewSourceRow.Text = iRow

            DataGridRowMove(iRow)

            btnFind.Tag = "nowt"

        Catch ex As Exception

            ' Error 91 (object variable not set) arises when there is no current row, for example
            ' after a click on a column header, and is ignored without a message. Any other error
            ' offers to send the form name, description and number through SendError.
            If (Err.Number = 91) Then
                '    It fires getting column headers!! - special case
            Else
                If MsgBox(Err.Description + vbCrLf + vbCrLf + "Click OK to send this error for analysis? " & vbCrLf & _
                    "This will help to improve the program." & vbCrLf & _
                    "No private data will be sent.", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, "Whoops! an error has occurred") = vbOK Then
                    SendError(Name, Err.Description, Err.Number) ' Form name and error
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each single click clears mbDoubleClicked and records iClickedRow before the shared row-move
    ''' logic runs. The row box is filled here and again inside OneClickDataGridViewSource.
    ''' </summary>
    Private Sub DataGridViewSource_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewSource.MouseClick

        Try
            ' set flag to say we're not double-clicking
            mbDoubleClicked = False
            ' save the row that's clicked
            If Not DataGridViewSource.CurrentRow Is Nothing Then
                iClickedRow = DataGridViewSource.CurrentRow.Index
                'Populate textbox with Row Index
                TextBoxDataGridViewSourceRow.Text = DataGridViewSource.CurrentRow.Index.ToString
            End If
            OneClickDataGridViewSource()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' The flag stays True until the next single click clears it.
    ''' </summary>
    Private Sub DataGridViewSource_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewSource.MouseDoubleClick
        mbDoubleClicked = True
    End Sub

End Class
