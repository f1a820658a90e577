' Writes the marriage and association tables held in the global two-dimensional arrays
' gArrMarriage and gArrOther to comma-delimited text files, either as full saves or as web upload
' copies. The upload routines also build per-person index files that list every marriage or
' association ID naming each exportable person from gArrPerson. Every file routine writes through
' VB file number 1, so one must finish before another starts. Long upload runs show Form1's
' progress bar and stop button and poll gbStop between rows. The module also splits note text into
' GEDCOM NOTE/CONC/CONT lines and asks before an export file is overwritten.
Imports System.IO
Imports Ionic.Zip

Partial Module Module1

    Public Sub CreateEmptyMarriage()
        Try
            ' Output mode truncates any existing file, and this header row is all that remains.
            ' Write quotes each field and separates fields with commas, and WriteLine ends the
            ' record.
            FileOpen(1, gsFamilyPath & "marriage.xyt", OpenMode.Output)
            Write(1, "MarriageID")
            Write(1, "MaleID")
            Write(1, "FemaleID")
            Write(1, "DateOfMarriage")
            Write(1, "EndOfMarriage")
            Write(1, "Notes")
            WriteLine(1)
            FileClose(1)
        Catch ex As Exception
            ' Error 5 goes to DoError5, and every other error is only shown to the user.
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub SaveMarriage()
        Dim i As Integer
        Dim n As Integer
        Dim ex As Exception
        Try
            FileOpen(1, gsFamilyPath & "marriage.xyt", OpenMode.Output)
            ' Starts at index 0, so the row at index 0 is saved too, while the upload exports
            ' start at 1. Slots whose ID column is empty are left out of the file.
            For i = 0 To gArrMarriage.GetUpperBound(1)
                If gArrMarriage(0, i) <> "" Then
                    ' Six columns (0–5), in the same order as the header from CreateEmptyMarriage.
                    For n = 0 To 5
                        Write(1, gArrMarriage(n, i))
                    Next
                    WriteLine(1)
                End If
            Next
            FileClose(1)
        Catch ex
            ' Closes the handle on failure so that the next routine can reuse file number 1.
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub SaveMarriageForUpload()
        Dim bProgress As Boolean
        Dim i As Integer
        Dim li As Integer
        Dim n As Integer
        Dim m As Integer
        Dim sOutput As String
        Dim ex As Exception
        Try
            ' li is used both for the 300-row threshold and as the progress denominator. With li =
            ' 600, row 150 sets the bar to a quarter of Maximum. li can't be zero when the bar is
            ' used.
            li = gArrMarriage.GetUpperBound(1)
            If li > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If
            FileOpen(1, gsFilePath & "upload\marriage_web.xyt", OpenMode.Output)
            For m = 1 To gArrMarriage.GetUpperBound(1)
                If gArrMarriage(0, m) <> "" Then
                    sOutput = ""
                    For i = 0 To 5
                        ' Cells holding the "#ERROR 448#" marker are exported as empty fields, and
                        ' all others pass through StripQuotes.
                        If gArrMarriage(i, m) <> "#ERROR 448#" Then
                            Write(1, StripQuotes(gArrMarriage(i, m)))
                        Else
                            Write(1, "")
                        End If
                    Next
                    WriteLine(1)
                End If
                If bProgress Then
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * m / li)
                    ' DoEvents lets a click on btnStop set gbStop. Exit For then leaves a partial
                    ' file holding the rows written so far, and the file is still closed.
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            FileClose(1)
        Catch ex
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub SavePersonMarriageForUpload()
        Dim bProgress As Boolean
        Dim i As Integer
        Dim n As Integer
        Dim li As Integer
        Dim lm As Integer
        Dim m As Integer
        Dim sPersonID As String
        Dim sMarriageID() As String
        Dim ex As Exception
        Dim j As Integer, k As Integer

        Try
            li = gArrPerson.GetUpperBound(1)
            If li > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If
            FileOpen(1, gsFilePath & "upload\person_marriage_web.xyt", OpenMode.Output)
            For k = 1 To gArrPerson.GetUpperBound(1)
                ' Only persons with an ID are exported, and only when column 1 is neither "Not
                ' Web" nor "Hide".
                If gArrPerson(0, k) <> "" And gArrPerson(1, k) <> "Not Web" And gArrPerson(1, k) <> "Hide" Then
                    sPersonID = gArrPerson(0, k)
                    ' The array starts with one slot and grows by one after each match, so i is
                    ' the count of IDs found and the last slot is always unused.
                    ReDim sMarriageID(0)
                    i = 0
                    For j = 1 To gArrMarriage.GetUpperBound(1)
                        ' A person matches whether they are in column 1 or column 2. Each marriage
                        ' row is scanned once per person, so the cost is persons × marriages.
                        If gArrMarriage(1, j) = sPersonID Or gArrMarriage(2, j) = sPersonID Then
                            sMarriageID(i) = gArrMarriage(0, j)
                            i = i + 1
                            ReDim Preserve sMarriageID(i)
                        End If
                    Next
                    ' Persons with no marriages get no line. A person found in M3 and M7 gets the
                    ' record "P1","M3","M7".
                    If i > 0 Then
                        Write(1, sPersonID)
                        For m = 0 To i - 1
                            Write(1, sMarriageID(m))
                        Next
                        WriteLine(1)
                    End If
                End If
                If bProgress Then
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * k / li)
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            FileClose(1)
        Catch ex
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub CreateEmptyOther()
        Try
            ' Seven header columns, matching the seven fields SaveOther writes.
            FileOpen(1, gsFamilyPath & "association.xyt", OpenMode.Output)
            Write(1, "AssociationID")
            Write(1, "LeftID")
            Write(1, "RightID")
            Write(1, "DateOfAssociation")
            Write(1, "EndOfAssociation")
            Write(1, "LeftNotes")
            Write(1, "RightNotes")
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

    Public Sub SaveOther()
        Dim i As Integer
        Dim n As Integer
        Dim ex As Exception

        Try
            FileOpen(1, gsFamilyPath & "association.xyt", OpenMode.Output)
            For i = 0 To gArrOther.GetUpperBound(1)
                If gArrOther(0, i) <> "" Then
                    ' Columns 0–6, including the second notes column.
                    For n = 0 To 6
                        Write(1, gArrOther(n, i))
                    Next
                    WriteLine(1)
                End If
            Next
            FileClose(1)
        Catch ex
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub SaveOtherForUpload()
        Dim bProgress As Boolean
        Dim i As Integer
        Dim li As Integer
        Dim n As Integer
        Dim m As Integer
        Dim sOutput As String
        Dim ex As Exception

        Try
            li = gArrOther.GetUpperBound(1)
            If li > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If
            FileOpen(1, gsFilePath & "upload\other_web.xyt", OpenMode.Output)
            For m = 1 To gArrOther.GetUpperBound(1)
                If gArrOther(0, m) <> "" Then
                    sOutput = ""
                    ' Only columns 0–5 go to the upload file, so column 6 of gArrOther is not
                    ' exported here.
                    For i = 0 To 5
                        If gArrOther(i, m) <> "#ERROR 448#" Then
                            Write(1, StripQuotes(gArrOther(i, m)))
                        Else
                            Write(1, "")
                        End If
                    Next
                    WriteLine(1)
                End If
                If bProgress Then
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * m / li)
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            FileClose(1)
        Catch ex
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

    Public Sub SavePersonOtherForUpload()
        Dim bProgress As Boolean
        Dim i As Integer
        Dim n As Integer
        Dim li As Integer
        Dim lm As Integer
        Dim m As Integer
        Dim sPersonID As String
        Dim sMarriageID() As String
        Dim ex As Exception
        Dim j As Integer, k As Integer

        Try
            li = gArrPerson.GetUpperBound(1)
            If li > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If
            FileOpen(1, gsFilePath & "upload\person_other_web.xyt", OpenMode.Output)
            For k = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(0, k) <> "" And gArrPerson(1, k) <> "Not Web" And gArrPerson(1, k) <> "Hide" Then
                    sPersonID = gArrPerson(0, k)
                    ReDim sMarriageID(0)
                    i = 0
                    For j = 1 To gArrOther.GetUpperBound(1)
                        ' The same scan as SavePersonMarriageForUpload, matching on either of the
                        ' two ID columns of an association.
                        If gArrOther(1, j) = sPersonID Or gArrOther(2, j) = sPersonID Then
                            sMarriageID(i) = gArrOther(0, j)
                            i = i + 1
                            ReDim Preserve sMarriageID(i)
                        End If
                    Next
                    If i > 0 Then
                        Write(1, sPersonID)
                        For m = 0 To i - 1
                            Write(1, sMarriageID(m))
                        Next
                        WriteLine(1)
                    End If
                End If
                If bProgress Then
                    Form1.ProgressBar1.Value = CInt(Form1.ProgressBar1.Maximum * k / li)
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            FileClose(1)
        Catch ex
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub


    Public Function GetNoteForGedcom(ByVal strNote As String, ByVal iLevel As Integer) As String
        Dim sBuffer As String = ""
        Dim iPosition As Integer
        Dim sResult As String
        Dim bSplit As Boolean
        Dim sTest As String

        ' Sets the return value to an empty string first, so the function returns "" if an
        ' exception is caught.
        GetNoteForGedcom = sBuffer
        Try
            'allow cr, lf and ()"
            sBuffer = iLevel & " NOTE"
            sResult = ""
            iPosition = 1
            sTest = "  "
            bSplit = False
            sResult = strNote
            sResult = Replace(sResult, vbNewLine, Chr(7))
            While sResult <> ""
                iPosition = 79
                ' Scans backward from position 79 for two adjacent characters whose codes are
                ' 65–122 (letters and the few symbols between Z and a), so a cut falls between
                ' them. For a 100-letter note, the pair at 79/80 matches and the first chunk is 79
                ' characters.
                While iPosition >= 2 And Not bSplit
                    sTest = Mid(sResult, iPosition, 2)
                    ' Near the end of a short remainder, Mid returns fewer than two characters, so
                    ' those positions are skipped.
                    If Len(sTest) = 2 Then
                        If Asc(Left(sTest, 1)) >= 65 And Asc(Left(sTest, 1)) <= 122 Then
                            If Asc(Right(sTest, 1)) >= 65 And Asc(Right(sTest, 1)) <= 122 Then
                                bSplit = True
                            End If
                        End If
                    End If
                    iPosition = iPosition - 1
                End While
                ' On a match, iPosition has already been decremented, so Left(..., iPosition + 1)
                ' ends just before the second character of the pair. If no pair is found,
                ' iPosition ends at 1 and the chunk is two characters. Trim runs only on split
                ' chunks.
                sBuffer = sBuffer & vbNewLine & iLevel + 1 & " CONC " & If(bSplit, Trim(Left(sResult, iPosition + 1)), Left(sResult, iPosition + 1))
                ' The rest of the text continues right after the chunk, so no character is dropped
                ' or repeated.
                sResult = Mid(sResult, iPosition + 2)
                ' Reset so that the inner scan runs again for the next chunk.
                bSplit = False
            End While
            ' With iLevel = 1, the output reads "1 NOTE", then "2 CONC ..." chunks, and each
            ' original line break becomes "2 CONT ".
            sBuffer = Replace(sBuffer, Chr(7), vbNewLine & iLevel + 1 & " CONT ")
            Return sBuffer
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function CheckBeforeExport(ByVal strIn As String) As Boolean
        Dim sAllFiles() As String
        Dim sCurrent As String
        Dim bResult As Boolean
        Try
            bResult = True
            ' strIn is used as a wildcard pattern in the top level of my_files. Any match means a
            ' file of that name already exists.
            For Each sCurrent In My.Computer.FileSystem.GetFiles(gsFamilyPath & "my_files\", FileIO.SearchOption.SearchTopLevelOnly, strIn)
                bResult = False
            Next
            If Not bResult Then
                ' The user's Yes turns the result back to True. When nothing matched, the result
                ' is True without asking.
                If MsgBox("Do you want replace the existing file?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Overwrite") = MsgBoxResult.Yes Then
                    bResult = True
                End If
            End If
            Return bResult
        Catch ex As Exception
            ' After an error no value is assigned, so the function returns False and the export is
            ' treated as not allowed.
            MsgBox(ex.Message, , MB)
        End Try
    End Function

End Module
