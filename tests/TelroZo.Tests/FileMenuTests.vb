Imports TelroZo

' The File menu and the family list of the main window, each through its menu item.
Public Class FileMenuTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so the
    ''' family each test opens is closed before the next test opens its own.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestFamily.Close()
    End Sub

    ''' <summary>Types text into the next InputBox (under Mono a plain Form with a TextBox) and clicks OK.</summary>
    Private Shared Function Typing(text As String) As System.Windows.Forms.Timer
        ' The menu handler shows its prompt modally, so PerformClick does not return until the
        ' prompt closes. The timer is therefore started before the click, and it polls every 50 ms
        ' so that its ticks run inside the prompt's message loop.
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 ' The match takes only a visible form whose exact type is Form
                                 ' and which holds a TextBox, so the main window and derived forms
                                 ' are skipped. A tick that finds no such form simply waits for
                                 ' the next one.
                                 Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType() Is GetType(Form) AndAlso x.Controls.OfType(Of TextBox)().Any())
                                 If f Is Nothing Then Exit Sub
                                 ' The timer is disposed before the text is typed so that no
                                 ' further ticks fire, and each call answers only one prompt. A
                                 ' second prompt needs a second call.
                                 tmr.Dispose()
                                 f.Controls.OfType(Of TextBox)().First().Text = text
                                 ' Setting DialogResult on a modal form closes it and hands OK
                                 ' back to the code that showed it.
                                 f.DialogResult = DialogResult.OK
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Private Shared Function Fam(name As String) As String
        ' Gives a family's folder with a trailing backslash, so callers can append a table name or
        ' a subfolder directly. For example, Fam("Fresh") gives gsFilePath & "families\Fresh\".
        Return gsFilePath & "families\" & name & "\"
    End Function

    Private Shared Function Lines(name As String, table As String) As String()
        ' Skip(1) drops the first line of the .xyt table, which is not counted as a record. A
        ' table with nothing after that line yields a zero-length array, and one with ten record
        ' lines yields ten.
        Return File.ReadAllLines(Fam(name) & table & ".xyt").Skip(1).ToArray()
    End Function

    Private Shared Function Listed(f As Form1) As String()
        ' Reads the family names shown in the toolbar combo box as strings, so a test can check
        ' that a family appears there.
        Return f.ToolStripCboNames.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    <Fact>
    Public Sub NewEmptyFileMakesAFamilyWithEmptyTablesAndItsFolders()
        Dim f = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            ' Typing must be armed before the click, because the click blocks until the name
            ' prompt has been answered.
            Typing("Fresh")
            f.ToolStripMenuNew.PerformClick()
            ' The answerer's collected text stays empty, so no message box came up while the
            ' family was created.
            Assert.Equal("", ans.AllText)
        End Using
        Assert.Equal("Fresh", gsFamilyName)
        Assert.True(Directory.Exists(Fam("Fresh") & "links") AndAlso Directory.Exists(Fam("Fresh") & "my_files"))
        ' Each of these four tables must hold no record lines. The person table is not part of
        ' this loop.
        For Each t In {"marriage", "association", "source", "linkpersonsource"}
            Assert.Empty(Lines("Fresh", t))
        Next
        Assert.Contains("Fresh", Listed(f))
        Assert.Equal("0 individuals, 0 marriages", f.lblHowMany.Text)
    End Sub

    <Fact>
    Public Sub NewFileRefusesATakenOrInvalidNameAndAThirdFamilyOfTheFreeVersion()
        Dim f = TestFamily.Open()
        ' Together with the test family, this makes two family folders before any new one is
        ' added. A successful Second then brings the count to three.
        Directory.CreateDirectory(Fam("Sample_Data"))
        Using ans As New MsgBoxAnswerer()
            ' The name is typed in lower case, yet the family still stays TestFam afterwards,
            ' which shows that the taken-name check ignores case.
            Typing("testfam")
            f.ToolStripMenuNew.PerformClick()
            ' A slash in the name is refused as an invalid file name, which is the second message.
            Typing("a/b")
            f.ToolStripMenuNew.PerformClick()
            Assert.Equal("TestFam", gsFamilyName)
            Typing("Second")
            f.ToolStripMenuNew.PerformClick()
            ' This fourth click has no Typing armed. Its refusal arrives as the third message, and
            ' the family stays Second.
            f.ToolStripMenuNew.PerformClick()
            Assert.Equal("Second", gsFamilyName)
            ' Three folders remain: the test family, Sample_Data and Second. None of the refused
            ' names created a folder.
            Assert.Equal(3, Directory.GetDirectories(gsFilePath & "families").Length)
            Assert.Contains("This family name is already in use.", ans.Texts(0))
            Assert.Contains("This would not be a valid file name.", ans.Texts(1))
            Assert.Contains("You cannot add another family.", ans.Texts(2))
        End Using
    End Sub

    <Fact>
    Public Sub NewCompleteCopyHoldsEveryTableOfTheFamily()
        Dim f = TestFamily.Open()
        ' Message boxes raised during the complete copy are answered with OK.
        Using ans As New MsgBoxAnswerer(DialogResult.OK)
            Typing("Copy")
            f.NewCompleteCopyToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("Copy", gsFamilyName)
        For Each t In {"person", "marriage", "association", "source", "linkpersonsource"}
            ' Every table of the copy, person included this time, must have the same number of
            ' records as the open family.
            Assert.Equal(Lines(TestFamily.FamilyName, t).Length, Lines("Copy", t).Length)
        Next
        Assert.Equal("10 individuals, 4 marriages", f.lblHowMany.Text)
    End Sub

    ''' <summary>Extracts from the person in row iRow and returns the IDs in the new family's person.xyt.</summary>
    Private Shared Function Extract(f As Form1, iRow As Integer, name As String) As String
        ' Double-clicking the row makes that person current, and the extract menu item then works
        ' from that person.
        f.DoubleClickPerson(iRow, 0)
        Using ans As New MsgBoxAnswerer(DialogResult.OK)
            Typing(name)
            f.ToolStripMenuNewCopy.PerformClick()
        End Using
        ' Takes the first comma-separated field of each person line, trims its quotes and sorts by
        ' Val. The numeric sort puts 10 after 9 rather than after 1, and the ids "3" and "8" join
        ' to "3,8".
        Return String.Join(",", Lines(name, "person").Select(Function(l) l.Split(","c)(0).Trim(""""c)).OrderBy(Function(s) Val(s)))
    End Function

    <Fact>
    Public Sub NewExtractedCopyTakesTheEarliestAncestorsWithDescendantsSpousesAndAssociates()
        Dim f = TestFamily.Open()
        ' Tom has no parents or children: himself and his associate John, without John's parents.
        Assert.Equal("3,8", Extract(f, 8, "TomX"))
        ' The field at index 10 of the first extracted person line must come out empty once its
        ' quotes are trimmed.
        Assert.Equal("", Lines("TomX", "person")(0).Split(","c)(10).Trim(""""c))
        ' Exactly one association record and one person-source link record carry over into the
        ' extract.
        Assert.Single(Lines("TomX", "association"))
        Assert.Single(Lines("TomX", "linkpersonsource"))
        ' From George, the only ancestor line: the whole family over three generations.
        f.ToolStripCboNames.SelectedItem = TestFamily.FamilyName
        Assert.Equal("1,2,3,4,5,6,7,8,9,10", Extract(f, 1, "GeorgeX"))
        ' All four marriages of the family carry over into the second extract.
        Assert.Equal(4, Lines("GeorgeX", "marriage").Length)
    End Sub

    <Fact>
    Public Sub RenameMovesTheFamilyFolder()
        Dim f = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            Typing("Renamed")
            f.ToolStripMenuItemRename.PerformClick()
            Assert.Equal("", ans.AllText)
        End Using
        ' The old folder is gone and its ten person records appear under the new name, so the
        ' folder was moved rather than copied.
        Assert.False(Directory.Exists(Fam(TestFamily.FamilyName)))
        Assert.Equal(10, Lines("Renamed", "person").Length)
        Assert.Equal("Renamed", gsFamilyName)
        Assert.Equal("Renamed", f.ToolStripCboNames.Text)
    End Sub

    <Fact>
    Public Sub DeleteNeedsTwoConfirmationsAndRefusesSampleData()
        Dim f = TestFamily.Open()
        ' The answers follow the order of the confirmations. The first delete gets Yes then Cancel
        ' and stops, leaving the folder. The second gets Yes then OK and deletes it. The third,
        ' against Sample_Data, is refused with a message.
        Using ans As New MsgBoxAnswerer(DialogResult.Yes, DialogResult.Cancel, DialogResult.Yes, DialogResult.OK)
            f.ToolStripMenuItemDelete.PerformClick()
            Assert.True(Directory.Exists(Fam(TestFamily.FamilyName)))
            f.ToolStripMenuItemDelete.PerformClick()
            Assert.False(Directory.Exists(Fam(TestFamily.FamilyName)))
            ' Once the family is deleted, Sample_Data becomes the open family, and it is the
            ' target of the third delete.
            Assert.Equal("Sample_Data", gsFamilyName)
            f.ToolStripMenuItemDelete.PerformClick()
            Assert.Contains("Sample Data cannot be renamed or deleted.", ans.Texts.Last())
            Assert.True(Directory.Exists(Fam("Sample_Data")))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingFamilyInTheListOpensIt()
        Dim f = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            Typing("Second")
            f.ToolStripMenuNew.PerformClick()
            f.ToolStripCboNames.SelectedItem = TestFamily.FamilyName
            ' Nothing had been edited, so switching families raises no message.
            Assert.Equal("", ans.AllText)
        End Using
        Assert.Equal(TestFamily.FamilyName, gsFamilyName)
        Assert.Equal("George", f.TextBoxForename.Text)
        Assert.Equal("10 individuals, 4 marriages", f.lblHowMany.Text)
    End Sub

    <Fact>
    Public Sub UnsavedChangesRefuseExitAndSwitching()
        Dim f = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            Typing("Second")
            f.ToolStripMenuNew.PerformClick()
            ' This edit counts as an unsaved change. It blocks both the switch back (the family
            ' stays Second) and the first Exit.
            f.TextBoxForename.Text = "Georgina"
            f.ToolStripCboNames.SelectedItem = TestFamily.FamilyName
            Assert.Equal("Second", gsFamilyName)
            f.ToolStripMenuItemExit.PerformClick()
            Assert.False(f.IsDisposed)
            Assert.Contains("You cannot close until your changes have been saved or canceled.", ans.AllText)
            ' Undo discards the edit, after which Exit closes the main window and disposes it.
            f.btnUndo.PerformClick()
            f.ToolStripMenuItemExit.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ExportGedcomWritesEveryPersonFamilyAssociationAndMediaLink()
        Dim f = TestFamily.Open()
        ' The text placed in column 1 of person row 13 must come back as the note in the exported
        ' file.
        gArrPerson(13, 1) = "Born in 1900"
        Using ans As New MsgBoxAnswerer()
            Typing("out")
            f.ToolStripMenuItemExportGedcom.PerformClick()
            Assert.Contains("Successful export", ans.AllText)
        End Using
        Dim ged As String() = File.ReadAllLines(gsFamilyPath & "my_files\out.ged")
        ' Records are counted by the tag at the end of their line: ten INDI and four FAM, matching
        ' the family's counts.
        Assert.Equal(10, ged.Count(Function(l) l.EndsWith(" INDI")))
        Assert.Equal(4, ged.Count(Function(l) l.EndsWith(" FAM")))
        ' Exactly two ASSO lines, in this order: the one association is written from both persons,
        ' each line pointing at the other.
        Assert.Equal({"1 ASSO @I8@", "1 ASSO @I3@"}, ged.Where(Function(l) l.StartsWith("1 ASSO")).ToArray())
        Assert.Contains("3 TITL John at work", ged)
        Dim iNote As Integer = Array.IndexOf(ged, "1 NOTE")
        ' Joins the CONC lines that follow the first bare "1 NOTE", cutting the 7-character "2
        ' CONC " prefix from each. For example, "2 CONC Born in 1900" gives back "Born in 1900".
        Assert.Equal("Born in 1900", String.Concat(ged.Skip(iNote + 1).TakeWhile(Function(l) l.StartsWith("2 CONC ")).Select(Function(l) l.Substring(7))))
        Assert.Equal("0 TRLR", ged.Last())
    End Sub

    <Fact>
    Public Sub ImportGedcomRunsReadGedcomFromTheProgramFolderThenListsTheNewFamily()
        Dim f = TestFamily.Open()
        ' The path under which the program looks for ReadGedcom is the test host's startup folder.
        Dim sExe As String = Path.Combine(Application.StartupPath, "ReadGedcom.exe")
        ' The folder of the built TelroZo assembly, taken from its CodeBase URI as a local path.
        ' The helper files are copied from here.
        Dim sBin As String = Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath)
        ' Only files missing from the startup folder are copied, and only those are deleted in
        ' Finally, so files that were already there are left in place.
        Dim added = {"ReadGedcom.exe", "ReadGedcom.exe.config", "System.Resources.Extensions.dll"}.Where(Function(n) Not File.Exists(Path.Combine(Application.StartupPath, n))).ToList()
        added.ForEach(Sub(n) File.Copy(Path.Combine(sBin, n), Path.Combine(Application.StartupPath, n)))
        Dim bRan, bDone As Boolean
        ' Stands in for the user: once ReadGedcom has stayed up, makes the family it would import and ends it.
        Dim user As New Threading.Thread(
            Sub()
                Do Until bDone
                    ' Looks for a numeric /proc entry whose cmdline holds the executable's path.
                    ' This depends on a /proc file system, as on Linux.
                    Dim pid = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).FirstOrDefault(
                        Function(p) IsNumeric(p) AndAlso File.Exists("/proc/" & p & "/cmdline") AndAlso ReadProc(p).Contains(sExe))
                    If pid IsNot Nothing Then
                        ' Waits three seconds and then checks that the process still exists. A run
                        ' that ended at once leaves bRan False, and the test fails.
                        Threading.Thread.Sleep(3000)
                        bRan = File.Exists("/proc/" & pid & "/cmdline")
                        If bRan Then
                            ' The Imported folder is made before the process is killed, so that
                            ' the family list already holds it when the import click returns.
                            Directory.CreateDirectory(Fam("Imported"))
                            Process.GetProcessById(CInt(pid)).Kill()
                        End If
                        ' The thread leaves after the first match whether or not the process
                        ' stayed up. Until then it polls every 100 ms until bDone is set.
                        Exit Sub
                    End If
                    Threading.Thread.Sleep(100)
                Loop
            End Sub)
        Try
            user.Start()
            Using ans As New MsgBoxAnswerer()
                f.ToolStripMenuItemImport.PerformClick()
            End Using
            ' bDone stops the watcher loop in case it never found the process, so Join cannot wait
            ' forever.
            bDone = True
            user.Join()
            Assert.True(bRan)
            Assert.Contains("Imported", Listed(f))
        Finally
            added.ForEach(Sub(n) File.Delete(Path.Combine(Application.StartupPath, n)))
        End Try
    End Sub

    Private Shared Function ReadProc(pid As String) As String
        Try
            ' The process can end between the Exists check and this read. Any failure therefore
            ' gives an empty command line, which never matches.
            Return File.ReadAllText("/proc/" & pid & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
