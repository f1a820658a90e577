' Stand-in for the update server genealogy-updates.example that ModuleWeb (TelroZo/src/Module1.WebAndZip.vb)
' calls. Listens on 127.0.0.1 only (port from the command line, default 8765; 0 takes a free one and
' prints it) and takes requests as sent to a proxy or plainly. Serves, from the current folder:
' xyversion5up.php the text of version.txt, xymsg.php the text of message.txt (yyyyMMdd + text),
' and xyerror.php appends its decoded err report to xyerror.log.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Web

Module UpdateServer
    Sub Main(ByVal args() As String)
        Dim lsn As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 8765))
        lsn.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & CType(lsn.LocalEndpoint, IPEndPoint).Port)
        Do
            Using cli As TcpClient = lsn.AcceptTcpClient(), ns As NetworkStream = cli.GetStream()
                Dim rd As New StreamReader(ns)
                Dim sLine As String = rd.ReadLine() & "  "
                Do While rd.ReadLine() <> ""
                Loop
                Dim sBody As String = "", sStatus As String = "200 OK"
                Try
                    Dim u As New Uri(New Uri("http://localhost/"), sLine.Split(" "c)(1))
                    Select Case Path.GetFileName(u.AbsolutePath)
                        Case "xyversion5up.php"
                            sBody = File.ReadAllText("version.txt").Trim()
                        Case "xymsg.php"
                            sBody = File.ReadAllText("message.txt").Trim()
                        Case "xyerror.php"
                            File.AppendAllText("xyerror.log", HttpUtility.ParseQueryString(u.Query)("err") & vbLf)
                        Case Else
                            sStatus = "404 Not Found"
                    End Select
                Catch ex As Exception
                    sStatus = "500 Internal Server Error"
                    sBody = ex.Message
                End Try
                Console.WriteLine(sLine.Trim() & " -> " & sStatus)
                Dim b() As Byte = Text.Encoding.UTF8.GetBytes(sBody)
                Dim h() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & sStatus & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & _
                    "Content-Length: " & b.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                ns.Write(h, 0, h.Length)
                ns.Write(b, 0, b.Length)
            End Using
        Loop
    End Sub
End Module
