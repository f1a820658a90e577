' Stand-in for the COM object Microsoft.XMLHTTP, which CreateObject makes in ModuleWeb (Module1.WebAndZip.vb).
' Only the members the code calls: a synchronous GET through the framework's WebClient, which
' honours http_proxy under Mono. A failed request throws.
<System.Runtime.InteropServices.ProgId("Microsoft.XMLHTTP")>
Public Class XMLHTTP
    Private wc As New System.Net.WebClient
    Private sUrl As String
    Public responseText As String

    Public Sub Open(ByVal sMethod As String, ByVal sUrlA As String, ByVal bAsync As Boolean)
        sUrl = sUrlA
    End Sub

    Public Sub SetRequestHeader(ByVal sName As String, ByVal sValue As String)
        wc.Headers(sName) = sValue
    End Sub

    Public Sub send()
        responseText = wc.DownloadString(sUrl)
    End Sub
End Class
