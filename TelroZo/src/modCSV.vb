''' <summary>
''' Exports the in-memory family arrays to CSV files in the my_files subfolder of the family folder,
''' and builds a separate list file from the kinship array. SaveFamilyCSV asks before overwriting
''' when person.csv exists. It then calls SaveMarriageCSV and SaveOtherCSV before writing person.csv
''' itself, so all three take turns on file number 1, and each closes it before the next opens.
''' Every export skips rows whose first column is empty and writes a fixed number of columns per row
''' with Write, which quotes text and separates fields with commas; WriteLine ends each record. The
''' two top-level exports report error 75 as a file held open by another program.
''' </summary>
Module modCSV
    Sub SaveFamilyCSV()
        'saves the main CSV file
        'as well as marriage and misc CSV

        Try
            ' Only person.csv is checked, so when it is absent marriage.csv and association.csv
            ' are replaced without asking.
            Dim fsFileName As String = gsFamilyPath & "my_files\person.csv"
            If My.Computer.FileSystem.FileExists(fsFileName) Then
                'we've already generated the file
                If MsgBox("Overwrite existing files?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Files already exist!") = MsgBoxResult.No Then Exit Sub
            End If
            ' Both helpers close file 1 themselves, which leaves the number free for person.csv
            ' below.
            SaveMarriageCSV()
            SaveOtherCSV()

            Dim x, y As Integer
            FileOpen(1, fsFileName, OpenMode.Output)

            For y = 0 To gArrPerson.GetUpperBound(1)

                If gArrPerson(0, y) <> "" Then
                    ' Columns 0 to 17 give 18 fields per record, and a cell holding the error
                    ' marker is written as an empty field so the column count does not change.
                    For x = 0 To 17

                        If gArrPerson(x, y) <> "#ERROR 448#" Then
                            Write(1, gArrPerson(x, y))
                        Else
                            'error loading coordinate values
                            Write(1, "")
                        End If

                    Next
                    WriteLine(1)
                End If
            Next y
            FileClose(1)

            MsgBox("All 3 files exported to " & gsFamilyPath & "my_files folder", MsgBoxStyle.OkOnly, "XY Family Tree")
            ' Process.Start with a file URL opens the CSV in whatever program the shell associates
            ' with it.
            If MsgBox("Would you like to view the main file  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "XY Family Tree") = MsgBoxResult.Yes Then
                'view the csv file that has been created
                Diagnostics.Process.Start("file:///" & fsFileName)
            End If
        Catch ex As Exception
            ' Err still holds the exception's number here, and 75 is the path/file access error
            ' raised while another program holds the file open.
            If Err.Number = 75 Then
                MsgBox("Please close the csv files before continuing." & vbCrLf & "They cannot be replaced while in use.")
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub
    Sub SaveMarriageCSV()
        Try

            Dim fsFileName As String = gsFamilyPath & "my_files\marriage.csv"
            Dim x, y As Integer
            FileOpen(1, fsFileName, OpenMode.Output)

            For y = 0 To gArrMarriage.GetUpperBound(1)

                If gArrMarriage(0, y) <> "" Then
                    ' Each marriage record has six fields, columns 0 to 5.
                    For x = 0 To 5

                        Write(1, gArrMarriage(x, y))

                    Next
                    WriteLine(1)
                End If
            Next y
            FileClose(1)
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub
    Sub SaveOtherCSV()
        Try

            Dim fsFileName As String = gsFamilyPath & "my_files\association.csv"
            Dim x, y As Integer
            FileOpen(1, fsFileName, OpenMode.Output)

            For y = 0 To gArrOther.GetUpperBound(1)

                If gArrOther(0, y) <> "" Then
                    ' Each association record has seven fields, columns 0 to 6.
                    For x = 0 To 6
                        Write(1, gArrOther(x, y))
                    Next
                    WriteLine(1)
                End If
            Next y
            FileClose(1)
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub

    Sub CreateFamilyList()
        Try
            Dim arrKinship(3, 0) As String
            Dim sRow, sName As String, lMyRow As Integer
            Dim sKinshipCode, sRelationshipDesc As String
            Dim i, y As Integer

            sRelationshipDesc = ""
            ' The returned array replaces the placeholder sized above; its row 0 holds person IDs,
            ' and rows 1 to 3 are written under X, Y and Gender and also passed to
            ' GetRelationshipDesc.
            arrKinship = CreateKinshipArray()
            sRow = gsFamilyPath & "my_files\list.csv"
            FileOpen(1, sRow, OpenMode.Output)

            WriteLine(1, "ID", "X", "Y", "Gender", "Name", "Relationship", "Family Name", "Given name")

            'starting at the main man, loop around all 
            For lMyRow = 0 To arrKinship.GetUpperBound(1)
                ' The ID is mapped to a person row so that the Name field can join column 4 and
                ' column 2 with a space, while the last two fields give column 2 and then column 4
                ' alone.
                i = GetPersonRowFromID(arrKinship(0, lMyRow))

                sName = gArrPerson(4, i) & " " & gArrPerson(2, i)
                For y = 0 To 2
                    Write(1, arrKinship(y, lMyRow))
                Next
                Write(1, arrKinship(3, lMyRow))
                Write(1, sName)

                sKinshipCode = GetRelationshipDesc(arrKinship(1, lMyRow), arrKinship(2, lMyRow), arrKinship(3, lMyRow))
                Write(1, sKinshipCode)
                Write(1, gArrPerson(2, i))
                Write(1, gArrPerson(4, i))
                WriteLine(1)

            Next
            FileClose(1)
            ' No overwrite prompt is given for list.csv; it is replaced and opened at once.
            Diagnostics.Process.Start("file:///" & sRow)
        Catch ex As Exception
            If Err.Number = 75 Then
                MsgBox("Please close the list.csv file before continuing." & vbCrLf & "It cannot be replaced while it's in use.")
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

End Module
