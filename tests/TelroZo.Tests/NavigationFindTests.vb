' The main window's navigation (Family tab, Back/Forward/Home/ID, See Ancestors, marriages and
' associations, sibling order, the picture) and its Find group, each run as the window joins it.
Public Class NavigationFindTests
    Implements IDisposable

    Private ReadOnly f As Form1
    ''' <summary>
    ''' The answerer is created with the instance, before the constructor body runs. It therefore
    ''' also catches messages raised while the family opens, and the constructor clears those so
    ''' each test sees only its own.
    ''' </summary>
    Private ReadOnly ans As New MsgBoxAnswerer()

    Public Sub New()
        f = TestFamily.Open()
        ans.Texts.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The family closes before the answerer goes, so any message raised while closing is still
        ' answered.
        TestFamily.Close()
        ans.Dispose()
    End Sub

    ''' <summary>Raises the control's event (Click, DoubleClick, CellClick ...) as a user's action does.</summary>
    Private Shared Sub Raise(c As Control, sEvent As String, Optional e As EventArgs = Nothing)
        ' The method is looked up on the control's own type, so protected raisers such as a grid's
        ' OnCellClick are found. With no args, EventArgs.Empty is passed.
        c.GetType().GetMethod("On" & sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    Private Shared Sub ClickRow(g As DataGridView, iRow As Integer, Optional sEvent As String = "Click")
        ' Setting the current cell first puts the grid on that row when the event's handler runs.
        ' Column 2 is the name column that other tests read.
        g.CurrentCell = g.Rows(iRow).Cells(2)
        ' Click takes plain EventArgs. Every other event name is given cell arguments for column 2
        ' of that row.
        Raise(g, sEvent, If(sEvent = "Click", Nothing, New DataGridViewCellEventArgs(2, iRow)))
    End Sub

    ''' <summary>Runs act on the form T once it is shown (a modal one too) while run works.</summary>
    Private Shared Sub OnForm(Of T As Form)(act As Action(Of T), run As Action)
        ' Unlike FormSteps, this runs a single action on the first visible T.
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                     ' The timer stops before act runs. If act opens a further
                                     ' modal window, the tick cannot fire act a second time.
                                     If frm IsNot Nothing Then tmr.Stop() : act(frm)
                                 End Sub
            tmr.Start()
            ' run starts only after the timer, so the timer is already ticking while a modal
            ' window opened by run blocks it.
            run()
        End Using
    End Sub

    Private Function Found() As String()
        ' Single requires exactly one find window. Column 2 of each found row holds the full name.
        Return Application.OpenForms.OfType(Of fclsChildFind)().Single().DataGridViewFound.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
    End Function

    ' ---- Family tab: going to a relative by clicking ----

    <Theory>
    <InlineData("DataGridViewSiblings", 1, "Anne")>
    <InlineData("DataGridViewChildren", 0, "Peter")>
    <InlineData("DataGridViewSpouse", 1, "Alice")>
    <InlineData("DataGridViewOther", 0, "Tom")>
    <InlineData("TextBoxFather", -1, "George")>
    <InlineData("TextBoxMother", -1, "Mary")>
    Public Sub ClickingARelativeOfJohnShowsThem(sControl As String, iRow As Integer, sForename As String)
        f.DoubleClickPerson(3)
        Dim c As Control = f.Controls.Find(sControl, True).Single()
        ' A negative row stands for a text box, which is clicked directly. Otherwise a grid row is
        ' clicked.
        If iRow < 0 Then Raise(c, "Click") Else ClickRow(DirectCast(c, DataGridView), iRow)
        Assert.Equal(sForename, f.TextBoxForename.Text)
        ' John has a source: showing him from the Family tab raises no message.
        Assert.Equal("", ans.AllText)
    End Sub

    <Fact>
    Public Sub UnsavedChangesRefuseTheMove()
        f.DoubleClickPerson(3)
        f.TextBoxForename.Text = "Johnny"
        ' With the forename edited, moving to a child is refused. Home is then refused with a
        ' second, different message.
        ClickRow(f.DataGridViewChildren, 0)
        f.btnHome.PerformClick()
        Assert.Equal("Johnny", f.TextBoxForename.Text)
        ' Row 3 staying focal shows that neither refused move took effect.
        Assert.Equal(3, giFocalRow)
        Assert.Contains("You cannot move until your changes have been saved or canceled.", ans.AllText)
        Assert.Contains("You cannot carry on until your changes have been saved or canceled.", ans.AllText)
    End Sub

    <Fact>
    Public Sub BackAndForwardRetraceTheVisits()
        f.DoubleClickPerson(3)
        ' The visits are George (the start), then John, then Peter. Back twice returns to the
        ' start, and Forward twice returns to Peter.
        f.DoubleClickPerson(6)
        f.btnBack.PerformClick()
        Assert.Equal("John", f.TextBoxForename.Text)
        f.btnBack.PerformClick()
        Assert.Equal("George", f.TextBoxForename.Text)
        ' Back is disabled once the first visit is reached, and Forward once the last one is.
        Assert.False(f.btnBack.Enabled)
        f.btnForward.PerformClick()
        f.btnForward.PerformClick()
        Assert.Equal("Peter", f.TextBoxForename.Text)
        Assert.False(f.btnForward.Enabled)
    End Sub

    <Fact>
    Public Sub HomeReloadsTheFamilyAtItsFirstPerson()
        ' Moving to ID 9 first gives Home somewhere to return from.
        f.DoubleClickPerson(9)
        f.btnHome.PerformClick()
        Assert.Equal("George", f.TextBoxForename.Text)
    End Sub

    <Fact>
    Public Sub IdButtonsStepToTheNeighbouringIds()
        ' The family opens at ID 1, so stepping down is refused with a message and stepping up
        ' shows ID 2.
        f.btnIDless.PerformClick()
        Assert.Equal("XY Family Tree: You are already at the first ID", ans.AllText)
        f.btnIDmore.PerformClick()
        Assert.Equal("2", f.TextBoxID.Text)
    End Sub

    <Fact>
    Public Sub StopAsksThenFlagsTheRunningJob()
        ' Made visible as if a job were running. Confirming must both set gbStop and hide the
        ' button again.
        f.btnStop.Visible = True
        ' The queued Yes answers the confirmation question.
        ans.Answers.Enqueue(DialogResult.Yes)
        f.btnStop.PerformClick()
        Assert.True(gbStop)
        Assert.False(f.btnStop.Visible)
        Assert.Equal("XY Family Tree: Quit the process?", ans.AllText)
    End Sub

    ' ---- See Ancestors, marriages, associations, sibling order ----

    <Fact>
    Public Sub AncestorsRefocusOnParentSpouseAndChildThenShowDetails()
        f.DoubleClickPerson(6)
        f.btnAscendants.PerformClick()
        Dim a As fAscendants = Application.OpenForms.OfType(Of fAscendants)().Single()
        Assert.StartsWith("George Smith", a.Lab41.Text)
        ' Clicking a label refocuses the window on that person, who then shows in Lab20. The
        ' spouse label and a child row do the same further on.
        Raise(a.Lab31, "Click")
        Assert.StartsWith("John Smith", a.Lab20.Text)
        Raise(a.Lab21spouse, "Click")
        Assert.StartsWith("Alice Green", a.Lab20.Text)
        a.Button2.PerformClick()
        Raise(a.Lab32, "Click")
        ClickRow(a.DataGridViewChildren, 0, "CellClick")
        Assert.StartsWith("Peter Smith", a.Lab20.Text)
        ' Button1 closes the window and sends the person last in focus there, Peter, to the main
        ' form.
        a.Button1.PerformClick()
        Assert.Equal("Peter", f.TextBoxForename.Text)
        Assert.True(a.IsDisposed)
        Assert.Equal("", ans.AllText)
    End Sub

    <Fact>
    Public Sub OneMarriageIsEditedThenDeleted()
        f.DoubleClickPerson(5)
        ' OnForm waits for the marriage window that See opens. Person 5 has one marriage, so See
        ' goes straight to it.
        OnForm(Of fclsChildMarriage)(Sub(m)
                                         m.TextBoxMarriageEnd.Text = "1918"
                                         m.btnSave.PerformClick()
                                     End Sub, AddressOf f.btnSeeMarriage.PerformClick)
        ' The end year is written straight after the start year in that marriage's line.
        Assert.Contains("""2"",""3"",""5"",""1905"",""1918""", File.ReadAllText(gsFamilyPath & "marriage.xyt"))
        OnForm(Of fclsChildMarriage)(Sub(m) m.btnDelete.PerformClick(), AddressOf f.btnSeeMarriage.PerformClick)
        Assert.DoesNotContain("""1905""", File.ReadAllText(gsFamilyPath & "marriage.xyt"))
        Assert.Equal(0, f.DataGridViewSpouse.RowCount)
        ' The delete question is the only message raised in the whole test.
        Assert.Equal("XY Family Tree: Are you sure you want to delete this marriage?", ans.AllText)
    End Sub

    <Fact>
    Public Sub OneAssociationIsEditedThenDeleted()
        f.DoubleClickPerson(8)
        ' Same sequence for the association window that See Other opens on person 8.
        OnForm(Of fclsChildOther)(Sub(o)
                                      o.TextBoxOtherRightNotes.Text = "clerk to John"
                                      o.btnSave.PerformClick()
                                  End Sub, AddressOf f.btnSeeOther.PerformClick)
        Assert.Contains("""partner in trade"",""clerk to John""", File.ReadAllText(gsFamilyPath & "association.xyt"))
        OnForm(Of fclsChildOther)(Sub(o) o.btnDelete.PerformClick(), AddressOf f.btnSeeOther.PerformClick)
        Assert.DoesNotContain("clerk", File.ReadAllText(gsFamilyPath & "association.xyt"))
        Assert.Equal(0, f.DataGridViewOther.RowCount)
    End Sub

    <Fact>
    Public Sub SiblingMovesUpAndDown()
        f.DoubleClickPerson(4)
        ' ToolStripMenuItem1 moves Anne, who is focused here, up. She becomes the first sibling
        ' both in the grid and in person.xyt's line order.
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("Anne", f.TextBoxForename.Text)
        Assert.StartsWith("Anne", CStr(f.DataGridViewSiblings.Rows(0).Cells(2).Value))
        Assert.True(File.ReadAllText(gsFamilyPath & "person.xyt").IndexOf("""Anne""") < File.ReadAllText(gsFamilyPath & "person.xyt").IndexOf("""John"""))
        ' A second move up is refused because she is already first. ToolStripMenuItem2 then moves
        ' her back down.
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("XY Family Tree: Can't move Anne Smith up.", ans.AllText)
        f.ToolStripMenuItem2.PerformClick()
        Assert.StartsWith("John", CStr(f.DataGridViewSiblings.Rows(0).Cells(2).Value))
    End Sub

    ' ---- The person's picture ----

    Private Function JohnWithPicture() As String
        ' The file is placed in links under the person's name and ID, where the main window finds
        ' it when John is shown.
        Dim sFile As String = gsFamilyPath & "links\John Smith id3.jpg"
        ' The JPEG is built in memory, and the file is written in one call.
        Using b As New System.Drawing.Bitmap(8, 8), m As New MemoryStream
            b.Save(m, System.Drawing.Imaging.ImageFormat.Jpeg)
            File.WriteAllBytes(sFile, m.ToArray())
        End Using
        ' John is shown only after the file exists, so his picture loads.
        f.DoubleClickPerson(3)
        Return sFile
    End Function

    <Fact>
    Public Sub PictureIsShownAndDoubleClickOpensItsFile()
        Dim sFile As String = JohnWithPicture()
        Assert.NotNull(f.PictureBox1.Image)
        ' Tag holds the full path of the picture file being shown.
        Assert.True(File.Exists(CStr(f.PictureBox1.Tag)))
        Assert.EndsWith("John Smith id3.jpg", CStr(f.PictureBox1.Tag))
        Raise(f.PictureBox1, "DoubleClick")
        ' Mono here has no program for pictures: Process.Start refuses and the code says so.
        Assert.True(ans.AllText = "" Or ans.AllText = "XY Family Tree: Can't enlarge this picture.", ans.AllText)
    End Sub

    <Fact>
    Public Sub RemovePictureRenamesItsFile()
        Dim sFile As String = JohnWithPicture()
        ' ToolStripMenuItem3 renames the file by adding a second .jpg, so the original name no
        ' longer exists.
        f.ToolStripMenuItem3.PerformClick()
        Assert.Null(f.PictureBox1.Image)
        Assert.False(File.Exists(sFile))
        Assert.True(File.Exists(sFile & ".jpg"))
    End Sub

    ' ---- Find group ----

    <Fact>
    Public Sub FindInThisFamilyTakesWordsAsWildcardsInOrder()
        f.TextBoxFind.Text = "smith"
        f.btnFind.PerformClick()
        Assert.Equal({"George Smith", "John Smith", "Anne Smith", "Peter Smith"}, Found())
        ' The two spaces leave two words, smi and jo, each taken as a wildcard and matched in that
        ' order. Only John Smith fits.
        f.TextBoxFind.Text = "smi  jo"
        f.btnFind.PerformClick()
        Assert.Equal({"John Smith"}, Found())
        ' A CellClick on a found row moves the main window to that person.
        ClickRow(Application.OpenForms.OfType(Of fclsChildFind)().Single().DataGridViewFound, 0, "CellClick")
        Assert.Equal("John", f.TextBoxForename.Text)
    End Sub

    <Fact>
    Public Sub FindUsesAlternativeNamesWhenTicked()
        f.DoubleClickPerson(3)
        f.TabControl1.SelectedTab = f.TabPage7
        ' Jack is added as an alternative given name for John, and the search below finds him by
        ' it.
        f.TextBoxAddGiven.Text = "Jack"
        f.btnAddGiven.PerformClick()
        f.TextBoxFind.Text = "Jack"
        f.btnFind.PerformClick()
        Assert.Equal({"John Smith"}, Found())
        ' When searching, the window lists the given names it will also search.
        Assert.Contains("Will also find in Given Names: " & vbCrLf & vbCrLf & "John" & vbCrLf & "Jack", ans.AllText)
        ' With the box unticked, Jack matches nothing.
        f.chkAltNames.Checked = False
        f.btnFind.PerformClick()
        Assert.Empty(Found())
    End Sub

    <Fact>
    Public Sub FindById()
        f.TextBoxFindID.Text = "9"
        f.btnFindID.PerformClick()
        Assert.Equal("Lucy", f.TextBoxForename.Text)
        f.TextBoxFindID.Text = "99"
        f.btnFindID.PerformClick()
        Assert.Equal("XY Family Tree: There is no person with this ID", ans.AllText)
    End Sub

    <Fact>
    Public Sub FindInASourceListsItsFileAndPeople()
        ' Upper-case WORK still finds "John at work", so the source search ignores case.
        f.TextBoxFindSource.Text = "WORK"
        f.btnFindSource.PerformClick()
        Dim o As frmOpenFile = Application.OpenForms.OfType(Of frmOpenFile)().Single()
        Assert.Equal({"links\photo.jpg"}, o.ListBox1.Items.Cast(Of String)().ToArray())
        Assert.Equal("John at work", o.TextBox1.Text)
        Assert.Equal({"John Smith"}, Found())
    End Sub

    <Fact>
    Public Sub FindInAllFamiliesGoesToTheFamilyFound()
        ' A second family, found by the window as a new start finds it.
        My.Computer.FileSystem.CopyDirectory(gsFamilyPath, gsFilePath & "families\Green")
        ' Files ending in .lck are copied along from the open family. They are removed from the
        ' copy before it is searched.
        For Each sLock As String In Directory.GetFiles(gsFilePath & "families\Green", "*.lck")
            File.Delete(sLock)
        Next
        ' Lucinda exists only in the copy, so exactly one family should be found.
        File.WriteAllText(gsFilePath & "families\Green\person.xyt", File.ReadAllText(gsFamilyPath & "person.xyt").Replace("""Lucy""", """Lucinda"""))
        TestFamily.Close()
        ' My.Forms gives the default Form1 instance, shown here as on a fresh start.
        Dim g As Form1 = TelroZo.My.MyProject.Forms.Form1
        g.Show()
        g.TextBoxFindFamilies.Text = "lucinda"
        g.btnFindFamilies.PerformClick()
        Dim o As frmOpenFamily = Application.OpenForms.OfType(Of frmOpenFamily)().Single()
        Assert.Equal(1, o.ListBox1.Items.Count)
        o.ListBox1.SelectedIndex = 0
        o.btnGoTo.PerformClick()
        Assert.Equal("Green", gsFamilyName)
        ' lblLive shows the name of the family that was moved to, followed by " Data".
        Assert.Equal("Green Data", g.lblLive.Text)
        Assert.Equal("", ans.AllText)
    End Sub

    <Fact>
    Public Sub LikeFocusFindsNamesThatSoundAlike()
        ' Lucy, person column 9, gets the surname Smyth in memory only.
        gArrPerson(2, 9) = "Smyth"
        f.DoubleClickPerson(3)
        ' Smith and Smyth share the Soundex code S530, so Lucy joins the four Smiths.
        f.btnSimilarSurnames.PerformClick()
        Assert.Equal({"George Smith", "John Smith", "Anne Smith", "Peter Smith", "Lucy Smyth"}, Found())
        f.btnSimilarForenames.PerformClick()
        Assert.Equal({"John Smith"}, Found())
        f.btnSimilarBothnames.PerformClick()
        Assert.Equal({"John Smith"}, Found())
    End Sub

    <Fact>
    Public Sub SoundexCodesFirstLetterAndThreeSounds()
        ' Smith: S is kept, m gives 5, i is skipped, t gives 3, h is skipped, and a 0 pads the
        ' code to S530. Rupert gives R then p=1, r=6, t=3, so R163. Lee has no coded letters after
        ' L, so L000. The inputs carry a trailing space.
        Assert.Equal("S530", ModSoundex.Compute("Smith "))
        Assert.Equal("S530", ModSoundex.Compute("smyth "))
        Assert.Equal("R163", ModSoundex.Compute("Rupert "))
        Assert.Equal("L000", ModSoundex.Compute("Lee "))
    End Sub

    <Fact>
    Public Sub SeeOthersLinkedToThisSource()
        ' ReDim Preserve can grow only the last dimension. This adds a third link, tying person 6
        ' to source 1.
        ReDim Preserve gArrLinkPersonSource(3, 2)
        gArrLinkPersonSource(0, 2) = "6" : gArrLinkPersonSource(1, 2) = "1"
        f.DoubleClickPerson(3)
        f.TabControl1.SelectedTab = f.TabPage3
        ' The button's text counts the people linked to John's source, here John and Peter.
        Assert.Equal("See all 2 linked", f.btnSeeOthersLinkedToSource.Text)
        f.btnSeeOthersLinkedToSource.PerformClick()
        Assert.Equal({"John Smith", "Peter Smith"}, Found())
    End Sub
End Class
