' Reads and writes small settings files under gsFilePath, formats year text, and rewrites the
' family data files under gsFamilyPath from the global arrays. Each reader scans "Key=Value"
' lines, ignores lines without a key before "=", and starts from a default when the file is
' missing. GetYearFormat and GetTopmost store their results in the shared giYearPos and gbTopmost,
' which GetYear and other code read later. The Save methods rewrite the whole file so the readers
' can parse it again. Readers and writers use fixed VB file numbers, so two of them with the same
' number must not be open at once.
Partial Module Module1


#Region "Configuration"



#End Region

#Region "Arrays"

#End Region

    Function CheckUpdate() As Boolean
        ' if no config file then default is yes

        Dim strFileName As String
        Dim varLine As String
        Dim iPos As Integer

        Dim varLineField As String
        Dim varLineValue As String

        strFileName = gsFilePath & "update.cfg"

        ' Stays True when the file is missing or has no Check line; when there are several Check
        ' lines, the last one wins.
        CheckUpdate = True

        Try
            If System.IO.File.Exists(strFileName) = True Then
                ' File number 7 is the same one SaveUpdateVersion uses, so the two calls must not
                ' overlap.
                FileOpen(7, strFileName, OpenMode.Input)

                Do While Not EOF(7)
                    varLine = LineInput(7)
                    iPos = InStr(1, varLine, "=")
                    ' An iPos of 0 means no "=", and 1 means an empty key; both skip the line,
                    ' which is how the bracketed header line written by SaveUpdateVersion is
                    ' ignored.
                    If iPos > 1 Then
                        varLineField = Mid(varLine, 1, iPos - 1)
                        ' The key must match exactly, so "Check =True" gives the field "Check "
                        ' and is skipped.
                        If varLineField = "Check" Then
                            ' The trimmed text is converted implicitly to Boolean: "True" or
                            ' "False" convert, and any other text raises the mismatch handled
                            ' below, which leaves the value already held and stops reading.
                            CheckUpdate = Trim(Mid(varLine, iPos + 1))

                        Else

                        End If
                    End If


                Loop

                FileClose(7)

            End If

        Catch ex As Exception
            If Err.Number = 13 Then 'Type mismatch
                FileClose(7)
            Else
                MsgBox(Err.Description, , Err.Number)
            End If
        End Try

    End Function

    Function CheckLastMessage() As Long
        ' if no config file then default is 0

        Dim strFileName As String
        Dim varLine As String
        Dim iPos As Integer

        Dim varLineField As String
        Dim varLineValue As String

        ' Holds 0 until a Last line is read; 0 is also the result when the file is missing.
        CheckLastMessage = 0

        strFileName = gsFilePath & "message.cfg"

        Try
            If System.IO.File.Exists(strFileName) = True Then
                FileOpen(8, strFileName, OpenMode.Input)

                Do While Not EOF(8)
                    varLine = LineInput(8)
                    iPos = InStr(1, varLine, "=")
                    If iPos > 1 Then
                        varLineField = Mid(varLine, 1, iPos - 1)
                        If varLineField = "Last" Then
                            ' Implicit conversion to Long turns the stored yyyyMMdd text into a
                            ' number, for example "Last=12345678" returns 12345678; text that is
                            ' not numeric raises the mismatch handled below.
                            CheckLastMessage = Trim(Mid(varLine, iPos + 1))

                        Else

                        End If
                    End If


                Loop

                FileClose(8)

            End If

        Catch ex As Exception
            If Err.Number = 13 Then 'Type mismatch
                FileClose(8)
            Else
                MsgBox(Err.Description, , Err.Number)
            End If
        End Try

    End Function

    Sub GetTopmost()
        Dim strFileName As String
        Dim varLine As String
        Dim iPos As Integer

        Dim varLineField As String
        Dim varLineValue As String

        strFileName = gsFilePath & "topmost.cfg"

        Try
            ' Cleared before the file check so a missing file or missing key leaves the window not
            ' topmost.
            gbTopmost = False

            If System.IO.File.Exists(strFileName) = True Then
                FileOpen(6, strFileName, OpenMode.Input)

                Do While Not EOF(6)
                    varLine = LineInput(6)
                    iPos = InStr(1, varLine, "=")
                    If iPos > 1 Then
                        varLineField = Mid(varLine, 1, iPos - 1)
                        If varLineField = "Topmost" Then
                            ' CBool accepts "True" or "False"; other text raises an error that is
                            ' reported by the handler below.
                            gbTopmost = CBool(Trim(Mid(varLine, iPos + 1)))

                        Else

                        End If
                    End If


                Loop

                FileClose(6)

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Function GetYearFormat() As Boolean

        Dim strFileName As String
        Dim varLine As String
        Dim iPos As Integer

        Dim varLineField As String
        Dim varLineValue As String

        strFileName = gsFilePath & "year.cfg"

        Try
            ' Returns True only when a YearPos line holds 0 or 1, so a missing file or key gives
            ' False.
            GetYearFormat = False

            If System.IO.File.Exists(strFileName) = True Then
                FileOpen(2, strFileName, OpenMode.Input)

                Do While Not EOF(2)
                    varLine = LineInput(2)
                    iPos = InStr(1, varLine, "=")
                    If iPos > 1 Then
                        varLineField = Mid(varLine, 1, iPos - 1)
                        If varLineField = "YearPos" Then
                            ' Val reads the leading number and gives 0 for text with none, so
                            ' "YearPos=abc" stores 0 and counts as valid; a value such as 2 is
                            ' still stored in giYearPos even though the function then returns
                            ' False.
                            giYearPos = CInt(Val(Trim(Mid(varLine, iPos + 1))))
                            If giYearPos = 0 Or giYearPos = 1 Then GetYearFormat = True
                        Else

                        End If
                    End If


                Loop

                FileClose(2)

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function

    Sub SaveUpdateVersion(boo As Boolean)
        Try
            FileOpen(7, gsFilePath & "update.cfg", OpenMode.Output)
            ' The header has no "=", so CheckUpdate skips it when it reads the file back.
            PrintLine(7, "[Check for latest version on startup: True or False]")
            If boo = True Then
                PrintLine(7, "Check=True")
            Else
                PrintLine(7, "Check=False")
            End If
            FileClose(7)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Sub SaveLastMessage(str As String)
        Dim sFormatted As String
        Dim dDate As Date

        Try
            ' Any text other than these six choices leaves dDate at the default Date value, which
            ' formats as "00010101".
            Select Case str
                Case "Check again tomorrow"
                    dDate = DateAdd(DateInterval.Day, 1, Now)
                Case "Check again next week"
                    dDate = DateAdd(DateInterval.Day, 7, Now)
                Case "Check again next month"
                    dDate = DateAdd(DateInterval.Month, 1, Now)
                Case "Check again in 3 months"
                    dDate = DateAdd(DateInterval.Month, 3, Now)
                Case "Check again in 6 months"
                    dDate = DateAdd(DateInterval.Month, 6, Now)
                Case "Never check again"
                    ' A hundred years ahead serves as "never" while keeping the value a normal
                    ' date that CheckLastMessage can compare as yyyyMMdd.
                    dDate = DateAdd(DateInterval.Year, 100, Now)
            End Select

            ' The yyyyMMdd form gives a number that increases with the date once CheckLastMessage
            ' reads it as a Long.
            sFormatted = Format(dDate, "yyyyMMdd")

            FileOpen(8, gsFilePath & "message.cfg", OpenMode.Output)
            PrintLine(8, "[Check for message on startup: date as YYYYMMDD (20001122 will force check next time)]")
            PrintLine(8, "Last=" & sFormatted)
            FileClose(8)
        Catch ex As Exception
            ' Error 5 is passed to DoError5 and every other error is shown in a message box.
            If Err.Number = 5 Then DoError5() Else MsgBox(Err.Description)
        End Try
    End Sub

    Sub SaveTopmost(boo As Boolean)
        Try
            FileOpen(6, gsFilePath & "topmost.cfg", OpenMode.Output)
            PrintLine(6, "[Topmost: True or False]")
            Select Case boo
                Case True
                    PrintLine(6, "Topmost=True")
                Case False
                    PrintLine(6, "Topmost=False")
            End Select

            FileClose(6)
        Catch ex As Exception
            If Err.Number = 5 Then DoError5() Else MsgBox(Err.Description)
        End Try
    End Sub

    Sub SaveYearFormat(iYearPos As Integer)
        Try
            FileOpen(1, gsFilePath & "year.cfg", OpenMode.Output)
            ' The header contains "=", but its key "[Year Format 0" does not match "YearPos", so
            ' GetYearFormat ignores it.
            PrintLine(1, "[Year Format 0=Left 1=Right]")
            PrintLine(1, "YearPos=" & iYearPos)
            FileClose(1)
        Catch ex As Exception
            If Err.Number = 5 Then DoError5() Else MsgBox(Err.Description)
        End Try

    End Sub

    Function GetYear(ByVal sIn As String) As String
        Try
            ' Uses giYearPos as set by GetYearFormat: 1 takes the last four characters and any
            ' other value takes the first four, so "12 Mar 1850" gives "1850" with 1, while
            ' "1850-03-12" gives "1850" with 0.
            If giYearPos = 1 Then
                GetYear = Right(sIn, 4)
            Else
                GetYear = Left(sIn, 4)
            End If

            ' InStr returns a position, and Or on these integers is nonzero when any word is
            ' present; "circa 1850" with giYearPos 1 returns "c.1850".
            If InStr(sIn, "circa") Or InStr(sIn, "about") Or InStr(sIn, "approx") Then GetYear = "c." & GetYear

        Catch ex As Exception
            GetYear = "-"
            MsgBox(Err.Description)
        End Try
    End Function


    Function GetUserFolder() As String

        Dim strFileName As String
        Dim varLine As String
        Dim iPos As Integer

        Dim varLineField As String
        Dim varLineValue As String

        strFileName = gsFilePath & "folder.xyt"
        ' An empty string is returned when folder.xyt is missing or has no UserFolder line.
        GetUserFolder = ""
        Try
            If System.IO.File.Exists(strFileName) = True Then
                FileOpen(2, strFileName, OpenMode.Input)

                Do While Not EOF(2)
                    varLine = LineInput(2)
                    iPos = InStr(1, varLine, "=")
                    If iPos > 1 Then
                        varLineField = Mid(varLine, 1, iPos - 1)
                        If varLineField = "UserFolder" Then
                            GetUserFolder = Trim(Mid(varLine, iPos + 1))
                        Else

                        End If
                    End If


                Loop

                FileClose(2)

            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' There is no handler here, so any file error goes to the caller.
    ''' </summary>
    Sub SaveUserFolder(ByVal sFolder As String)
        ' The file is rewritten with only the UserFolder line, which is the line GetUserFolder
        ' looks for.
        FileOpen(1, gsFilePath & "folder.xyt", OpenMode.Output)
        PrintLine(1, "UserFolder=" & sFolder)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' strOldPath is joined directly to file names, so it must end with a path separator for the
    ''' copies to find anything.
    ''' </summary>
    Sub CreateCopyFile(ByVal strOldPath As String)
        ' if new version has extra field then copy from older version

        Dim bCopyFiles As Boolean

        Dim iPerson As Integer
        Dim iPersonField As Integer
        Dim iPersonFieldMax As Integer
        Dim iMarriage As Integer
        Dim iMarriageField As Integer
        Dim iMarriageFieldMax As Integer
        Dim iOther As Integer
        Dim iOtherField As Integer
        Dim iOtherFieldMax As Integer

        Dim iSource As Integer
        Dim iSourceField As Integer
        Dim iSourceFieldMax As Integer

        Dim iLinkPersonSource As Integer
        Dim iLinkPersonSourceField As Integer
        Dim iLinkPersonSourceFieldMax As Integer

        Dim strPersonIDName As String

        Try
            bCopyFiles = True

            FileOpen(1, gsFamilyPath & "person.xyt", OpenMode.Output)

            ' Arrays are indexed (field, record), so GetUpperBound(1) is the last record index,
            ' and each record becomes one line of Write fields ended by WriteLine.
            For iPerson = 0 To gArrPerson.GetUpperBound(1)
                ' Person records always write fields 0 to 17; marriage, association, link and
                ' source records below write 6, 7, 3 and 3 fields.
                For iPersonField = 0 To 17
                    Write(1, gArrPerson(iPersonField, iPerson))
                Next
                WriteLine(1)
            Next

            FileClose(1)

            FileOpen(1, gsFamilyPath & "marriage.xyt", OpenMode.Output)

            For iMarriage = 0 To gArrMarriage.GetUpperBound(1)
                For iMarriageField = 0 To 5
                    Write(1, gArrMarriage(iMarriageField, iMarriage))
                Next
                WriteLine(1)
            Next

            FileClose(1)

            FileOpen(1, gsFamilyPath & "association.xyt", OpenMode.Output)

            For iOther = 0 To gArrOther.GetUpperBound(1)
                For iOtherField = 0 To 6
                    Write(1, gArrOther(iOtherField, iOther))
                Next
                WriteLine(1)
            Next

            FileClose(1)

            FileOpen(1, gsFamilyPath & "linkpersonsource.xyt", OpenMode.Output)

            For iLinkPersonSource = 0 To gArrLinkPersonSource.GetUpperBound(1)
                For iLinkPersonSourceField = 0 To 2
                    Write(1, gArrLinkPersonSource(iLinkPersonSourceField, iLinkPersonSource))
                Next
                WriteLine(1)
            Next

            FileClose(1)

            FileOpen(1, gsFamilyPath & "source.xyt", OpenMode.Output)

            For iSource = 0 To gArrSource.GetUpperBound(1)
                For iSourceField = 0 To 2
                    Write(1, gArrSource(iSourceField, iSource))

                    ' This check sits inside the field loop, so it runs three times per source;
                    ' only the first run can copy, because after that the target file exists.
                    If bCopyFiles Then
                        ' Field 1 of a source record is a file name relative to both folders, and
                        ' an existing file in the new folder is never overwritten.
                        If My.Computer.FileSystem.FileExists(strOldPath & gArrSource(1, iSource)) Then
                            If My.Computer.FileSystem.FileExists(gsFamilyPath & gArrSource(1, iSource)) Then
                            Else
                                My.Computer.FileSystem.CopyFile(strOldPath & gArrSource(1, iSource), gsFamilyPath & gArrSource(1, iSource))
                            End If

                        End If
                    End If
                Next
                WriteLine(1)
            Next

            FileClose(1)

            strPersonIDName = ""

            ' copy photos
            For iPerson = 0 To gArrPerson.GetUpperBound(1)
                ' Photo names combine fields 4 and 2 with " id" and field 0, so fields "A", "B"
                ' and "12" give "A B id12" in the links folder.
                strPersonIDName = gArrPerson(4, iPerson) & " " & gArrPerson(2, iPerson) & " id" & gArrPerson(0, iPerson)
                ' Each of the .jpg, .jpeg and .gif extensions is checked on its own, so a person
                ' can have several photos copied, and none replaces an existing one.
                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & strPersonIDName & ".jpg") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & strPersonIDName & ".jpg") Then My.Computer.FileSystem.CopyFile(strOldPath & "links\" & strPersonIDName & ".jpg", gsFamilyPath & "links\" & strPersonIDName & ".jpg")

                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & strPersonIDName & ".jpeg") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & strPersonIDName & ".jpeg") Then My.Computer.FileSystem.CopyFile(strOldPath & "links\" & strPersonIDName & ".jpeg", gsFamilyPath & "links\" & strPersonIDName & ".jpeg")

                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & strPersonIDName & ".gif") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & strPersonIDName & ".gif") Then My.Computer.FileSystem.CopyFile(strOldPath & "links\" & strPersonIDName & ".gif", gsFamilyPath & "links\" & strPersonIDName & ".gif")

            Next

        Catch ex As Exception
            ' An error at any step shows its message and stops, so the files written before that
            ' step keep their new contents.
            MsgBox(Err.Description)

        End Try

    End Sub

End Module
