' Counts open forms by name, asks a web service about newer versions and current messages, reports
' errors to it in the background, and packs or unpacks zip archives. The three web methods each
' build a query URL and send a synchronous GET through a late-bound XMLHTTP object. They read the
' plain-text reply, or send it and ignore the reply when reporting an error. No state is shared
' between calls. Failures are caught inside each method and become either a fixed message string
' or a False result.
Imports System.ComponentModel
Imports Ionic.Zip
Imports System.IO
Imports System.Web
Partial Module Module1
    ''' <summary>
    ''' Returns how many open forms have the given name. A form opened twice under one name counts
    ''' as two.
    ''' </summary>
    Public Function FormCount(ByVal frmname As String) As Long
        Dim frm As Form, lngCount As Long
        For Each frm In My.Application.OpenForms
            ' StrComp with Text comparison ignores case, so "frmMain" matches "FRMMAIN".
            If StrComp(frm.Name, frmname, CompareMethod.Text) = 0 Then
                lngCount = lngCount + 1
            End If
        Next
        FormCount = lngCount
    End Function
    Public Function IsLoaded(ByVal frmname As String) As Boolean
        IsLoaded = FormCount(frmname) > 0
    End Function
End Module
Module ModuleWeb

    Public Function IsLatestVersion() As String
        Dim sDummy As String = "Unable to check latest version", myX As Object 'XMLHTTP Object
        Dim sUrl As String, FF As Integer
        Dim ss As String
        Const sVersionChecker As String = "http://genealogy-updates.example/xyversion5up.php?i="
        Dim sThisVersion As String
        Try
            ' get latest version
            sThisVersion = ""
            FF = FreeFile()
            ss = ""
            Dim strLastModifiedTime As String = ""
            Dim strLic As String = ""
            If System.IO.File.Exists(gsFilePath & "yxb8x2.dat") = True Then
                ' The file's last write time, plus 4807 hours, is converted to text in the current
                ' culture's date format and sent as the i parameter. It stays empty when the file
                ' is missing.
                strLastModifiedTime = CStr(DateAdd(DateInterval.Hour, 4807, System.IO.File.GetLastWriteTime(gsFilePath & "yxb8x2.dat")))
            End If
            If System.IO.File.Exists(gsFilePath & "licence.xyt") = True Then
                ' get the licence
                FileOpen(FF, gsFilePath & "licence.xyt", OpenMode.Input)
                Do While Not EOF(FF)
                    ss = LineInput(FF)
                    ' Only licence lines containing the marker are kept. They are joined with no
                    ' separator between them.
                    If InStr(ss, "X-M3TB") <> 0 Then
                        strLic = strLic & ss
                    End If
                Loop
                FileClose(FF)
            End If
            sThisVersion = String.Format("{0}", My.Application.Info.Version.ToString)
            sThisVersion = Left(sThisVersion, Len(sThisVersion) - 4)
            Randomize()
            ' The random rnd value makes each request URL different, so a cached earlier reply is
            ' not reused.
            sUrl = sVersionChecker & strLastModifiedTime & "&e=" & strLic & "&v=" & sThisVersion & "&rnd=" & Rnd()
            myX = CreateObject("Microsoft.XMLHTTP")
            ' Open the request -
            myX.Open("GET", sUrl, False)
            ' Send the request -
            myX.SetRequestHeader("Content-type", "text/xml")
            ' Open was given False, so send blocks the caller until the server replies.
            myX.send()
            ' Get response 
            Dim strInfo As String
            strInfo = myX.responseText
            ' Both sides are compared as numbers. With "5.1" installed and a reply of "5.2", the
            ' else branch runs.
            If CDbl(sThisVersion) >= CDbl(strInfo) Then
                sDummy = "You are using the latest version"
            Else
                ' A reply of ten or more characters is not treated as a version number, so the
                ' default "Unable to check" text is returned.
                If Len(strInfo) < 10 Then
                    sDummy = "A newer version (" & strInfo & ") is available" & vbCrLf & _
                        "This can be downloaded from the XY Family Tree website"
                End If
            End If
            IsLatestVersion = sDummy
        Catch ex As Exception
            ' Only error number 53 gets the connection-problem wording. Any other exception,
            ' including a non-numeric reply failing CDbl, gives the generic text.
            If Err.Number = 53 Then
                ' file not found
                sDummy = "Unable to check latest version - connection problem"
            Else
                sDummy = "Unable to check latest version"
            End If
            IsLatestVersion = sDummy
        End Try
    End Function

    Public Function IsMessage() As String
        Const sVersionChecker As String = "http://genealogy-updates.example/xymsg.php?rnd="
        Dim sThisVersion As String
        Dim sUrl As String, myX As Object, sDay As String, sResponse As String, sMonth As String
        Dim sLastMsg As String = "20110101"
        Try
            Randomize()
            sUrl = sVersionChecker & CStr(Rnd())
            myX = CreateObject("Microsoft.XMLHTTP")
            ' Open the request -
            myX.Open("GET", sUrl, False)
            ' Send the request -
            myX.SetRequestHeader("Content-type", "text/xml")
            myX.send()
            ' Get response -
            sResponse = myX.responseText
            sThisVersion = ""
            sMonth = ""
            sDay = ""
            ' The reply is read as four, two and two characters followed by free text. For
            ' example, "12345678abc" becomes "1234-56-78abc". A reply shorter than eight
            ' characters just yields shorter pieces.
            sThisVersion = Left(sResponse, 4)
            sMonth = Mid(sResponse, 5, 2)
            sDay = Mid(sResponse, 7, 2)
            sLastMsg = sThisVersion & "-" & sMonth & "-" & sDay & Mid(sResponse, 9)
            IsMessage = sLastMsg
        Catch ex As Exception
            If Err.Number = 53 Then
                ' file not found
                sLastMsg = "Unable to check latest message - connection problem"
            Else
                sLastMsg = "Unable to check latest message"
            End If
            IsMessage = sLastMsg
        End Try
    End Function

    ''' <summary>
    ''' Each call hands its arguments to a new worker and starts it.
    ''' </summary>
    Public Sub SendError(ByVal s1a As String, ByVal s2a As String, ByVal l3a As Long)
        Try
            Dim bwError As New BackgroundWorker
            AddHandler bwError.DoWork, AddressOf HandleError_DoWork
            ' The array order is name, description, number. HandleError_DoWork reads the values
            ' back by these positions.
            bwError.RunWorkerAsync(New Object() {s1a, s2a, l3a})
            ' do the web part in the background
        Catch ex As Exception
            ' This only catches failures in starting the worker. Errors raised during the web call
            ' are caught inside HandleError_DoWork.
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub HandleError_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim myX As Object, strVersionsA As String, strError As String, strUser As String, sUrl As String, sFinal As String
        Try
            strVersionsA = My.Application.Info.Version.ToString
            strError = ""
            Dim oArgs() As Object = e.Argument
            ' Str gives a positive number a leading space, so 5 appears as " 5".
            strError = "ver: " & strVersionsA & " name: " & oArgs(0) & " errnum: " & Str(oArgs(2)) & " errdesc: " & oArgs(1)
            ' The whole text is URL-encoded so that spaces, ampersands and other characters in the
            ' description cannot break the query string.
            strError = HttpUtility.UrlEncode(strError)
            myX = CreateObject("Microsoft.XMLHTTP")
            strUser = HttpUtility.UrlEncode("not used")
            sUrl = "http://genealogy-updates.example/xyerror.php?err=" & strError & "&usr=" & strUser
            ' Open the request -
            myX.Open("GET", sUrl, False)
            ' Send the request -
            myX.SetRequestHeader("Content-type", "text/xml")
            myX.send()
            ' Get response -
            sFinal = myX.responseText
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub


End Module

Module modZip
    Public Function UnzipXYX(ByVal strZipToUnpack As String, ByVal strExtractDirectory As String) As Boolean
        Try
            Dim ZipFileName As String = strZipToUnpack
            Dim TargetDirectory As String = strExtractDirectory

            Using zip1 As ZipFile = ZipFile.Read(ZipFileName)
                For Each e As ZipEntry In zip1
                    ' Any entry whose resolved path falls outside the target folder is skipped and
                    ' not extracted.
                    If Not IsInsideFolder(TargetDirectory, e.FileName) Then
                        Continue For
                    End If
                    e.Extract(TargetDirectory, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            Return True
        Catch ex As Exception
            ' After an exception the function ends without a Return, so it yields False.
            MsgBox(Err.Description)
        End Try
    End Function
    Private Function IsInsideFolder(ByVal strBase As String, ByVal strEntryName As String) As Boolean
        ' An empty or missing base folder means the current directory.
        Dim strRoot As String = Path.GetFullPath(If(String.IsNullOrEmpty(strBase), ".", strBase))
        If Not strRoot.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            ' The trailing separator stops a sibling folder from passing the prefix test. For
            ' example, "C:\data2\x" does not start with "C:\data\".
            strRoot = strRoot & Path.DirectorySeparatorChar
        End If
        Dim strFull As String = Path.GetFullPath(Path.Combine(strRoot, strEntryName))
        ' The second test accepts an entry that resolves to the root itself, such as ".", whose
        ' full path lacks the trailing separator.
        Return strFull.StartsWith(strRoot, StringComparison.OrdinalIgnoreCase) OrElse _
            String.Equals(strFull & Path.DirectorySeparatorChar, strRoot, StringComparison.OrdinalIgnoreCase)
    End Function
    Public Function ZipToXYX(ByVal strDirectory As String, ByVal strTargetZip As String) As Boolean
        Try
            Using zip As ZipFile = New ZipFile
                ' Adds the directory's contents, including subfolders, to the new archive.
                zip.AddDirectory(strDirectory)
                zip.Save(strTargetZip)
            End Using
            Return True
        Catch ex As Exception
            ' As with unzipping, any failure shows the error text and the function returns False.
            MsgBox(Err.Description)
        End Try
    End Function
End Module
