Imports System.Reflection
Imports TelroZo

' Tools > Options (Date Format, Topmost, Start) and the two Help checks' forms, opened by the
' main window's own menus and background-worker handlers.
Public Class FormsOptionsTests
    Implements IDisposable

    ''' <summary>Runs act on the named form once it is visible (the caller shows it modally).</summary>
    Private Shared Sub WhenShown(name As String, act As Action(Of Form))
        ' Stopping the timer before act ensures act runs only once on the form it found.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Application.OpenForms(name) finds a form by its Name property and
                               ' gives Nothing when no open form has that name.
                               Dim frm As Form = Application.OpenForms(name)
                               If frm Is Nothing OrElse Not frm.Visible Then Return
                               t.Stop()
                               act(frm)
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Cfg(name As String) As String
        ' A missing config file reads as empty text, so the Contains asserts fail instead of
        ' throwing.
        Return If(File.Exists(gsFilePath & name), File.ReadAllText(gsFilePath & name), "")
    End Function

    Private Shared Sub Finish(f As Form1, worker As String, field As String, text As String)
        ' Sets the private result field that the worker would fill, then invokes the worker's
        ' completed handler by reflection with null sender and arguments. This opens the Help
        ' window with no network check.
        GetType(Form1).GetField(field, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, text)
        GetType(Form1).GetMethod(worker & "_RunWorkerCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
    End Sub

    <Fact>
    Public Sub DateFormatOkRebuildsViewWithYearAtChosenSide()
        Dim f = TestFamily.Open()
        ' Ticking RadioButton1 and then pressing Cancel must neither write year.cfg nor change the
        ' children grid.
        WhenShown("fYearFormat", Sub(d)
                                     CType(d, fYearFormat).RadioButton1.Checked = True
                                     CType(d, fYearFormat).btnCancel.PerformClick()
                                 End Sub)
        f.ToolStripMenuItemDateFormat.PerformClick()
        Assert.False(File.Exists(gsFilePath & "year.cfg"))
        Assert.Equal("1880-", f.DataGridViewChildren.Rows(0).Cells(3).Value)
        Dim shown As Boolean
        WhenShown("fYearFormat", Sub(d)
                                     ' RadioButton2 is read before anything is changed, showing
                                     ' the option the dialog opens with.
                                     shown = CType(d, fYearFormat).RadioButton2.Checked
                                     CType(d, fYearFormat).RadioButton1.Checked = True
                                     CType(d, fYearFormat).btnOK.PerformClick()
                                 End Sub)
        f.ToolStripMenuItemDateFormat.PerformClick()
        Assert.True(shown)
        Assert.Contains("YearPos=0", Cfg("year.cfg"))
        ' After OK, the fourth cell of the first child row shows the other year layout, and
        ' YearPos=0 is saved.
        Assert.Equal("05 J-", f.DataGridViewChildren.Rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub TopmostOkSetsAndSavesIt()
        Dim f = TestFamily.Open()
        WhenShown("fTopmost", Sub(d)
                                  CType(d, fTopmost).CheckBox1.Checked = True
                                  CType(d, fTopmost).btnCancel.PerformClick()
                              End Sub)
        f.TopmostToolStripMenuItem.PerformClick()
        ' Or evaluates both operands on Booleans, so after Cancel neither the flag nor the file
        ' may be set.
        Assert.False(gbTopmost Or File.Exists(gsFilePath & "topmost.cfg"))
        ' shown starts as True, so a dialog that never opened fails the later Assert.False.
        Dim shown As Boolean = True
        WhenShown("fTopmost", Sub(d)
                                  shown = CType(d, fTopmost).CheckBox1.Checked
                                  CType(d, fTopmost).CheckBox1.Checked = True
                                  CType(d, fTopmost).btnOK.PerformClick()
                              End Sub)
        f.TopmostToolStripMenuItem.PerformClick()
        Assert.False(shown)
        Assert.Contains("Topmost=True", Cfg("topmost.cfg"))
        f.btnHome.PerformClick()
        Assert.True(gbTopmost)
    End Sub

    <Fact>
    Public Sub StartOptionsOkWritesXyftCfg()
        Dim f = TestFamily.Open()
        WhenShown("fStartOptions", Sub(d)
                                       CType(d, fStartOptions).CheckBox1.Checked = True
                                       CType(d, fStartOptions).CheckBox2.Checked = True
                                       CType(d, fStartOptions).btnOK.PerformClick()
                                   End Sub)
        f.StartToolStripMenuItemStart.PerformClick()
        ' The two ticked boxes appear as AncestralView and StartMaximized set to True, alongside
        ' the current person's id and the family name.
        Dim s = Cfg("xyft.cfg")
        Assert.Contains("StartID=1", s)
        Assert.Contains("Dataset=" & TestFamily.FamilyName, s)
        Assert.Contains("AncestralView=True", s)
        Assert.Contains("StartMaximized=True", s)
    End Sub

    <Fact>
    Public Sub MessageOkSavesNextCheckDate()
        Dim f = TestFamily.Open()
        Dim m = TelroZo.My.MyProject.Forms
        ' The file content before the run is kept to show that Cancel writes nothing.
        Dim before = File.ReadAllText(gsFilePath & "message.cfg")
        Finish(f, "BackgroundWorker1", "msMessage", "2030-01-01 Hello")
        m.fCheckMessage.btnCancel.PerformClick()
        Assert.Equal(before, File.ReadAllText(gsFilePath & "message.cfg"))
        ' The second run shows the form again, and OK with the next-week choice stores today plus
        ' seven days as a yyyyMMdd number, which CheckLastMessage reads back.
        Finish(f, "BackgroundWorker1", "msMessage", "2030-01-01 Hello")
        Assert.Equal("2030-01-01 Hello", m.fCheckMessage.LabelText.Text)
        m.fCheckMessage.ComboBox1.Text = "Check again next week"
        m.fCheckMessage.btnOK.PerformClick()
        Assert.Equal(CLng(Format(DateAdd(DateInterval.Day, 7, Now), "yyyyMMdd")), CheckLastMessage())
    End Sub

    <Fact>
    Public Sub VersionClosingSavesStartUpCheck()
        Dim f = TestFamily.Open()
        ' A failure text as the result must still open fCheckVersion.
        Finish(f, "BackgroundWorker2", "msLatest", "Unable to check latest version")
        Dim v = TelroZo.My.MyProject.Forms.fCheckVersion
        Assert.True(v.Visible)
        ' RadioButton2 with OK saves Check=False, after which CheckUpdate returns False.
        v.RadioButton2.Checked = True
        v.btnOK.PerformClick()
        Assert.Contains("Check=False", Cfg("update.cfg"))
        Assert.False(CheckUpdate())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestFamily.Close()
        ' These shared flags are changed by the Options tests, so each one is reset after every
        ' test.
        gbTopmost = False
        gbStartMaximized = False
        gbStartAncestralView = False
    End Sub
End Class
