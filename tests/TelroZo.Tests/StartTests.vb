Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensOnTheFamilyAndPersonOfXyftCfg()
        Dim f = TestFamily.Open()
        Assert.Equal("George", f.TextBoxForename.Text)
        Assert.Equal("1", f.TextBoxID.Text)
        Assert.Equal("", TestFamily.OpenMessages)
        TestFamily.Close()
    End Sub
End Class
