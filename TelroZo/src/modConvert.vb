Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO

Module ModConvert
	
	''' <summary>
	''' Reads a person file into gArrPerson, moves field 3 into Notes and rewrites the same file
	''' with a fresh header and 18 fields per record.
	''' </summary>
	Sub MoveOtherNames(ByVal sPerson As String)
		Try
			'Since early 2009 when we converted from dbf file format
			'we have been promising that the "Other Names" field would
			'not be printed but be used by the user to enter anything in.
			'Now (July 2010) we have a much better implementation and do not want
			'postcodes, "known by" etc in that field, so now we are moving OtherNames
			'to DetailedNotes as we promised.
			'Thereafter OtherNames can be made an unused field, to save confusion.
			'In 2009, appending to Detailed Notes caused an overflow error with long notes
			'but now we use a very different mechanism to append text to Detailed Notes.
			'Therefore we do not change the database structure for now, to avoid complexity
			'and risk of introducing errors in additional code.
			Dim vsInput() As String
			Dim kolPerson As Integer
			Dim strPrivateNotes As String
			
			Using Parser As New TextFieldParser(sPerson, System.Text.Encoding.Default)
				Parser.TextFieldType = FileIO.FieldType.Delimited
				Parser.SetDelimiters(",")
				
				Dim i As Integer
				Dim element As String
				Dim sTextForNotes As String
				Dim sOtherNames As String
				strPrivateNotes = ""
				ReDim gArrPerson(18, 0)
				sTextForNotes = ""
				sOtherNames = ""
				Do While Not Parser.EndOfData
					' A line that throws, such as one with more than 19 fields, is reported and
					' kolPerson does not advance, so the next line reuses that column.
					Try
						vsInput = Parser.ReadFields()
						i = 0
						For Each element In vsInput
							sOtherNames = element
							gArrPerson(i, kolPerson) = sOtherNames
							i = i + 1
						Next 
						' Field 3 is put at the start of field 14 (Notes) with an "Other Names: "
						' prefix, then cleared.
						If gArrPerson(3, kolPerson) <> "" Then
							gArrPerson(14, kolPerson) = "Other Names: " & gArrPerson(3, kolPerson) & vbNewLine & gArrPerson(14, kolPerson)
							gArrPerson(3, kolPerson) = ""
						End If
						kolPerson = kolPerson + 1
						' Only the last dimension can change under Preserve, so every record keeps
						' 19 slots (0 to 18). An empty spare column is always added ahead of the
						' next line.
						ReDim Preserve gArrPerson(18, kolPerson)
					Catch ex As Exception
						MsgBox(Err.Description)
					End Try
				Loop 
			End Using
			' Drops the spare column added after the last line.
			ReDim Preserve gArrPerson(18, kolPerson - 1)
			
			
			Try
				' The parser above must be closed before this line, because the same file is
				' rewritten in place.
				FileOpen(1, sPerson, OpenMode.Output)
				Write(1, "IDofPerson")
				Write(1, "LevelOfHide")
				Write(1, "SurnameBorn")
				Write(1, "NotUsed")
				Write(1, "Forenames")
				Write(1, "PlaceOfBirth")
				Write(1, "Sex")
				Write(1, "DateOfBirth")
				Write(1, "YearOfBirth")
				Write(1, "DateOfDeath")
				Write(1, "IDofFather")
				Write(1, "IDofMother")
				Write(1, "PlaceOfDeath")
				Write(1, "BriefNote")
				Write(1, "Notes")
				Write(1, "PrivateNotes")
				Write(1, "UUID")
				Write(1, "LastModified")
				WriteLine(1)
				
				Dim i As Integer
				' Column 0 holds the file's own header line. It is skipped here and replaced by
				' the header written above, where field 3 is now labelled NotUsed.
				For kolPerson = 1 To gArrPerson.GetUpperBound(1)
					' Rows with an empty ID are left out of the rewritten file.
					If gArrPerson(0, kolPerson) <> "" Then
						For i = 0 To 15
							' Cells holding the literal "#ERROR 448#" are written as empty.
							If gArrPerson(i, kolPerson) <> "#ERROR 448#" Then
								Write(1, gArrPerson(i, kolPerson))
							Else
								Write(1, "")
							End If
						Next 
						
						'Handle UUID on PersonID = 16
						i = 16
						If gArrPerson(i, kolPerson) = "#ERROR 448#" Then gArrPerson(i, kolPerson) = ""
						' Every written record leaves with a UUID and a LastModified value.
						' Existing values are kept.
						If gArrPerson(i, kolPerson) = "" Then gArrPerson(i, kolPerson) = System.Guid.NewGuid.ToString
						Write(1, gArrPerson(i, kolPerson))
						
						'Write LastModified
						i = 17 'lastmodified
						If gArrPerson(i, kolPerson) = "#ERROR 448#" Then gArrPerson(i, kolPerson) = ""
						If gArrPerson(i, kolPerson) = "" Then gArrPerson(i, kolPerson) = Format(Now, "yyyy-MM-dd HH:mm:ss")
						Write(1, gArrPerson(i, kolPerson))
						
						WriteLine(1)
					End If
				Next 
				FileClose(1)
				
			Catch ex As Exception
				MsgBox(Err.Description)
			End Try
			
			
			
		Catch ex As Exception
			MsgBox(Err.Description)
		End Try
	End Sub
	
	''' <summary>
	''' For each tree in data\, builds families\&lt;name&gt;\ with links and my_files, copies its
	''' tables, linked documents and portrait images, then renames data, links and my_files with an
	''' old_ prefix.
	''' </summary>
	Sub ConvertFileStructure()
	Try
	
	Dim strFileID As String
	Dim Ans As String
	Dim i As Integer
	Dim k As Integer
	Dim strSourceFrom As String
	Dim strSourceTo As String
	Dim vsInput() As String
	Dim filename2 As String
	Dim filename3 As String
	Dim filename7 As String
	Dim vsInput2() As String
	Dim strImageBase As String
	Dim sCandidateName As String
	
	Ans = "err"
	
	' Each person*.xyt in data\ defines one tree, and its other tables share the same suffix.
	For Each filename7 In My.Computer.FileSystem.GetFiles(gsFilePath & "data\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "person*.xyt")
		
		' "data\person" is 11 characters, so this keeps the text after it. With gsFilePath
		' "C:\XY\" and file "C:\XY\data\person12.xyt", Mid from 18 gives "12.xyt", and Left then
		' drops ".xyt" to leave "12". gsFilePath must end with a backslash and match the prefix
		' GetFiles returns.
		strFileID = Mid(filename7, Len(gsFilePath) + 12)
		strFileID = Left(strFileID, Len(strFileID) - 4)
		'strFileID = id number
		If strFileID = "_web" Then
			GoTo NextFileToCopy
		End If
		
		Try
			If strFileID = "" Then
				Ans = "CherishedData"
			Else
				If strFileID = "_example" Then
					Ans = "Sample_Data_Original"
				Else
					Ans = strFileID
				End If
			End If
			' CreateDirectory does nothing when the folder already exists.
			My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & Ans & "\")
			My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & Ans & "\links\")
			My.Computer.FileSystem.CreateDirectory(gsFilePath & "families\" & Ans & "\my_files\")
			
			' Each copy has its own empty handler, so a missing table for one tree does not stop
			' the rest.
			Try
				My.Computer.FileSystem.CopyFile(gsFilePath & "data\person" & strFileID & ".xyt", gsFilePath & "families\" & Ans & "\person.xyt")
				' MoveOtherNames runs only when this copy succeeds. CopyFile does not overwrite,
				' so if the tree folder already has a person.xyt the copy throws and that file is
				' not converted a second time.
				MoveOtherNames(gsFilePath & "families\" & Ans & "\person.xyt")
			Catch
			End Try
			
			Try
				My.Computer.FileSystem.CopyFile(gsFilePath & "data\marriage" & strFileID & ".xyt", gsFilePath & "families\" & Ans & "\marriage.xyt")
			Catch
			End Try
			
			Try
				My.Computer.FileSystem.CopyFile(gsFilePath & "data\other" & strFileID & ".xyt", gsFilePath & "families\" & Ans & "\association.xyt")
			Catch
			End Try
			
			Try
				My.Computer.FileSystem.CopyFile(gsFilePath & "data\source" & strFileID & ".xyt", gsFilePath & "families\" & Ans & "\source.xyt")
			Catch
			End Try
			
			Try
				My.Computer.FileSystem.CopyFile(gsFilePath & "data\linkpersonsource" & strFileID & ".xyt", gsFilePath & "families\" & Ans & "\linkpersonsource.xyt")
			Catch
			End Try
			
		Catch ex As Exception
			If Err.Number = 57 Then
				'This error was trapped in a key place where other errors have been
				'so far blocked out, so we do not show it here.
			Else
				MsgBox(Err.Description & " " & Err.Number, , "XY Family Tree")
			End If
		End Try
		
		' Reads the original source file from data\, then overwrites the copy made above with
		' updated link paths.
		filename2 = gsFilePath & "data\source" & strFileID & ".xyt"
		Try
			Using Parser As New TextFieldParser(filename2, System.Text.Encoding.Default)
				Parser.TextFieldType = FileIO.FieldType.Delimited
				Parser.SetDelimiters(",")
				
				strSourceTo = ""
				ReDim gArrSource(3, 0)
				i = 0
				Do While Not Parser.EndOfData
					Try
						vsInput = Parser.ReadFields()
						
						gArrSource(0, i) = vsInput(0)
						gArrSource(1, i) = vsInput(1)
						gArrSource(2, i) = vsInput(2)
						i = i + 1
						ReDim Preserve gArrSource(3, i)
						
						strSourceFrom = vsInput(1)
						If Left(strSourceFrom, 5) = "links" Then
							' Mid from 7 drops the leading "links\", so "links\deed.pdf" gives
							' "deed.pdf".
							strSourceTo = Mid(strSourceFrom, 7)
							If My.Computer.FileSystem.FileExists(gsFilePath & "links\" & strSourceTo) Then
								My.Computer.FileSystem.CopyFile(gsFilePath & "links\" & strSourceTo, gsFilePath & "families\" & Ans & "\links\" & strSourceTo)
								' The path is updated only after the copy succeeds. If CopyFile
								' throws, for example because the target exists, the record keeps
								' its old path.
								gArrSource(1, i - 1) = "links\" & strSourceTo
							End If
						Else
							If Left(strSourceFrom, Len(gsFilePath) + 5) = gsFilePath & "links" Then
								strSourceTo = Mid(strSourceFrom, Len(gsFilePath) + 7)
								If My.Computer.FileSystem.FileExists(strSourceFrom) Then
									My.Computer.FileSystem.CopyFile(strSourceFrom, gsFilePath & "families\" & Ans & "\links\" & strSourceTo)
									gArrSource(1, i - 1) = "links\" & strSourceTo
								End If
							Else
								'This code should work for Portable Apps
								If My.Computer.FileSystem.FileExists(strSourceFrom) Then
									strSourceTo = System.IO.Path.GetFileName(strSourceFrom)
									' A file of the same name already in the tree's links folder
									' is not overwritten, and the record keeps its original path.
									If My.Computer.FileSystem.FileExists(gsFilePath & "families\" & Ans & "\links\" & strSourceTo) Then
									Else
										My.Computer.FileSystem.CopyFile(strSourceFrom, gsFilePath & "families\" & Ans & "\links\" & strSourceTo)
										gArrSource(1, i - 1) = "links\" & strSourceTo
									End If
								End If
							End If
						End If
						
					Catch ex As Exception
						If Err.Number = 57 Then
							'This error was trapped in a key place where other errors have been
							'so far blocked out, so we do not show it here.
						Else
							If Err.Number = 53 Then
								'Error = File Not Found 
							End If
						End If
					End Try
				Loop
				
				FileOpen(1, gsFilePath & "families\" & Ans & "\source.xyt", OpenMode.Output)
				For k = 0 To gArrSource.GetUpperBound(1)
					' Skips the spare empty column left after the last row.
					If gArrSource(0, k) <> "" Then
						For i = 0 To 2
							If gArrSource(i, k) <> "#ERROR 448#" Then
								Write(1, gArrSource(i, k))
							Else
								Write(1, "")
							End If
						Next 
						WriteLine(1)
					End If
				Next 
				FileClose(1)
			End Using
		Catch ex As Exception
			'This error was trapped in a key place where other errors have been
			'so far blocked out, so we do not show it here.
		End Try
		
		'Avatars
		filename3 = gsFilePath & "data\person" & strFileID & ".xyt"
		
		' Opening this file has no inner handler, so a missing person file ends the whole loop
		' through the outer one.
		Using Parser2 As New TextFieldParser(filename3, System.Text.Encoding.Default)
			Parser2.TextFieldType = FileIO.FieldType.Delimited
			Parser2.SetDelimiters(",")
			
			sCandidateName = ""
			strImageBase = ""
			Do While Not Parser2.EndOfData
				Try
					vsInput2 = Parser2.ReadFields()
					
					'All options here end with .jpg, .jpeg or .gif
					'That is what we support now. If other file types are allowed in future then add them to these tests
					sCandidateName = vsInput2(4) & " " & vsInput2(2) & " id" & vsInput2(0)
					' Image names are fields 4, 2 and 0 as "Forenames SurnameBorn idN", plus each
					' of the three extensions. Rows with fewer than five fields throw and are
					' skipped.
					strImageBase = sCandidateName & ".jpg"
					If My.Computer.FileSystem.FileExists(gsFilePath & "links\" & strImageBase) Then My.Computer.FileSystem.CopyFile(gsFilePath & "links\" & strImageBase, gsFilePath & "families\" & Ans & "\links\" & strImageBase)
					
					strImageBase = sCandidateName & ".jpeg"
					If My.Computer.FileSystem.FileExists(gsFilePath & "links\" & strImageBase) Then My.Computer.FileSystem.CopyFile(gsFilePath & "links\" & strImageBase, gsFilePath & "families\" & Ans & "\links\" & strImageBase)
					
					strImageBase = sCandidateName & ".gif"
					If My.Computer.FileSystem.FileExists(gsFilePath & "links\" & strImageBase) Then My.Computer.FileSystem.CopyFile(gsFilePath & "links\" & strImageBase, gsFilePath & "families\" & Ans & "\links\" & strImageBase)
					
				Catch ex As Exception
					If Err.Number = 57 Then
						'This error was trapped in a key place where other errors have been
						'so far blocked out, so we do not show it here.
					Else
						If Err.Number = 53 Then
							'Error = File Not Found 
						End If
					End If
				End Try
			Loop
		End Using
NextFileToCopy:
	Next 
	Return
	Catch ex As Exception
		If InStr(Err.Description, "Could not find") <> 0 Then
		Else
			If MsgBox(Err.Description & vbNewLine & vbNewLine & "Click OK to send this error for analysis? " & vbNewLine & "This will help to improve the program." & vbNewLine & "No private data will be sent.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Whoops! an error has occurred") = MsgBoxResult.Ok Then
				SendError("modConvert1", Err.Description, Err.Number)
			End If
		End If
	Finally
		' Finally runs after Return and after any error above, so cleanup and renaming happen even
		' when conversion stopped partway. If the marker file is already gone, DeleteFile throws,
		' every rename below is skipped, and that "Could not find" message is not shown.
		Try
			My.Computer.FileSystem.DeleteFile(gsFilePath & "families\do_not_delete.me")
			My.Computer.FileSystem.DeleteDirectory(gsFilePath & "families\Your_name_here\", DeleteDirectoryOption.DeleteAllContents)
			
			'Rename old data folder so not created again by this program and in case it is needed in future
			Dim k As Integer
			
			k = 1
			If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_data") Then
				' Picks the first free number. With old_data and old_data(1) present, data becomes
				' old_data(2).
				Do While True
					If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_data(" & CStr(k) & ")") Then
						k = k + 1
					Else
						Exit Do
					End If
				Loop 
				My.Computer.FileSystem.RenameDirectory(gsFilePath & "data", "old_data(" & CStr(k) & ")")
			Else
				If My.Computer.FileSystem.DirectoryExists(gsFilePath & "data") Then
					My.Computer.FileSystem.RenameDirectory(gsFilePath & "data", "old_data")
				Else
					'Do we wish to create old_data? No. Just rename it if it is there.
				End If
			End If
			
			
			k = 1
			If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_links") Then
				Do While True
					If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_links(" & CStr(k) & ")") Then
						k = k + 1
					Else
						Exit Do
					End If
				Loop 
				My.Computer.FileSystem.RenameDirectory(gsFilePath & "links", "old_links(" & CStr(k) & ")")
			Else
				If My.Computer.FileSystem.DirectoryExists(gsFilePath & "links") Then
					My.Computer.FileSystem.RenameDirectory(gsFilePath & "links", "old_links")
				Else
					'Do we wish to create old_links? No. Just rename it if it is there.
				End If
			End If
			
			
			k = 1
			If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_my_files") Then
				Do While True
					If My.Computer.FileSystem.DirectoryExists(gsFilePath & "old_my_files(" & CStr(k) & ")") Then
						k = k + 1
					Else
						Exit Do
					End If
				Loop 
				My.Computer.FileSystem.RenameDirectory(gsFilePath & "my_files", "old_my_files(" & CStr(k) & ")")
			Else
				If My.Computer.FileSystem.DirectoryExists(gsFilePath & "my_files") Then
					My.Computer.FileSystem.RenameDirectory(gsFilePath & "my_files", "old_my_files")
				Else
					'Do we wish to create old_my_files? No. Just rename it if it is there.
				End If
			End If
			
		Catch ex As Exception
			If InStr(Err.Description, "Could not find") <> 0 Then
			Else
				If Err.Number = 5 Then MsgBox("An error has occurred." & vbNewLine & "The most likely reason is that you have installed XY Family Tree" & vbNewLine & "into the Program Files folder on your PC and it runs Windows Vista or Windows 7." & vbNewLine & "XY Family Tree needs full access to all it's own files" & vbNewLine & "and cannot work in the Program Files folder because of restrictions on that folder." & vbNewLine & "You can install it in any other folder on your PC that does not have restrictions." & vbNewLine & "Best to use the default installation location or create a new folder of your own." & vbNewLine & "Alternatively, find " & gsFilePath & "families\do_not_delete.me " & vbNewLine & "and delete it manually.")
				If MsgBox(Err.Description & vbNewLine & vbNewLine & "Click OK to send this error for analysis? " & vbNewLine & "This will help to improve the program." & vbNewLine & "No private data will be sent.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Whoops! an error has occurred") = MsgBoxResult.Ok Then
					SendError("modConvert2", Err.Description, Err.Number)
				End If
			End If
		End Try
	End Try
	End Sub

End Module
