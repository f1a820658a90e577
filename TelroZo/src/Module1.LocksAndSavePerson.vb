' Manages lock marker files in the family folder and writes the person table, gArrPerson (first
' index is the field, second the row), to person.xyt. CreateEmptyLock may clear existing "~lock"
' files with the user's consent, then writes its own lock named from a timestamp held in
' giFileNum. DestroyEmptyLock later deletes that same name, so giFileNum must not change between
' the two calls. SavePerson rewrites the whole file, fills in missing UUID and LastModified
' values, then rebuilds garrID2Row from IDs to rows. The UUID checks scan field 16 of the same
' array.
Partial Module Module1

#Region "Locking Files"
    Public Sub CreateEmptyLock()
        Try
            ' Any lock found, including one left by another window, only prompts the user; the new
            ' lock is written whatever the answer.
            If OtherLocksExist() Then
                If MsgBox("This file is possibly in use by another user, or in use" & vbCrLf & "in another window. If you're confident that you are" & vbCrLf & "the only user you can remove the other locks." & vbCrLf & vbCrLf & "There is no risk if you are the only current user." & vbCrLf & vbCrLf & "Do you want to remove the other locks?", vbYesNo + vbQuestion, MB) = vbYes Then
                    DestroyAllLocks()
                End If
            End If

            ' The format gives 16 digits down to hundredths of a second, so the name differs
            ' between windows opened at different moments.
            giFileNum = Format(Now, "yyyyMMddHHmmssff")
            ' FreeFile takes an unused file number, so the lock never collides with number 1,
            ' which the save routines use.
            Dim iFreeFileNum As Integer = FreeFile()
            FileOpen(iFreeFileNum, gsFamilyPath & "~lock" & giFileNum & ".lck", OpenMode.Output)
            Write(iFreeFileNum, "This file thinks that the family is being edited. If this is not the case this file may be deleted.")
            FileClose(iFreeFileNum)
        Catch ex As Exception
            MsgBox(Err.Description & Err.Number, , "On Create Lock")
        End Try
    End Sub
    Public Sub DestroyEmptyLock()
        Try
            ' Deletes only the lock named from the current giFileNum; locks from other sessions
            ' stay.
            IO.File.Delete(gsFamilyPath & "~lock" & giFileNum & ".lck")
        Catch ex As Exception
            MsgBox(Err.Description & Err.Number, , "On Destroy Lock")
        End Try
    End Sub
    Public Function OtherLocksExist() As Boolean
        Try
            OtherLocksExist = False
            ' InStr tests the full path, so a folder whose name contains "~lock" also counts. Any
            ' exception, such as a missing folder, leaves the result False.
            For Each File As String In My.Computer.FileSystem.GetFiles(gsFamilyPath, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Dim iIndex As Integer = InStr(File, "~lock")
                If iIndex <> 0 Then
                    OtherLocksExist = True
                End If
            Next
        Catch ex As Exception
            ' in case folder doesn't exist
        End Try
    End Function
    Public Sub DestroyAllLocks()
        Try
            ' Every matching file in every subfolder is deleted. The first failed delete silently
            ' stops the rest.
            For Each File As String In My.Computer.FileSystem.GetFiles(gsFamilyPath, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Dim iIndex As Integer = InStr(File, "~lock")
                If iIndex <> 0 Then
                    IO.File.Delete(File)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Saving Data"
    Public Sub CreateEmptyPerson()
        Try
            ' Writes only the header row of 18 field names. Write quotes each value and separates
            ' values with commas, and WriteLine ends the row.
            FileOpen(1, gsFamilyPath & "person.xyt", OpenMode.Output)
            Write(1, "IDofPerson")
            Write(1, "SecrecyLevel")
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
            FileClose(1)
        Catch ex As Exception
            ' Error 5 is taken to mean the folder is read-only.
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Encodes text as HTML entities. For example, O'Brien becomes O&amp;rsquo;Brien, a double
    ''' quote becomes &amp;quot; and each CRLF becomes &lt;br&gt;.
    ''' </summary>
    Public Function StripQuotes(ByVal sin As String) As String
        If Len(sin) = 0 Then Return "" ' special just in case person had hit OK without a name, but Nov2014 likely should give error msg.
        StripQuotes = Replace(sin, "'", "&rsquo;")
        StripQuotes = Replace(StripQuotes, Chr(34), "&quot;")
        StripQuotes = Replace(StripQuotes, vbCrLf, "<br>")
    End Function

    Public Sub DoError5()
        ' gbReadOnly makes the warning appear once; later error 5s are silent.
        If gbReadOnly = True Then
            ' already told him, ignore any further
        Else
            MsgBox("It seems that your folder is Read Only." & vbCrLf & "You will not be able to save any changes.", MsgBoxStyle.Information, MB)
            gbReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Compares every pair of rows from 1 upward on field 16 and reports each clashing pair, using
    ''' fields 4 and 2 as the names. Blank UUIDs never clash, and row 0 is not checked.
    ''' </summary>
    Public Function CheckNotDuplicateUUID() As Boolean ' added Sep2013
        Try
            Dim ii As Integer = 0
            Dim jj As Integer
            Dim iUUID As Integer = 16
            Dim sUUIDValue As String = ""

            CheckNotDuplicateUUID = True
            For ii = 1 To gArrPerson.GetUpperBound(1)
                sUUIDValue = gArrPerson(iUUID, ii)
                For jj = ii + 1 To gArrPerson.GetUpperBound(1)
                    If sUUIDValue <> "" AndAlso gArrPerson(iUUID, jj) = sUUIDValue Then
                        CheckNotDuplicateUUID = False
                        MsgBox(gArrPerson(4, ii) & " " & gArrPerson(2, ii) & " and " & gArrPerson(4, jj) & " " & gArrPerson(2, jj) & " have the same UUID" & vbCrLf & "This is a serious problem that needs fixing." & vbCrLf & "Two people cannot have the same UUID.", MsgBoxStyle.Exclamation, MB)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    Public Function CheckNotDuplicateUUIDThis(ByVal sUUID As String) As Boolean
        Try
            Dim iUUID As Integer = 16
            CheckNotDuplicateUUIDThis = True
            ' Every other row already holding sUUID is reported, not just the first. The shown
            ' person's own row is no clash.
            For II = 1 To gArrPerson.GetUpperBound(1)
                ' The row is compared as text with the form's current-row box. A blank sUUID
                ' matches every row whose UUID is still blank.
                If gArrPerson(iUUID, II) = sUUID And CStr(II) <> Form1.TextBoxCurrentRow.Text Then
                    CheckNotDuplicateUUIDThis = False
                    MsgBox(gArrPerson(4, II) & " " & gArrPerson(2, II) & " (ID " & gArrPerson(0, II) & ") already has this UUID" & vbCrLf & "Two people cannot have the same UUID.", MsgBoxStyle.Exclamation, MB)
                End If
            Next
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function



    Public Sub SavePerson()
        Try
            FileOpen(1, gsFamilyPath & "person.xyt", OpenMode.Output)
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
            Dim ii As Integer
            Dim jj As Integer
            ' Row 0 and rows with a blank ID in field 0 are not written.
            For ii = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(0, ii) <> "" Then
                    jj = 0
                    Do
                        ' Text in field 3 moves to the front of Notes before either is written,
                        ' then field 3 is cleared, so this happens once. For example, "Smith"
                        ' becomes "Other family name(s): Smith" plus a CRLF plus the old notes.
                        If gArrPerson(3, ii) <> "" Then
                            gArrPerson(14, ii) = "Other family name(s): " & gArrPerson(3, ii) & vbCrLf & gArrPerson(14, ii)
                            gArrPerson(3, ii) = ""
                        End If
                        ' For fields 0 to 15, the marker is written as blank but stays in the
                        ' array. For fields 16 and 17, the array itself is cleared.
                        If gArrPerson(jj, ii) = "#ERROR 448#" Then 'Dec2014
                            Write(1, "")
                        Else
                            Write(1, gArrPerson(jj, ii))
                        End If
                        jj += 1
                    Loop Until jj > 15
                    jj = 16
                    If gArrPerson(jj, ii) = "#ERROR 448#" Then gArrPerson(jj, ii) = "" 'Dec2014
                    ' The new GUID is stored back in the array, so later saves keep the same UUID.
                    If gArrPerson(jj, ii) = "" Then gArrPerson(jj, ii) = (System.Guid.NewGuid().ToString)
                    Write(1, gArrPerson(jj, ii)) ' Sep2013 no loop required
                    jj = 17
                    If gArrPerson(jj, ii) = "#ERROR 448#" Then gArrPerson(jj, ii) = "" 'Dec2014
                    ' LastModified is filled only when blank, so an existing stamp is kept.
                    If gArrPerson(jj, ii) = "" Then gArrPerson(jj, ii) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    Write(1, gArrPerson(jj, ii))
                    WriteLine(1)
                End If
            Next

            FileClose(1)
            Dim sMaxInd As String = 0
            Dim iRow As Integer
            ' Val turns a blank ID into 0, so the highest numeric ID over all rows sets the table
            ' size.
            For iRow = 0 To gArrPerson.GetUpperBound(1)
                If Val(gArrPerson(0, iRow)) > sMaxInd Then sMaxInd = Val(gArrPerson(0, iRow))
            Next iRow
            ReDim garrID2Row(sMaxInd + 1)
            For iRow = 0 To gArrPerson.GetUpperBound(1)
                ' If two rows share an ID, the later row wins. All blank IDs map to index 0.
                garrID2Row(Val(gArrPerson(0, iRow))) = iRow
            Next iRow
        Catch ex As Exception
            ' Closing number 1 here frees it for the next save after a failure.
            FileClose(1)
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Sub

#End Region


End Module
