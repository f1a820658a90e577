Public Class SmokeTests
    <Fact>
    Public Sub ExitClosesTheWindowWhenNoImportRuns()
        Using f As New ReadGedcom.Form1()
            f.Show()
            Using ans As New MsgBoxAnswerer()
                f.btnExit.PerformClick()
                Assert.False(f.Visible)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CancelOnTheEncodingQuestionDoesNothing()
        Using f As New ReadGedcom.Form1()
            f.Show()
            f.TextBox1.Text = "x y"
            Using ans As New MsgBoxAnswerer(DialogResult.Cancel)
                f.btnOpenFile.PerformClick()
                Assert.Equal(1, ans.Texts.Count)
                Assert.Contains("ANSI", ans.AllText)
            End Using
        End Using
    End Sub
End Class
