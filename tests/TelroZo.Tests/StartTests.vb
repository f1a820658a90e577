''' <summary>
''' Opens the main window twice and expects person 1, George, both times: first through TestFamily,
''' then from a new default instance with gsFilePath cleared, so filepath.cfg alone must restore the
''' data folder.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensOnTheFamilyAndPersonOfXyftCfg()
        Dim f = TestFamily.Open()
        Assert.Equal("George", f.TextBoxForename.Text)
        Assert.Equal("1", f.TextBoxID.Text)
        Assert.Equal("", TestFamily.OpenMessages)
        TestFamily.Close()
        ' filepath.cfg in its documented form, ";filepath=<folder>", names the data folder.
        File.WriteAllText(Path.Combine(Application.StartupPath, "filepath.cfg"), ";filepath=" & Application.StartupPath & vbCrLf)
        ' Cleared so that only filepath.cfg can set the folder again.
        gsFilePath = ""
        f = TelroZo.My.MyProject.Forms.Form1
        Using New MsgBoxAnswerer()
            f.Show()
            Application.DoEvents()
        End Using
        Assert.Equal(TestFamily.DataPath, gsFilePath)
        Assert.Equal("George", f.TextBoxForename.Text)
        TestFamily.Close()
        File.Delete(Path.Combine(Application.StartupPath, "filepath.cfg"))
    End Sub
End Class
