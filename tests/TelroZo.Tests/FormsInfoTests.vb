''' <summary>
''' Checks the start window, the About box and the Donate item of the main window in the free
''' version. Check pumps messages for up to twenty seconds while either background worker is busy,
''' so their completion handlers run, then reads a private string field of Form1 by reflection. The
''' start test first expects both results empty under the saved settings. It then deletes update.cfg
''' and message.cfg and reopens the window with the default proxy pointed at a local port, so both
''' checks must report that they were unable to check. The proxy is restored in Finally.
''' </summary>
Public Class FormsInfoTests
    Private ReadOnly Version As String = GetType(TelroZo.Form1).Assembly.GetName().Version.ToString

    Private Function Check(f As TelroZo.Form1, field As String) As String
        Dim t As Date = Now.AddSeconds(20)
        While (f.BackgroundWorker1.IsBusy Or f.BackgroundWorker2.IsBusy) And Now < t
            Application.DoEvents()
        End While
        Return f.GetType().GetField(field, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    <Fact>
    Public Sub StartWindowShowsVersionAndLicenceAndStartsTheChecksThatTheSettingsAllow()
        Dim f = TestFamily.Open(), proxy = Net.WebRequest.DefaultWebProxy
        Dim s = Application.OpenForms.OfType(Of TelroZo.frmStart).Single()
        Assert.Contains(Version, s.Label1.Text)
        Assert.Contains("Free version", s.Label2.Text)
        Assert.Equal("", Check(f, "msLatest") & Check(f, "msMessage"))
        TestFamily.Close()
        File.Delete(gsFilePath & "update.cfg")
        File.Delete(gsFilePath & "message.cfg")
        ' The checks go to a closed port on this machine.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            f = TelroZo.My.MyProject.Forms.Form1
            f.Show()
            Application.DoEvents()
            Assert.StartsWith("Unable to check", Check(f, "msLatest"))
            Assert.StartsWith("Unable to check", Check(f, "msMessage"))
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            TestFamily.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndFreeVersion()
        Dim f = TestFamily.Open(), seen As String = ""
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim a = Application.OpenForms.OfType(Of TelroZo.fAboutBox1).FirstOrDefault()
                                   ' The labels are read only once the About box is open and
                                   ' visible, and OK then closes it so that PerformClick returns.
                                   If a Is Nothing OrElse Not a.Visible Then Exit Sub
                                   seen = a.Label1.Text & a.Label2.Text & a.Label3.Text
                                   a.btnOK.PerformClick()
                               End Sub
            t.Start()
            f.ToolStripMenuItemAbout.PerformClick()
        End Using
        Assert.Contains(MB, seen)
        Assert.Contains(Version, seen)
        Assert.Contains("Free version", seen)
        TestFamily.Close()
    End Sub

    <Fact>
    Public Sub DonateInTheFreeVersionOpensFrmBuy()
        Dim f = TestFamily.Open()
        f.DonateToolStripMenuItem.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of TelroZo.frmBuy).Single().Visible)
        Assert.Empty(Application.OpenForms.OfType(Of TelroZo.fDonate))
        TestFamily.Close()
    End Sub
End Class
