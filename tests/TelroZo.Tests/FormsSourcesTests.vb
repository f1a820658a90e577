' Add Source (fAddSourceDialog, fAddSource), full notes (fNotes), part of a name (fListNames) and
' see/reorder spouses (fSeeReorderRelationship), each opened by the code that opens it.
Public Class FormsSourcesTests
    Implements IDisposable

    ''' <summary>Runs each queued step on the next shown form that matches it, modal ones included.</summary>
    Private Class FormSteps
        Implements IDisposable
        ''' <summary>
        ''' The 50 ms timer ticks on the UI thread. It also ticks while a modal dialog runs its own
        ''' message loop, so queued steps can reach dialogs that block the call which opened them.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Each entry pairs a test that picks a form with the action to run on it. Only the head of
        ''' the queue is ever tried, so the steps run strictly in the order they were added.
        ''' </summary>
        Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))

        Public Sub New()
            tmr.Start()
        End Sub

        ''' <summary>
        ''' Wraps a typed action so the shared queue can hold it. The key matches any form that is a
        ''' T, subclasses included, and the value casts the form back to T before calling act.
        ''' </summary>
        Public Sub Add(Of T As Form)(act As Action(Of T))
            Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
        End Sub

        ''' <summary>Types the file name into the open-file dialog and presses Open. Mono's dialog makes
        ''' thumbnails of the pictures it lists on a thread that waits for this one, and pressing Open
        ''' waits for that thread, so the dialog is first left to finish them.</summary>
        Public Sub ChooseFile(sFile As String)
            ' The open-file window is matched by its type being nested inside CommonDialog, since
            ' it is not a form type a test can name. No other check is made, so this step should
            ' be queued only where one file dialog is expected.
            Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) f.GetType().DeclaringType Is GetType(CommonDialog),
                Sub(f)
                    ' Pumps messages for one second before the dialog's controls are touched, so
                    ' the dialog's pending work can finish first, as the summary above explains.
                    Dim tEnd As Date = Now.AddSeconds(1)
                    Do While Now < tEnd
                        Application.DoEvents()
                    Loop
                    ' The editable combo box is taken as the file-name box. First throws if no
                    ' such box or no Open button is found, which stops the test inside the tick.
                    f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sFile
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                End Sub))
        End Sub

        ''' <summary>
        ''' At most one step runs per tick. When two queued steps match the same form type, the
        ''' second needs another tick and a visible form of that type.
        ''' </summary>
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            If Steps.Count = 0 Then Return
            ' Hidden forms are skipped, so a dialog that has closed but is still listed in
            ' OpenForms is not matched again.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso Steps.Peek().Key(x))
            ' The step leaves the queue before its action runs. If the action opens a modal
            ' dialog, the timer keeps ticking inside that dialog's loop and the next step can
            ' already act on it.
            If f IsNot Nothing Then Steps.Dequeue().Value.Invoke(f)
        End Sub

        ''' <summary>
        ''' Steps whose form never appeared are dropped without error when the timer goes. The
        ''' test's own assertions then show what did not happen.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own freshly opened family
    ''' window.
    ''' </summary>
    Private ReadOnly Main As Form1

    Public Sub New()
        ' Messages raised while the family opens are answered inside this block. Tests that expect
        ' later messages set up their own answerer.
        Using New MsgBoxAnswerer()
            Main = TestFamily.Open()
        End Using
    End Sub

    Private Shared Sub Click(c As Control)
        ' OnClick is protected, so it is reached by reflection. Invoke dispatches virtually, so a
        ' Button's own OnClick override runs too, with no check that the control is visible or
        ' enabled.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function NewFile(sName As String, Optional bPicture As Boolean = True) As String
        ' The file is written next to the test binaries, outside the family folder. The tests can
        ' then check that a copy lands in the family's links folder.
        Dim sFile As String = Path.Combine(Application.StartupPath, sName)
        If bPicture Then
            ' A blank 8 by 8 bitmap is enough to make a JPEG that picture code can read.
            Using b As New System.Drawing.Bitmap(8, 8)
                b.Save(sFile, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
        Else
            ' Plain text gives the refusal test a file that holds no picture.
            File.WriteAllText(sFile, "not a picture")
        End If
        Return sFile
    End Function

    ''' <summary>Add Source, answered with the dialog's button (Link or Default), opens fAddSource on sFile.</summary>
    Private Function AddSource(sFile As String, bLink As Boolean) As fAddSource
        Main.TabControl1.SelectedTab = Main.TabPage3
        ' The steps are queued before the click. The click opens its dialogs one after another and
        ' only returns once the last one has closed.
        Using steps As New FormSteps
            ' Button1 is taken as the Link answer and Button2 as Default. Only the Link path is
            ' followed by the three-button dialog, whose first button the next step presses.
            steps.Add(Of fAddSourceDialog)(Sub(d) Click(If(bLink, d.Button1, d.Button2)))
            If bLink Then steps.Add(Of fDialogue3Buttons)(Sub(d) Click(d.Button1))
            steps.ChooseFile(sFile)
            Click(Main.btnAddSource)
        End Using
        ' Single fails the test unless exactly one fAddSource window is open after the whole chain
        ' of dialogs.
        Return Application.OpenForms.OfType(Of fAddSource)().Single()
    End Function

    <Fact>
    Public Sub AddSourceLinkSavesDescriptionAndNotes()
        Dim a As fAddSource = AddSource(NewFile("letter.jpg"), True)
        ' Only the Link path offers the plain Save button. The Default test below checks that it
        ' is hidden there.
        Assert.True(a.btnSave.Visible)
        a.TextBoxSourceDescription.Text = "Letter from America"
        a.TextBoxSourcePersonNotes.Text = "George wrote it"
        Click(a.btnSave)
        Assert.Contains("""Letter from America""", File.ReadAllText(gsFamilyPath & "source.xyt"))
        ' The link row is expected to begin with the fields 1 and 2, followed by the notes typed
        ' above. The files are read back as quoted, comma-separated lines.
        Assert.Contains("""1"",""2"",""George wrote it""", File.ReadAllText(gsFamilyPath & "linkpersonsource.xyt"))
        ' Column 3 of the main window's source grid shows the saved description.
        Assert.Equal("Letter from America", Main.DataGridViewSource.Rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub DefaultPictureIsCopiedIntoLinks()
        Dim sFile As String = NewFile("portrait.jpg")
        Dim a As fAddSource = AddSource(sFile, False)
        ' Default mode saves only through Save as ID.
        Assert.False(a.btnSave.Visible)
        Click(a.btnSaveAsID)
        ' The byte-for-byte match shows that a JPEG is copied unchanged. It is stored in links
        ' under the person's name and ID.
        Assert.Equal(File.ReadAllBytes(sFile), File.ReadAllBytes(gsFamilyPath & "links\George Smith id1.jpg"))
    End Sub

    <Fact>
    Public Sub DefaultPictureFromAPngIsSavedAsJpgAndShown()
        Dim sFile As String = Path.Combine(Application.StartupPath, "portrait.png")
        Using b As New System.Drawing.Bitmap(8, 8)
            b.Save(sFile, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        ' A PNG source is turned into a .jpg file, so the test checks only that the file exists
        ' and that the picture box was filled, not its bytes.
        Click(AddSource(sFile, False).btnSaveAsID)
        Assert.True(File.Exists(gsFamilyPath & "links\George Smith id1.jpg"))
        Assert.NotNull(Main.PictureBox1.Image)
    End Sub

    <Fact>
    Public Sub DefaultPictureRefusedWithoutAPicture()
        Dim a As fAddSource = AddSource(NewFile("notes.txt", False), False)
        Using ans As New MsgBoxAnswerer()
            Click(a.btnSaveAsID)
            Assert.Contains("no picture", ans.AllText)
        End Using
        ' The wildcard covers every extension, so it proves that no file for ID 1 was written in
        ' any format after the refusal.
        Assert.Empty(Directory.GetFiles(gsFamilyPath & "links\", "George Smith id1.*"))
    End Sub

    <Fact>
    Public Sub AncestorsNotesShowFullNotes()
        ' See Ancestors has its window open by the time the click returns, so it can be fetched
        ' straight away.
        Click(Main.btnAscendants)
        Dim asc As fAscendants = Application.OpenForms.OfType(Of fAscendants)().Single()
        Dim sShown As String = Nothing
        Using steps As New FormSteps
            ' The step closes the notes window itself, so the label click can return even when
            ' that window is shown modally.
            steps.Add(Of fNotes)(Sub(n)
                                     sShown = n.TextBox1.Text
                                     Click(n.btnClose)
                                 End Sub)
            Click(asc.Lab20Notes)
        End Using
        Assert.Equal("Notes of George", sShown)
    End Sub

    Private Sub AddGivenName(sForename As String, pick As Action(Of fListNames))
        ' Index 4 of person column 1 holds the forename. Setting it before George is shown makes
        ' the name-part list come from "George Robert".
        gArrPerson(4, 1) = sForename
        Main.DoubleClickPerson(1, 0)
        Main.TabControl1.SelectedTab = Main.TabPage7
        ' This is the alternative given name being added. pick then decides which part of the
        ' forename joins it.
        Main.TextBoxAddGiven.Text = "Georgie"
        Using steps As New FormSteps
            steps.Add(pick)
            Click(Main.btnAddGiven)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenPartOfNameJoinsTheAlternatives()
        AddGivenName("George Robert", Sub(l)
                                          ' Index 1 is the second word. The assertions then find
                                          ' both Robert and Georgie among the given names.
                                          l.ListBox1.SelectedIndex = 1
                                          Click(l.btnOK)
                                      End Sub)
        Assert.Contains("Robert", Main.ListBoxNamesGiven.Items.Cast(Of String)())
        Assert.Contains("Georgie", Main.ListBoxNamesGiven.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub NoPartOfNameChosenIsRefused()
        Dim result As DialogResult = DialogResult.OK
        Using ans As New MsgBoxAnswerer()
            ' The doubled space makes the entry at index 1 something other than a plain Robert,
            ' and the steps below expect it to be refused.
            AddGivenName("George  Robert", Sub(l)
                                               ' OK with nothing selected is refused with a
                                               ' message, and so is OK on index 1. That gives the
                                               ' two messages counted below.
                                               Click(l.btnOK)
                                               l.ListBox1.SelectedIndex = 1
                                               Click(l.btnOK)
                                               ' Read before Cancel is clicked. After both refusals
                                               ' the result is still None, meaning the dialog
                                               ' stayed open each time.
                                               result = l.DialogResult
                                               Click(l.btnCancel)
                                           End Sub)
            Assert.Equal(2, ans.Texts.Count)
        End Using
        Assert.Equal(DialogResult.None, result)
        Assert.DoesNotContain("Robert", Main.ListBoxNamesGiven.Items.Cast(Of String)())
    End Sub

    Private Sub SeeMarriages(act As Action(Of fSeeReorderRelationship))
        ' John has a source, which the main window can't show from the Family tab under Mono.
        Using ans As New MsgBoxAnswerer(), steps As New FormSteps
            ' The row is looked up by ID, so the test does not depend on where ID 3 sits in the
            ' person array.
            Main.DoubleClickPerson(GetPersonRowFromID("3"), 0)
            steps.Add(Of fSeeReorderRelationship)(Sub(r)
                                                       act(r)
                                                       Click(r.btnClose)
                                                   End Sub)
            Click(Main.btnSeeMarriage)
        End Using
    End Sub

    <Fact>
    Public Sub MovingASpouseUpChangesTheOrderInMarriageFile()
        SeeMarriages(Sub(r)
                         r.ListBox1.SelectedIndex = 1
                         Click(r.btnUp)
                     End Sub)
        Dim sLines As String() = File.ReadAllLines(gsFamilyPath & "marriage.xyt")
        ' After the move, the marriage line beginning 3,3,7 is expected before the one beginning
        ' 2,3,5. Spouse order is kept as line order in the file.
        Assert.True(Array.FindIndex(sLines, Function(s) s.StartsWith("""3"",""3"",""7""")) < Array.FindIndex(sLines, Function(s) s.StartsWith("""2"",""3"",""5""")))
        ' The grid's first spouse row follows the new order.
        Assert.Equal("Alice Green", Main.DataGridViewSpouse.Rows(0).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub SeeOpensTheChosenMarriage()
        Dim sID As String = Nothing
        SeeMarriages(Sub(r)
                         ' The outer queue's step is already running here, so this queue of its
                         ' own serves the marriage window that See opens from inside it.
                         Using steps As New FormSteps
                             steps.Add(Of fclsChildMarriage)(Sub(m)
                                                                 sID = m.TextBoxMarriageID.Text
                                                                 ' Undo closes the marriage window without changes,
                                                                 ' which lets the See click and then this step
                                                                 ' return.
                                                                 Click(m.btnUndo)
                                                             End Sub)
                             r.ListBox1.SelectedIndex = 1
                             Click(r.btnSee)
                         End Using
                     End Sub)
        ' The second entry in the list opens marriage 3.
        Assert.Equal("3", sID)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the family after each test lets the next test open it afresh.
        TestFamily.Close()
    End Sub
End Class
