Imports System.Reflection
Imports ReadGedcom

' Each test imports into its own temporary data folder (Form1's gsFilePath), deleted afterwards.
Public Class ImportTests
    Implements IDisposable

    ''' <summary>
    ''' Reaches Form1's private fields and methods by reflection.
    ''' </summary>
    Private Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' A new folder for each test instance, ending in '/', because the paths below are joined by
    ''' plain concatenation.
    ''' </summary>
    Private ReadOnly sData As String = Path.Combine(Path.GetTempPath(), "rg" & Guid.NewGuid().ToString("N")) & "/"
    Private ReadOnly sHere As String = AppDomain.CurrentDomain.BaseDirectory & "/"
    ''' <summary>
    ''' The path that Driver types into the open dialog; it is cleared after one use, so any later
    ''' open dialog is cancelled.
    ''' </summary>
    Private sGed As String = ""
    ''' <summary>
    ''' Set by a test so that Driver clicks Exit once during an import; Driver clears it before the
    ''' click.
    ''' </summary>
    Private bQuit As Boolean
    ''' <summary>
    ''' Titles of every Form2 that Driver closed, joined with no separator.
    ''' </summary>
    Private sShown As String = ""

    ''' <summary>
    ''' xUnit disposes each test's instance, so the data folder, with any imported family, goes
    ''' after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(sData) Then Directory.Delete(sData, True)
    End Sub

    ''' <summary>
    ''' Showing the form runs its Load first; gsFilePath is set after that, so the later clicks use
    ''' the test folder. TextBox1 takes the family name that the import will use.
    ''' </summary>
    Private Function NewForm(sName As String) As Form1
        Dim f As New Form1()
        f.Show()
        GetType(Form1).GetField("gsFilePath", BF).SetValue(f, sData)
        f.TextBox1.Text = sName
        Return f
    End Function

    ''' <summary>Answers the open dialog with sGed (then Cancel), closes Form2 and, if bQuit, clicks Exit once the import runs.</summary>
    Private Function Driver(f As Form1) As Timer
        ' The click under test blocks inside modal dialogs, so this Windows Forms timer fires from
        ' their message loops and can answer them.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not d.Visible Then Continue For
                                   If d.GetType().Name = "DialogForm" Then
                                       ' The file name box is the combo box with DropDown style;
                                       ' an empty sGed presses Cancel instead of Open.
                                       d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sGed
                                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = If(sGed = "", "Cancel", "Open")).PerformClick()
                                       sGed = ""
                                   ElseIf TypeOf d Is Form2 Then
                                       sShown &= d.Text
                                       CType(d, Form2).btnClose.PerformClick()
                                   End If
                               Next
                               ' 'Step 1 of 4' on btnOpenFile marks a running import. bQuit is
                               ' reset before the click, so Exit is pressed only once.
                               If bQuit AndAlso f.btnOpenFile.Text = "Step 1 of 4" Then
                                   bQuit = False
                                   f.btnExit.PerformClick()
                               End If
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Types the name, clicks "Get File to be Imported", answers Yes, picks sFile and confirms.</summary>
    Private Function Import(sName As String, sFile As String, ParamArray answers() As DialogResult) As List(Of String)
        sGed = sFile
        ' The answerer and the driver live only for the click. PerformClick returns after the
        ' import and all its dialogs are done, and a finished import is expected to leave the form
        ' hidden.
        Using f = NewForm(sName), ans As New MsgBoxAnswerer(answers), drv = Driver(f)
            f.btnOpenFile.PerformClick()
            Assert.False(f.Visible)
            ' The list is still readable after the Using ends, because the answerer's Dispose only
            ' stops its timer.
            Return ans.Texts
        End Using
    End Function

    Private Function Read(sName As String, sFile As String) As String
        ' Reads one written file of the imported family under families/<name>/.
        Return File.ReadAllText(sData & "families/" & sName & "/" & sFile)
    End Function

    <Fact>
    Public Sub StartsAndExitClosesTheWindowWhenIdle()
        ' With no import running, Exit must hide the window without showing any message.
        Using f = NewForm(""), ans As New MsgBoxAnswerer()
            Assert.True(f.Visible)
            f.btnExit.PerformClick()
            Assert.False(f.Visible)
            Assert.Empty(ans.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ImportWritesEveryPersonMarriageAssociationAndMediaLink()
        ' Only the first box is answered Yes; every later box gets the answerer's default, OK.
        Dim texts = Import("Smith", sHere & "family.ged", DialogResult.Yes)
        Assert.Equal(4, texts.Count)
        Assert.Contains("Import this file?", texts(1))
        Assert.Contains("Finished importing", texts(2))
        Assert.Contains("media files", texts(3))
        Dim sFam = sData & "families/Smith/"
        Assert.True(File.Exists(sFam & "gedcom_import.txt") And Directory.Exists(sFam & "links") And Directory.Exists(sFam & "my_files"))
        Dim sPerson = Read("Smith", "person.xyt")
        ' Person rows are quoted fields: ID, surname third, forenames fifth and sex seventh. For
        ' Tom (ID 3), the eleventh and twelfth fields hold parent IDs 1 and 2.
        Assert.Contains("""1"","""",""Smith"","""",""John Louis"",""York"",""M"",""1 JAN 1900"",", sPerson)
        ' A note of several lines is stored with CRLF between the lines.
        Assert.Contains("carpenter" & vbCrLf & "in York.", sPerson)
        Assert.Contains("A shared", sPerson)
        Assert.Contains("""3"","""",""Smith"","""",""Tom"","""",""M"","""","""","""",""1"",""2"",", sPerson)
        Assert.Contains("""5"","""",""Smith"","""","""","""","""","""","""","""",""3"",""4"",", sPerson)
        Dim sMarr = Read("Smith", "marriage.xyt")
        ' Marriage rows begin with an unquoted row number, followed by the two partners' quoted
        ' IDs and the date.
        Assert.Contains("1,""1"",""2"",""2 FEB 1925"",", sMarr)
        Assert.Contains("2,""3"",""4"","""",", sMarr)
        ' Skip(1) passes over each file's first line, so only data rows are compared.
        Assert.Equal({"1,""1"",""3"","""","""",""John to Tom"",""Tom to John"",", "3,""4"",""3"","""","""",""Ann to Tom"","""","},
                     File.ReadAllLines(sFam & "association.xyt").Skip(1))
        Assert.Equal({"""0"",""links\john.jpg"",""John at work"",", """1"",""links\mary.jpg"","""",", """3"",""links\wedding.jpg"","""","},
                     File.ReadAllLines(sFam & "source.xyt").Skip(1))
        ' Each link is a person ID and then a source index. Sorting makes the check independent of
        ' write order; persons 3, 4 and 5 all point to source index 3.
        Assert.Equal({"1,""0"","""",", "2,""1"","""",", "3,""3"","""",", "4,""3"","""",", "5,""3"","""","},
                     File.ReadAllLines(sFam & "linkpersonsource.xyt").Skip(1).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub MarriageWithoutWifeGoesToDiscardsAndUserIsTold()
        ' The third box, the notice of discarded lines, is answered No; the fourth gets the
        ' default OK.
        Dim texts = Import("Green", sHere & "discard.ged", DialogResult.Yes, DialogResult.OK, DialogResult.No)
        Assert.Contains("discarded", texts(2))
        Assert.Contains("Finished importing", texts(3))
        Assert.Contains("""@F1@"",""@I1@"","""","""","""",""1 HUSB @I1@", Read("Green", "discards.csv"))
        ' marriage.xyt keeps only its first line, which the other tests skip, so the family
        ' without a wife wrote no marriage row.
        Assert.Single(File.ReadAllLines(sData & "families/Green/marriage.xyt"))
        ' FAMC of a family with a husband only: father ID set, mother ID empty
        Assert.Contains("""2"","""",""Green"","""",""Bob"","""","""","""","""","""",""1"","""",", Read("Green", "person.xyt"))
    End Sub

    <Fact>
    Public Sub BadOrUsedFamilyNamesAreRefused()
        ' 'used' differs from the existing 'Used' only in case, yet must still count as taken; a
        ' slash or an empty name is refused as a file name.
        Directory.CreateDirectory(sData & "families/Used")
        For Each s In {"a/b", "used", ""}
            Using f = NewForm(s), ans As New MsgBoxAnswerer(DialogResult.Yes), drv = Driver(f)
                f.btnOpenFile.PerformClick()
                Assert.True(f.Visible)
                ' Two boxes: the first, answered Yes, and the refusal. The form stays visible
                ' because no import ran.
                Assert.Equal(2, ans.Texts.Count)
                Assert.Contains(If(s = "used", "already being used", "not allowed as a file name"), ans.Texts(1))
            End Using
        Next
        ' Only the folder made above exists, so none of the refused names created one.
        Assert.Single(Directory.GetDirectories(sData & "families"))
    End Sub

    <Fact>
    Public Sub CancelOnTheEncodingQuestionDoesNothingAndNoShowsForm2()
        ' The encoding question in the first click is answered Cancel and nothing follows. In the
        ' second click it is answered No, which shows Form2 with its advice.
        Using f = NewForm("Smith"), ans As New MsgBoxAnswerer(DialogResult.Cancel, DialogResult.No), drv = Driver(f)
            f.btnOpenFile.PerformClick()
            Assert.Equal("", sShown)
            f.btnOpenFile.PerformClick()
            Assert.Equal("Know your GEDCOM encoding", sShown)
            Assert.Equal(2, ans.Texts.Count)
            Assert.Contains("ANSI", ans.Texts(0))
            Assert.True(f.Visible)
        End Using
        ' No families folder appears, so neither answer began an import.
        Assert.False(Directory.Exists(sData & "families"))
    End Sub

    <Fact>
    Public Sub ExitDuringAnImportAsksToQuitAndStopsIt()
        Directory.CreateDirectory(sData)
        ' 3000 INDI records make the import run long enough for Driver to press Exit while it is
        ' still going.
        File.WriteAllLines(sData & "big.ged", Enumerable.Range(1, 3000).Select(Function(i) "0 @I" & i & "@ INDI"))
        bQuit = True
        ' The third box, the question whether to quit, is answered Yes, and the stopped import
        ' must leave no person.xyt.
        Dim texts = Import("Big", sData & "big.ged", DialogResult.Yes, DialogResult.OK, DialogResult.Yes)
        Assert.Contains("Quit this import?", texts(2))
        Assert.Equal(3, texts.Count)
        Assert.False(File.Exists(sData & "families/Big/person.xyt"))
    End Sub

    ' The rules the import rests on, called on Form1's own methods.

    <Fact>
    Public Sub NamesAreSplitIntoSurnameAndForenames()
        Using f As New Form1()
            ' The array is fetched once and read after each call, so the test relies on
            ' ExtractPersonName writing into this same array; row 0 takes the surname in field 2
            ' and the forenames in field 4.
            Dim p = CType(GetType(Form1).GetField("garrPerson", BF).GetValue(f), String(,))
            ' Slashes mark the surname: 'John Louis /Smith/' gives Smith and John Louis, a bare
            ' '/Smith/' leaves the forenames empty, and with no slashes the whole text becomes
            ' forenames.
            For Each c In {({"John Louis /Smith/", "Smith", "John Louis"}), ({"/Smith/", "Smith", ""}), ({"John Smith", "", "John Smith"})}
                GetType(Form1).GetMethod("ExtractPersonName", BF).Invoke(f, {c(0), 0})
                Assert.Equal({c(1), c(2)}, {p(2, 0), p(4, 0)})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FirstPassPadsThreeLetterTagsAndJoinsConcAndCont()
        Directory.CreateDirectory(sData & "families/Pass")
        ' Checked below: three-letter tags get a trailing '_' (SEX_, FAM_), and a record's @ID@
        ' moves after its tag. CONC joins text directly ('Carp' + 'enter'), while CONT joins with
        ' <BR/>. The NOTE record's own text becomes a level-1 NOTE line.
        File.WriteAllLines(sData & "pass.ged", {"0 @I1@ INDI", "1 SEX", "1 NOTE Carp", "2 CONC enter", "2 CONT in York", "0 @F1@ FAM", "0 @N1@ NOTE Shared", "1 CONT note"})
        Using f = NewForm("Pass")
            ' gsFamilyName chooses the folder under families/ that receives gedcom_import.txt.
            GetType(Form1).GetField("gsFamilyName", BF).SetValue(f, "Pass")
            Assert.True(GetType(Form1).GetMethod("ExtractFromGEDCOM", BF).Invoke(f, {sData & "pass.ged"}))
        End Using
        Dim lines = File.ReadAllLines(sData & "families/Pass/gedcom_import.txt")
        For Each s In {"0 INDI @I1@", "1 SEX_", "1 NOTE Carpenter<BR/>in York", "0 FAM_ @F1@", "0 NOTE @N1@", "1 NOTE Shared<BR/>note"}
            Assert.Contains(s, lines)
        Next
    End Sub

    <Fact>
    Public Sub RationaliseSourceSharesIndexesAndRationaliseOtherJoinsTwoWayPairs()
        Using f As New Form1()
            ' Field 1 holds the file and field 4 the index. After RationaliseSource the rows are
            ' ordered by file (a.jpg, a.jpg, b.jpg), the two a.jpg rows share index 1, and b.jpg
            ' keeps its 0.
            Dim src = New String(4, 2) {{"@A@", "@B@", "@C@"}, {"b.jpg", "a.jpg", "a.jpg"}, {"", "", ""}, {"", "", ""}, {"0", "1", "2"}}
            GetType(Form1).GetField("garrSource", BF).SetValue(f, src)
            GetType(Form1).GetMethod("RationaliseSource", BF).Invoke(f, Nothing)
            Assert.Equal({"a.jpg", "a.jpg", "b.jpg", "1", "1", "0"}, {src(1, 0), src(1, 1), src(1, 2), src(4, 0), src(4, 1), src(4, 2)})
            ' The rows @A@-@B@ and @B@-@A@ form a two-way pair: row 0 takes the reverse text 'ba'
            ' into field 6 and row 1's field 0 is emptied. The one-way @A@-@C@ row keeps field 6
            ' as Nothing.
            Dim oth = New String(6, 2) {{"0", "1", "2"}, {"@A@", "@B@", "@A@"}, {"@B@", "@A@", "@C@"}, {"", "", ""}, {"", "", ""}, {"ab", "ba", "ac"}, {Nothing, Nothing, Nothing}}
            GetType(Form1).GetField("garrOther", BF).SetValue(f, oth)
            GetType(Form1).GetMethod("RationaliseOther", BF).Invoke(f, Nothing)
            Assert.Equal({"0", "ba", "", "2", Nothing}, {oth(0, 0), oth(6, 0), oth(0, 1), oth(0, 2), oth(6, 2)})
        End Using
    End Sub
End Class
