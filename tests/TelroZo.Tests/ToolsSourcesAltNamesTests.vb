Imports System.Reflection

' The main window's Tools and Help menus, Online, Sources and AltNames tabs, each run as the window runs it.
' Opening a file goes through Process.Start: a small script stands in for the file and records that it ran.
Public Class ToolsSourcesAltNamesTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets a freshly written
    ''' family and an open main window, which Dispose closes again.
    ''' </summary>
    Private ReadOnly Main As Form1 = TestFamily.Open()

    Public Sub Dispose() Implements IDisposable.Dispose
        TestFamily.Close()
    End Sub

    ''' <summary>Raises a protected event method such as OnMouseUp on the control.</summary>
    Private Shared Sub Raise(c As Control, sMethod As String, e As EventArgs)
        ' The method is found by name and by the exact runtime type of e, so a MouseEventArgs
        ' finds OnMouseClick(MouseEventArgs); invoking it runs the control's handlers as a user
        ' action would.
        c.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Writes an executable script at sFile that writes its first argument, or its own path, to the file returned.</summary>
    Private Shared Function Recorder(sFile As String) As String
        ' The log has one fixed name in the temp folder and is deleted first, so a line from an
        ' earlier run is never read as this run's result; a second Recorder call empties the first
        ' one's log.
        Dim sLog As String = Path.Combine(Path.GetTempPath(), "tools-opened.txt")
        File.Delete(sLog)
        ' The script and chmod run under a Unix shell, as the #!/bin/sh line shows, where the
        ' backslashes used to build the path must be slashes.
        sFile = Replace(sFile, "\", "/")
        ' ${1:-$0} writes the first argument when one is given, else the script's own path: a
        ' script started directly logs itself, and a viewer script logs the file it was handed.
        File.WriteAllText(sFile, "#!/bin/sh" & vbLf & "echo ""${1:-$0}"" > " & sLog & vbLf)
        ' Waiting for chmod makes the script executable before the program tries to start it.
        Diagnostics.Process.Start("chmod", "+x """ & sFile & """").WaitForExit()
        Return sLog
    End Function

    ''' <summary>What the script wrote, once it has run.</summary>
    Private Shared Function Recorded(sLog As String) As String
        ' The started process runs apart from the test, so the log is polled up to 100 times at 50
        ' ms, about five seconds; an empty file counts as not yet written.
        For i As Integer = 1 To 100
            If File.Exists(sLog) AndAlso File.ReadAllText(sLog) <> "" Then Return File.ReadAllText(sLog).Trim()
            Threading.Thread.Sleep(50)
        Next
        ' Nothing arrived in time, and the caller's assertion then fails on the empty string.
        Return ""
    End Function

    ''' <summary>Presses Open in the open-file dialog; returns the file name it offered.</summary>
    Private Shared Function FileDialogOpen(x As Form) As String
        ' The dialog's file name box is taken as its first combo box of DropDown style; its text
        ' is the name the program proposed.
        Dim s As String = x.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text
        x.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
        Return s
    End Function

    ''' <summary>Shows the person in row iRow on the Sources tab with the last source clicked.</summary>
    Private Sub ShowSources(iRow As Integer)
        ' The Sources tab is selected before the person in row iRow is loaded.
        Main.TabControl1.SelectedTab = Main.TabPage3
        Main.DoubleClickPerson(iRow, 0)
        Dim g As DataGridView = Main.DataGridViewSource
        ' The last row is made current and a left click raised on the grid, whose click handler
        ' fills the preview; with John's single source the last row is row 0.
        g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(1)
        Raise(g, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ' ---- Tools menu ----

    <Fact>
    Public Sub ProjectNotesOpensTheChosenFileAndRemembersIt()
        ' projectfile.cfg names the notes file without its folder; the test checks that the dialog
        ' offers that bare name and that the entry is written back with project\ in front.
        Directory.CreateDirectory(gsFilePath & "project")
        Dim sLog As String = Recorder(gsFilePath & "project\notes.sh")
        File.WriteAllText(gsFilePath & "projectfile.cfg", "ProjectNotes=notes.sh" & vbCrLf & "ToDo=ToDo.txt")
        Dim sOffered As String = ""
        Using New MsgBoxAnswerer()
            ' The predicate picks the file dialog's form by its type being nested in CommonDialog;
            ' the action records the offered name and presses Open.
            FormsFamilyToolsTests.OnShown(Function(x) x.GetType().DeclaringType Is GetType(CommonDialog), Sub(x) sOffered = FileDialogOpen(x))
            Main.ToolStripMenuItemProjectNotes.PerformClick()
        End Using
        Assert.Equal("notes.sh", sOffered)
        Assert.EndsWith("notes.sh", Recorded(sLog))
        Assert.Contains("project\notes.sh" & vbCrLf & "ToDo=ToDo.txt", File.ReadAllText(gsFilePath & "projectfile.cfg"))
    End Sub

    <Fact>
    Public Sub CopyAllPrivateNotesPutsEachNoteUnderItsPerson()
        ' Column 15 of person 3, John, gets a private note and no one else has one, so the
        ' clipboard holds one block: name, two spaces, b. and the birth date, the note, then a
        ' blank line.
        gArrPerson(15, 3) = "Family secret"
        Using ans As New MsgBoxAnswerer()
            Main.PrintPrivateNotesToolStripMenuItem.PerformClick()
            Assert.Contains("All private notes are now on the clipboard", ans.AllText)
        End Using
        Assert.Equal("John Smith  b.05 Jan 1880" & vbCrLf & "Family secret" & vbCrLf & vbCrLf, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub SeePicturesListsTheLinksFolderFiltersAndOpens()
        ' The links folder now holds photo.jpg and letter.sh, and gArrSource gets a column 2 for
        ' the letter in memory only; the table is one column per source with the header in column
        ' 0.
        Dim sLog As String = Recorder(gsFamilyPath & "links\letter.sh")
        ReDim Preserve gArrSource(3, 2)
        gArrSource(0, 2) = "2" : gArrSource(1, 2) = "links\letter.sh" : gArrSource(2, 2) = "Letter from America"
        Using New MsgBoxAnswerer()
            Main.ToolStripMenuItemSeePictureFiles.PerformClick()
            Dim o As frmOpenFile = Application.OpenForms.OfType(Of frmOpenFile)().Single()
            Assert.Equal(2, o.ListBox1.Items.Count)
            ' Searching the source texts for "work" matches only "John at work", leaving
            ' photo.jpg, whose caption and picture are then shown.
            o.TextBoxSourceFind.Text = "work"
            o.btnSourceFind.PerformClick()
            Assert.Equal({"links\photo.jpg"}, o.ListBox1.Items.Cast(Of String)())
            Assert.Equal("John at work", o.TextBox1.Text)
            Assert.NotNull(o.PictureBox1.Image)
            o.TextBoxSourceFind.Text = "letter"
            ' btnSourceFileFind searches file names instead, and its entry comes back as a full
            ' path with slashes ending in links/letter.sh.
            o.btnSourceFileFind.PerformClick()
            Assert.EndsWith("links/letter.sh", o.ListBox1.Items(0).ToString())
            ' Searching the texts for "letter" leaves the letter's entry, so the double-click
            ' starts letter.sh, which logs its own full path.
            o.btnSourceFind.PerformClick()
            Raise(o.ListBox1, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(Replace(gsFamilyPath & "links\letter.sh", "\", "/"), Recorded(sLog))
            ' A filter that matches nothing leaves the last picture; double-clicks then open nothing.
            o.TextBoxSourceFind.Text = "nothing like this"
            o.btnSourceFind.PerformClick()
            Raise(o.PictureBox1, "OnDoubleClick", EventArgs.Empty)
            Raise(o.ListBox1, "OnDoubleClick", EventArgs.Empty)
            ' Clearing the filter brings back both entries.
            o.btnUnfilter.PerformClick()
            Assert.Equal(2, o.ListBox1.Items.Count)
        End Using
    End Sub

    ''' <summary>Runs check iCheck (1 to 4) of Check Connections; returns the names it lists.</summary>
    Private Function CheckConnections(iCheck As Integer) As String()
        Main.ToolStripMenuCheckConnections.PerformClick()
        Dim c As frmCheckConnections = Application.OpenForms.OfType(Of frmCheckConnections)().Single()
        Dim radios() As RadioButton = {c.RadioButton1, c.RadioButton2, c.RadioButton3, c.RadioButton4}
        ' The radio buttons are numbered as the checks, so iCheck 1 selects RadioButton1.
        radios(iCheck - 1).Checked = True
        c.btnCheckConnections.PerformClick()
        ' btnDone is pressed only if the form is still visible after the check ran.
        If c.Visible Then c.btnDone.PerformClick()
        ' A check that lists people shows them in a fclsChildFind window with the name in column
        ' 2; without such a window an empty array comes back.
        Dim found As fclsChildFind = Application.OpenForms.OfType(Of fclsChildFind)().SingleOrDefault()
        If found Is Nothing Then Return {}
        Return found.DataGridViewFound.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
    End Function

    <Fact>
    Public Sub CheckConnectionsFindsEachKindOfFault()
        gArrPerson(10, 1) = "6"     ' George's father is his grandson Peter
        gArrPerson(10, 9) = "99"    ' Lucy's father is no one
        gArrOther(2, 1) = "3"       ' Tom loses his only link
        Using ans As New MsgBoxAnswerer()
            ' Check 1 lists exactly those with neither father nor mother ID; George drops out once
            ' he is given a father, and Lucy keeps her mother.
            Assert.Equal({"Mary Jones", "Sarah Brown", "Alice Green", "Tom White", "Robert Hall"}, CheckConnections(1))
            ' John's association now links him to himself, so Tom has no parent, child, marriage
            ' or other link left and is the only one check 3 lists.
            Assert.Equal({"Tom White"}, CheckConnections(3))
            ' Checks 2 and 4 report by message box: check 2 the missing father 99, check 4 George
            ' as his own ancestor through the loop George, Peter, John, George.
            CheckConnections(2)
            Assert.Contains("Person with ID 9 indicates a father with ID 99 but there is no one with this ID.", ans.AllText)
            CheckConnections(4)
            Assert.Contains("Person with ID: 1 - George Smith - is an ancestor of himself/herself.", ans.AllText)
            Assert.Contains("There is at least one person who is an ancestor of themselves!", ans.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub OutputMainTablesWritesThreeCsvFiles()
        ' The answerer is given OK and No as its answers for the export's message boxes.
        Using ans As New MsgBoxAnswerer(DialogResult.OK, DialogResult.No)
            Main.OutputMainTablesAsCSVFilesToolStripMenuItem.PerformClick()
            Assert.Contains("All 3 files exported", ans.AllText)
        End Using
        ' Each CSV field is quoted; the marriage row checked is John's second marriage: marriage
        ' 3, husband 3, wife 7, 1920.
        Assert.Contains("""George""", File.ReadAllText(gsFamilyPath & "my_files\person.csv"))
        Assert.Contains("""3"",""3"",""7"",""1920""", File.ReadAllText(gsFamilyPath & "my_files\marriage.csv"))
        Assert.Contains("""partner in trade""", File.ReadAllText(gsFamilyPath & "my_files\association.csv"))
    End Sub

    <Fact>
    Public Sub WebFolderIsSavedInLowerCaseAndOfferedNextTime()
        Dim sOffered As String = ""
        Using New MsgBoxAnswerer()
            ' The menu is used twice: the first time SmithWeb is typed, the second time the box is
            ' left as offered, so sOffered ends up holding what the second opening showed.
            For Each sAnswer As String In {"SmithWeb", Nothing}
                FormsFamilyToolsTests.OnShown(Function(x) x.Text = "Your XY Family Tree web folder",
                    Sub(x)
                        Dim t As TextBox = x.Controls.OfType(Of TextBox)().Single()
                        sOffered = t.Text
                        If sAnswer IsNot Nothing Then t.Text = sAnswer
                        x.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                    End Sub)
                Main.ToolStripMenuItemWebFolder.PerformClick()
            Next
        End Using
        ' The second dialog must offer the lower-cased name saved by the first, and folder.xyt
        ' must hold that line as its whole content.
        Assert.Equal("smithweb", sOffered)
        Assert.Equal("UserFolder=smithweb", File.ReadAllText(gsFilePath & "folder.xyt").Trim())
    End Sub

    ' ---- Help menu ----

    <Fact>
    Public Sub LocalHelpHandsTheProgramsPdfToTheHelpViewer()
        ' The viewer script is named in MONO_HELP_VIEWER, so opening the help contents hands the
        ' PDF to the script, which logs it as its first argument.
        Dim sLog As String = Recorder(Path.Combine(Path.GetTempPath(), "helpviewer.sh"))
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Path.GetTempPath(), "helpviewer.sh"))
        Try
            Using New MsgBoxAnswerer()
                Main.ToolStripMenuItemContents.PerformClick()
            End Using
        Finally
            ' Cleared in Finally so that a failing click leaves no viewer setting for later tests.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
        ' The PDF is expected in the data folder, with slashes, since the script logs the path as
        ' it received it.
        Assert.Equal(Replace(gsFilePath, "\", "/") & "xyft_help.pdf", Recorded(sLog))
    End Sub

    <Fact>
    Public Sub OnlineHelpSaysSoWhenNoBrowserOpensThePage()
        ' The test expects that no browser opens the page here and that exactly one message box
        ' reports it.
        Using ans As New MsgBoxAnswerer()
            Main.OnlineHelpToolStripMenuItem.PerformClick()
            Assert.Single(ans.Texts)
        End Using
    End Sub

    ' ---- Online tab ----

    <Fact>
    Public Sub OnlineUploadsAndSeeMyOnlineAreRefusedWithoutAKeyCode()
        ' Each of the three online buttons must refuse with the Key Code message, and none of them
        ' may write the upload file.
        Using ans As New MsgBoxAnswerer()
            Main.TabControl1.SelectedTab = Main.TabPage5
            Main.btnUploadFiles.PerformClick()
            Main.btnUploadMedia.PerformClick()
            Main.btnSeeWebFolder.PerformClick()
            Assert.Equal(3, ans.Texts.Where(Function(t) t.Contains("You must have a Key Code")).Count())
        End Using
        Assert.False(File.Exists(gsFilePath & "upload\upload.me"))
    End Sub

    ' ---- Sources tab ----

    <Fact>
    Public Sub SelectingASourcePreviewsItsPictureAndNotes()
        Using New MsgBoxAnswerer()
            ' Row 3 is John, whose one source fills the picture and the caption from the source
            ' table, and the comment from his person-source link.
            ShowSources(3)
        End Using
        Assert.NotNull(Main.PictureBoxSource.Image)
        Assert.Equal("John at work", Main.TextBoxSourceCaption.Text)
        Assert.Equal("taken in 1900", Main.TextBoxLinkPersonSource.Text)
        Assert.True(Main.btnSeeFile.Visible)
    End Sub

    <Fact>
    Public Sub SeeFileAndDoubleClickOpenTheSourceFile()
        Dim sLog As String = Recorder(gsFamilyPath & "links\see.sh")
        ' John's source now points at see.sh, so both ways of opening start the script.
        gArrSource(1, 1) = "links\see.sh"
        Using New MsgBoxAnswerer()
            ShowSources(3)
            Main.btnSeeFile.PerformClick()
            Assert.EndsWith("links/see.sh", Recorded(sLog))
            ' The log is deleted between the two ways of opening, so the second check cannot pass
            ' on the first one's line.
            File.Delete(sLog)
            Dim g As DataGridView = Main.DataGridViewSource
            ' A left button with click count 2 is raised as click, double-click and mouse-up, in
            ' that order.
            Dim e As New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)
            Raise(g, "OnMouseClick", e)
            Raise(g, "OnMouseDoubleClick", e)
            Raise(g, "OnMouseUp", e)
            Assert.EndsWith("links/see.sh", Recorded(sLog))
        End Using
    End Sub

    ''' <summary>Types into a source box as the user does, which makes the edit live.</summary>
    Private Sub TypeInto(t As TextBox, s As String)
        ' Focus is set before Text, so the change arrives while the box holds the focus.
        t.Focus()
        t.Text = s
    End Sub

    ''' <summary>Clicks the button as the user does, which takes the focus from the box typed in.</summary>
    Private Shared Sub Press(b As Button)
        b.Focus()
        b.PerformClick()
    End Sub

    <Fact>
    Public Sub SourceEditsAreSavedOrCancelled()
        Using New MsgBoxAnswerer()
            ShowSources(3)
            ' The caption goes to source.xyt and the comment to linkpersonsource.xyt on Save; the
            ' later edit is undone, so the caption shows the saved text and gbSourceChanged is
            ' false again.
            TypeInto(Main.TextBoxSourceCaption, "John at the mill")
            TypeInto(Main.TextBoxLinkPersonSource, "taken by Tom")
            Press(Main.btnSaveSource)
            TypeInto(Main.TextBoxSourceCaption, "not this")
            Press(Main.btnUndoSource)
        End Using
        Assert.Contains("""John at the mill""", File.ReadAllText(gsFamilyPath & "source.xyt"))
        Assert.Contains("""taken by Tom""", File.ReadAllText(gsFamilyPath & "linkpersonsource.xyt"))
        Assert.Equal("John at the mill", Main.TextBoxSourceCaption.Text)
        Assert.False(gbSourceChanged)
    End Sub

    <Fact>
    Public Sub UnsavedSourceEditsKeepTheSourcesTab()
        ' A pending source edit must block both a change of family and leaving the Sources tab,
        ' each with a message, until Undo clears it.
        Using ans As New MsgBoxAnswerer()
            ShowSources(3)
            TypeInto(Main.TextBoxSourceCaption, "changed")
            ' "Other" exists only as an entry in the combo, so picking it tests the block and not
            ' a real family.
            Main.ToolStripCboNames.Items.Add("Other")
            Main.ToolStripCboNames.SelectedItem = "Other"
            Assert.Equal(TestFamily.FamilyName, gsFamilyName)
            Main.TabControl1.SelectedTab = Main.TabPage1
            Assert.Same(Main.TabPage3, Main.TabControl1.SelectedTab)
            Assert.Contains("Please save or cancel changes to your source data.", ans.AllText)
            Press(Main.btnUndoSource)
            Main.TabControl1.SelectedTab = Main.TabPage1
            Assert.Same(Main.TabPage1, Main.TabControl1.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub UnlinkRemovesTheSourceFromThePerson()
        Using New MsgBoxAnswerer()
            ShowSources(3)
            ' The three-button dialog shown on delete is answered with its first button.
            FormsFamilyToolsTests.OnShown(Function(x) TypeOf x Is fDialogue3Buttons, Sub(x) DirectCast(x, fDialogue3Buttons).Button1.PerformClick())
            Main.btnDeleteSource.PerformClick()
        End Using
        Assert.Equal(0, Main.DataGridViewSource.Rows.Count)
        Assert.DoesNotContain("taken in 1900", File.ReadAllText(gsFamilyPath & "linkpersonsource.xyt"))
    End Sub

    <Fact>
    Public Sub MoveUpAndDownReorderThePersonsSources()
        ' Source 2 and John's link to it are added in memory, giving John two rows: "taken in
        ' 1900" first, "second" last and current after ShowSources.
        ReDim Preserve gArrSource(3, 2)
        gArrSource(0, 2) = "2" : gArrSource(1, 2) = "links\photo.jpg" : gArrSource(2, 2) = "Second view"
        ReDim Preserve gArrLinkPersonSource(3, 2)
        gArrLinkPersonSource(0, 2) = "3" : gArrLinkPersonSource(1, 2) = "2" : gArrLinkPersonSource(2, 2) = "second"
        Dim sLinks As Func(Of String) = Function() File.ReadAllText(gsFamilyPath & "linkpersonsource.xyt")
        Using New MsgBoxAnswerer()
            ShowSources(3)
            ' ToolStripMenuItem4 moves the current row up, so the saved file lists "second" first
            ' and the grid's first row shows its caption; ToolStripMenuItem5 moves it back below.
            Main.ToolStripMenuItem4.PerformClick()
            Assert.True(sLinks().IndexOf("""second""") < sLinks().IndexOf("""taken in 1900"""))
            Assert.Equal("Second view", Main.DataGridViewSource.Rows(0).Cells(3).Value)
            Main.ToolStripMenuItem5.PerformClick()
            Assert.True(sLinks().IndexOf("""second""") > sLinks().IndexOf("""taken in 1900"""))
        End Using
    End Sub

    ' ---- AltNames tab ----

    <Fact>
    Public Sub AltNamesAreAddedByButtonOrEnterAndRemoved()
        ' John's birth and death places, columns 5 and 12, are set so that each place list starts
        ' with one name before the additions.
        gArrPerson(5, 3) = "Leeds" : gArrPerson(12, 3) = "York"
        ' Enter is mimicked by a KeyPress of character 13 followed by a click of the form's
        ' AcceptButton, which a real Enter would press.
        Dim addByEnter As Action(Of TextBox) =
            Sub(t)
                Raise(t, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                DirectCast(Main.AcceptButton, Button).PerformClick()
            End Sub
        Using New MsgBoxAnswerer()
            Main.TabControl1.SelectedTab = Main.TabPage7
            Main.DoubleClickPerson(3, 0)
            Main.TextBoxAddGiven.Text = "Jack"
            Main.btnAddGiven.PerformClick()
            Main.TextBoxAddFamily.Text = "Smyth"
            addByEnter(Main.TextBoxAddFamily)
            Main.TextBoxAddPlace.Text = "Leedes"
            Main.btnAddPlace.PerformClick()
            Main.TextBoxAddPlace2.Text = "Eboracum"
            addByEnter(Main.TextBoxAddPlace2)
            Assert.Equal({"Leeds", "Leedes"}, Main.ListBoxNamesPlaceOfBirth.Items.Cast(Of String)())
            Assert.Equal({"York", "Eboracum"}, Main.ListBoxNamesPlaceOfDeath.Items.Cast(Of String)())
            ' Given, family and place names are kept in shared files under families\, not in the
            ' family's own folder.
            Assert.Contains("""Jack""", File.ReadAllText(gsFilePath & "families\names-given.xyt"))
            Assert.Contains("""Smyth""", File.ReadAllText(gsFilePath & "families\names-family.xyt"))
            Assert.Contains("""Eboracum""", File.ReadAllText(gsFilePath & "families\names-place.xyt"))

            ' Each added name is selected and deleted again; birth and death places share
            ' names-place.xyt.
            Main.ListBoxNamesGiven.SelectedItem = "Jack"
            Main.btnDelGiven.PerformClick()
            Main.ListBoxNamesFamily.SelectedItem = "Smyth"
            Main.btnDelFamily.PerformClick()
            Main.ListBoxNamesPlaceOfBirth.SelectedItem = "Leedes"
            Main.btnDelPlace.PerformClick()
            Main.ListBoxNamesPlaceOfDeath.SelectedItem = "Eboracum"
            Main.btnDelPlace2.PerformClick()
        End Using
        Assert.DoesNotContain("Jack", File.ReadAllText(gsFilePath & "families\names-given.xyt"))
        Assert.DoesNotContain("Smyth", File.ReadAllText(gsFilePath & "families\names-family.xyt"))
        ' names-place.xyt is rewritten whole: a header, then Leeds in group 1 and York in group 2,
        ' each field quoted and each row ending in a comma.
        Assert.Equal("""Group"",""Name""," & vbCrLf & """1"",""Leeds""," & vbCrLf & """2"",""York""," & vbCrLf,
                     File.ReadAllText(gsFilePath & "families\names-place.xyt"))
    End Sub
End Class
