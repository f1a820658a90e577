Public Class StartTests
    <Fact>
    Public Sub ProgramBuilds()
        Assert.NotNull(GetType(TelroZo.Form1))
    End Sub
End Class
