' The Print tab's dialog (fDialogueExport) on the test family: each output is written into
' my_files\ with the people in place. browser.cfg names Firefox, and a stand-in "firefox" first
' on PATH only notes what it was asked to open.
Public Class ExportTests
    Implements IDisposable
    ''' <summary>
    ''' The firefox script appends each argument it gets to this file; the file is deleted before
    ''' each dialog, so a check sees only that export.
    ''' </summary>
    Private Shared ReadOnly Opened As String = Path.Combine(Path.GetTempPath(), "exporttests-opened.txt")

    ''' <summary>
    ''' Runs once for the class. It writes a shell script named firefox that appends its arguments
    ''' to Opened, makes it executable with chmod and puts its folder first on PATH, so a launch of
    ''' firefox reaches it.
    ''' </summary>
    Shared Sub New()
        Dim d As String = Path.Combine(Path.GetTempPath(), "exporttests-bin")
        Directory.CreateDirectory(d)
        File.WriteAllText(Path.Combine(d, "firefox"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> '" & Opened & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(d, "firefox")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", d & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' TestFamily.Close takes down the family that OpenOn opened, after each test.
        TestFamily.Close()
    End Sub

    ''' <summary>Opens the family on person iID, with Firefox in browser.cfg and what the build puts
    ''' beside TelroZo.exe (templates\, families\*.css) also in the test host's data folder.</summary>
    Private Shared Function OpenOn(iID As Integer) As Form1
        Dim f As Form1 = TestFamily.Open()
        For Each s As String In {"templates", "families"}
            ' Copies templates and families from the folder of the assembly that holds Form1,
            ' overwriting, so exports find their templates and style sheets.
            My.Computer.FileSystem.CopyDirectory(Path.Combine(Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath), s), Path.Combine(TestFamily.DataPath, s), True)
        Next
        ' Naming Firefox makes the export launch the script on PATH.
        File.WriteAllText(gsFilePath & "browser.cfg", "Browser=Firefox" & vbCrLf)
        ' Makes person iID the focus that every export starts from.
        f.DoubleClickPerson(GetPersonRowFromID(iID))
        Return f
    End Function

    ''' <summary>Opens the dialog with the Print tab's button, lets act use it, then closes it.</summary>
    Private Shared Sub InPrintDialog(f As Form1, act As Action(Of fDialogueExport))
        File.Delete(Opened)
        ' PerformClick below blocks while the dialog is modal. This timer fires from the dialog's
        ' message loop, finds it once visible, stops itself so act runs only once, then closes the
        ' dialog.
        Dim t As New Timer With {.Interval = 50}
        Dim d As fDialogueExport = Nothing
        AddHandler t.Tick, Sub()
                               d = Application.OpenForms.OfType(Of fDialogueExport)().FirstOrDefault()
                               If d Is Nothing OrElse Not d.Visible Then Return
                               t.Stop()
                               act(d)
                               d.Close()
                           End Sub
        t.Start()
        f.TabControl1.SelectedTab = f.TabPage6
        f.btnPrint.PerformClick()
        ' Both are disposed only after PerformClick has returned, when the dialog is already
        ' closed.
        t.Dispose()
        d.Dispose()
    End Sub

    ''' <summary>Clicks the named button of the dialog on person iID; returns the one file written into my_files\.</summary>
    Private Shared Function Export(iID As Integer, sButton As String, Optional bBrowser As Boolean = True) As String
        Using ans As New MsgBoxAnswerer()
            ' The button is found by name anywhere in the dialog's control tree.
            InPrintDialog(OpenOn(iID), Sub(d) CType(d.Controls.Find(sButton, True)(0), Button).PerformClick())
            ' Single fails unless exactly one file was written into my_files.
            Dim sFile As String = Directory.GetFiles(gsFamilyPath & "my_files").Single()
            If bBrowser Then
                ' The browser must have been asked to open the written file; outputs not shown in
                ' a browser skip this.
                Assert.Contains(Path.GetFileName(sFile), File.ReadAllText(Opened))
            End If
            Return File.ReadAllText(sFile)
        End Using
    End Function

    <Fact>
    Public Sub GridChartPutsEachAncestorInHisPlace()
        ' Person 6 is Peter Smith. Rowspan halves with each generation: 8 for him, 4 for each
        ' parent and 2 for each grandparent.
        Dim s As String = Export(6, "btn8L")
        Assert.Contains("<title>Peter Smith b1910</title>", s)
        Assert.Contains("<h3><div class='td1'>Peter Smith&nbsp; b:1910</div></h3>", s)
        Assert.Contains("<td rowspan=""8""><div class='td1'>Peter Smith</div>", s)
        Assert.Contains("<td rowspan=""4""><div class='td1'>John Smith</div>", s)
        Assert.Contains("<td rowspan=""4""><div class='td1'>Sarah Brown</div>", s)
        Assert.Contains("<td rowspan=""2""><div class='td1'>George Smith</div>", s)
        Assert.Contains("<td rowspan=""2""><div class='td1'>Mary Jones</div>", s)
        Assert.DoesNotContain("aaag", s)
    End Sub

    <Fact>
    Public Sub PersonPageShowsParentsSiblingsAndChildren()
        Dim s As String = Export(3, "btnPerson")
        Assert.Contains("<title>Person John Smith b1880</title>", s)
        ' (?s) lets .* cross lines. The pattern fixes the order: parents, then the person with his
        ' notes, then siblings, then the children in a later row.
        Assert.Matches("(?s)Parents</span><br><div class='td1'>George Smith.*<div class='td1'>Mary Jones.*</td><td><div class='td1'>John Smith.*Notes of John</td><td>.*Anne Smith.*</td></tr>\s*<tr><td colspan=""3"">.*Children.*Peter Smith", s)
        Assert.DoesNotContain("aaa", s)
    End Sub

    <Fact>
    Public Sub FamilyPageShowsBothSpousesAndTheirChildren()
        Dim s As String = Export(4, "btnFamily")
        Assert.Contains("<title>Family Robert Hall b1878 Anne Smith b1882</title>", s)
        Assert.Matches("(?s)<tr><td>Parents not known</td><td>.*George Smith.*Mary Jones.*</td></tr>\s*<tr><td><div class='td1'>Robert Hall.*</td><td><div class='td1'>Anne Smith.*Notes of Anne</td></tr>.*Married: 1908.*Children.*Lucy Hall", s)
        Assert.DoesNotContain("aaa", s)
    End Sub

    <Fact>
    Public Sub TVAerialChartPlacesAncestorsAndChildren()
        ' The aerial chart also writes its style sheet xy.css into families\.
        Dim s As String = Export(3, "btnTVAerialLeft")
        Assert.Contains("class=""focal""> <div class='td1'>John Smith", s)
        Assert.Contains("class=""m""> <div class='td1'>George Smith", s)
        Assert.Contains("class=""f""> <div class='td1'>Mary Jones", s)
        Assert.Contains("class=""c""> Peter Smith</div>", s)
        Assert.True(File.Exists(gsFilePath & "families\xy.css"))
    End Sub

    <Fact>
    Public Sub EggTimerPlacesGenerationsInRows()
        ' The egg timer writes its own style sheet, xyv.css.
        Dim s As String = Export(3, "btnEggTimerUp")
        Assert.Contains("class=""m1""> <div class='td1'>John Smith", s)
        Assert.Contains("class=""m2""> <div class='td1'>George Smith", s)
        Assert.Contains("class=""f2""> <div class='td1'>Mary Jones", s)
        Assert.Contains("class=""css-vertical-child""> Peter Smith</div>", s)
        Assert.True(File.Exists(gsFilePath & "families\xyv.css"))
    End Sub

    <Fact>
    Public Sub LargePageShowsSpousesAncestorsAndChildren()
        Dim s As String = Export(3, "btnLargePage")
        Assert.Matches("class=""m0""> <div class='td0'>John Smith.*M:<br>Sarah Brown.*M:<br>Alice Green", s)
        Assert.Contains("class=""m1""> <div class='td1'>George Smith", s)
        Assert.Contains("class=""f1""> <div class='td1'>Mary Jones", s)
        Assert.Contains("class=""mc1""> <div class='td1'>Peter Smith", s)
    End Sub

    <Fact>
    Public Sub FamilyListNamesEachRelative()
        ' False, because this output is checked only as a file and not in Opened.
        Dim s As String = Export(3, "btnFamilyList", False)
        Assert.Contains("""John Smith"",""Focus""", s)
        Assert.Contains("""George Smith"",""Father""", s)
        Assert.Contains("""Peter Smith"",""Son""", s)
        Assert.Contains("""Anne Smith"",""Sister""", s)
    End Sub

    <Fact>
    Public Sub SavedSettingsComeBackOnReopening()
        ' The second dialog is a new one, since the first was disposed, so every value it shows
        ' must come from what btnSaveSettings stored.
        Using ans As New MsgBoxAnswerer()
            Dim f As Form1 = OpenOn(3)
            InPrintDialog(f, Sub(d)
                                 d.chkLandscape.Checked = True
                                 d.TextBoxWidth.Text = "420"
                                 d.ComboBoxDirection.Text = "Right to Left"
                                 d.ComboBoxGenBefore.Text = "4"
                                 d.CheckBoxShowDates.Checked = True
                                 d.btnColorMale.BackColor = Drawing.Color.FromArgb(1, 2, 3)
                                 d.lblIDCluster.ForeColor = Drawing.Color.FromArgb(4, 5, 6)
                                 d.ComboBoxIDClusterSize.Text = "12"
                                 d.btnSaveSettings.PerformClick()
                             End Sub)
            Dim r As String = ""
            InPrintDialog(f, Sub(d) r = String.Join(",", d.chkLandscape.Checked, d.TextBoxWidth.Text, d.TextBoxWidthInches.Text, d.ComboBoxDirection.Text,
                                                     d.ComboBoxGenBefore.Text, d.CheckBoxShowDates.Checked, d.btnColorMale.BackColor.B, d.lblIDCluster.ForeColor.B, d.ComboBoxIDClusterSize.Text))
            ' 420 in the width box shows as 16.54 in inches (420 / 25.4 = 16.535, rounded to two
            ' places). Colours are compared by their blue component only.
            Assert.Equal("True,420,16.54,Right to Left,4,True,3,6,12", r)
        End Using
    End Sub

    <Fact>
    Public Sub IDClusterSizeTakesOnlyNumbers()
        ' The box is shown and focused before 'x' is entered, and the answerer records the warning
        ' that follows.
        Using ans As New MsgBoxAnswerer()
            InPrintDialog(OpenOn(3), Sub(d)
                                 d.ComboBoxIDClusterSize.Visible = True
                                 d.ComboBoxIDClusterSize.Focus()
                                 d.ComboBoxIDClusterSize.Text = "x"
                             End Sub)
            ' AllText joins every box's text, so the warning may be anywhere among them.
            Assert.Contains("This is not a number.", ans.AllText)
        End Using
    End Sub
End Class
