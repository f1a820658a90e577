' Loads a family-tree dataset from comma-separated .xyt files into module-wide two-dimensional
' string arrays, and writes the startup settings file. ReadArray reads the person, marriage,
' association, source and person-source link files from gsFamilyPath, then rebuilds garrID2Row
' from the person IDs, and last calls ReadAltArray for the given, family and place name lists
' under gsFilePath. When a file is missing, the matching CreateEmpty routine runs instead of the
' parser. Every array is indexed (column, row) because ReDim Preserve can only resize the last
' dimension, which lets rows be added one at a time. The flag gbStop is checked between person
' rows so that a long load can end early, and the Finally block resets it for the next load.
Partial Module Module1
	Public Const MB As String = "XY Family Tree"
    ''' <summary>
    ''' Message tail meant to be appended to an error description, so the dialog ends with a yes/no
    ''' question.
    ''' </summary>
    Public Const ERRORSUFFIX As String = vbCrLf & vbCrLf & "Click OK to send this error for analysis? " & _
        vbCrLf & "This will help to improve the program." & _
        vbCrLf & "No private data will be sent."
	Public gsFamilyName As String
    Public gsConfigPath As String
	Public giYearPos As Integer
	Public giFileNum As Long
	Public giPointer As Integer		'This is a different pointer than Find.  This points to the next available array slot.
	Public giPointerMax As Integer		' max should be one more than last used record
	''' <summary>
	''' Person table with 19 columns (0 to 18) per row. Column 0 holds the person ID that ReadArray
	''' uses to build garrID2Row, and a row holding more than 19 fields cannot be stored.
	''' </summary>
	Public gArrPerson(18, 0) As String
    ''' <summary>
    ''' Lookup from a person ID to its row in gArrPerson. ReadArray sizes and refills it after every
    ''' load, so it is only valid for the person data loaded last.
    ''' </summary>
    Public garrID2Row(1) As Integer
    ''' <summary>
    ''' Marriage table with 8 columns per row, filled from marriage.xyt.
    ''' </summary>
    Public gArrMarriage(7, 0) As String
	''' <summary>
	''' Association table with 8 columns per row, filled from association.xyt.
	''' </summary>
	Public gArrOther(7, 0) As String
    Public gArrMedia(3, 0) As String
    ''' <summary>
    ''' Source and person-source link tables keep at most 4 columns each; ReadArray drops any
    ''' further fields.
    ''' </summary>
    Public gArrSource(3, 0) As String
    Public gArrLinkPersonSource(3, 0) As String
    ''' <summary>
    ''' Name lists keep 2 columns per row; ReadAltArray drops any further fields.
    ''' </summary>
    Public garrNamesGiven(1, 0) As String
    Public garrNamesFamily(1, 0) As String
    Public garrNamesPlace(1, 0) As String
	''' <summary>
	''' Fixed at 101 slots (indices 0 to 100).
	''' </summary>
	Public garrVisitedPerson(100) As Integer		'Need an array to handle infinite loop
    Public bArrowClicked As Boolean
    Public gbArrowClickedForward As Boolean
    Public gbArrowClickedBackward As Boolean
	Public gbChanged As Boolean
    Public gbSourceChanged As Boolean
    Public gbLoaded As Boolean
	Public Const giMaxRecords As Integer = 50
	Public Const giMaxFamilies As Integer = 2
	Public giCountFamilies As Integer
    Public giFocalRow As Integer
    Public giStartPerson As Integer
	Public gbWarnedShare As Boolean
    Public gbReadOnly As Boolean
    Public gbTopmost As Boolean = False
    Public gbMediaPlayedAlready As Boolean = False
    Public gstrLastPictureID As String = "-2"
    Public gsDialogueReturn As String
    Public gbLicensed As Boolean = False
    Public gsLicensedTo As String = ""
    Public gsURL As String

    Public gbScreenResized As Boolean = False
    Public gbStartMaximized As Boolean = False
    Public gsStartFamilyName As String = ""
    Public giStartPersonID As Integer = 0
    Public gbStartAncestralView As Boolean = False

    ''' <summary>
    ''' Writes four bracketed header lines, each followed by a Key=Value line, using the current
    ''' start person, dataset, view and window settings. File number 1 is hard-coded, so no other
    ''' code may hold file number 1 open during this call. Output mode replaces any existing file.
    ''' Any failure only shows a message box.
    ''' </summary>
    Public Sub WriteConfigFile()
        Try
            Dim sPathFile As String = gsFilePath & "xyft.cfg"
            FileOpen(1, sPathFile, OpenMode.Output)
            PrintLine(1, "[Start with this person]")
            ' A value of 0 is written as StartID=0, which is also the field's default.
            PrintLine(1, "StartID=" & giStartPersonID)
            PrintLine(1, "[Start with this dataset]")
            PrintLine(1, "Dataset=" & gsStartFamilyName)
            PrintLine(1, "[Start with Ancestral View - True or False]")
            If gbStartAncestralView Then
                PrintLine(1, "AncestralView=True")
            Else
                PrintLine(1, "AncestralView=False")
            End If
            PrintLine(1, "[Start Maximized - True or False]")
            If gbStartMaximized Then
                PrintLine(1, "StartMaximized=True")
            Else
                PrintLine(1, "StartMaximized=False")
            End If
            FileClose(1)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

	''' <summary>
	''' Counts by reading until ReadLine returns Nothing, and that final Nothing read is also
	''' counted. So a 3-line file returns 4 and an empty file returns 1. If the file cannot be
	''' opened or read, the exception is swallowed and the function returns its default of 0.
	''' </summary>
	Public Function CountFileRows(ByVal fName As String) As Long
        Try
            Dim strLine As String
            Dim lRowCount As Long = 0
            Using sr As New System.IO.StreamReader(fName)
                Do
                    strLine = sr.ReadLine()
                    lRowCount += 1
                Loop Until strLine Is Nothing
                sr.Close()
            End Using
            CountFileRows = lRowCount
        Catch ex As Exception

        End Try
    End Function

	''' <summary>
	''' Loads all per-dataset tables in a fixed order. Persons come first because garrID2Row is
	''' built straight after them, before the other tables and the name lists. Each table is read
	''' the same way: reset the array to one empty row, store each parsed line in the current row,
	''' then grow the array by one row. After the loop, the trailing empty row is trimmed off. Any
	''' exception other than a malformed line jumps to the outer Catch and skips every table not yet
	''' read.
	''' </summary>
	Public Sub ReadArray()
		Dim iArrayRows As Integer
		Dim i As Integer
		Dim Row As Integer
		Dim strValueInCell As String
		Dim bShowProgress As Boolean
        Dim sPathFile As String


		Try
            DestroyEmptyLock()
            CreateEmptyLock()
            sPathFile = gsFamilyPath & "person.xyt"
			If System.IO.File.Exists(sPathFile) = False Then
				CreateEmptyPerson()
			Else
				' The row count only decides whether to show progress and scales the bar. Because
				' CountFileRows counts one extra, the bar stops just short of full at the end.
				iArrayRows = CountFileRows(sPathFile)
				' Progress is shown only when the file is large, for example 301 counted rows or
				' more. btnStop is shown only when giStartPerson is nonzero.
				If iArrayRows > 300 Then
					bShowProgress = True
					Form1.ProgressBar1.Visible = True
                    If giStartPerson = 0 Then
                        Form1.btnStop.Visible = False
                    Else
                        Form1.btnStop.Visible = True
                    End If
				End If
				Row = 0
				' Encoding.Default reads the file with the system's ANSI code page, not UTF-8.
				Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sPathFile, System.Text.Encoding.Default)
				With objReader
					.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
					.SetDelimiters(",")
					ReDim gArrPerson(18, 0)
					Do Until .EndOfData
                        'NB This field parser reads the whole row in one go.  It can also read fields one at a time: Read 1 field: x = .ReadField
						Try
                            Dim currentRow As String() = .ReadFields()
							i = 0
							' Fields are stored left to right from column 0. A line with more than
							' 19 fields throws IndexOutOfRangeException here, which this inner
							' handler does not catch, so the outer Catch ends the whole load.
							For Each currentField In currentRow
								strValueInCell = currentField
								gArrPerson(i, Row) = strValueInCell
								i += 1
							Next
						Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
							' After a malformed line, Row is still advanced below, so that line
							' keeps an empty row whose cells are all Nothing.
							MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
						End Try

						Row += 1
						ReDim Preserve gArrPerson(18, Row)
                        If bShowProgress Then
                            ' Scales the current row to the bar's range. For example, with Maximum
                            ' 100, row 150 of 301 gives 49.8, which is stored as 50.
                            Form1.ProgressBar1.Value = (Form1.ProgressBar1.Maximum * Row) / iArrayRows
                            ' DoEvents lets the form repaint and lets btnStop's click run
                            ' mid-loop, which is how gbStop can become True here.
                            My.Application.DoEvents()
                            ' Stopping here keeps only the rows read so far in gArrPerson. The
                            ' rest of the load still runs, so garrID2Row and the other arrays match
                            ' it. The Finally block still hides the bar and clears gbStop.
                            If gbStop Then
                                Exit Do
                            End If
                        End If
                    Loop
				End With
				End Using
				' Drops the empty row that was added after the last line read. This also applies
				' when the loop was stopped early, because Row had already been advanced.
				ReDim Preserve gArrPerson(18, Row - 1)
			End If

            ' Finds the highest numeric ID in column 0. Val turns a blank or non-numeric ID into
            ' 0, so such rows are counted as ID 0.
            Dim tmpMax As String = 0
            For Row = 0 To gArrPerson.GetUpperBound(1)
                If Val(gArrPerson(0, Row)) > tmpMax Then
                    tmpMax = Val(gArrPerson(0, Row))
                End If
            Next
            ' Sized so the highest ID is a valid index. For IDs 1, 5 and 3, tmpMax is 5 and the
            ' array gets indices 0 to 6.
            ReDim garrID2Row(tmpMax + 1)
            For Row = 0 To gArrPerson.GetUpperBound(1)
                ' Stores each ID's row. With IDs 1, 5 and 3 in rows 0 to 2, garrID2Row(5) = 1.
                ' When an ID repeats, the later row wins. An ID with no person keeps 0, the same
                ' value as the person in row 0.
                garrID2Row(Val(gArrPerson(0, Row))) = Row
            Next


            sPathFile = gsFamilyPath & "marriage.xyt"
			If System.IO.File.Exists(sPathFile) = False Then
				CreateEmptyMarriage()
			Else
				Row = 0
				Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sPathFile, System.Text.Encoding.Default)
				With objReader
					.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
					.SetDelimiters(",")
					ReDim gArrMarriage(7, 0)
					Do Until .EndOfData
                        'NB This field parser reads the whole row in one go.  It can also read fields one at a time: Read 1 field: x = .ReadField
						Try
                            Dim currentRow As String() = .ReadFields()
							i = 0
							For Each currentField In currentRow
								strValueInCell = currentField
								gArrMarriage(i, Row) = strValueInCell
								i += 1
							Next
						Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
							MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
						End Try
						Row += 1
						ReDim Preserve gArrMarriage(7, Row)
					Loop
				End With
				End Using
				' Same trimming as for persons: it removes the empty row that was grown after the
				' final line.
				ReDim Preserve gArrMarriage(7, Row - 1)
			End If

			sPathFile = gsFamilyPath & "association.xyt"
			If System.IO.File.Exists(sPathFile) = False Then
				CreateEmptyOther()
			Else
				Row = 0
				Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sPathFile, System.Text.Encoding.Default)
				With objReader
					.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
					.SetDelimiters(",")
					ReDim gArrOther(7, 0)
					Do Until .EndOfData
                        'NB This field parser reads the whole row in one go.  It can also read fields one at a time: Read 1 field: x = .ReadField
						Try
                            Dim currentRow As String() = .ReadFields()
							i = 0
							For Each currentField In currentRow
								strValueInCell = currentField
								gArrOther(i, Row) = strValueInCell
								i += 1
							Next
						Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
							MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
						End Try
						Row += 1
						ReDim Preserve gArrOther(7, Row)
					Loop
				End With
				End Using
				ReDim Preserve gArrOther(7, Row - 1)
			End If

            sPathFile = gsFamilyPath & "source.xyt"
            If System.IO.File.Exists(sPathFile) = False Then
                CreateEmptySource()
            Else
                Row = 0
                Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sPathFile, System.Text.Encoding.Default)
                With objReader
                    .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                    .SetDelimiters(",")
                    ReDim gArrSource(3, 0)
                    Do Until .EndOfData
                        Try
                            Dim currentRow As String() = .ReadFields()
                            i = 0
                            For Each currentField In currentRow
                                strValueInCell = currentField
                                gArrSource(i, Row) = strValueInCell
                                ' Stops after column 3, so extra fields on a source line are
                                ' ignored rather than overflowing the 4-column array.
                                If i >= 3 Then
                                    Exit For
                                End If
                                i += 1
                            Next
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                        End Try
                        Row += 1
                        ReDim Preserve gArrSource(3, Row)
                    Loop
                End With
                End Using
                ReDim Preserve gArrSource(3, Row - 1)
            End If


            sPathFile = gsFamilyPath & "linkpersonsource.xyt"
            If System.IO.File.Exists(sPathFile) = False Then
                CreateEmptyLinkPersonSource()
            Else
                Row = 0
                Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sPathFile, System.Text.Encoding.Default)
                With objReader
                    .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                    .SetDelimiters(",")
                    ReDim gArrLinkPersonSource(3, 0)
                    Do Until .EndOfData
                        Try
                            Dim currentRow As String() = .ReadFields()
                            i = 0
                            For Each currentField In currentRow
                                strValueInCell = currentField
                                gArrLinkPersonSource(i, Row) = strValueInCell
                                ' Same 4-column limit as the source table: extra fields are
                                ' ignored.
                                If i >= 3 Then
                                    Exit For
                                End If
                                i += 1
                            Next
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                        End Try
                        Row += 1
                        ReDim Preserve gArrLinkPersonSource(3, Row)
                    Loop
                End With
                End Using
                ReDim Preserve gArrLinkPersonSource(3, Row - 1)
            End If

            ' The three name lists are loaded after the dataset tables, and their failures are
            ' handled by the same outer Catch.
            ReadAltArray("Given")
            ReadAltArray("Family")
            ReadAltArray("Place")

            ' GetUpperBound(1) is the highest row index of each array, and that index is shown as
            ' the count.
            Form1.lblHowMany.Text = CStr(gArrPerson.GetUpperBound(1)) & " individuals, " & CStr(gArrMarriage.GetUpperBound(1)) & " marriages"

		Catch ex As Exception
			MsgBox(Err.Description)
		Finally
            ' Runs on success, on failure and after an early stop. It hides the progress controls
            ' and clears gbStop so the next load does not stop at its first row.
            Form1.ProgressBar1.Visible = False
            Form1.btnStop.Visible = False
            gbStop = False
		End Try


	End Sub

    ''' <summary>
    ''' Reads one name list into its two-column array, chosen by exact, case-sensitive match on
    ''' sType. Any other value reads nothing and leaves all three arrays unchanged. The files come
    ''' from the families folder under gsFilePath, not from gsFamilyPath, so the lists do not depend
    ''' on which dataset is loaded.
    ''' </summary>
    Public Sub ReadAltArray(ByVal sType As String)		'Read Given Names, Family Names or Place Names from file names-*.xyt.
        ' The initial value is always replaced in each Case before use.
        Dim strLocation As String = "Given"
        Dim Row As Integer
        Dim i As Integer

        Select Case sType
            Case "Given"		'This array is for Given Names
                strLocation = gsFilePath & "families\names-given.xyt"
                If System.IO.File.Exists(strLocation) = False Then
                    CreateEmptyAltNames("given")
                Else
                    Row = 0
                    Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strLocation, System.Text.Encoding.Default)
                    With objReader
                        .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                        .SetDelimiters(",")
                        ReDim garrNamesGiven(1, 0)
                        Do Until .EndOfData
                            Try
                                Dim currentRow As String() = .ReadFields()
                                i = 0
                                For Each currentField In currentRow
                                    Dim sGiven As String = currentField
                                    garrNamesGiven(i, Row) = sGiven
                                    ' Keeps columns 0 and 1 only and ignores further fields. Each
                                    ' row is grown, then trimmed at the end, in the same way as
                                    ' the dataset tables.
                                    If i >= 1 Then
                                        Exit For
                                    End If
                                    i += 1
                                Next
                            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                            End Try
                            Row += 1
                            ReDim Preserve garrNamesGiven(1, Row)
                        Loop
                    End With
                    End Using
                    ReDim Preserve garrNamesGiven(1, Row - 1)
                End If

            Case "Family"		'This Array is for Family Names
                strLocation = gsFilePath & "families\names-family.xyt"
                If System.IO.File.Exists(strLocation) = False Then
                    CreateEmptyAltNames("family")
                Else
                    Row = 0
                    Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strLocation, System.Text.Encoding.Default)
                    With objReader
                        .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                        .SetDelimiters(",")
                        ReDim garrNamesFamily(1, 0)
                        Do Until .EndOfData
                            Try
                                Dim currentRow As String() = .ReadFields()
                                i = 0
                                For Each currentField In currentRow
                                    Dim sFamily As String = currentField
                                    garrNamesFamily(i, Row) = sFamily
                                    ' Same two-column limit as the given-name list.
                                    If i >= 1 Then
                                        Exit For
                                    End If
                                    i += 1
                                Next
                            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                            End Try
                            Row += 1
                            ReDim Preserve garrNamesFamily(1, Row)
                        Loop
                    End With
                    End Using
                    ReDim Preserve garrNamesFamily(1, Row - 1)
                End If

            Case "Place"		'This Array is for Place Names
                strLocation = gsFilePath & "families\names-place.xyt"
                If System.IO.File.Exists(strLocation) = False Then
                    ' This case passes "Place" capitalised, while the other two pass lowercase
                    ' names to CreateEmptyAltNames.
                    CreateEmptyAltNames("Place")
                Else
                    Row = 0
                    Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strLocation, System.Text.Encoding.Default)
                    With objReader
                        .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                        .SetDelimiters(",")
                        ReDim garrNamesPlace(1, 0)
                        Do Until .EndOfData
                            Try
                                Dim currentRow As String() = .ReadFields()
                                i = 0
                                For Each currentField In currentRow
                                    Dim sPlace As String = currentField
                                    garrNamesPlace(i, Row) = sPlace
                                    ' Same two-column limit as the other name lists.
                                    If i >= 1 Then
                                        Exit For
                                    End If
                                    i += 1
                                Next
                            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                            End Try
                            Row += 1
                            ReDim Preserve garrNamesPlace(1, Row)
                        Loop
                    End With
                    End Using
                    ReDim Preserve garrNamesPlace(1, Row - 1)
                End If
        End Select
    End Sub

	''' <summary>
	''' Returns a non-negative whole number parsed from txt, or -1 for an empty, non-numeric,
	''' negative or out-of-range value. For example, "42" gives 42, "-3" gives -1 and "99999999999"
	''' overflows and gives -1. Fractions pass IsNumeric and are rounded by CInt to the nearest even
	''' whole number, so "3.6" gives 4 and "2.5" gives 2.
	''' </summary>
	Public Function GetInteger(ByVal txt As String) As Integer
		GetInteger = -1
		Dim iReturn As Integer
		If txt = "" Then
		Else
			If IsNumeric(txt) = True Then
				Try
					iReturn = CInt(txt)
					' Zero passes this test, so 0 is returned as a valid value rather than as the
					' -1 failure value.
					If iReturn > -1 Then
						GetInteger = iReturn
					End If
				Catch ex As InvalidCastException

				Catch ex As OverflowException

				End Try
			End If
		End If

	End Function

End Module
