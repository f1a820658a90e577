Imports TelroZo

' The person's header, Family and Notes tabs: edit and save, add relatives through their dialogs,
' delete; and the rules the adds rest on (the free version's 50 people, no action over unsaved edits).
Public Class PersonTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' There is no constructor, so each test opens the family itself. This only closes it.
        TestFamily.Close()
    End Sub

    ''' <summary>The line of person.xyt for an ID, or Nothing.</summary>
    Private Shared Function Saved(sID As String) As String
        ' Lines are matched on the quoted ID followed by a comma, so ID 1 does not pick up the
        ' lines for 10 or 11.
        Return File.ReadAllLines(gsFamilyPath & "person.xyt").FirstOrDefault(Function(l) l.StartsWith("""" & sID & ""","))
    End Function

    Private Shared Function SavedTable(sName As String) As String
        Return File.ReadAllText(gsFamilyPath & sName & ".xyt")
    End Function

    ''' <summary>Clicks btn and runs act on the dialog of type T that it opens.</summary>
    Private Shared Sub Dialog(Of T As Form)(btn As Button, act As Action(Of T))
        ' The watcher is set up before the click, because the click does not return while a modal
        ' dialog is open. It is disposed once the click returns.
        Dim tmr = FormsFamilyToolsTests.OnShown(Function(x) TypeOf x Is T, Sub(x) act(DirectCast(x, T)))
        btn.PerformClick()
        tmr.Dispose()
    End Sub

    ''' <summary>Clicks each button, closing any add dialog it opens; returns how many opened.</summary>
    Private Shared Function DialogsOpened(ParamArray btns() As Button) As Integer
        Dim n As Integer
        For Each b As Button In btns
            ' Any of the three add dialogs counts. Each is closed at once so the click can return
            ' and the next button be tried.
            Dim tmr = FormsFamilyToolsTests.OnShown(Function(x) TypeOf x Is fclsChildAddPerson OrElse TypeOf x Is fclsChildAddMarriage OrElse TypeOf x Is fclsChildAddOther,
                                                    Sub(x)
                                                        n += 1
                                                        x.Close()
                                                    End Sub)
            ' Each button gets its own watcher, so a dialog from one click cannot be counted
            ' twice.
            b.PerformClick()
            tmr.Dispose()
        Next
        Return n
    End Function

    Private Shared Sub NewPerson(d As fclsChildAddPerson, sSex As String, sForename As String)
        d.ComboBoxSex.Text = sSex
        d.TextBoxForename.Text = sForename
        ' The surname is filled in only when the dialog has not supplied one. When adding John's
        ' father, for example, William is saved as Brown.
        If d.TextBoxSurname.Text = "" Then d.TextBoxSurname.Text = "Nobody"
        d.btnSave.PerformClick()
    End Sub

    <Fact>
    Public Sub SaveWritesEachFieldAndFillsUUIDAndLastModified()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            ' Row 16 holds the UUID. Blanking it and row 17 lets the test check that saving fills
            ' both.
            gArrPerson(16, 1) = ""
            gArrPerson(17, 1) = ""
            f.DoubleClickPerson(1, 0)
            f.TextBoxForename.Text = "George Henry"
            f.TextBoxSurname.Text = "Smyth"
            f.ComboBoxSex.Text = "U"
            f.TextBoxDOB.Text = "13 Mar 1850"
            f.TextBoxWhereBorn.Text = "Leeds"
            f.TextBoxDOD.Text = "1920"
            f.TextBoxWhereDied.Text = "York"
            f.TextBoxBriefNote.Text = "Weaver"
            f.TextBoxNotes.Text = "Public"
            f.TextBoxPrivateNotes.Text = "Private"
            f.btnSave.PerformClick()
            Dim s As String = Saved("1")
            ' The field order runs surname, an empty field, forename, birthplace, sex, birth date,
            ' and then the year 1850 taken from that date.
            Assert.Contains("""Smyth"","""",""George Henry"",""Leeds"",""U"",""13 Mar 1850"",""1850"",""1920"","""","""",""York"",""Weaver"",""Public"",""Private"",", s)
            ' The line ends with a 36-character UUID and a timestamp.
            Assert.Matches(",""[0-9a-f-]{36}"",""\d{4}-\d\d-\d\d \d\d:\d\d:\d\d"",$", s)
            Assert.False(f.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheSavedValues()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            ' The saved line is kept to show that Undo does not touch the file.
            Dim sBefore As String = Saved("1")
            f.TextBoxForename.Text = "Georg"
            f.TextBoxNotes.Text = ""
            f.btnUndo.PerformClick()
            Assert.Equal("George", f.TextBoxForename.Text)
            Assert.Equal("Notes of George", f.TextBoxNotes.Text)
            Assert.False(gbChanged)
            Assert.False(f.btnSave.Enabled)
            Assert.Equal(sBefore, Saved("1"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeFatherAndMotherTakeAnIDAndAreSaved()
        Dim f As Form1 = TestFamily.Open()
        ' The two Yes answers cover the question asked by each Change button.
        Using New MsgBoxAnswerer(DialogResult.Yes, DialogResult.Yes)
            f.DoubleClickPerson(6, 0)
            f.btnChangeFather.PerformClick()
            f.TextBoxFatherID.Text = "10"
            f.btnSave.PerformClick()
            f.btnChangeMother.PerformClick()
            f.TextBoxMotherID.Text = "4"
            f.btnSave.PerformClick()
            ' Peter's line now holds father 10 and mother 4. The text boxes show the names that
            ' belong to those IDs.
            Assert.Contains("""Peter"","""",""M"",""02 Feb 1910"",""1910"","""",""10"",""4"",", Saved("6"))
            Assert.StartsWith("Robert Hall", f.TextBoxFather.Text)
            Assert.StartsWith("Anne Smith", f.TextBoxMother.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MakeDefaultWritesThePersonAndFamilyToXyftCfg()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            f.DoubleClickPerson(6, 0)
            ' btnStart stores person 6 and the family name as the start in xyft.cfg.
            f.btnStart.PerformClick()
            Dim s As String = File.ReadAllText(gsFilePath & "xyft.cfg")
            Assert.Contains("StartID=6", s)
            Assert.Contains("Dataset=TestFam", s)
        End Using
    End Sub

    <Fact>
    Public Sub VisibilityBoxIsAnEditAndIsSaved()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            ' Choosing Hide counts as an edit. It is saved as the field right after the ID.
            f.ComboBoxHide.SelectedItem = "Hide"
            Assert.True(f.btnSave.Enabled)
            f.btnSave.PerformClick()
            Assert.StartsWith("""1"",""Hide"",", Saved("1"))
        End Using
    End Sub

    <Fact>
    Public Sub EditUUIDRefusesAnotherPersonsUUIDAndSavesANewOne()
        Dim f As Form1 = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            Dim sBefore As String = Saved("1")
            f.btnEditUUID.PerformClick()
            f.TextBoxUUID.SelectAll()
            ' Pasting John's UUID (ID 3) is refused. The box returns to George's own UUID and goes
            ' back to read-only, with nothing to save.
            f.TextBoxUUID.Paste(gArrPerson(16, 3))
            Assert.Equal(gArrPerson(16, 1), f.TextBoxUUID.Text)
            Assert.Contains("John Smith (ID 3) already has this UUID", ans.AllText)
            Assert.True(f.TextBoxUUID.ReadOnly)
            Assert.False(f.btnSave.Enabled)
            Assert.Equal(sBefore, Saved("1"))

            f.btnEditUUID.PerformClick()
            f.TextBoxUUID.SelectAll()
            ' A new 32-digit hex UUID is accepted and saved.
            f.TextBoxUUID.Paste("0123456789abcdef0123456789abcdef")
            f.btnSave.PerformClick()
            Assert.Contains(",""0123456789abcdef0123456789abcdef"",", Saved("1"))
        End Using
    End Sub

    <Fact>
    Public Sub EditUUIDKeepsEarlierEditsSaveable()
        Dim f As Form1 = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            ' Leaving the box checks the person's own UUID, which is no clash.
            f.TextBoxForename.Text = "Georgina"
            ' OnLeave is protected, so it is invoked by reflection to stand in for the focus
            ' leaving the box.
            f.TextBoxUUID.GetType().GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TextBoxUUID, {EventArgs.Empty})
            Assert.DoesNotContain("already has this UUID", ans.AllText)
            Assert.True(f.btnSave.Enabled)
            ' A refused UUID leaves the earlier edit to be saved.
            f.btnEditUUID.PerformClick()
            f.TextBoxUUID.SelectAll()
            f.TextBoxUUID.Paste(gArrPerson(16, 3))
            Assert.Equal(gArrPerson(16, 1), f.TextBoxUUID.Text)
            Assert.True(f.btnSave.Enabled)
            f.btnSave.PerformClick()
            Assert.Contains(",""Georgina"",", Saved("1"))
        End Using
    End Sub

    <Fact>
    Public Sub AddFatherThenMotherLinksBothAndOffersTheirMarriage()
        Dim f As Form1 = TestFamily.Open()
        ' The OK answers come first, and the Yes accepts the offer to record the new parents'
        ' marriage.
        Using New MsgBoxAnswerer(DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            f.DoubleClickPerson(5, 0)
            Dialog(Of fclsChildAddPerson)(f.btnFather, Sub(d) NewPerson(d, "M", "William"))
            Dialog(Of fclsChildAddPerson)(f.btnMother, Sub(d) NewPerson(d, "F", "Ellen"))
            ' People 1 to 10 exist, so the new father and mother get IDs 11 and 12.
            Assert.Contains("""Brown"","""",""William"","""",""M"",", Saved("11"))
            Assert.Contains("""Nobody"","""",""Ellen"","""",""F"",", Saved("12"))
            Assert.Contains(",""11"",""12"",", Saved("5"))
            Assert.Contains("""5"",""11"",""12"",", SavedTable("marriage"))
            Assert.StartsWith("William Brown", f.TextBoxFather.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddSiblingTakesTheParents()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            f.DoubleClickPerson(4, 0)
            Dialog(Of fclsChildAddPerson)(f.btnSibling, Sub(d) NewPerson(d, "F", "Ruth"))
            ' The new sibling gets Anne's parents, 1 and 2, as father and mother.
            Assert.Contains("""Smith"","""",""Ruth"","""",""F"","""","""","""",""1"",""2"",", Saved("11"))
            Assert.Equal(3, f.DataGridViewSiblings.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub SiblingOfAPersonWithoutParentsGetsUnknownParentsAndTheirMarriage()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            ' Person 8 has no parents. Sam becomes 11, the unknown parents 12 and 13, and they are
            ' linked by marriage 5.
            f.DoubleClickPerson(8, 0)
            Dialog(Of fclsChildAddPerson)(f.btnSibling, Sub(d) NewPerson(d, "M", "Sam"))
            Assert.Contains(",""12"",""13"",", Saved("8"))
            Assert.Contains(",""12"",""13"",", Saved("11"))
            Assert.Contains("unknown father of Sam White and siblings", Saved("12"))
            Assert.Contains("""5"",""12"",""13"",", SavedTable("marriage"))
        End Using
    End Sub

    <Fact>
    Public Sub AddChildTakesTheFocusAndTheFirstSpouseAsParents()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            Dialog(Of fclsChildAddPerson)(f.btnChild, Sub(d) NewPerson(d, "M", "Mark"))
            Assert.Contains("""Smith"","""",""Mark"","""",""M"","""","""","""",""1"",""2"",", Saved("11"))
            Assert.Equal(3, f.DataGridViewChildren.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub AddSpouseAsANewPersonWritesThePersonAndTheMarriage()
        Dim f As Form1 = TestFamily.Open()
        Dim sFocalDOD As String = Nothing
        Using New MsgBoxAnswerer()
            ' Row 9 of person 6 holds the year of death and row 12 the place. The dialog shows the
            ' year as the focal person's.
            gArrPerson(9, 6) = "1970"
            gArrPerson(12, 6) = "York"
            f.DoubleClickPerson(6, 0)
            Dialog(Of fclsChildAddMarriage)(f.btnSpouse,
                Sub(d)
                    sFocalDOD = d.TextBoxFocalDOD.Text
                    ' The entry for ID 9 is picked first, then the box is ticked to add a new
                    ' person instead. Joan is saved as 11 and the marriage is made to her.
                    d.ComboBoxSpouseID.SelectedItem = d.ComboBoxSpouseID.Items.Cast(Of String)().First(Function(s) s.EndsWith("ID=9"))
                    d.CheckBox1.Checked = True
                    d.TextBoxForename.Text = "Joan"
                    d.TextBoxSurname.Text = "Reed"
                    d.TextBoxMarriageStart.Text = "1935"
                    d.btnSave.PerformClick()
                End Sub)
            Assert.Equal("1970", sFocalDOD)
            Assert.Contains("""Reed"","""",""Joan"","""",""F"",", Saved("11"))
            Assert.Contains("""5"",""6"",""11"",""1935"",", SavedTable("marriage"))
            Assert.Equal("Joan Reed", f.DataGridViewSpouse.Rows(0).Cells(2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddSpouseFromTheFamilyWritesOnlyTheMarriage()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            f.DoubleClickPerson(6, 0)
            Dialog(Of fclsChildAddMarriage)(f.btnSpouse,
                Sub(d)
                    d.ComboBoxSpouseID.SelectedItem = d.ComboBoxSpouseID.Items.Cast(Of String)().First(Function(s) s.EndsWith("ID=9"))
                    d.btnSave.PerformClick()
                End Sub)
            Assert.Contains("""5"",""6"",""9"",", SavedTable("marriage"))
            ' Upper bound 10 shows that no person was added, only the marriage.
            Assert.Equal(10, gArrPerson.GetUpperBound(1))
            Assert.Equal("Lucy Hall", f.DataGridViewSpouse.Rows(0).Cells(2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddAssociateWritesThePersonAndTheAssociation()
        Dim f As Form1 = TestFamily.Open()
        Dim sFocalDOD As String = Nothing
        Using New MsgBoxAnswerer()
            gArrPerson(9, 6) = "1970"
            gArrPerson(12, 6) = "York"
            f.DoubleClickPerson(6, 0)
            Dialog(Of fclsChildAddOther)(f.btnOther,
                Sub(d)
                    sFocalDOD = d.TextBoxFocalDOD.Text
                    d.CheckBox1.Checked = True
                    d.ComboBoxSex.Text = "F"
                    d.TextBoxForename.Text = "Jane"
                    d.TextBoxSurname.Text = "Doe"
                    d.TextBoxLeftNotes.Text = "his nurse"
                    d.btnSave.PerformClick()
                End Sub)
            Assert.Equal("1970", sFocalDOD)
            Assert.Contains("""Doe"","""",""Jane"","""",""F"",", Saved("11"))
            Assert.Contains("""2"",""6"",""11"","""","""",""his nurse"",", SavedTable("association"))
            Assert.Equal("Jane Doe", f.DataGridViewOther.Rows(0).Cells(2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddAssociateWithoutLinkWritesOnlyThePerson()
        Dim f As Form1 = TestFamily.Open()
        Using New MsgBoxAnswerer()
            f.DoubleClickPerson(6, 0)
            Dialog(Of fclsChildAddOther)(f.btnOther,
                Sub(d)
                    d.CheckBox1.Checked = True
                    d.ComboBoxSex.Text = "M"
                    d.TextBoxForename.Text = "Carl"
                    d.TextBoxSurname.Text = "Vogt"
                    d.btnSaveWithoutRelating.PerformClick()
                End Sub)
            Assert.Contains("""Vogt"","""",""Carl"","""",""M"",", Saved("11"))
            ' The association file holds no line starting with ID 2, so no association was
            ' written.
            Assert.DoesNotContain("""2"",", SavedTable("association"))
            Assert.Equal(0, f.DataGridViewOther.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub AddOtherAfterBothWarningsWritesAnUnconnectedPerson()
        Dim f As Form1 = TestFamily.Open()
        ' The first click meets two warnings and declines at the No, so no dialog opens. The
        ' second click meets them again, and the Yes goes on to the add dialog.
        Using New MsgBoxAnswerer(DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            Assert.Equal(0, DialogsOpened(f.btnOtherNotRelated))
            Dialog(Of fclsChildAddPerson)(f.btnOtherNotRelated, Sub(d) NewPerson(d, "U", "Otto"))
            Assert.Contains("""Nobody"","""",""Otto"","""",""U"","""","""","""","""","""",", Saved("11"))
            ' The new person is unconnected, so the focus stays on ID 1.
            Assert.Equal("1", f.TextBoxID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeletePersonAfterTwoYesesDropsThePersonAndTheirLinks()
        Dim f As Form1 = TestFamily.Open()
        ' The first delete is stopped at the No. The second gets two Yes answers and deletes
        ' person 5.
        Using New MsgBoxAnswerer(DialogResult.Yes, DialogResult.No, DialogResult.Yes, DialogResult.Yes)
            f.DoubleClickPerson(5, 0)
            f.btnDelete.PerformClick()
            Assert.NotNull(Saved("5"))
            f.btnDelete.PerformClick()
            Assert.Null(Saved("5"))
            ' Peter keeps his father 3, and his mother 5 is cleared.
            Assert.Contains("""Peter"","""",""M"",""02 Feb 1910"",""1910"","""",""3"","""",", Saved("6"))
            Assert.DoesNotContain("""2"",""3"",""5"",", SavedTable("marriage"))
            Assert.Contains("""3"",""3"",""7"",", SavedTable("marriage"))
            Assert.NotEqual("5", f.TextBoxID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FreeVersionAddsTheFiftiethPersonAndNoMore()
        Dim f As Form1 = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            ' Person columns 11 to 49 are filled with placeholders holding only an ID and
            ' forename. The next add then reaches upper bound 50.
            ReDim Preserve gArrPerson(18, 49)
            For i As Integer = 11 To 49
                For j As Integer = 0 To 18
                    gArrPerson(j, i) = ""
                Next
                gArrPerson(0, i) = CStr(i)
                gArrPerson(4, i) = "P" & i
            Next
            Dialog(Of fclsChildAddPerson)(f.btnChild, Sub(d) NewPerson(d, "M", "Mark"))
            Assert.Equal(50, gArrPerson.GetUpperBound(1))
            Assert.Equal(0, DialogsOpened(f.btnFather, f.btnMother, f.btnSibling, f.btnChild, f.btnSpouse, f.btnOther, f.btnOtherNotRelated))
            ' Each of the seven buttons is refused with the same message.
            Assert.Equal(7, ans.Texts.Where(Function(t) t.Contains("You cannot add another person to this family.")).Count())
            Assert.Equal(50, gArrPerson.GetUpperBound(1))
        End Using
    End Sub

    <Fact>
    Public Sub NoActionRunsOverAnUnsavedEdit()
        Dim f As Form1 = TestFamily.Open()
        Using ans As New MsgBoxAnswerer()
            f.TextBoxForename.Text = "Georg"
            ' Each of the eleven actions is refused while the forename edit is unsaved, and no
            ' dialog opens.
            Assert.Equal(0, DialogsOpened(f.btnFather, f.btnMother, f.btnSibling, f.btnChild, f.btnSpouse, f.btnOther, f.btnOtherNotRelated,
                                          f.btnDelete, f.btnStart, f.btnChangeFather, f.btnChangeMother))
            Assert.Equal(11, ans.Texts.Where(Function(t) t.Contains("You cannot carry on until your changes have been saved or canceled.")).Count())
            Assert.NotNull(Saved("1"))
            ' Change Father was refused too, so the father box never became editable.
            Assert.True(f.TextBoxFatherID.ReadOnly)
            ' No person 11 exists, since no add went through, as the upper bound confirms.
            f.DoubleClickPerson(11)
            Assert.Equal(10, gArrPerson.GetUpperBound(1))
        End Using
    End Sub

End Class
