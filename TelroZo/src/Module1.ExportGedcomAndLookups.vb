' Writes the in-memory family tables to a GEDCOM 5.5.1 file and provides small lookup, sort and
' file-name helpers used by the rest of the program. The tables are two-dimensional, indexed as
' (column, row). The export loops start at row 1, while the maximum and lookup helpers also scan
' row 0. People and families are joined only by id strings: a marriage row holds its family id and
' both partner ids, and a person row holds its father and mother ids. The export scans these
' tables repeatedly to rebuild FAMS, FAMC and CHIL links. The progress bar, Stop button and the
' shared gbStop flag tie the long export to the UI.
Partial Module Module1
    'Shared strings


    'Main variables and arrays

    Public Sub ExportGedcom(ByVal str As String)
        'Export current family to basic GEDCOM file 
        Dim bProgress, bFlagLinks, bFlagEmail As Boolean
        Dim stream As System.IO.StreamWriter
        Dim i, kount As Integer
        Dim sid As String
        Dim sLinks As String
        Try
            bFlagLinks = False            'used later - flags that a linked local file is in the source
            sLinks = ""
            bFlagEmail = False
            ' Only the person count decides whether progress is shown, and only tables with more
            ' than 300 rows show it; kount is reused later as the divisor for the bar value.
            kount = gArrPerson.GetUpperBound(1)
            If kount > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True       'the quicker routines dont show much progress - don't bother with progressbar
                Form1.btnStop.Visible = True
            End If
            ' Passing False for append means an earlier export with the same name is overwritten.
            ' Unicode encoding here is UTF-16, which matches the CHAR UNICODE header line written
            ' below.
            stream = My.Computer.FileSystem.OpenTextFileWriter(gsFamilyPath & "my_files\" & str & ".ged", False, System.Text.Encoding.Unicode)
            stream.WriteLine("0 HEAD")
            stream.WriteLine("1 SOUR XY_family_Tree")
            stream.WriteLine("1 DEST any")
            ' The month abbreviation comes from the invariant culture, in upper case.
            stream.WriteLine("1 DATE " & Now.ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture).ToUpperInvariant())
            stream.WriteLine("1 FILE " & str & ".ged")
            stream.WriteLine("1 GEDC")
            stream.WriteLine("2 VERS 5.5.1")
            stream.WriteLine("2 FORM LINEAGE-LINKED")
            stream.WriteLine("1 CHAR UNICODE")
            ' The header points at submitter @SUB1@, so the record written on the next line must
            ' keep that same id.
            stream.WriteLine("1 SUBM @SUB1@")
            stream.WriteLine("0 @SUB1@ SUBM")
            stream.WriteLine("1 NAME XY Family Tree User")
            ' Row 0 is never exported, and rows with a blank id are skipped. The progress check at
            ' the bottom still runs for blank rows.
            For i = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(0, i) <> "" Then      'skip blanks (if someone has deleted their id number)
                    sid = gArrPerson(0, i)
                    stream.WriteLine("0 @I" & sid & "@ INDI")                           'insert ID
                    ' GEDCOM marks the surname with slashes; given "Ann" and surname "Smith" give
                    ' "1 NAME Ann /Smith/".
                    stream.WriteLine("1 NAME " & gArrPerson(4, i) & " /" & gArrPerson(2, i) & "/")             'name insert
                    If gArrPerson(4, i) <> "" Then stream.WriteLine("2 GIVN " & gArrPerson(4, i))
                    If gArrPerson(2, i) <> "" Then stream.WriteLine("2 SURN " & gArrPerson(2, i))
                    If gArrPerson(3, i) <> "" Then                                      'alias(es)
                        stream.WriteLine("1 NAME " & gArrPerson(3, i))
                        stream.WriteLine("2 TYPE aka")
                    End If
                    stream.WriteLine("1 SEX " & gArrPerson(6, i))                       'insert sex M/F
                    stream.WriteLine("1 _UID " & gArrPerson(16, i))                     'unique id
                    If gArrPerson(7, i) <> "" Then                                      'dob
                        stream.WriteLine("1 BIRT")
                        stream.WriteLine("2 DATE " & gArrPerson(7, i))
                    End If
                    If gArrPerson(9, i) <> "" Then                                      'dod
                        stream.WriteLine("1 DEAT")
                        stream.WriteLine("2 DATE " & gArrPerson(9, i))
                    End If
                    Dim sHusb As String = sid
                    If sHusb = "" Then sHusb = "x"

                    ' A FAMS line is written for every marriage row where this person is either
                    ' partner. Column 0 of the marriage row becomes the @F..@ family id.
                    For k = 1 To gArrMarriage.GetUpperBound(1)                      'find spouses
                        If gArrMarriage(1, k) = sHusb Or gArrMarriage(2, k) = sHusb Then
                            stream.WriteLine("1 FAMS @F" & gArrMarriage(0, k) & "@")    'insert relationship
                        End If
                    Next

                    Dim sFath As String = gArrPerson(10, i)                     'find parents
                    Dim sMoth As String = gArrPerson(11, i)
                    ' Replacing a blank parent id with "x" stops an empty id from matching a
                    ' marriage row's empty partner field. As a result, a child with only one
                    ' recorded parent gets no FAMC line. The family pass below applies the same
                    ' "x" rule, so it lists no CHIL for that child either.
                    If sFath = "" Then sFath = "x"
                    If sMoth = "" Then sMoth = "x"
                    For k = 1 To gArrMarriage.GetUpperBound(1)
                        ' The match needs both ids in order: father in partner column 1 and mother
                        ' in partner column 2. A marriage stored with the partners swapped does
                        ' not match.
                        If gArrMarriage(1, k) = sFath And gArrMarriage(2, k) = sMoth Then
                            stream.WriteLine("1 FAMC @F" & gArrMarriage(0, k) & "@")    'insert relationship
                        End If
                    Next
                    If gArrPerson(5, i) <> "" Then                                       'place of birth
                        ' GetNoteForGedcom receives the GEDCOM level, 1 for notes on the
                        ' individual and 2 for notes nested under an ASSO or OBJE. Its result is
                        ' written with a single WriteLine.
                        stream.WriteLine(GetNoteForGedcom("Place of birth: " & gArrPerson(5, i), 1))
                    End If
                    If gArrPerson(12, i) <> "" Then                                      'place of death
                        stream.WriteLine(GetNoteForGedcom("Place of death: " & gArrPerson(12, i), 1))
                    End If
                    If gArrPerson(13, i) <> "" Then stream.WriteLine(GetNoteForGedcom(gArrPerson(13, i), 1))
                    If gArrPerson(14, i) <> "" Then stream.WriteLine(GetNoteForGedcom(gArrPerson(14, i), 1))

                    ' Each association row is written on both people. From the column-1 person it
                    ' points to column 2 with the note in column 5; the next loop does the reverse
                    ' using the note in column 6.
                    For k = 1 To gArrOther.GetUpperBound(1)                             'associations
                        If gArrOther(1, k) = sHusb Then
                            stream.WriteLine("1 ASSO @I" & gArrOther(2, k) & "@")
                            stream.WriteLine("2 RELA See Note")
                            If gArrOther(5, k) <> "" Then
                                stream.WriteLine(GetNoteForGedcom(gArrOther(5, k), 2))
                            End If
                        End If
                    Next
                    For k = 1 To gArrOther.GetUpperBound(1)
                        If gArrOther(2, k) = sHusb Then
                            stream.WriteLine("1 ASSO @I" & gArrOther(1, k) & "@")
                            stream.WriteLine("2 RELA See Note")
                            If gArrOther(6, k) <> "" Then                                   'reciprocal relationship also
                                stream.WriteLine(GetNoteForGedcom(gArrOther(6, k), 2))
                            End If
                        End If
                    Next
                    ' Each person-source link row gives one OBJE. Column 1 is matched against
                    ' source ids, and column 2 becomes the citation note after the inner search.
                    For k = 1 To gArrLinkPersonSource.GetUpperBound(1)
                        If gArrLinkPersonSource(0, k) = sHusb Then                      'source documents
                            stream.WriteLine("1 OBJE")
                            For k2 = 1 To gArrSource.GetUpperBound(1)
                                If gArrSource(0, k2) = gArrLinkPersonSource(1, k) Then  'print the name of source (replacing word ~links\ with an empty string)
                                    Dim ii As Integer = 0
                                    ' InStr is 1-based, so adding 6 skips the six characters of
                                    ' "links\". For "C:\fam\links\photo.jpg", InStr returns 8 and
                                    ' Mid from 14 gives "photo.jpg".
                                    ii = InStr(gArrSource(1, k2), "links\")
                                    If ii > 0 Then
                                        ii = ii + 6
                                        'link to local file, so extract text after links\ for export. 
                                        stream.WriteLine("2 FILE " & Mid(gArrSource(1, k2), ii))
                                        stream.WriteLine("3 FORM local source")
                                        bFlagLinks = True
                                    Else                                                        'external URL, so including detail
                                        stream.WriteLine("2 FILE " & gArrSource(1, k2))
                                        stream.WriteLine("3 FORM URL")
                                    End If

                                    ' InStr returns 0 when the text is absent, and Nothing
                                    ' compares as 0 here, so each test is true only when the text
                                    ' is found. Sources containing http:, ftp: or mailto are kept
                                    ' out of the links list.
                                    If InStr(gArrSource(1, k2), "http:") <> Nothing Then bFlagEmail = True
                                    If InStr(gArrSource(1, k2), "ftp:") <> Nothing Then bFlagEmail = True
                                    If InStr(gArrSource(1, k2), "mailto") <> Nothing Then bFlagEmail = True

                                    If bFlagEmail Then
                                        'don't put them in the string
                                    Else
                                        ' Every other source name is appended, including ones
                                        ' without links\. A source linked to several people is
                                        ' appended once per link.
                                        sLinks = sLinks & gArrSource(1, k2) & vbCrLf
                                    End If
                                    ' The flag is cleared so each source is tested on its own.
                                    bFlagEmail = False

                                    ii = InStr(gArrSource(2, k2), "links\")

                                    If ii > 0 Then

                                        ii = ii + 6
                                        stream.WriteLine("3 TITL " & Mid(gArrSource(2, k2), ii))

                                    Else
                                        stream.WriteLine("3 TITL " & gArrSource(2, k2))
                                    End If

                                End If
                            Next
                            stream.WriteLine(GetNoteForGedcom(gArrLinkPersonSource(2, k), 2))                           'citation 
                        End If
                    Next
                End If
                If bProgress Then
                    ' This gives a proportional value: with Maximum 100, kount 600 and i 150 it
                    ' sets 25. DoEvents lets a click on the Stop button set gbStop before the
                    ' check below.
                    Form1.ProgressBar1.Value = (Form1.ProgressBar1.Maximum * i) / kount
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            ' bProgress is not cleared here. Once the person pass turned progress on, the family
            ' pass reports too, even with 300 or fewer marriages.
            kount = gArrMarriage.GetUpperBound(1)
            If kount > 300 Then
                bProgress = True
                Form1.ProgressBar1.Visible = True       'the quicker routines dont show much progress - don't bother with progressbar
                Form1.btnStop.Visible = True
            End If
            ' If Stop ended the person loop, gbStop is still set, so this loop writes one family
            ' when progress is on and then exits. The trailer and the success message still
            ' follow, leaving a partial file.
            For i = 1 To gArrMarriage.GetUpperBound(1)
                If gArrMarriage(0, i) <> "" Then
                    stream.WriteLine("0 @F" & gArrMarriage(0, i) & "@ FAM")     'family id 
                    Dim sHusb As String = gArrMarriage(1, i)
                    Dim sWife As String = gArrMarriage(2, i)
                    If sHusb = "" Then sHusb = "x"
                    If sWife = "" Then sWife = "x"
                    ' HUSB and WIFE lines are only written for partners that have an id.
                    If sHusb <> "x" Then stream.WriteLine("1 HUSB @I" & gArrMarriage(1, i) & "@")
                    If sWife <> "x" Then stream.WriteLine("1 WIFE @I" & gArrMarriage(2, i) & "@")
                    ' Children are found by scanning every person for the exact father and mother
                    ' pair. This is the same rule the FAMC search uses, so both sides of the link
                    ' agree.
                    For ii = 1 To gArrPerson.GetUpperBound(1)               'find children
                        If gArrPerson(10, ii) = sHusb And gArrPerson(11, ii) = sWife Then
                            stream.WriteLine("1 CHIL @I" & gArrPerson(0, ii) & "@")
                        End If
                    Next
                    If gArrMarriage(3, i) <> "" Then                        'get dates
                        stream.WriteLine("1 MARR")
                        stream.WriteLine("2 DATE " & gArrMarriage(3, i))
                    End If
                    If gArrMarriage(4, i) <> "" Then
                        stream.WriteLine("1 NOTE Marriage ended " & gArrMarriage(4, i))
                    End If
                    If gArrMarriage(5, i) <> "" Then                        'notes
                        stream.WriteLine("1 NOTE")
                        Dim snotes As String = ""
                        snotes = gArrMarriage(5, i)
                        ' Each line break in the note now begins a "2 CONT" line inside the text,
                        ' so the written text itself spans several file lines.
                        snotes = Replace(snotes, vbCrLf, vbCrLf & "2 CONT ")           'First put placeholder where returns are
                        Dim k As Integer = 1
                        k = 1
                        Do Until k = 0
                            ' VB's InStrRev returns 0 when the start position is beyond the text's
                            ' length, so splitting only happens while at least 79 characters
                            ' remain. For a 100-character note whose last space within 79
                            ' characters is at position 75, 75 characters go out (trailing space
                            ' included), and the remaining 25 are written after the loop. A run of
                            ' 79 characters without a space also stops the loop and is written
                            ' whole.
                            k = InStrRev(snotes, " ", 79)
                            If k > 0 Then
                                stream.WriteLine("2 CONC " & Left(snotes, k))
                                snotes = Mid(snotes, k + 1)
                            End If
                        Loop
                        stream.WriteLine("2 CONC " & snotes)
                    End If
                End If
                If bProgress Then
                    Form1.ProgressBar1.Value = (Form1.ProgressBar1.Maximum * i) / kount
                    My.Application.DoEvents()
                    If gbStop Then Exit For
                End If
            Next
            stream.WriteLine("0 TRLR")
            ' The GEDCOM file is closed before the success message, so it is complete while the
            ' user reads the path.
            stream.Close()
            MsgBox("Your exported GEDCOM file can be found at: " & gsFamilyPath & "my_files\" & str & ".ged", _
                   MsgBoxStyle.OkOnly, "Successful export")
            ' The list file is only written when at least one links\ path was seen. It then holds
            ' every non-URL source name collected, one per line, and overwrites any earlier list.
            If bFlagLinks Then
                stream = My.Computer.FileSystem.OpenTextFileWriter(gsFamilyPath & "my_files\" & str & "_links.txt", False, System.Text.Encoding.Unicode)
                stream.WriteLine(sLinks)
                stream.Close()
                MsgBox("Your GEDCOM file refers to linked media files." & vbCrLf & vbCrLf & _
                       "They are listed in " & gsFamilyPath & "my_files\" & str & "_links.txt " & vbCrLf & vbCrLf & _
                       "Please include these files with any export package.", MsgBoxStyle.OkOnly, "Linked files")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Clearing gbStop here means a Stop pressed during this export cannot cancel the next
            ' long operation.
            Form1.ProgressBar1.Visible = False          'reset progress
            Form1.btnStop.Visible = False
            gbStop = False
        End Try
    End Sub

    Public Function GetMaxPerson(ByVal iCol As Integer) As Integer
        'Find maximum value in iCol 
        Dim i, nmax As Integer
        nmax = 0
        ' The scan starts at 0 and nmax starts at 0, so an empty column, or one with no value
        ' above zero, returns 0. If GetInteger yields 3, 12 and 7, the result is 12.
        For i = 0 To gArrPerson.GetUpperBound(1)
            If GetInteger(gArrPerson(iCol, i)) > nmax Then nmax = GetInteger(gArrPerson(iCol, i))
        Next
        Return (nmax)
    End Function

    Public Function GetMaxMarriage(ByVal iCol As Integer) As Integer
        'Find maximum value in iCol 
        Dim i, nmax As Integer
        nmax = 0
        For i = 0 To gArrMarriage.GetUpperBound(1)
            If GetInteger(gArrMarriage(iCol, i)) > nmax Then nmax = GetInteger(gArrMarriage(iCol, i))
        Next
        Return (nmax)
    End Function

    Public Function GetMaxOther(ByVal iCol As Integer) As Integer
        'Find maximum value in iCol 
        Dim i, nmax As Integer
        nmax = 0
        For i = 0 To gArrOther.GetUpperBound(1)
            If GetInteger(gArrOther(iCol, i)) > nmax Then nmax = GetInteger(gArrOther(iCol, i))
        Next
        Return (nmax)
    End Function

    Public Function GetMaxSource(ByVal iCol As Integer) As Integer
        'Find maximum value in iCol 
        Dim i, nmax As Integer
        nmax = 0
        For i = 0 To gArrSource.GetUpperBound(1)
            If GetInteger(gArrSource(iCol, i)) > nmax Then nmax = GetInteger(gArrSource(iCol, i))
        Next
        Return (nmax)
    End Function

    Public Function GetPersonRowFromID(ByVal sid As String) As Integer
        'Find row in array specificied by the id number (very much quicker)
        Try
            ' The id is turned into an index with Val, so "" gives 0 and "12abc" gives 12. Any
            ' failure of the lookup, such as an id beyond the table's size, returns row 0.
            GetPersonRowFromID = garrID2Row(Val(sid))          'returns array row via id number 
        Catch ex As Exception              'i.e. if no id exists
            GetPersonRowFromID = 0
        End Try
    End Function

    Public Function GetGeneralRowFromID(ByVal arr As Array, ByVal sid As String) As Integer
        'Find first row for id
        Dim j As Integer = 0
        ' A return of 0 means either no match or a match in row 0. Only the first matching row is
        ' returned.
        For i = 0 To arr.GetUpperBound(1)
            If sid = arr(0, i) Then
                j = i
                Exit For
            End If
        Next
        Return (j)
    End Function

    Public Function GetMaxArray(ByVal arr As Array, ByVal iCol As Integer) As Integer
        'Find maximum value in iCol 
        Dim i, nmax, n2 As Integer
        nmax = 0
        ' Same rule as the table-specific versions: the result never goes below 0.
        For i = 0 To arr.GetUpperBound(1)
            n2 = GetInteger(arr(iCol, i))
            If n2 > nmax Then nmax = n2
        Next
        Return (nmax)
    End Function

    Public Function MakeComboItem(ByVal iCount As Integer) As String
        'Make up the bottom combobox string 
        Dim comboString As String = ""
        Try
            ' If GetYear returns 1900 and 1970, this gives "Smith, Ann 1900-1970   ID=5". If
            ' building the text fails, the message is shown and the still-empty string is
            ' returned.
            comboString = gArrPerson(2, iCount) & ", " & gArrPerson(4, iCount) & " " & _
                                      GetYear(gArrPerson(7, iCount)) & ("-") & GetYear(gArrPerson(9, iCount)) & _
                                      "   ID=" & gArrPerson(0, iCount)
            Return (comboString)

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return comboString
    End Function

    Public Function SwapRowsAnyArray(ByVal iRow1 As String, ByVal iRow2 As String, _
                      ByVal aArr As Array) As Boolean
        'Replace the first row with the second
        Try
            ' GetUpperBound(0) is the last column index, so subtracting 1 leaves that final column
            ' unswapped. For an array dimensioned (17, n), columns 0 to 16 are exchanged and
            ' column 17 keeps each row's own value.
            Dim maxCols As Integer = aArr.GetUpperBound(0) - 1        'first need max row
            ' An array declared with upper bound maxCols holds maxCols + 1 elements, one for each
            ' column copied.
            Dim sArray(maxCols) As String             'get required array size, using last index position available
            Dim i As Integer
            For i = 0 To maxCols                            'first copy iRow1 to sArray()
                sArray(i) = aArr(i, iRow1)
            Next
            For i = 0 To maxCols                            'move iRow2 into iRow1
                aArr(i, iRow1) = aArr(i, iRow2)
            Next
            For i = 0 To maxCols                            'copy iRow1 into iRow2
                aArr(i, iRow2) = sArray(i)
            Next
            Return (True)
        Catch ex As Exception
            ' After an error, the report is sent only if the user presses OK. The function then
            ' ends without a return, which gives the Boolean default, False.
            If MsgBox(Err.Description & ERRORSUFFIX, _
                                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, _
                                       "Whoops! an error has occurred") = MsgBoxResult.Ok Then
                SendError("SwapRowsAnyArray", Err.Description, Err.Number)
            End If
        End Try
    End Function

    Public Sub CloseForm(ByVal sfrm As String)
        'if form sfrm is open, close it. 
        Try
            ' OpenForms.Item looks the form up by its Name and returns Nothing when no such form
            ' is open.
            If My.Application.OpenForms.Item(sfrm) IsNot Nothing Then My.Application.OpenForms.Item(sfrm).Close()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    Public Function FileNameIsOk(ByVal fileName As String) As Boolean
        'check is filename is ok
        Try
            Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()
            ' IndexOfAny returns -1 when none of the characters occur. If fileName is Nothing, the
            ' exception path shows the message and returns the default False.
            If fileName.IndexOfAny(invalidChars) > -1 Then
                Return (False)
            End If
            Return (True)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    Public Function CheckFamilyNames(ByVal strIn As String) As Boolean
        'check whether family already exists
        Try
            Dim s1 As String
            strIn = UCase(strIn)
            For Each dir As String In My.Computer.FileSystem.GetDirectories _
              (gsFilePath & "families\")
                ' "families\" is 9 characters, so Len(gsFilePath) + 10 is the first character of
                ' the folder name. With gsFilePath "C:\x\" the path "C:\x\families\Smith" gives
                ' "SMITH". Both sides are upper-cased, so the comparison ignores case.
                s1 = UCase(Mid(dir, Len(gsFilePath) + 10))
                If s1 = strIn Then
                    Return (True)               'match!
                End If
            Next
            Return (False)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Function

    Public Sub ListViewSort(ByRef lv As ListView, ByVal col As Integer, ByVal compareType As VariantType)
        'sort all listviews by column heading
        Dim item As ListViewItem = Nothing
        Dim i As Integer = 0

        ' Any compareType other than Date, Integer or String leaves the list unchanged. Text that
        ' will not convert to the chosen type throws out of this Sub, since there is no Try here.
        Select Case compareType
            Case Microsoft.VisualBasic.VariantType.Date
                ' sort by date
                Do While (i <= lv.Items.Count - 2)
                    If DateTime.Compare(CType((lv.Items(i).SubItems(col).Text), DateTime), _
                                         CType((lv.Items(i + 1).SubItems(col).Text), DateTime)) > 0 Then
                        item = lv.Items(i)
                        ' After Remove the list is one shorter, so inserting at i + 1 places the
                        ' item just after its former neighbour: A, B becomes B, A.
                        lv.Items(i).Remove()
                        lv.Items.Insert(i + 1, item)
                        ' Setting i to -1 restarts the scan from the top after every swap. Equal
                        ' neighbours are never moved, so their order is kept. For integers 3, 1, 2
                        ' the first swap gives 1, 3, 2, the second gives 1, 2, 3, and a clean pass
                        ' then ends the loop.
                        i = -1
                    End If
                    i = i + 1
                Loop

            Case Microsoft.VisualBasic.VariantType.Integer
                ' sort by integer
                Do While (i <= lv.Items.Count - 2)
                    If CType((lv.Items(i).SubItems(col).Text), Integer) > _
                        CType((lv.Items(i + 1).SubItems(col).Text), Integer) Then
                        item = lv.Items(i)
                        lv.Items(i).Remove()
                        lv.Items.Insert(i + 1, item)
                        i = -1
                    End If
                    i = i + 1
                Loop
            Case Microsoft.VisualBasic.VariantType.String
                Do While (i <= lv.Items.Count - 2)
                    ' The String case compares the text with VB's > operator, giving ascending
                    ' order by that comparison.
                    If lv.Items(i).SubItems(col).Text > lv.Items(i + 1).SubItems(col).Text Then
                        item = lv.Items(i)
                        lv.Items(i).Remove()
                        lv.Items.Insert(i + 1, item)
                        i = -1
                    End If
                    i = i + 1
                Loop
        End Select
    End Sub

End Module
