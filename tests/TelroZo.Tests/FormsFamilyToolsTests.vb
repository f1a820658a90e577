Imports TelroZo

' Kinship, Import XYXchange, Privacy and Browser, each opened as the main window opens it.
Public Class FormsFamilyToolsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each test's family is closed after it, so the next test starts from a freshly opened
        ' one.
        TestFamily.Close()
    End Sub

    ''' <summary>Runs act on the first visible form that matches, once the caller has shown it.</summary>
    Friend Shared Function OnShown(match As Func(Of Form, Boolean), act As Action(Of Form)) As System.Windows.Forms.Timer
        ' The caller chooses the form through match, and act receives it. The timer must be armed
        ' before the click that shows the form modally, because that click blocks until the form
        ' closes.
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                 If f Is Nothing Then Exit Sub
                                 ' Disposing the timer before act means no later tick can handle
                                 ' the same form again, or a second form that act opens.
                                 tmr.Dispose()
                                 act(f)
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Private Shared Function KinshipOf(f As Form1, iRow As Integer) As String
        Dim s As String = "", sGen As String = ""
        ' Double-clicking makes the row's person current for the Kinship window.
        f.DoubleClickPerson(iRow, 0)
        OnShown(Function(x) TypeOf x Is fKinship,
                Sub(x)
                    For Each r As DataGridViewRow In DirectCast(x, fKinship).DataGridView1.Rows
                        ' Rows without a header cell keep the generation of the last row that had
                        ' one, so every line carries its generation.
                        If r.HeaderCell.Value IsNot Nothing Then sGen = r.HeaderCell.Value
                        For Each c As DataGridViewCell In r.Cells
                            ' Each cell becomes one line of the form "generation|column header:
                            ' value", which the asserts search with Contains.
                            s &= sGen & "|" & c.OwningColumn.HeaderText & ": " & c.Value & vbLf
                        Next
                    Next
                    ' Closing the window ends its modal loop, so btnKinship.PerformClick returns
                    ' with s filled.
                    x.Close()
                End Sub)
        f.btnKinship.PerformClick()
        Return s
    End Function

    <Fact>
    Public Sub KinshipShowsParentSiblingAndCousinByGenerationAndLine()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            Dim sPeter As String = KinshipOf(f, 6)
            Assert.Contains("Parent|Direct line: Sarah Brown - Mother", sPeter)
            Assert.Contains("Focus|Via Grandparents: Lucy Hall - First Cousin", sPeter)
            Assert.Contains("Focus|Via Parents: Anne Smith - Sister", KinshipOf(f, 3))
        End Using
    End Sub

    ''' <summary>File > Export XYXchange, answering the name question with sName.</summary>
    Private Shared Sub ExportAs(f As Form1, sName As String)
        ' The export prompt is found by its title. Its first TextBox gets the name, and setting
        ' DialogResult to OK closes it.
        OnShown(Function(x) x.Text = "Export as XYXchange File",
                Sub(x)
                    x.Controls.OfType(Of TextBox)().First().Text = sName
                    x.DialogResult = DialogResult.OK
                End Sub)
        f.ExportXYXchangeToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub ImportTakesInWhatExportWroteAsANewFamily()
        Dim f As Form1 = TestFamily.Open()
        ' The open family's path is kept so the imported copy can be compared with it, and so the
        ' test can confirm the open family did not change.
        Dim sOpen As String = gsFamilyPath
        Dim sNew As String = gsFilePath & "families\TestFamCopy\"
        Using ans As New MsgBoxAnswerer()
            ExportAs(f, "exp")
            ' A free copy may import up to three families in all.
            For Each sName As String In {"TestFamCopy", "TestFamCopy2"}
                OnShown(Function(x) TypeOf x Is fImportXYX,
                        Sub(x)
                            Dim i As fImportXYX = DirectCast(x, fImportXYX)
                            ' The export named "exp" was written into the open family as
                            ' my_files\exp_zipped.xyx.
                            i.TextBoxFile.Text = sOpen & "my_files\exp_zipped.xyx"
                            i.TextBoxName.Text = sName
                            ' The import click runs inside the tick, while the import window is
                            ' still the modal one.
                            i.btnImport.PerformClick()
                        End Sub)
                f.ImportXYXchangeToolStripMenuItem.PerformClick()
            Next

            ' The imported person table must have exactly the same text as the original.
            Assert.Equal(File.ReadAllText(sOpen & "person.xyt"), File.ReadAllText(sNew & "person.xyt"))
            Assert.True(File.Exists(sNew & "links\photo.jpg"))
            ' Importing does not switch the open family; the new families only join the name list.
            Assert.Equal(sOpen, gsFamilyPath)
            Assert.Contains("TestFamCopy2", f.ToolStripCboNames.Items.Cast(Of Object)().Select(Function(o) o.ToString()))

            Dim bShown As Boolean
            ' This timer is kept so it can be disposed afterwards. If the refusal comes before any
            ' import window opens, bShown stays False.
            Dim tmr = OnShown(Function(x) TypeOf x Is fImportXYX,
                              Sub(x)
                                  bShown = True
                                  x.Close()
                              End Sub)
            f.ImportXYXchangeToolStripMenuItem.PerformClick()
            ' Disposing the timer keeps it from catching an import window in a later test.
            tmr.Dispose()
            Assert.False(bShown)
            Assert.Contains("You cannot add another family", ans.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub ExportAsksBeforeReplacingAnEarlierExport()
        Dim f As Form1 = TestFamily.Open()
        Dim sFile As String = gsFamilyPath & "my_files\exp_zipped.xyx"
        ' An earlier file with the export's name is planted first, and answering No must leave its
        ' content as it was.
        File.WriteAllText(sFile, "earlier")
        Using ans As New MsgBoxAnswerer(DialogResult.No)
            ExportAs(f, "exp")
            Assert.Contains("Do you want replace the existing file?", ans.AllText)
        End Using
        Assert.Equal("earlier", File.ReadAllText(sFile))
    End Sub

    <Fact>
    Public Sub ImportRefusesAnEmptyOrTakenName()
        Dim f As Form1 = TestFamily.Open()
        Dim bStillOpen As Boolean
        Using ans As New MsgBoxAnswerer()
            OnShown(Function(x) TypeOf x Is fImportXYX,
                    Sub(x)
                        Dim i As fImportXYX = DirectCast(x, fImportXYX)
                        ' A file is given but no name, so the first import click is refused for
                        ' the missing name.
                        i.TextBoxFile.Text = gsFamilyPath & "person.xyt"
                        i.btnImport.PerformClick()
                        ' The taken name typed in lower case is refused too, which shows that the
                        ' name check ignores case.
                        i.TextBoxName.Text = LCase(TestFamily.FamilyName)
                        i.btnImport.PerformClick()
                        ' Visible is read before Close: the window must still be open after both
                        ' refusals.
                        bStillOpen = i.Visible
                        i.Close()
                    End Sub)
            f.ImportXYXchangeToolStripMenuItem.PerformClick()
            Assert.True(bStillOpen)
            Assert.Contains("Please type a name for the new family", ans.AllText)
            Assert.Contains("This family name is already in use", ans.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub PrivacyRulesChangeWhatTheUploadWrites()
        Dim f As Form1 = TestFamily.Open()
        Dim bShown As Boolean
        Using New MsgBoxAnswerer()
            OnShown(Function(x) TypeOf x Is fPrivacy,
                    Sub(x)
                        Dim p As fPrivacy = DirectCast(x, fPrivacy)
                        p.CheckBoxReplaceForenames.Checked = True
                        p.TextBoxForenamesWith.Text = "secret"
                        ' OK stores the forename rule, and SavePersonForUpload then applies the
                        ' stored rules when it writes person_web.xyt.
                        p.btnOK.PerformClick()
                    End Sub)
            f.ToolStripMenuItemPrivacyRules.PerformClick()
            ' The upload folder is made first, because the save writes person_web.xyt into it.
            Directory.CreateDirectory(gsFilePath & "upload\")
            SavePersonForUpload()
            Dim sOut As String = File.ReadAllText(gsFilePath & "upload\person_web.xyt")
            ' Peter (born 1910) is within the 120 years; George (1850) is not.
            Assert.Contains("""secret""", sOut)
            Assert.Contains("""xxxx""", sOut)
            Assert.Contains("""George""", sOut)
            Assert.DoesNotContain("""Peter""", sOut)

            ' Opening the dialog a second time checks that the saved rule comes back into its
            ' controls.
            OnShown(Function(x) TypeOf x Is fPrivacy,
                    Sub(x)
                        Dim p As fPrivacy = DirectCast(x, fPrivacy)
                        bShown = p.CheckBoxReplaceForenames.Checked AndAlso p.TextBoxForenamesWith.Text = "secret"
                        p.Close()
                    End Sub)
            f.ToolStripMenuItemPrivacyRules.PerformClick()
            Assert.True(bShown)
        End Using
    End Sub

    <Fact>
    Public Sub BrowserChoiceIsWrittenAndReadByTheExportDialogue()
        Dim f As Form1 = TestFamily.Open()
        Dim bWarnIE As Boolean
        Using New MsgBoxAnswerer()
            OnShown(Function(x) TypeOf x Is fBrowser,
                    Sub(x)
                        Dim b As fBrowser = DirectCast(x, fBrowser)
                        ' Selecting by text needs the list to hold exactly this string.
                        b.ListBox1.SelectedItem = "Internet Explorer"
                        b.btnOK.PerformClick()
                    End Sub)
            f.ToolStripMenuItemBrowser.PerformClick()
            ' The choice is saved as a single Browser= line in browser.cfg.
            Assert.Equal("Browser=Internet Explorer", File.ReadAllText(gsFilePath & "browser.cfg").Trim())

            OnShown(Function(x) TypeOf x Is fDialogueExport,
                    Sub(x)
                        bWarnIE = DirectCast(x, fDialogueExport).lblWarnIE.Visible
                        x.Close()
                    End Sub)
            ' Print is clicked with TabPage6 selected, and the export dialogue that opens must
            ' show the warning label for the stored choice.
            f.TabControl1.SelectedTab = f.TabPage6
            f.btnPrint.PerformClick()
            Assert.True(bWarnIE)
        End Using
    End Sub

End Class
