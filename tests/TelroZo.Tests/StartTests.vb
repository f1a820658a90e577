Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensOnTheFamilyAndPersonOfXyftCfg()
        Using ans As New MsgBoxAnswerer()
            Dim f = TestFamily.Open()
            Assert.Equal("George", f.TextBoxForename.Text)
            Assert.Equal("1", f.TextBoxID.Text)
            Assert.Equal("", ans.AllText)
            TestFamily.Close()
        End Using
    End Sub
End Class
