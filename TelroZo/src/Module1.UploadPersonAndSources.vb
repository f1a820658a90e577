' Writes the in-memory person, child-link, source and person-source arrays out as comma-delimited
' .xyt text files, either into an upload folder for the website or into the family folder.
' SavePersonForUpload first reads optional privacy settings from xyprivacy.cfg, then writes each
' eligible person row with its surname, forename and birth-year fields replaced according to those
' settings. SaveChildrenForUpload scans the same person array to build one line per parent listing
' child IDs. Every method uses file number 1, so the calls must run one after another and not
' nested. The CreateEmpty methods write a header row only.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Math
Imports VB2 = Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports System.Web 'for HTML processing
Imports System.Convert
Imports Ionic.Zip

Module Module1

    ''' <summary>
    ''' Both are used as folder prefixes joined straight onto file names, so each needs a trailing
    ''' path separator. gsFilePath leads to the upload and families folders, and gsFamilyPath to the
    ''' source files.
    ''' </summary>
    Public gsFilePath, gsFamilyPath As String

    ''' <summary>
    ''' Checked inside the long save loops after DoEvents; when it is true the loop stops early and
    ''' the file is closed holding only the rows written so far.
    ''' </summary>
    Public gbStop As Boolean

    ''' <summary>
    ''' Writes person_web.xyt with one record per visible person, applying privacy substitutions to
    ''' the name and birth-year fields.
    ''' </summary>
    Public Sub SavePersonForUpload()
        Try
            ' This is the default age window: a person with no death year whose birth year falls
            ' within this many years of the current year is covered by the privacy rules.
            Const kdefaultYearsAgo As Integer = 120
            Dim nYearsAgo As Integer = kdefaultYearsAgo

            Dim bReplaceDOB As Boolean = True
            Dim sReplaceDOBwith As String = "xxxx"
            Dim bReplaceForeNames As Boolean = False
            Dim sReplaceForenamesWith As String = "hidden"
            Dim bReplaceSurname As Boolean = False
            Dim sReplaceSurnameWith As String = "HIDDEN"
            Dim bAssumeUpdatedAreLiving As Boolean = True

            Dim sFile, TextLine As String

            Try
                'load in privacy settings if present
                sFile = gsFilePath & "xyprivacy.cfg"
                ' Each line is Name=Value and names are matched exactly, including case. Unknown
                ' names, and lines with no = after the first character, are ignored, so any
                ' missing setting keeps its default.
                FileOpen(1, sFile, OpenMode.Input)
                Do While Not EOF(1)
                    TextLine = LineInput(1)
                    Dim nPos As Integer = InStr(1, TextLine, "=")
                    If nPos > 1 Then
                        Dim sParameter As String
                        sParameter = VB.Left(TextLine, nPos - 1)
                        Select Case sParameter
                            Case "YearsAgo"
                                ' Val returns 0 for non-numeric text. A bad value therefore makes
                                ' the window zero, and the birth-year test below then matches only
                                ' years after the current one.
                                nYearsAgo = Val(VB.Trim(VB.Mid(TextLine, nPos + 1)))
                            Case "ReplaceDOB"
                                ' Flags treat any nonzero number as true; e.g. ReplaceDOB=1 turns
                                ' the replacement on, while ReplaceDOB=0 or plain text turns it
                                ' off.
                                bReplaceDOB = (Val(VB.Trim(VB.Mid(TextLine, nPos + 1))) <> 0)
                            Case "YearReplace"
                                sReplaceDOBwith = VB.Trim(VB.Mid(TextLine, nPos + 1))
                            Case "ReplaceForenames"
                                bReplaceForeNames = (Val(VB.Trim(VB.Mid(TextLine, nPos + 1))) <> 0)
                            Case "ReplaceForenamesWith"
                                sReplaceForenamesWith = VB.Trim(VB.Mid(TextLine, nPos + 1))
                            Case "ReplaceFamilyName"
                                bReplaceSurname = (Val(VB.Trim(VB.Mid(TextLine, nPos + 1))) <> 0)
                            Case "ReplaceFamilyNameWith"
                                sReplaceSurnameWith = VB.Trim(VB.Mid(TextLine, nPos + 1))
                            Case "AssumeUdatedAreLiving"
                                ' The value must convert with CBool (True, False or a number),
                                ' otherwise control jumps to the Catch and the rest of the file is
                                ' skipped. The result is then inverted, so
                                ' AssumeUdatedAreLiving=True leaves bAssumeUpdatedAreLiving False.
                                bAssumeUpdatedAreLiving = CBool(VB.Trim(VB.Mid(TextLine, nPos + 1)))
                                bAssumeUpdatedAreLiving = Not bAssumeUpdatedAreLiving
                        End Select
                    End If
                Loop
                FileClose(1)
            Catch ex As Exception
                ' Error 53 (file not found) is passed over silently, so a missing xyprivacy.cfg
                ' just leaves the defaults. Closing file 1 afterwards frees the number for the
                ' output file.
                If Err.Number = 53 Then
                ElseIf Err.Number = 5 Then
                    DoError5()
                Else
                    MsgBox(Err.Description)
                End If
                FileClose(1)
            End Try

            'save in family tree file format so that front end website can read in using same function as the GUI runs in the tree
            Dim i As Integer
            'save person file
            Dim nMaxPeople As Integer = gArrPerson.GetUpperBound(1)
            ' Trees with more than 300 rows show the progress bar and stop button and poll gbStop;
            ' smaller ones run without any UI updates.
            Dim bDelayedEscape As Boolean = (nMaxPeople > 300)
            If bDelayedEscape Then 'display progress bar
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If

            ' This overwrites any existing person_web.xyt and reuses file number 1, now that the
            ' privacy file has been closed.
            FileOpen(1, gsFilePath & "upload\" & "person_web.xyt", OpenMode.Output)

            ' Row 0 is skipped. Rows with an empty ID, or with column 1 set to Not Web or Hide,
            ' are left out entirely but still advance the progress bar.
            For i = 1 To gArrPerson.GetUpperBound(1)
                Dim bIsDead As Boolean
                If gArrPerson(0, i) <> "" And gArrPerson(1, i) <> "Not Web" And gArrPerson(1, i) <> "Hide" Then
                    Dim j As Integer
                    Dim YearOfBirth, YearOfDeath As Integer

                    Dim sTmp As String = ""

                    ' Birth and death years come from columns 7 and 9. Val yields 0 when GetYear
                    ' returns non-numeric text, so 0 marks an unknown year.
                    YearOfBirth = Val(GetYear(gArrPerson(7, i)))
                    YearOfDeath = Val(GetYear(gArrPerson(9, i)))

                    ' True when there is no usable death year and the birth year either lies
                    ' within the last nYearsAgo years or is unusable too. With the default of 120,
                    ' a birth 50 years ago gives True, one 130 years ago gives False, and no years
                    ' at all give True.
                    bIsDead = ((YearOfDeath <= 1000) And (YearOfBirth > Year(Now) - nYearsAgo)) Or ((YearOfDeath <= 1000) And (YearOfBirth <= 1000))
                    'doesn't work with unspecified dates - some are set as error or ****
                    For j = 0 To 1
                        ' Columns 0 and 1 are always written, passed only through StripQuotes.
                        sTmp = StripQuotes(gArrPerson(j, i))
                        FileSystem.Write(1, sTmp)
                    Next

                    ' When there is no birth or death year and bAssumeUpdatedAreLiving is set, the
                    ' original column 2 is written even though bIsDead is True in that case.
                    ' Otherwise bIsDead together with bReplaceSurname substitutes
                    ' sReplaceSurnameWith.
                    If YearOfBirth = 0 And YearOfDeath = 0 And bAssumeUpdatedAreLiving Then
                        sTmp = StripQuotes(gArrPerson(2, i))
                        FileSystem.Write(1, sTmp)
                    Else
                        If bIsDead And bReplaceSurname Then
                            FileSystem.Write(1, sReplaceSurnameWith)
                        Else
                            sTmp = StripQuotes(gArrPerson(2, i))
                            FileSystem.Write(1, sTmp)
                        End If
                    End If

                    ' An empty column 3 is written as it is, so the replacement text never fills a
                    ' blank field. A non-empty value follows the same surname rule as column 2.
                    If gArrPerson(3, i) = "" Then
                        'set the string no matter what
                        sTmp = StripQuotes(gArrPerson(3, i))
                        FileSystem.Write(1, sTmp)
                    ElseIf YearOfBirth = 0 And YearOfDeath = 0 And bAssumeUpdatedAreLiving Then
                        sTmp = StripQuotes(gArrPerson(3, i))
                        FileSystem.Write(1, sTmp)
                    Else
                        If bIsDead And bReplaceSurname Then
                            FileSystem.Write(1, sReplaceSurnameWith)
                        Else
                            sTmp = StripQuotes(gArrPerson(3, i))
                            FileSystem.Write(1, sTmp)
                        End If
                    End If

                    ' Column 4 follows the same pattern but uses the forename settings.
                    If YearOfBirth = 0 And YearOfDeath = 0 And bAssumeUpdatedAreLiving Then
                        sTmp = StripQuotes(gArrPerson(4, i))
                        FileSystem.Write(1, sTmp)
                    Else
                        If bIsDead And bReplaceForeNames Then
                            FileSystem.Write(1, sReplaceForenamesWith)
                        Else
                            sTmp = StripQuotes(gArrPerson(4, i))
                            FileSystem.Write(1, sTmp)
                        End If
                    End If

                    'sSex - so not filtered
                    For j = 5 To 6
                        ' Columns 5 and 6 are copied without any privacy filtering.
                        sTmp = StripQuotes(gArrPerson(j, i))
                        FileSystem.Write(1, sTmp)
                    Next

                    ' Only years strictly between 1000 and 2100 are written, and they go out as
                    ' numbers rather than quoted strings. For example, 1875 is written or replaced
                    ' by sReplaceDOBwith, while 0 or 2150 becomes an empty field. Column 8 is
                    ' never written.
                    If YearOfBirth > 1000 And YearOfBirth < 2100 Then
                        If bIsDead And bReplaceDOB Then
                            FileSystem.Write(1, sReplaceDOBwith)
                        Else
                            FileSystem.Write(1, YearOfBirth)
                        End If

                    Else
                        FileSystem.Write(1, "")
                    End If

                    ' The death year uses the same range check but is never replaced.
                    If YearOfDeath > 1000 And YearOfDeath < 2100 Then
                        FileSystem.Write(1, YearOfDeath)
                    Else
                        FileSystem.Write(1, "")
                    End If

                    ' Columns 10 to 14 and then 16 are copied, with the #ERROR 448# marker turned
                    ' into an empty field; column 15 is skipped.
                    For j = 10 To 14
                        If gArrPerson(j, i) <> "#ERROR 448#" Then
                            sTmp = StripQuotes(gArrPerson(j, i))
                            FileSystem.Write(1, sTmp)
                            'could hide child IDs here but currently not needed
                        Else
                            FileSystem.Write(1, "")
                        End If
                    Next

                    j = 16
                    If gArrPerson(j, i) <> "#ERROR 448#" Then
                        sTmp = StripQuotes(gArrPerson(j, i))
                        FileSystem.Write(1, sTmp)
                    Else
                        FileSystem.Write(1, "")
                    End If
                    ' Ends the record built by the preceding Write calls.
                    WriteLine(1)
                End If
                If bDelayedEscape Then 'update progress bar
                    ' Scales the bar to the row index; e.g. a Maximum of 100 at row 150 of 600
                    ' gives 25. DoEvents lets pending UI events run before gbStop is checked.
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * i / nMaxPeople)
                    My.Application.DoEvents()
                    If gbStop Then
                        Exit For
                    End If
                End If
            Next

            FileClose(1)

        Catch ex As Exception
            ' Closing file 1 here releases the number for later saves even when the loop failed
            ' midway.
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes person_children_web.xyt: one record per visible person with at least one visible
    ''' child, holding that person's ID followed by each child ID.
    ''' </summary>
    Public Sub SaveChildrenForUpload()
        Try
            'save in family tree file format 
            Dim nMaxPeople As Integer = gArrPerson.GetUpperBound(1)
            Dim bDelayedEscape As Boolean = (nMaxPeople > 300)
            If bDelayedEscape Then 'display progress bar
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If

            FileOpen(1, gsFilePath & "upload\" & "person_children_web.xyt", OpenMode.Output)

            For i As Integer = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(0, i) <> "" And gArrPerson(1, i) <> "Not Web" And gArrPerson(1, i) <> "Hide" Then
                    'write ID then child details
                    Dim sID As String = gArrPerson(0, i)
                    ' sChildIDs grows by ReDim Preserve after each match, so it always has one
                    ' unused slot at the end; only indices below nChildCount are written.
                    Dim sChildIDs(0) As String
                    Dim nChildCount As Integer = 0
                    'find all children
                    For j As Integer = 1 To gArrPerson.GetUpperBound(1)
                        ' Every row is scanned for each parent, so the time taken grows with the
                        ' square of the row count. A row counts as a child when column 10 or 11
                        ' equals the parent's ID and the row itself is not Not Web or Hide.
                        If gArrPerson(1, j) <> "Not Web" And gArrPerson(1, j) <> "Hide" Then
                            If gArrPerson(10, j) = sID Or gArrPerson(11, j) = sID Then
                                sChildIDs(nChildCount) = gArrPerson(0, j)
                                nChildCount += 1
                                ReDim Preserve sChildIDs(nChildCount)
                            End If
                        End If
                    Next
                    ' People without children get no line at all, so readers of this file cannot
                    ' assume there is one record per person.
                    If nChildCount > 0 Then

                        FileSystem.Write(1, gArrPerson(0, i))
                        For k As Integer = 0 To nChildCount - 1 Step 1
                            FileSystem.Write(1, sChildIDs(k))
                        Next
                        WriteLine(1)
                    End If
                End If
                If bDelayedEscape Then 'update progress bar
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * i / nMaxPeople)
                    My.Application.DoEvents()
                    If gbStop Then
                        Exit For
                    End If
                End If
            Next

            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes source.xyt containing only the header fields ID, SourcePath and Text, replacing any
    ''' existing file.
    ''' </summary>
    Public Sub CreateEmptySource()
        Try
            FileOpen(1, gsFamilyPath & "source.xyt", OpenMode.Output)
            FileSystem.Write(1, "ID")
            FileSystem.Write(1, "SourcePath")
            FileSystem.Write(1, "Text")

            WriteLine(1)
            FileClose(1)
        Catch ex As Exception
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes linkpersonsource.xyt containing only the header fields PersonID, SourceID and
    ''' Comment, replacing any existing file.
    ''' </summary>
    Public Sub CreateEmptyLinkPersonSource()
        Try
            FileOpen(1, gsFamilyPath & "linkpersonsource.xyt", OpenMode.Output)
            FileSystem.Write(1, "PersonID")
            FileSystem.Write(1, "SourceID")
            FileSystem.Write(1, "Comment")

            WriteLine(1)
            FileClose(1)
        Catch ex As Exception
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    Public Sub CreateEmptyAltNames(ByVal sFile As String)
        Try
            ' sFile is inserted unchanged between names- and .xyt to form the file name under the
            ' families folder.
            FileOpen(1, gsFilePath & "families\names-" & sFile & ".xyt", OpenMode.Output)
            FileSystem.Write(1, "Group")
            FileSystem.Write(1, "Name")
            WriteLine(1)
            FileClose(1)
        Catch ex As Exception
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites both source.xyt and linkpersonsource.xyt from gArrSource and gArrLinkPersonSource,
    ''' writing three fields for each row whose first column is not empty.
    ''' </summary>
    Public Sub SaveSource()
        Try
            Dim i, j As Integer

            'save source file
            FileOpen(1, gsFamilyPath & "source.xyt", OpenMode.Output)

            ' Unlike the person loops, these loops include row 0.
            For i = 0 To gArrSource.GetUpperBound(1)
                If gArrSource(0, i) <> "" Then
                    For j = 0 To 2
                        ' The #ERROR 448# marker becomes an empty field, so it never reaches the
                        ' file.
                        If gArrSource(j, i) <> "#ERROR 448#" Then
                            FileSystem.Write(1, gArrSource(j, i))
                        Else
                            FileSystem.Write(1, "")
                        End If
                    Next
                    WriteLine(1)
                End If
            Next

            FileClose(1)


            ' The source file is closed first so that number 1 can be reopened for the link file.
            ' These rows are written the same way as in SaveLinkPersonSource.
            FileOpen(1, gsFamilyPath & "linkpersonsource.xyt", OpenMode.Output)

            For i = 0 To gArrLinkPersonSource.GetUpperBound(1)
                If gArrLinkPersonSource(0, i) <> "" Then
                    For j = 0 To 2
                        If gArrLinkPersonSource(j, i) <> "#ERROR 448#" Then
                            FileSystem.Write(1, gArrLinkPersonSource(j, i))
                        Else
                            FileSystem.Write(1, "")
                        End If
                    Next
                    WriteLine(1)
                End If
            Next

            FileClose(1)

        Catch ex As Exception
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites only linkpersonsource.xyt, using the same row filter and three-column layout as the
    ''' second half of SaveSource.
    ''' </summary>
    Public Sub SaveLinkPersonSource()
        Try
            Dim i, j As Integer

            FileOpen(1, gsFamilyPath & "linkpersonsource.xyt", OpenMode.Output)

            For i = 0 To gArrLinkPersonSource.GetUpperBound(1)
                If gArrLinkPersonSource(0, i) <> "" Then
                    For j = 0 To 2
                        If gArrLinkPersonSource(j, i) <> "#ERROR 448#" Then
                            FileSystem.Write(1, gArrLinkPersonSource(j, i))
                        Else
                            FileSystem.Write(1, "")
                        End If
                    Next
                    WriteLine(1)
                End If
            Next
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
End Module
