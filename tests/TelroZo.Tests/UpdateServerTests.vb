Imports System.Diagnostics
Imports System.Net

' ModuleWeb's three jobs against the stand-in update server (stubs/UpdateServer.vb) on a free
' loopback port, reached through a proxy setting as the README starts TelroZo.
Public Class UpdateServerTests
    Implements IDisposable

    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly prc As Process
    Private ReadOnly oldProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        Directory.CreateDirectory(sDir)
        prc = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe"), "0") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = sDir})
        ' Takes the text after the first colon of the server's first output line as the port, so
        ' "x:5123" gives 5123; the proxy is process-wide, so every ModuleWeb request in these
        ' tests goes to the server.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & prc.StandardOutput.ReadLine().Split(":"c)(1))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' NoServerUnableToCheck may already have killed the server, so the kill is skipped then.
        If Not prc.HasExited Then prc.Kill()
        ' Restoring the proxy keeps later code from routing through a port that is now closed.
        WebRequest.DefaultWebProxy = oldProxy
        Directory.Delete(sDir, True)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesTellsNewerOrLatest()
        ' The server runs in sDir, so rewriting this file changes the version it reports between
        ' the two calls.
        File.WriteAllText(Path.Combine(sDir, "version.txt"), "9.9")
        Assert.StartsWith("A newer version (9.9) is available", TelroZo.ModuleWeb.IsLatestVersion())
        File.WriteAllText(Path.Combine(sDir, "version.txt"), "0.1")
        Assert.Equal("You are using the latest version", TelroZo.ModuleWeb.IsLatestVersion())
    End Sub

    <Fact>
    Public Sub AdminMessageComesAsDateAndText()
        File.WriteAllText(Path.Combine(sDir, "message.txt"), "20240315Server moves on Friday")
        Assert.Equal("2024-03-15Server moves on Friday", TelroZo.ModuleWeb.IsMessage())
    End Sub

    <Fact>
    Public Sub ErrorReportReachesServerLog()
        Dim sLog As String = Path.Combine(sDir, "xyerror.log")
        TelroZo.ModuleWeb.SendError("Form1", "Index was out of range", 9)
        ' Polls at most 100 times, 100 ms apart (about ten seconds); if the log never appears,
        ' ReadAllText below throws.
        For i As Integer = 1 To 100
            If File.Exists(sLog) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("ver: 1.0.0.0 name: Form1 errnum:  9 errdesc: Index was out of range" & vbLf, File.ReadAllText(sLog))
    End Sub

    <Fact>
    Public Sub NoServerUnableToCheck()
        prc.Kill()
        ' Waiting for the exit makes sure nothing still answers on the port before both calls.
        prc.WaitForExit()
        Assert.StartsWith("Unable to check latest version", TelroZo.ModuleWeb.IsLatestVersion())
        Assert.StartsWith("Unable to check latest message", TelroZo.ModuleWeb.IsMessage())
    End Sub
End Class
