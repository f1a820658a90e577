''' <summary>
''' Imports a GEDCOM genealogy file into a new folder under families\ as quoted comma-separated .xyt
''' tables. The open button checks the family name and the chosen file, then MakeTheNewFiles runs
''' the stages in order. ExtractFromGEDCOM rewrites the input as gedcom_import.txt with fixed tag
''' columns, and ExtractFromGEDCOM2 parses that file into class-level two-dimensional string arrays.
''' The Rationalise and Make...Index methods then merge duplicates and build lookup lists, and the
''' writers turn GEDCOM IDs into row numbers. Every array grows by one spare last column at a time,
''' and the shared gbExit and gbSuccess flags carry quit requests and failures between stages.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Used as the title of the message boxes the form raises.
    ''' </summary>
    Public Const MB As String = "XY Family Tree"
    ''' <summary>
    ''' Base folder for all output, always ending in a backslash; GetFilePath resets it at load, and
    ''' every writer appends "families\" and the family name to it.
    ''' </summary>
    Dim gsFilePath As String = Application.StartupPath & "\"
    ''' <summary>
    ''' Folder searched for filepath.cfg; GetFilePath sets it to the program folder before reading.
    ''' </summary>
    Dim gsConfigPath As String = Application.StartupPath & "\"
    ''' <summary>
    ''' Copied from TextBox1 before each import; it names the family subfolder that every reader and
    ''' writer opens.
    ''' </summary>
    Dim gsFamilyName As String = ""
    ''' <summary>
    ''' Columns are the first dimension and people the second. The parser fills 0 GEDCOM ID, 1 first
    ''' FAMC family ID, 2 surname, 4 forenames, 5 birth place, 6 sex, 7 birth date, 9 death date, 12
    ''' death place, 14 alternative names, 15 raw record lines, 16 _UID and 17 modification time.
    ''' WritePerson_csv then derives 10 and 11, the parents' new IDs, and writes columns 0 to 17
    ''' only.
    ''' </summary>
    Private garrPerson(18, 0) As String  'indexes, meanings and data for people, marriages, associations, notes and sources
    ''' <summary>
    ''' One family per second-dimension index; column 5 collects every raw line of the family
    ''' record, and the husband and wife columns hold GEDCOM person IDs until WriteFamily_csv
    ''' converts them.
    ''' </summary>
    Private garrFamily(5, 0) As String
    ''' <summary>
    ''' Association rows: 0 the row's own index as text (blanked when RationaliseOther merges a
    ''' reverse pair), 1 the person holding the ASSO line, 2 the associated person's ID, 5 its note,
    ''' 6 the reverse record's note.
    ''' </summary>
    Private garrOther(6, 0) As String
    ''' <summary>
    ''' Note records: column 0 is the note's GEDCOM ID and column 1 the concatenated lines of its
    ''' record.
    ''' </summary>
    Private garrNote(2, 0) As String
    ''' <summary>
    ''' Media rows created from OBJE lines under people and FILE lines under families;
    ''' RationaliseSource sorts them before WriteSource_csv reads them.
    ''' </summary>
    Private garrSource(4, 0) As String
    ''' <summary>
    ''' Tag last seen at each level 0 to 10 in the current record; a line looks up its parent's tag
    ''' at index level-1, and setting one level clears every deeper one.
    ''' </summary>
    Private garrCurrentLevel(10) As String
    ''' <summary>
    ''' Person IDs in array order; a person's new numeric ID is its position here plus one, found
    ''' with Array.IndexOf.
    ''' </summary>
    Private garrSwapID(0) As String
    ''' <summary>
    ''' One-dimensional copies of column 0 of garrFamily, garrNote and garrSource, so that
    ''' Array.IndexOf can find a row by GEDCOM ID.
    ''' </summary>
    Private gidxFamily(0) As String
    Private gidxNote(0) As String
    Private gidxSource(0) As String
    ''' <summary>
    ''' Set by the Exit button; each long loop checks it after DoEvents and stops, and
    ''' MakeTheNewFiles skips the remaining stages.
    ''' </summary>
    Private gbExit As Boolean = False
    ''' <summary>
    ''' Set when WriteSource_csv writes any source row, which triggers the media-files message at
    ''' the end.
    ''' </summary>
    Private gbHasImages As Boolean = False

    ''' <summary>
    ''' Starts True and is cleared by any caught exception, so one failure anywhere turns the final
    ''' message into "Import Failed".
    ''' </summary>
    Dim gbSuccess As Boolean = True

    ''' <summary>
    ''' Runs once at form load. Both paths are reset to the program folder first, so a missing or
    ''' unreadable config leaves output next to the program.
    ''' </summary>
    Private Sub GetFilePath()
        'configuration file stores the path to the place where GEDCOM file conversion will take place
        Dim strCfgLine As String
        Dim iFileNum As Integer
        gsConfigPath = Application.StartupPath & "\"
        gsFilePath = Application.StartupPath & "\"
        Try
            strCfgLine = ""
            ' FreeFile supplies an unused legacy file number, so this read cannot clash with
            ' handles already open.
            iFileNum = FreeFile()
            If System.IO.File.Exists(gsConfigPath & "\filepath.cfg") Then
                FileOpen(iFileNum, gsConfigPath & "\filepath.cfg", OpenMode.Input)
                Do While Not EOF(iFileNum)
                    strCfgLine = LineInput(iFileNum)
                    ' "filepath=" is 9 characters, so the value starts 9 after the key, e.g.
                    ' "filepath=D:\Trees" or ";filepath=D:\Trees" sets "D:\Trees\". If several lines
                    ' match, the last one wins. Without the file, the program folder is used.
                    If InStr(strCfgLine, "filepath=") <> 0 Then gsFilePath = Mid(strCfgLine, InStr(strCfgLine, "filepath=") + 9) & "\"
                Loop
                FileClose(iFileNum)
            Else
                gsFilePath = Application.StartupPath & "\"
            End If
        Catch e As Exception
            MsgBox("Error in path to files", MsgBoxStyle.OkOnly, MB)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only for a non-empty name with no character the file system forbids in file
    ''' names. Because Or evaluates both sides, a Nothing name reaches IndexOfAny, which throws; the
    ''' catch then shows the error and the function returns its default, False.
    ''' </summary>
    Public Function ValidateName(ByVal strName As String) As Boolean
        Try
            Dim invalidChars() As Char = System.IO.Path.GetInvalidFileNameChars
            ' An empty name would put the family's files straight into the families folder.
            If strName = "" Or strName.IndexOfAny(invalidChars) > -1 Then
                ValidateName = False
            Else
                ValidateName = True
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' Used only as a divisor for progress bars.
    ''' </summary>
    Public Function CountFileRows(ByVal fName As String) As Long
        'return the number of rows in a file
        Dim linecount As Long = 0
        Dim sIn As String
        Try
            Using reader As New System.IO.StreamReader(fName)
                ' The count is raised once more for the final ReadLine that returns Nothing, so a
                ' 3-line file gives 4 and an empty file gives 1; the progress fraction therefore
                ' stays just under 1.
                Do
                    sIn = reader.ReadLine()
                    linecount += 1
                Loop Until IsNothing(sIn)
                reader.Close()
            End Using
            CountFileRows = linecount
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' Undoes the "&lt;BR/&gt;" markers that ExtractFromGEDCOM writes for CONT lines, e.g.
    ''' "Born&lt;BR/&gt;at sea" comes back as two lines. The parameter is untyped, so CStr converts
    ''' whatever the arrays hold.
    ''' </summary>
    Private Function Reformat(ByVal sIn) As String
        ' make newline tags into real newlines
        Try
            Reformat = Replace(CStr(sIn), "<BR/>", vbNewLine)
        Catch ex As Exception
            Reformat = CStr(sIn)
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    Private Function ExtendPersonFile(ByVal sex As String) As String
        'garrPerson is the array which holds the PERSON file before it is changed to CSV and written to disk
        Try
            Dim iPerson As Integer, sPid As String
            iPerson = UBound(garrPerson, 2)
            sPid = "@IXYFT" & iPerson & "TFYX@"
            garrPerson(0, iPerson) = sPid
            garrPerson(2, iPerson) = "UNKNOWN"
            garrPerson(4, iPerson) = "unknown"
            garrPerson(6, iPerson) = sex
            ReDim Preserve garrPerson(18, iPerson + 1)
            ExtendPersonFile = sPid
        Catch ex As Exception
            ExtendPersonFile = "0"
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a folder under families\ already has this name, ignoring case. It returns
    ''' False when the families folder is missing or nothing matches.
    ''' </summary>
    Private Function CheckFamilyNames(ByVal strIn As String) As Boolean
        Dim strFamName As String
        Dim strDir As String
        Try
            If Not My.Computer.FileSystem.DirectoryExists(gsFilePath & "families\") Then Return False
            For Each foundFile As String In My.Computer.FileSystem.GetDirectories(gsFilePath & "families\", FileIO.SearchOption.SearchTopLevelOnly)
                strDir = foundFile
                ' "families\" is 9 characters, so the name starts 10 after the base path. E.g.
                ' base "C:\T\" (5 characters) and folder "C:\T\families\Smith" give Mid from 15,
                ' i.e. "Smith".
                strFamName = Mid(strDir, Len(gsFilePath) + 10)
                If LCase(strFamName) = LCase(strIn) Then CheckFamilyNames = True
            Next
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole import for one chosen file. Each stage after the first is skipped once gbExit
    ''' is set, and the indexes must be built after parsing and merging but before any writer runs,
    ''' because the writers search them.
    ''' </summary>
    Private Sub MakeTheNewFiles(ByVal strIn As String)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Re-reads the name because the text box could have changed since the click handler
            ' checked it.
            gsFamilyName = TextBox1.Text
            If Not ValidateName(gsFamilyName) Then
                MsgBox("Family name must be letters without spaces. Hyphens and underscores are permitted.", MsgBoxStyle.OkOnly, MB)
                Exit Sub
            End If
            ' Created only when absent; every writer opens its file inside this folder, and
            ' WriteSource_csv places relative media paths under links\.
            If Not (My.Computer.FileSystem.DirectoryExists(gsFilePath & "families\" & gsFamilyName)) Then
                My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & gsFamilyName)
                My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & gsFamilyName & "\links\")
                My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & gsFamilyName & "\my_files\")
            End If
            ' A disabled button also tells btnExit_Click that an import is running, so it asks
            ' before setting gbExit instead of closing the form.
            btnOpenFile.Enabled = False
            btnOpenFile.Text = "Step 1 of 4"
            ' ExtractFromGEDCOM returns False only through its catch, so a file that cannot be
            ' read or written stops here before any parsing.
            If Not ExtractFromGEDCOM(strIn) Then
                MsgBox("The file could not be imported.", MsgBoxStyle.OkOnly, MB)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' pieces of text come with a name like '1 DATE' Combine the pieces.
            If Not gbExit Then
                btnOpenFile.Text = "Step 2 of 4"
                If Not ExtractFromGEDCOM2() Then
                    MsgBox("Import failed.", MsgBoxStyle.OkOnly, MB)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            If Not gbExit Then
                ' String source arrays to improve the match on root directory and text
                RationaliseSource()
                ' String association arrays to improve match
                RationaliseOther()

                btnOpenFile.Text = "Step 3 of 4"
                MakeSwapIDArray() ' Create index to swap old and new IDs
                MakeFamilyIndex() ' Make index of families
                MakeNoteIndex()
                MakeSourceIndex()
            End If
            If Not gbExit Then
                btnOpenFile.Text = "Step 3 of 4"
                ' WritePerson_csv fills the parent columns using gidxFamily and garrSwapID, so it
                ' depends on the index calls above.
                WritePerson_csv()
            End If
            If Not gbExit Then
                btnOpenFile.Text = "Step 4 of 4"
                WriteFamily_csv()
            End If
            If Not gbExit Then
                btnOpenFile.Text = "Step 5 of 5"
                WriteOther_csv()
            End If
            ' Unlike the other writers, this call has no gbExit check around it.
            WriteSource_csv()
            ProgressBar1.Visible = False
            Me.Cursor = Cursors.Arrow
            ' A quit request ends without a success or failure message.
            If gbExit Then Exit Sub
            ' gbSuccess reflects every stage, because each catch in the class clears it.
            If Me.gbSuccess Then
                MsgBox("Finished importing", MsgBoxStyle.OkOnly, MB)
                If gbHasImages Then MsgBox("This GEDCOM file refers to some media files." & vbCrLf & vbCrLf & "If you have these files, you should place them in the 'Links' folder.", MsgBoxStyle.Information, MB)
            Else
                MsgBox("Import Failed", MsgBoxStyle.OkOnly, MB)
            End If
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Receives the text after "NAME". E.g. "John Louis /Smith/": the first slash is at 12 and the
    ''' last at 18, so the surname is Mid(13, 5) = "Smith" and the forenames are the trimmed Left
    ''' 11, "John Louis". Text under 3 characters clears both fields.
    ''' </summary>
    Private Sub ExtractPersonName(ByVal sIn As String, iRow As Integer)
        Dim iSl1, iSl2 As Integer
        Try
            'extract the name surname and first names from a line of text in format " John Loius /Smith".
            'Put the first names and surname in the correct fields
            If Len(sIn) < 3 Then
                garrPerson(2, iRow) = ""
                garrPerson(4, iRow) = ""
                Exit Sub
            End If
            iSl1 = InStr(sIn, "/")
            iSl2 = InStrRev(sIn, "/")
            ' No slash means no surname, so the whole text goes into forenames.
            If iSl1 = 0 Or iSl2 = 0 Then
                garrPerson(2, iRow) = ""
                garrPerson(4, iRow) = sIn
                Exit Sub
            End If
            ' A slash at position 1 or 2 leaves no room for forenames, e.g. "/Smith/" gives
            ' surname "Smith" and blank forenames. With a single slash, iSl1 equals iSl2 and Mid
            ' gets length -1, which raises an error that the catch reports and that marks the
            ' import as failed.
            If iSl1 < 3 Then
                garrPerson(2, iRow) = Mid(sIn, (iSl1 + 1), (iSl2 - iSl1 - 1))
                garrPerson(4, iRow) = ""
            Else
                garrPerson(2, iRow) = Mid(sIn, (iSl1 + 1), (iSl2 - iSl1 - 1))
                garrPerson(4, iRow) = Trim(Strings.Left(sIn, (iSl1 - 1)))
            End If
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Bubble-sorts all rows, the spare last column included, by column 1, the file path. Rows swap
    ''' only when strictly greater, so equal paths keep their order. Then each row with the same
    ''' path as the row before it takes that row's column 4. E.g. b.jpg "0", a.jpg "3", a.jpg "5"
    ''' become a.jpg "3", a.jpg "3", b.jpg "0", which lets WriteSource_csv write one source per
    ''' file.
    ''' </summary>
    Private Sub RationaliseSource()
        'sources are
        'garrSource: (0)link ID from OBJE; (1) link file; (2) title; (3) text; (4) new file index
        Dim arrTemp(,) As String
        Dim iSr, iT, iv, iUB As Integer
        Try
            iUB = garrSource.GetUpperBound(1)
            ' A single-column buffer holding the five fields of one row during a swap.
            ReDim arrTemp(4, 0)
            'put them in the same order
            For iSr = 0 To iUB
                For iT = 0 To (iUB - iSr - 1)
                    If garrSource(1, iT) > garrSource(1, iT + 1) Then
                        For iv = 0 To 4
                            arrTemp(iv, 0) = garrSource(iv, (iT + 1))
                        Next
                        For iv = 0 To 4
                            garrSource(iv, (iT + 1)) = garrSource(iv, iT)
                        Next
                        For iv = 0 To 4
                            garrSource(iv, iT) = arrTemp(iv, 0)
                        Next
                    End If
                Next
            Next

            ' where to files are repeated, place the text in the first one
            For iSr = 0 To (iUB - 1)
                If garrSource(1, iSr) = garrSource(1, iSr + 1) Then _
                garrSource(4, iSr + 1) = garrSource(4, iSr)
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Finds each association whose reverse (the same pair with sides swapped) appears at the same
    ''' or a later index. The reverse row's note is copied into column 6 of the first row, and the
    ''' reverse row's column 0 is blanked so WriteOther_csv skips it. E.g. row 2 A to B and row 5 B
    ''' to A: row 2 gets row 5's note, and row 5 is dropped.
    ''' </summary>
    Private Sub RationaliseOther()
        Dim iSr, iT As Integer
        Dim strH, strW As String
        Try
            'find items that are two-way and reduce to one
            For iSr = 0 To garrOther.GetUpperBound(1)
                strH = garrOther(1, iSr)
                strW = garrOther(2, iSr)
                ' The search starts at iSr itself, so a row linking a person to themself matches
                ' its own reverse and is blanked.
                For iT = iSr To garrOther.GetUpperBound(1)
                    If strW = garrOther(1, iT) And strH = garrOther(2, iT) Then
                        garrOther(6, iSr) = garrOther(5, iT)
                        garrOther(0, iT) = ""
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Writes person.xyt using file number 1, which WriteFamily_csv, WriteOther_csv and
    ''' WriteSource_csv reuse, so each must close it before the next opens it. The legacy Write and
    ''' WriteLine calls quote each field, separate fields with commas and end the row.
    ''' </summary>
    Private Sub WritePerson_csv()
        'garrPerson is the array which holds the PERSON file before it is changed to CSV and written to disk
        Try
            Dim iW, iV, iX, iUB1, iL As Integer
            Dim strT, strU, strS As String
            Dim iPct As Double
            FileOpen(1, gsFilePath & "families\" & gsFamilyName & "\person.xyt", OpenMode.Output)

            iUB1 = garrPerson.GetUpperBound(1) ' person file
            ' Keeps the progress division below from dividing by zero when only the spare column
            ' exists.
            If iUB1 = 0 Then iUB1 = 1
            iPct = 0
            WriteLine(1, "IDofPerson", "LevelOfHide", "SurnameBorn", "NotUsed", "Forenames", "PlaceOfBirth", "Sex", "DateOfBirth", "YearOfBirth", "DateOfDeath", "IDOfFather", "IDOfMother", "PlaceOfDeath", "BriefNote", "Notes", "PrivateNotes", "UUID", "LastModified")

            For iW = 0 To garrPerson.GetUpperBound(1)
                ' Skips rows with no ID, such as the spare last column.
                If Not garrPerson(0, iW) = "" Then
                    For iX = 0 To 17
                        ' Missing values and this exact marker text are written as blank fields.
                        If garrPerson(iX, iW) Is Nothing Or garrPerson(iX, iW) = "#ERROR 448#" Then
                            Write(1, "")
                        Else
                            strS = garrPerson(iX, iW)
                            ' The GEDCOM ID becomes the person's position in garrSwapID plus one,
                            ' e.g. the third person is written as 3; an ID not found there is
                            ' written unchanged.
                            If iX = 0 Then
                                iV = Array.IndexOf(garrSwapID, strS)
                                If iV > -1 Then strS = iV + 1
                            End If
                            ' Column 1 holds the FAMC family ID and is written blank. Its family's
                            ' husband and wife are stored as new IDs in columns 10 and 11, which
                            ' this same iX loop writes later in the row. E.g. FAMC @F2@ whose
                            ' husband sits at garrSwapID index 4 gives father 5.
                            If iX = 1 Then
                                strS = "" ' create the fields for father ID and mother ID
                                iV = Array.IndexOf(gidxFamily, garrPerson(1, iW))
                                If iV > -1 Then
                                    strT = garrFamily(1, iV)
                                    If strT <> "" Then
                                        iL = Array.IndexOf(garrSwapID, strT)
                                        If iL > -1 Then garrPerson(10, iW) = (iL + 1)
                                    Else
                                        garrPerson(10, iW) = ""
                                    End If
                                    strT = garrFamily(2, iV)
                                    If strT <> "" Then
                                        iL = Array.IndexOf(garrSwapID, strT)
                                        If iL > -1 Then garrPerson(11, iW) = (iL + 1)
                                    Else
                                        garrPerson(11, iW) = ""
                                    End If
                                End If
                            End If
                            ' Only an empty string becomes "U"; a missing value was already
                            ' written blank by the first branch.
                            If iX = 6 Then
                                If strS = "" Then strS = "U"
                            End If
                            If iX = 14 Or iX = 15 Then ' notes
                                ' Each note ID found inside the text is replaced by that note's
                                ' collected text, e.g. "@N3@" becomes the lines of note record
                                ' @N3@, and "<BR/>" markers are turned into line breaks
                                ' afterwards.
                                strU = ""
                                For iL = 0 To garrNote.GetUpperBound(1)
                                    strU = garrNote(0, iL)
                                    strS = Replace(strS, strU, garrNote(1, iL))
                                Next
                                strS = Reformat(strS)
                            End If
                            If IsNothing(strS) Then strS = ""
                            Write(1, strS)
                        End If
                    Next
                    WriteLine(1)
                End If
                ' Progress is the fraction of columns visited, capped at 1. DoEvents lets a click
                ' on the Exit button run, and its gbExit flag then breaks the loop, while the file
                ' is still closed afterwards.
                iPct = iW / iUB1
                If iPct > 1 Then iPct = 1
                ProgressBar1.Value = ProgressBar1.Maximum * iPct
                My.Application.DoEvents()
                If gbExit Then
                    Exit For
                End If
            Next iW
            FileClose(1)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Writes marriage.xyt from the families that have an ID, a husband and a wife, and collects
    ''' all other families as text for discards.csv. The spare last column has no ID, so it always
    ''' lands in the discard text.
    ''' </summary>
    Private Sub WriteFamily_csv()
        'garrFamily: 0 Gedcom fam ID; 1 Gedcom husband ID; 2 Gedcom wife ID; 3 Gedcom marr dat; 4 Gedcom div/sep date; 5 notes
        Try
            Dim iW, iX, iL, iUB1 As Integer
            Dim strT, strU As String
            Dim iPct As Double
            FileOpen(1, gsFilePath & "families\" & gsFamilyName & "\marriage.xyt", OpenMode.Output)
            strU = ""
            iUB1 = garrFamily.GetUpperBound(1)
            If iUB1 = 0 Then iUB1 = 1
            iPct = 0

            WriteLine(1, "MarriageID", "MaleID", "FemaleID", "DateOfMarriage", "EndOfMarriage", "Notes")

            For iW = 0 To garrFamily.GetUpperBound(1)
                ' In VB a Nothing string equals "", so a family with any of these three fields
                ' never filled is discarded.
                If garrFamily(0, iW) = "" Or garrFamily(1, iW) = "" Or garrFamily(2, iW) = "" Then
                    If IsNothing(garrFamily(5, iW)) Then
                        strT = ""
                    Else
                        strT = Reformat(garrFamily(5, iW))
                    End If
                    iL = Array.IndexOf(gidxNote, garrFamily(5, iW))
                    If iL > -1 Then strT = strT & Reformat(garrNote(1, iL))
                    If IsNothing(strT) Then
                        strT = ""
                    Else
                        strT = Reformat(garrFamily(5, iW))
                        ' An all-empty row, such as the spare column, adds exactly 20 characters:
                        ' an opening quote, five "," separators, a closing quote and comma, and
                        ' vbCrLf. The > 20 test below therefore fires only when at least one
                        ' further row was discarded.
                        strU = strU & """" & garrFamily(0, iW) & """,""" & garrFamily(1, iW) & """,""" & garrFamily(2, iW) & """,""" & garrFamily(3, iW) & """,""" & garrFamily(4, iW) & """,""" & strT & """," & vbCrLf
                    End If
                Else
                    ' The marriage ID is the array position plus one, so discarded families leave
                    ' gaps in the numbering.
                    Write(1, iW + 1)
                    For iX = 1 To 5
                        If garrFamily(iX, iW) Is Nothing Or garrFamily(iX, iW) = "#ERROR 448#" Then
                            Write(1, "")
                        Else
                            strT = Reformat(garrFamily(iX, iW))
                            ' Columns 1 and 2 are GEDCOM person IDs, converted to person numbers
                            ' as in WritePerson_csv; an ID with no matching person is written
                            ' blank.
                            If iX < 3 Then
                                iL = Array.IndexOf(garrSwapID, strT)
                                If iL > -1 Then
                                    strT = iL + 1
                                Else
                                    strT = ""
                                End If
                            End If
                            ' The notes field is the family's raw lines. If the whole value equals
                            ' a note ID, that note's text is appended, because Array.IndexOf
                            ' compares complete strings.
                            If iX = 5 Then
                                If IsNothing(garrFamily(iX, iW)) Then
                                    strT = ""
                                Else
                                    strT = Reformat(garrFamily(iX, iW))
                                End If
                                iL = Array.IndexOf(gidxNote, garrFamily(iX, iW))
                                If iL > -1 Then strT = strT & Reformat(garrNote(1, iL))
                            End If
                            If IsNothing(strT) Then strT = ""
                            Write(1, strT)
                        End If
                    Next iX
                    WriteLine(1)
                End If
                iPct = iW / iUB1
                If iPct > 1 Then iPct = 1
                ProgressBar1.Value = ProgressBar1.Maximum * iPct
                My.Application.DoEvents()
                If gbExit Then
                    Exit For
                End If
            Next iW
            FileClose(1)
            ' The discard text is written as ASCII with its own header row. If the user answers
            ' Yes, Process.Start opens the file with the program the system associates with .csv.
            If Len(strU) > 20 Then
                strU = """Family"",""Husband"",""Wife"",""Married"",""Ended"",""Notes, may be on multiple lines. Please check.""," & vbCrLf & strU
                My.Computer.FileSystem.WriteAllText(gsFilePath & "families\" & gsFamilyName & "\discards.csv", strU, False, System.Text.Encoding.ASCII)
                Dim strM As String = "Some 'marriages' could not be used and have been discarded." & vbCrLf & _
                    "They were saved as " & gsFilePath & "families\" & gsFamilyName & "\discards.csv" & vbCrLf & _
                    "Do you want to see them? They may have useful notes."
                If MsgBox(strM, MsgBoxStyle.YesNo + MsgBoxStyle.Information, _
                          "Marriages discarded because a spouse is not known.") = MsgBoxResult.Yes Then _
                          System.Diagnostics.Process.Start(gsFilePath & "families\" & gsFamilyName & "\discards.csv")

            End If
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Writes association.xyt from each row that RationaliseOther did not blank. The ID is the
    ''' array position plus one, the two sides become person numbers, and the remaining columns pass
    ''' through Reformat.
    ''' </summary>
    Private Sub WriteOther_csv()
        'association file is named "other" in XY
        Try
            Dim iW, iX, iL, iUB1 As Integer
            Dim strT As String
            Dim iPct As Double

            FileOpen(1, gsFilePath & "families\" & gsFamilyName & "\association.xyt", OpenMode.Output)
            iUB1 = garrOther.GetUpperBound(1)
            If iUB1 = 0 Then iUB1 = 1
            iPct = 0
            WriteLine(1, "AssociationID", "LeftID", "RightID", "DateOfAssociation", "EndOfAssociation", "LeftNotes", "RightNotes")
            For iW = 0 To garrOther.GetUpperBound(1)
                If Not (garrOther(0, iW) = "") Then
                    Write(1, iW + 1)
                    For iX = 1 To 6
                        If garrOther(iX, iW) Is Nothing Or garrOther(iX, iW) = "#ERROR 448#" Then
                            Write(1, "")
                        Else
                            strT = Reformat(garrOther(iX, iW))
                            ' Columns 1 and 2 are person IDs; a side whose person is unknown is
                            ' written blank, while the row itself is still kept.
                            If iX < 3 Then
                                iL = Array.IndexOf(garrSwapID, strT)
                                If iL > -1 Then
                                    strT = iL + 1
                                Else
                                    strT = ""
                                End If
                            End If
                            If IsNothing(strT) Then strT = ""
                            Write(1, strT)
                        End If
                    Next iX
                    WriteLine(1)
                End If
                iPct = iW / iUB1
                If iPct > 1 Then iPct = 1
                ProgressBar1.Value = ProgressBar1.Maximum * iPct
                My.Application.DoEvents()
                If gbExit Then
                    Exit For
                End If
            Next
            FileClose(1)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Writes note.xyt with each note's ID, its text with line breaks restored, and column 2,
    ''' skipping rows without an ID.
    ''' </summary>
    Private Sub WriteNote_csv()
        Dim iW, iX As Integer
        Try
            FileOpen(1, gsFilePath & "families\" & gsFamilyName & "\note.xyt", OpenMode.Output)

            WriteLine(1, "ID", "Path", "Comment")
            For iW = 0 To garrNote.GetUpperBound(1)
                If garrNote(0, iW) <> "" Then
                    For iX = 0 To 2
                        If garrNote(iX, iW) Is Nothing Or garrNote(iX, iW) = "#ERROR 448#" Then
                            Write(1, "")
                        Else
                            If garrNote(iX, iW) = "" Then
                                Write(1, "")
                            Else
                                Write(1, Reformat(garrNote(iX, iW)))
                            End If
                        End If
                    Next
                    WriteLine(1)
                End If
            Next
            FileClose(1)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Writes two tables. linkpersonsource.xyt gets one row per source entry whose owner is a known
    ''' person: the person number, the shared source index from column 4, and the note. source.xyt
    ''' gets one row per distinct column 4 value, with its path and title.
    ''' </summary>
    Private Sub WriteSource_csv()
        Dim iW, iX, iD, iV As Integer
        Dim strT As String
        Dim iL As Integer
        Try
            FileOpen(1, gsFilePath & "families\" & gsFamilyName & "\source.xyt", OpenMode.Output)

            FileOpen(2, gsFilePath & "families\" & gsFamilyName & "\linkpersonsource.xyt", OpenMode.Output)
            strT = ""
            iL = 0
            WriteLine(2, "PersonID", "SourceID", "Comment")
            For iW = 0 To garrSource.GetUpperBound(1)
                ' Rows without an owner or a file are skipped in both passes, including the spare
                ' column, which the sort moves to the front.
                If garrSource(0, iW) = "" Or garrSource(1, iW) = "" Then
                Else
                    ' iV is still 0 here, so this looks up column 0, the owning person's GEDCOM
                    ' ID.
                    iD = Array.IndexOf(garrSwapID, garrSource(iV, iW))
                    If iD > -1 Then
                        Write(2, iD + 1)
                        If garrSource(4, iW) <> "" Then
                            Write(2, garrSource(4, iW))
                        Else
                            Write(2, "")
                        End If
                        If garrSource(3, iW) <> "" Then
                            Write(2, garrSource(3, iW))
                        Else
                            Write(2, "")
                        End If
                        WriteLine(2)
                    End If
                End If
            Next iW
            FileClose(2)
            ' Now write the  actual source data
            iD = -1
            WriteLine(1, "ID", "SourcePath", "Text")
            For iW = 0 To garrSource.GetUpperBound(1)
                If garrSource(0, iW) = "" Or garrSource(1, iW) = "" Then
                Else
                    ' iD starts at -1, so the first usable row is always written. Because
                    ' RationaliseSource gave rows with the same file the index of the first such
                    ' row and placed them next to each other, repeats are skipped. E.g. indexes
                    ' "3", "3", "0" write 3 and 0; the string is converted to a number for the
                    ' comparison.
                    If iD <> garrSource(4, iW) Then
                        gbHasImages = True
                        Write(1, garrSource(4, iW))
                        If garrSource(1, iW) <> "" Then
                            ' A path containing ":", such as a drive-letter path, is kept as
                            ' given; any other path is taken as relative to the family's links
                            ' folder.
                            If InStr(garrSource(1, iW), ":") <> 0 Then
                                Write(1, garrSource(1, iW))
                            Else
                                Write(1, "links\" & garrSource(1, iW))
                            End If
                        Else
                            Write(1, "")
                        End If
                        If garrSource(2, iW) <> "" Then
                            Write(1, garrSource(2, iW))
                        Else
                            Write(1, "")
                        End If
                        WriteLine(1)
                        iD = garrSource(4, iW)
                    End If
                End If
            Next
            FileClose(1)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Copies column 0 of garrPerson into garrSwapID, growing it by one each pass. E.g. UBound 3
    ''' (three people and the spare column) leaves iW at 4 after the loop, and ReDim to 2 keeps just
    ''' indexes 0 to 2, the three people. With only the spare column, ReDim to -1 leaves an empty
    ''' array.
    ''' </summary>
    Private Sub MakeSwapIDArray()
        Dim iW As Integer
        Try
            For iW = 0 To garrPerson.GetUpperBound(1)
                garrSwapID(iW) = garrPerson(0, iW)
                ReDim Preserve garrSwapID(iW + 1)
            Next iW
            ReDim Preserve garrSwapID(iW - 2)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as MakeSwapIDArray, so gidxFamily index i matches garrFamily column i for every
    ''' real family; WritePerson_csv relies on that match when it reads garrFamily(1, iV).
    ''' </summary>
    Private Sub MakeFamilyIndex()
        Dim iW As Integer
        Try
            For iW = 0 To garrFamily.GetUpperBound(1)
                gidxFamily(iW) = garrFamily(0, iW)
                ReDim Preserve gidxFamily(iW + 1)
            Next iW
            ReDim Preserve gidxFamily(iW - 2)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, giving gidxNote positions that match garrNote columns, which WriteFamily_csv
    ''' uses to read the note text.
    ''' </summary>
    Private Sub MakeNoteIndex()
        Dim iW As Integer
        Try
            For iW = 0 To garrNote.GetUpperBound(1)
                gidxNote(iW) = garrNote(0, iW)
                ReDim Preserve gidxNote(iW + 1)
            Next
            ReDim Preserve gidxNote(iW - 2)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern over garrSource, so it must run after RationaliseSource has fixed the row
    ''' order.
    ''' </summary>
    Private Sub MakeSourceIndex()
        Dim iW As Integer
        Try
            For iW = 0 To garrSource.GetUpperBound(1)
                gidxSource(iW) = garrSource(0, iW)
                ReDim Preserve gidxSource(iW + 1)
            Next
            ReDim Preserve gidxSource(iW - 2)
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Parses gedcom_import.txt, where each line is a level digit, a space, a four-character tag
    ''' (short tags end in "_"), a space, and then the value from position 8. Level-0 lines choose
    ''' the record type and open a new row, and deeper lines fill that row using garrCurrentLevel to
    ''' tell which parent tag they belong to. Returns True when the whole file is read; the catch
    ''' makes it return False.
    ''' </summary>
    Private Function ExtractFromGEDCOM2() As Boolean
        ' pick up the text (1 NAME...) after the number and put it in with the following lines. Useful in getting names right.
        Dim iR, iW, iH, iL, iB As Integer
        Dim iRec, iSource, iOther As Integer
        Dim strC, strP, strS, strY, strZ, strG, strU, strV, strA, strB, strDT, strOW, strOR As String
        Dim iPct As Double
        Dim iTotalCount As Long = 0
        Dim iTotalRows As Long = CountFileRows(gsFilePath & "families\" & gsFamilyName & "\gedcom_import.txt")
        If iTotalRows = 0 Then iTotalRows = 1
        iPct = 0
        ' Holds the IDs of the husband, wife and children of the current family, in order, so a
        ' FILE line can attach a picture to each of them. It is cleared at every record separator,
        ' and the FILE loop reads slots 0 to 30 only.
        Dim arrCurrentH(30000) As String
        Try
            Using reader As New System.IO.StreamReader((gsFilePath & "families\" & gsFamilyName & "\gedcom_import.txt"), System.Text.Encoding.Default)
                strG = ""
                strY = ""
                iB = 0
                strZ = ""
                strU = ""
                strP = "zz" ' arbitrary
                Do
                    strC = reader.ReadLine
                    If IsNothing(strC) Then
                        Exit Do
                    Else
                        ' Blank lines carry no data. The dashed line that ExtractFromGEDCOM writes
                        ' before each level-0 record resets the family member list.
                        If strC = "" Or Strings.Left(strC, 4) = "----" Then
                            If Strings.Left(strC, 4) = "----" Then
                                iB = 0
                                Do Until iB > 30
                                    arrCurrentH(iB) = ""
                                    iB = iB + 1
                                Loop
                                iB = 0
                            End If
                        Else
                            ' Only the first character is read as the level, so levels must be
                            ' single digits; a non-digit raises an error and the stage fails.
                            iR = CInt(Strings.Left(strC, 1))
                            ' Recording each tag at its level and clearing deeper ones makes
                            ' garrCurrentLevel(iR - 1) the current parent tag. Levels 6 to 9 are
                            ' parsed but not recorded, so their lines see only what levels 0 to 5
                            ' last set.
                            Select Case iR
                                Case 0 'register the ID for the record and the 0 tag for the record
                                    garrCurrentLevel(0) = Mid(strC, 3, 4)
                                    iL = 1
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                                Case 1
                                    garrCurrentLevel(1) = Mid(strC, 3, 4)
                                    iL = 2
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                                Case 2
                                    garrCurrentLevel(2) = Mid(strC, 3, 4)
                                    iL = 3
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                                Case 3
                                    garrCurrentLevel(3) = Mid(strC, 3, 4)
                                    iL = 4
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                                Case 4
                                    garrCurrentLevel(4) = Mid(strC, 3, 4)
                                    iL = 5
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                                Case 5
                                    garrCurrentLevel(5) = Mid(strC, 3, 4)
                                    iL = 6
                                    Do Until iL > 10
                                        garrCurrentLevel(iL) = ""
                                        iL = iL + 1
                                    Loop
                            End Select
                            ' strZ is the tag and iH is where the value starts, e.g. "1 SEX_ M"
                            ' gives "SEX_" and "M".
                            strZ = Mid(strC, 3, 4)
                            iH = 8
                            ' iRec is shared: it indexes whichever array the current record type
                            ' fills. Record types not listed below set strG but open no row, so
                            ' their lines fall through the cases further down.
                            If Strings.Left(strC, 2) = "0 " Then 'level 0
                                strG = strZ
                                Select Case strG
                                    Case "INDI" 'write to the table of people
                                        iRec = UBound(garrPerson, 2)
                                        ' After the first stage a person line reads "0 INDI @I1@",
                                        ' so Mid from 8 is the ID; strY keeps it for associations
                                        ' and the private notes header.
                                        garrPerson(0, iRec) = Trim(Mid(strC, iH))
                                        strY = garrPerson(0, iRec)
                                        ReDim Preserve garrPerson(18, iRec + 1)
                                    Case "FAM_"
                                        iRec = UBound(garrFamily, 2)
                                        garrFamily(0, iRec) = Trim(Mid(strC, iH))
                                        ReDim Preserve garrFamily(5, iRec + 1)
                                    Case "NOTE"
                                        iRec = UBound(garrNote, 2)
                                        garrNote(0, iRec) = Trim(Mid(strC, iH))
                                        ReDim Preserve garrNote(2, iRec + 1)
                                End Select
                            Else ' not level 0
                                Select Case strZ
                                    Case "OBJE" 'for root directory and filenames identify the source by the person's ID
                                        ' An OBJE line at any level and in any record adds a
                                        ' source row owned by the person at index iRec, which is
                                        ' the current person when the record is INDI. Its own
                                        ' column index becomes its source number.
                                        iSource = UBound(garrSource, 2)
                                        garrSource(0, iSource) = garrPerson(0, iRec)
                                        garrSource(4, iSource) = CStr(iSource)
                                        ReDim Preserve garrSource(4, iSource + 1)
                                End Select
                                Select Case strG
                                    Case "INDI" 'this is a person
                                        Select Case strZ
                                            Case "NAME" 'use the name after the '1 NAME' as well as the one on the line
                                                ' Only a NAME whose parent is INDI counts. The first
                                                ' one fills the name fields; later ones go to notes.
                                                ' A first name without slashes leaves the surname
                                                ' "", so a second NAME is parsed again and replaces
                                                ' it, e.g. "Ann" then "Ann /Lee/" ends as surname
                                                ' Lee, forenames Ann.
                                                strB = garrCurrentLevel(iR - 1)
                                                If strB = "INDI" Then 'the name is at the level below 0 (for people)
                                                    If garrPerson(2, iRec) = "" Then
                                                        ExtractPersonName(Mid(strC, iH), iRec)
                                                    Else
                                                        garrPerson(14, iRec) = garrPerson(14, iRec) & "Alternative name: " & Mid(strC, iH) & vbCrLf
                                                    End If
                                                End If
                                            Case "OTHN", "_AKA", "_FRK", "NICK", "ALIA", "_OTH", "AKAN", "ADPN"
                                                'alterative name put in Notes of person record.
                                                If iR > 1 Then
                                                    strA = garrCurrentLevel(iR - 2)
                                                    If strA = "INDI" Then
                                                        garrPerson(14, iRec) = garrPerson(14, iRec) & "Alternative name: " & Mid(strC, iH) & vbCrLf
                                                    End If
                                                End If
                                            Case "SEX_"
                                                garrPerson(6, iRec) = Mid(strC, iH)
                                            Case "_UID"
                                                garrPerson(16, iRec) = Mid(strC, iH)
                                            Case "FAMC"
                                                ' Only the first FAMC is kept, so a person listed as
                                                ' a child in several families takes their parents
                                                ' from the first.
                                                If garrPerson(1, iRec) = "" Then _
                                                    garrPerson(1, iRec) = Mid(strC, iH)
                                            Case "DATE"
                                                ' DATE and PLAC go to birth or death fields
                                                ' according to the parent tag; under any other event
                                                ' they are ignored here, though still kept in the
                                                ' raw lines below.
                                                strDT = garrCurrentLevel(iR - 1)
                                                Select Case strDT
                                                    Case "BIRT"
                                                        garrPerson(7, iRec) = Mid(strC, iH)
                                                    Case "DEAT"
                                                        garrPerson(9, iRec) = Mid(strC, iH)
                                                End Select
                                            Case "PLAC"
                                                strDT = garrCurrentLevel(iR - 1)
                                                Select Case strDT
                                                    Case "BIRT"
                                                        garrPerson(5, iRec) = Mid(strC, iH)
                                                    Case "DEAT"
                                                        garrPerson(12, iRec) = Mid(strC, iH)
                                                End Select
                                            Case "NOTE"
                                                ' Attached to the latest source or association row,
                                                ' so this relies on the OBJE or ASSO line having
                                                ' come just before in the same person.
                                                If garrCurrentLevel(iR - 1) = "OBJE" Then
                                                    garrSource(3, iSource) = Mid(strC, iH)
                                                ElseIf garrCurrentLevel(iR - 1) = "ASSO" Then
                                                    garrOther(5, iOther) = Mid(strC, iH)
                                                End If
                                            Case "TITL"
                                                If garrCurrentLevel(iR - 1) = "OBJE" Then _
                                                    garrSource(2, iSource) = Mid(strC, iH)
                                            Case "FILE"
                                                If garrCurrentLevel(iR - 1) = "OBJE" Then _
                                                    garrSource(1, iSource) = Mid(strC, iH)
                                            Case "ASSO"
                                                If strZ = "ASSO" Then
                                                    ' A new association row: the current person on the
                                                    ' left and the ID after the tag on the right.
                                                    iOther = UBound(garrOther, 2)
                                                    garrOther(0, iOther) = CStr(iOther)
                                                    garrOther(1, iOther) = strY
                                                    garrOther(2, iOther) = Trim(Mid(strC, 8))
                                                    ReDim Preserve garrOther(6, iOther + 1)
                                                End If
                                        End Select
                                        ' Every non-level-0 line of a person is appended to column
                                        ' 15. The first line gets a header holding the original
                                        ' ID, that line's text and today's date in yyyy-MM-dd
                                        ' form, and column 17 is restamped on every line.
                                        If IsNothing(garrPerson(15, iRec)) Then
                                            garrPerson(15, iRec) = "[Gedcom ID was " & strY & " " & Trim(Mid(strC, 3)) & " at import to XY " & Format(Now(), "yyyy-MM-dd") & " ]" & vbCrLf & strC
                                        Else
                                            garrPerson(15, iRec) = garrPerson(15, iRec) & vbCrLf & strC
                                        End If
                                        garrPerson(17, iRec) = Format(Now(), "yyyy-MM-dd HH:mm:ss")
                                    Case "FAM_"
                                        strOW = strZ
                                        Select Case strOW
                                            Case "HUSB"
                                                ' Only the first HUSB and WIFE are kept. Both, and
                                                ' each CHIL, are also pushed onto arrCurrentH for a
                                                ' later FILE line.
                                                If garrFamily(1, iRec) = "" Then
                                                    garrFamily(1, iRec) = Mid(strC, iH) ' it is a husband
                                                    arrCurrentH(iB) = garrFamily(1, iRec)
                                                    iB = iB + 1
                                                Else
                                                    '  more than one husband?
                                                End If
                                            Case "WIFE"
                                                If garrFamily(2, iRec) = "" Then
                                                    garrFamily(2, iRec) = Mid(strC, iH)
                                                    arrCurrentH(iB) = garrFamily(2, iRec)
                                                    iB = iB + 1
                                                Else
                                                    '  more than one wife?
                                                End If
                                            Case "CHIL"
                                                arrCurrentH(iB) = Mid(strC, iH)
                                                iB = iB + 1
                                            Case "DATE"
                                                strOW = garrCurrentLevel(iR - 1)
                                                If strOW = "MARR" Then
                                                    garrFamily(3, iRec) = Mid(strC, iH)
                                                End If
                                            Case "FILE" ' photos
                                                ' Adds one source row with this file for each
                                                ' remembered member; here the array grows before the
                                                ' new column is filled, so the spare column still
                                                ' ends up last.
                                                iB = 0
                                                Do
                                                    If Not arrCurrentH(iB) = "" Then
                                                        iSource = UBound(garrSource, 2)
                                                        ReDim Preserve garrSource(4, iSource + 1)
                                                        garrSource(0, iSource) = arrCurrentH(iB)
                                                        garrSource(4, iSource) = CStr(iSource)
                                                        garrSource(1, iSource) = Mid(strC, iH)
                                                    End If
                                                    iB = iB + 1
                                                Loop Until iB > 30
                                        End Select
                                        ' Every family line is kept in column 5, which becomes the
                                        ' Notes field of marriage.xyt or discards.csv.
                                        If IsNothing(garrFamily(5, iRec)) Then
                                            garrFamily(5, iRec) = strC
                                        Else
                                            garrFamily(5, iRec) = garrFamily(5, iRec) & vbCrLf & strC
                                        End If
                                    Case "NOTE"
                                        strA = strZ
                                        Select Case strA
                                            ' The kept note lines are joined with no separator and
                                            ' keep their level and tag prefix, e.g. "1 NOTE Born
                                            ' at sea".
                                            Case "CHAN", "DATE", "TIME" 'get rid of the lines with changed,date,time
                                            Case Else
                                                garrNote(1, iRec) = garrNote(1, iRec) & strC
                                        End Select
                                End Select
                            End If
                            strP = strZ
                        End If
                    End If
                    ' Progress counts lines read against CountFileRows; DoEvents lets the Exit
                    ' button set gbExit, which is checked next.
                    iTotalCount = iTotalCount + 1 ' responsiveness?
                    iPct = iTotalCount / iTotalRows
                    If iPct > 1 Then iPct = 1
                    ProgressBar1.Value = ProgressBar1.Maximum * iPct
                    My.Application.DoEvents()
                    If gbExit Then
                        Exit Do
                    End If
                Loop While Not strC Is Nothing
                reader.Close()

            End Using
            Return True
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' First stage: copies the GEDCOM file to gedcom_import.txt line by line, reading and writing
    ''' with the system ANSI code page. Each line is trimmed and preceded by its separator: nothing
    ''' for CONC, "&lt;BR/&gt;" for CONT and a newline otherwise. Continuations therefore join the
    ''' previous line, and the output starts with an empty line. Returns True on completion; the
    ''' catch makes it return False.
    ''' </summary>
    Private Function ExtractFromGEDCOM(ByVal sFileIn As String) As Boolean
        Dim iTotalCount As Long = 0
        Try
            Dim iTotalRows As Long = CountFileRows(sFileIn)
            If iTotalRows = 0 Then iTotalRows = 1
            Dim iPct As Double = 0
            ProgressBar1.Visible = True
            Using reader As New System.IO.StreamReader((sFileIn), System.Text.Encoding.Default)
                Using writer As New System.IO.StreamWriter(gsFilePath & "families\" & gsFamilyName & "\gedcom_import.txt", False, System.Text.Encoding.Default)
                    Dim strC, strU, strV As String
                    Dim iContinuationFlag As Integer
                    strU = ""
                    strV = ""
                    iContinuationFlag = 0
                    Do
                        strC = reader.ReadLine
                        If IsNothing(strC) Then
                            Exit Do
                        End If
                        strC = Trim(strC)
                        If Mid(strC, 3, 4) = "CONC" Then
                            ' joined to the previous line without a break
                        ElseIf Mid(strC, 3, 4) = "CONT" Then
                            writer.Write("<BR/>")  ' this carriage return the is start of a new line
                        Else
                            writer.WriteLine()
                        End If
                        ' A level-0 line gets a dashed line and a blank line before it, which
                        ' ExtractFromGEDCOM2 uses to reset family state.
                        If Strings.Left(strC, 2) = "0 " Then
                            writer.WriteLine("-------------------------------------------------------------")
                            writer.WriteLine()
                            Dim iStr18 As Integer = 0
                            ' For "0 @I1@ INDI" "@ " is found at 6, so the tag starts at 8; a line
                            ' with no ID, like "0 HEAD", takes its tag from position 3.
                            iStr18 = InStr(strC, "@ ")
                            If iStr18 > 0 Then
                                iStr18 = iStr18 + 2
                            Else
                                iStr18 = 3
                            End If
                            strV = Mid(strC, iStr18, 4)
                            ' The flag is how many trailing characters to drop from Mid(3). E.g.
                            ' "0 @I1@ INDI" (length 11, flag 6) keeps "@I1@ " and becomes "0 INDI
                            ' @I1@". "0 @F1@ FAM" (length 10, flag 5) becomes "0 FAM_ @F1@". "0
                            ' HEAD" keeps nothing.
                            If strV = "FAM" Then
                                strV = "FAM_"
                                iContinuationFlag = 5
                            Else
                                iContinuationFlag = 6
                            End If
                            Dim iStrLen As Integer = Len(strC)
                            If strV = "NOTE" Then
                                ' A level-0 note is split in two, e.g. "0 @N1@ NOTE Born at sea"
                                ' becomes "0 NOTE @N1@" and "1 NOTE Born at sea", so its text is
                                ' read like the deeper lines.
                                strU = "0 NOTE " & Mid(strC, 3, (iStr18 - 4)) & vbCrLf & "1 NOTE " & Mid(strC, (iStr18 + 5))
                            Else
                                strU = Strings.Left(strC, 2) & strV & " " & Mid(strC, 3, (iStrLen - iContinuationFlag))
                            End If
                        Else
                            ' A three-letter tag is padded with "_" so every tag is four
                            ' characters and values start at position 8 in the next stage. E.g. "1
                            ' SEX M" (value from 7) becomes "1 SEX_ M".
                            strV = Mid(strC, 3, 4)
                            If Strings.Right(strV, 1) = " " Or Len(strV) = 3 Then
                                strV = Strings.Left(strV, 3) & "_"
                                iContinuationFlag = 7
                            Else
                                iContinuationFlag = 8
                            End If
                            ' Continuation lines keep only their text, since their separator was
                            ' already written.
                            If strV = "CONC" Or strV = "CONT" Then
                                strU = Mid(strC, iContinuationFlag)
                            Else
                                strU = Strings.Left(strC, 2) & strV & " " & Mid(strC, iContinuationFlag)
                            End If
                        End If
                        writer.Write(Trim(strU))
                        If strV = "NOTE" Then
                            ' if the note is not followed by conc or cont, Put in a space
                            If Strings.Right(Trim(strU), 4) = "NOTE" Then
                                writer.Write(" ")
                            End If
                        End If
                        iTotalCount = iTotalCount + 1 ' responsiveness?
                        iPct = iTotalCount / iTotalRows
                        If iPct > 1 Then iPct = 1
                        ProgressBar1.Value = ProgressBar1.Maximum * iPct
                        My.Application.DoEvents()
                        If gbExit Then
                            Exit Do
                        End If
                        If IsNothing(strC) Then Exit Do
                    Loop
                    writer.Close()
                    reader.Close()
                End Using
            End Using
            Return True
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    ''' <summary>
    ''' Checks the encoding answer, the family name and its uniqueness, then lets the user choose
    ''' and confirm a file before running the import.
    ''' </summary>
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As _
     System.EventArgs) Handles btnOpenFile.Click
        Try
            ' The style values add up: OkCancel (1) plus AbortRetryIgnore (2) is 3, the value of
            ' YesNoCancel, so the box shows Yes, No and Cancel. Yes continues, No opens Form2 and
            ' stops, and Cancel stops.
            Select Case MsgBox("Are you sure your GEDCOM file in ANSI encoding?", MsgBoxStyle.Information + _
                     MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Know your GEDCOM encoding")
                Case vbYes
                Case vbNo
                    Form2.ShowDialog()
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
            gsFamilyName = TextBox1.Text
            If Not ValidateName(gsFamilyName) Then
                MsgBox("This family name is not allowed as a file name.", MsgBoxStyle.OkOnly, MB)
                Exit Sub
            End If
            ' Refuses a name whose folder already exists, ignoring case, so an earlier import is
            ' not overwritten.
            If CheckFamilyNames(gsFamilyName) Then
                MsgBox("The name '" & gsFamilyName & "' is already being used. Please choose another name for your new file.", MsgBoxStyle.OkOnly, MB)
                Exit Sub
            End If

            Dim myStream As System.IO.Stream = Nothing
            Dim dlgOpen As New OpenFileDialog()
            dlgOpen.Filter = "Gedcom files (*.ged *.txt)|*.ged;*.txt"
            dlgOpen.FilterIndex = 1
            dlgOpen.RestoreDirectory = True
            If (dlgOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Try
                    ' The stream only shows that the file can be opened; the import reopens it by
                    ' name, and the Finally block closes this stream on every path, including
                    ' Cancel.
                    myStream = dlgOpen.OpenFile
                    If Not (myStream Is Nothing) Then
                        If MsgBox(dlgOpen.FileName, MsgBoxStyle.OkCancel, "Import this file?") = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                        MakeTheNewFiles(dlgOpen.FileName)
                        ' The form closes once MakeTheNewFiles returns, whatever the outcome,
                        ' since that method reports its own errors.
                        Me.Close()
                    End If
                Catch Ex As Exception
                    MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
                Finally
                    ' Check this again, since we need to make sure we didn't throw an exception on open.
                    If (Not (myStream Is Nothing)) Then
                        myStream.Close()
                    End If
                End Try
            End If
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As _
     System.EventArgs) Handles btnExit.Click
        Try
            ' An enabled open button means no import is running, so the form just closes.
            If btnOpenFile.Enabled Then
                Me.Close()
                Exit Sub
            End If
            If MsgBox("Quit this import?", MsgBoxStyle.YesNo, MB) = _
                             MsgBoxResult.Yes Then
                ' This can only run during an import because the import loops call DoEvents; each
                ' loop stops at its next gbExit check.
                gbExit = True
            End If
        Catch ex As Exception
            gbSuccess = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' form load event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As _
     System.EventArgs) Handles MyBase.Load
        ' The output path must be read before any button can use it, and the progress bar stays
        ' hidden until ExtractFromGEDCOM shows it.
        GetFilePath()
        ProgressBar1.Visible = False
    End Sub

End Class
