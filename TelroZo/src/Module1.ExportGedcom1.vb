' Writes a GEDCOM 5.5 text file from the module's global arrays: a header, then one INDI record
' per person row, one FAM record per marriage row, one SOUR record per source row, and a trailer.
' Links between records are found by scanning the arrays. FAMS and FAMC lines come from comparing
' person IDs with marriage spouse columns, and CHIL lines come from comparing each person's
' columns 10 and 11 with a family's spouses. Column 0 of each array supplies the ID inside the @I,
' @F and @SRC references. When a section has more than 300 rows, a progress bar appears and a stop
' flag is polled after each row, and the Finally block hides those controls and clears the flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System
Imports System.Text

Partial Module Module1

    ''' <summary>
    ''' The argument only becomes part of the output name, so the file is gsFilePath &amp;
    ''' "data\testa" &amp; str &amp; ".txt".
    ''' </summary>
    Sub ExportGedcom1(ByVal str As String)
        Try
            Dim iPerson, iMarr, P1 As Integer
            Dim bShowProgr, bHadLinks As Boolean
            bHadLinks = False
            ' iMarr is reused in each of the three sections as the row count that scales the
            ' progress bar.
            iMarr = gArrPerson.GetUpperBound(1)
            If iMarr > 300 Then
                bShowProgr = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If
            Dim sw As StreamWriter
            ' False overwrites any existing file, and Encoding.Unicode writes UTF-16, matching the
            ' CHAR UNICODE header line.
            sw = My.Computer.FileSystem.OpenTextFileWriter(gsFilePath & "data\testa" & str & ".txt", False, System.Text.Encoding.Unicode)
            sw.WriteLine("0 HEAD")
            sw.WriteLine("1 SOUR XY family Tree")
            sw.WriteLine("1 DATE " & Format(Now, "yyyy MMM dd"))
            sw.WriteLine("1 GEDC")
            sw.WriteLine("2 VERS 5.5")
            sw.WriteLine("1 CHAR UNICODE")

            Dim sH, sWife, sP1, sP2, sP3, sStr As String
            Dim Q2 As Integer
            For iPerson = 1 To gArrPerson.GetUpperBound(1)
                ' A row with an empty ID produces no record, but it still advances the progress
                ' bar below.
                If gArrPerson(0, iPerson) <> "" Then
                    sStr = gArrPerson(0, iPerson)
                    sw.WriteLine("0 @I" & sStr & "@ INDI")
                    ' Column 4 is the given name and column 2 the surname, so "Anna" and "Berg"
                    ' give "1 NAME Anna /Berg/".
                    sw.WriteLine("1 NAME " & gArrPerson(4, iPerson) & " /" & gArrPerson(2, iPerson) & "/")
                    sw.WriteLine("2 GIVN " & gArrPerson(4, iPerson))
                    sw.WriteLine("2 SURN " & gArrPerson(2, iPerson))
                    If gArrPerson(3, iPerson) <> "" Then
                        sw.WriteLine("2 ALIA " & gArrPerson(3, iPerson))
                    End If
                    sw.WriteLine("1 SEX " & gArrPerson(6, iPerson))
                    If gArrPerson(7, iPerson) <> "" Then
                        sw.WriteLine("1 BIRT")
                        sw.WriteLine("2 DATE " & gArrPerson(7, iPerson))
                    End If
                    If gArrPerson(9, iPerson) <> "" Then
                        sw.WriteLine("1 DEAT")
                        sw.WriteLine("2 DATE " & gArrPerson(9, iPerson))
                    End If
                    sP1 = sStr
                    If sP1 = "" Then sP1 = "x"
                    For P1 = 1 To gArrMarriage.GetUpperBound(1)
                        If gArrMarriage(1, P1) = sP1 Or gArrMarriage(2, P1) = sP1 Then sw.WriteLine("1 FAMS @F" & gArrMarriage(0, P1) & "@")
                    Next

                    sP2 = gArrPerson(10, iPerson) : sP3 = gArrPerson(11, iPerson)
                    ' A missing parent becomes "x", so an empty column 10 or 11 cannot match a
                    ' marriage whose spouse column is also empty.
                    If sP2 = "" Then sP2 = "x"
                    If sP3 = "" Then sP3 = "x"
                    For P1 = 1 To gArrMarriage.GetUpperBound(1)
                        ' A family counts as a parent family when its first spouse matches
                        ' field 10 and its second spouse matches field 11.
                        If gArrMarriage(1, P1) = sP2 And gArrMarriage(2, P1) = sP3 Then sw.WriteLine("1 FAMC @F" & gArrMarriage(0, P1) & "@")
                    Next
                    If gArrPerson(13, iPerson) <> "" Then sw.WriteLine(GetNoteForGedcom(gArrPerson(13, iPerson), 1))
                    If gArrPerson(14, iPerson) <> "" Then sw.WriteLine(GetNoteForGedcom(gArrPerson(14, iPerson), 1))

                    'other relations
                    For P1 = 1 To gArrOther.GetUpperBound(1)
                        ' A relation row is stored once but exported from both sides: column 5
                        ' notes go with the person in column 1, and column 6 notes go with the
                        ' person in column 2.
                        If gArrOther(1, P1) = sP1 Then
                            sw.WriteLine("1 ASSO @I" & gArrOther(2, P1) & "@")
                            If gArrOther(5, P1) <> "" Then sw.WriteLine(GetNoteForGedcom(gArrOther(5, P1), 2))
                        End If
                    Next
                    For P1 = 1 To gArrOther.GetUpperBound(1)
                        If gArrOther(2, P1) = sP1 Then
                            sw.WriteLine("1 ASSO @I" & gArrOther(1, P1) & "@")
                            If gArrOther(6, P1) <> "" Then sw.WriteLine(GetNoteForGedcom(gArrOther(6, P1), 2))
                        End If
                    Next
                    'sources
                    For P1 = 1 To gArrLinkPersonSource.GetUpperBound(1)
                        If gArrLinkPersonSource(0, P1) = sP1 Then
                            sw.WriteLine("1 SOUR @SRC" & gArrLinkPersonSource(1, P1) & "@")
                            sw.WriteLine(GetNoteForGedcom(gArrLinkPersonSource(2, P1), 2))
                        End If
                    Next
                End If

                If bShowProgr Then
                    ' With Option Strict Off, the Double result is converted to Integer. For
                    ' example, Maximum 100 at row 150 of 600 gives 25.
                    Form1.ProgressBar1.Value = Form1.ProgressBar1.Maximum * iPerson / iMarr
                    My.Application.DoEvents()
                    ' gbStop stays set after this Exit For, so each later section that shows
                    ' progress also stops after its first row.
                    If gbStop Then Exit For
                End If
            Next

            iMarr = gArrMarriage.GetUpperBound(1)
            ' bShowProgr is never reset, so once one section exceeds 300 rows, every later section
            ' updates the bar too.
            If iMarr > 300 Then
                bShowProgr = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If

            Dim sTemp As String
            Dim iTemp As Integer
            For iPerson = 1 To gArrMarriage.GetUpperBound(1)
                If gArrMarriage(0, iPerson) <> "" Then
                    sw.WriteLine("0 @F" & gArrMarriage(0, iPerson) & "@ FAM")
                    sH = gArrMarriage(1, iPerson)
                    sWife = gArrMarriage(2, iPerson)
                    ' "x" marks a missing spouse, so its HUSB or WIFE line is omitted.
                    If sH = "" Then sH = "x"
                    If sWife = "" Then sWife = "x"
                    If sH <> "x" Then sw.WriteLine("1 HUSB @I" & gArrMarriage(1, iPerson) & "@")
                    If sWife <> "x" Then sw.WriteLine("1 WIFE @I" & gArrMarriage(2, iPerson) & "@")
                    For P1 = 1 To gArrPerson.GetUpperBound(1)
                        ' A child is listed only when both parent columns equal this family's
                        ' spouse pair, which mirrors the FAMC test in the person loop. A family
                        ' with a missing spouse therefore gets no CHIL lines.
                        If gArrPerson(10, P1) = sH And gArrPerson(11, P1) = sWife Then sw.WriteLine("1 CHIL @I" & gArrPerson(0, P1) & "@")
                    Next
                    If gArrMarriage(3, iPerson) <> "" Then
                        sw.WriteLine("1 MARR")
                        sw.WriteLine("2 DATE " & gArrMarriage(3, iPerson))
                        ' The end of a marriage has no structured tag here and is written as free
                        ' NOTE text under MARR.
                        If gArrMarriage(4, iPerson) <> "" Then sw.WriteLine("2 NOTE Marriage ended " & gArrMarriage(4, iPerson))
                        If gArrMarriage(5, iPerson) <> "" Then
                            sw.WriteLine("2 NOTE")
                            sTemp = ""
                            sTemp = gArrMarriage(5, iPerson)
                            ' Each CRLF in the note starts a level-3 CONT line within the note
                            ' text.
                            sTemp = Replace(sTemp, vbCrLf, vbCrLf & "3 CONT ")

                            iTemp = 1
                            iTemp = 1
                            Do Until iTemp <= 0
                                ' InStrRev searches backward from position 220 for a space. If the
                                ' last space before that point is at 200, the first 200 characters
                                ' go out as a CONC line, and the remainder starts at that same
                                ' space.
                                iTemp = InStrRev(sTemp, " ", 220)
                                If iTemp > 0 Then
                                    sw.WriteLine("3 CONC " & Left(sTemp, iTemp))
                                    sTemp = Mid(sTemp, iTemp)
                                End If

                            Loop
                            sw.WriteLine("3 CONC " & sTemp)

                        End If
                    End If
                End If
                If bShowProgr Then
                    Form1.ProgressBar1.Value = Form1.ProgressBar1.Maximum * iPerson / iMarr
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next

            iMarr = gArrSource.GetUpperBound(1)
            For iPerson = 1 To gArrSource.GetUpperBound(1)
                sw.WriteLine("0 SOUR @SRC" & gArrSource(0, iPerson) & "@")
                Q2 = 0
                ' "links\" is six characters long, so Q2 + 6 points just past the backslash. For
                ' example, "C:\x\links\a.jpg" is written as "a.jpg".
                Q2 = InStr(gArrSource(1, iPerson), "links\")
                If Q2 > 0 Then
                    Q2 = Q2 + 6
                    sw.WriteLine("1 FILE " & Mid(gArrSource(1, iPerson), Q2))
                    ' This flag only triggers the "had links" message after the file is written.
                    bHadLinks = True
                Else
                    sw.WriteLine("1 FILE " & gArrSource(1, iPerson))
                End If
                If gArrSource(2, iPerson) <> "" Then sw.WriteLine(GetNoteForGedcom(gArrSource(2, iPerson), 2))
                If bShowProgr Then
                    ' iMarr now holds the source count, so the bar restarts its scale for this
                    ' section.
                    Form1.ProgressBar1.Value = Form1.ProgressBar1.Maximum * iPerson / iMarr
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next

            sw.WriteLine("0 TRLR")
            sw.Close()
            If bHadLinks Then MsgBox("had links")
        Catch ex As Exception
            ' Any exception is shown in a message box and not rethrown, so callers cannot tell
            ' that the export failed.
            MsgBox(ex.Message)
        Finally
            ' These lines run on success, on failure and after a stop, so the form and gbStop are
            ' always reset for the next export.
            Form1.ProgressBar1.Visible = False
            Form1.btnStop.Visible = False
            gbStop = False
        End Try
    End Sub

End Module
