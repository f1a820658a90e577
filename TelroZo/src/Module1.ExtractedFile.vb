' Extracts from the loaded family tables the part connected to the focal person and writes it as a
' new set of .xyt files in gsFamilyPath. CreateExtractedFile first climbs from giFocalRow through
' the father and mother columns to the ancestors who have no recorded parents. It then descends
' from those roots, generation by generation, collecting their descendants. It widens that set
' with partners from gArrMarriage and linked persons from gArrOther, and keeps only parent
' references that stay inside the set. It then appends the matching person, marriage, association,
' person-source link and source rows to freshly created files, and copies source media and person
' pictures from strOldPath where the target lacks them.
Partial Module Module1

    ''' <summary>
    ''' strOldPath and gsFamilyPath are joined to file names by plain concatenation, so both need a
    ''' trailing path separator. A progress bar and stop button appear when there are more than 300
    ''' person rows. An error is reported only in a message box.
    ''' </summary>
    Public Sub CreateExtractedFile(ByVal strOldPath As String)

        Dim bShowProgress As Boolean
        Try

            Dim iarrThisGenPerson(), iarrNextGenPerson(), iarrFinalPerson(), iarrChildPerson(), i, i2, t As Integer
            Dim arrNextGenPerson(), arrFinalPerson(), arrSourceID(), sID As String
            ' Every working array starts with one slot and grows by ReDim Preserve after each
            ' store, so its last slot is an unused 0 or empty entry; for that reason the loops
            ' stop one short of the upper bound or skip zero and empty entries.
            ReDim iarrThisGenPerson(0), iarrNextGenPerson(0), iarrFinalPerson(0), iarrChildPerson(0)
            ReDim arrNextGenPerson(0), arrFinalPerson(0), arrSourceID(0)
            sID = ""
            ' The first index is the field (19 person fields, 8 marriage and association fields)
            ' and the second is the record, because ReDim Preserve can only grow the last
            ' dimension.
            Dim arrRowPerson2(18, 0), arrRowMarriage(7, 0), arrRowOther(7, 0) As String
            Dim bCopyMedia As Boolean
            ' It is set to True here, so media files of every written source are copied.
            bCopyMedia = True

            'erstelle eine Liste der Personen: gut zu kontrollieren:
            iarrThisGenPerson(0) = giFocalRow 'nimmt immer nur die personen, welche weiter testen
            ReDim Preserve iarrThisGenPerson(1)

            ' Each pass replaces the generation by the row numbers of its fathers and mothers; the
            ' loop ends when a pass found no parent, leaving only the trailing 0 in slot 0.
            ' Example: focal row 5 with father row 3 and no mother gives {3, 0}; if row 3 has no
            ' parents its ID is kept and the next generation is {0}, ending the loop.
            Do While iarrThisGenPerson(0) > 0
                t = 0
                ' Stops before the trailing empty slot.
                For i = 0 To iarrThisGenPerson.GetUpperBound(0) - 1
                    Dim iThisPerson As Integer
                    iThisPerson = iarrThisGenPerson(i)
                    Dim bCallPerson = False
                    'father is parent
                    If gArrPerson(10, iThisPerson) <> "" Then
                        bCallPerson = True
                        ' Parent columns hold IDs, so GetPersonRowFromID turns them into row
                        ' numbers for the next pass. A person reached along two lines is processed
                        ' once per line, and the duplicate removal further down absorbs the
                        ' repeated roots.
                        iarrNextGenPerson(t) = GetPersonRowFromID(gArrPerson(10, iThisPerson))
                        t += 1
                        ReDim Preserve iarrNextGenPerson(t)
                    End If
                    'mother is parent
                    If gArrPerson(11, iThisPerson) <> "" Then
                        bCallPerson = True
                        iarrNextGenPerson(t) = GetPersonRowFromID(gArrPerson(11, iThisPerson))
                        t += 1
                        ReDim Preserve iarrNextGenPerson(t)
                    End If
                    If bCallPerson = False Then 'person behalten, wenn sie selbst keine Eltern hat
                        ' Column 0 (the person's ID, not the row number) is stored, converted to
                        ' Integer by the array's type.
                        iarrFinalPerson(iarrFinalPerson.GetUpperBound(0)) = gArrPerson(0, iThisPerson)
                        ReDim Preserve iarrFinalPerson(iarrFinalPerson.GetUpperBound(0) + 1)
                    End If
                Next i
                'bereite den parent-durchgang vor:
                iarrThisGenPerson = iarrNextGenPerson
                ' The fresh ReDim gives the next pass its own array, so the two generations do not
                ' share storage after the assignment above.
                ReDim iarrNextGenPerson(0)
            Loop
            '3. version der suche
            Dim iPeopleCount, iPeopleCheck, c As Integer
            iPeopleCount = 0
            ' The upper row bound decides whether progress is shown and scales the bar below.
            iPeopleCheck = gArrPerson.GetUpperBound(1)
            If iPeopleCheck > 300 Then
                bShowProgress = True
                Form1.ProgressBar1.Visible = True
                Form1.btnStop.Visible = True
            End If

            Dim sParentID As String
            'alle kinder der vorhandenen person auswählen:
            If iarrFinalPerson(0) <> 0 Then
                For t = 0 To iarrFinalPerson.GetUpperBound(0) - 1
                    arrFinalPerson(t) = CStr(iarrFinalPerson(t))
                    ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                Next t
            End If


            ' The first pass reads the root list itself; each pass then replaces iarrChildPerson
            ' with a new array, so the roots are not altered.
            iarrChildPerson = iarrFinalPerson
            ' Each pass gathers the IDs of every row whose father or mother column equals a
            ' current ID; the distinct ones are added to arrFinalPerson and become the next
            ' generation. A pass that finds no child leaves the single slot 0 and ends the loop.
            Do Until iarrChildPerson(0) = 0
                'sortieren:
                iPeopleCount += 1
                ReDim arrNextGenPerson(0)
                For i2 = 0 To iarrChildPerson.GetUpperBound(0)
                    If iarrChildPerson(i2) <> 0 Then 'kein empty eintrag
                        ' The integer ID becomes a string to compare with the text parent columns.
                        sParentID = iarrChildPerson(i2)
                        ' The scan starts at row 1, so row 0 of gArrPerson is never taken as a
                        ' child.
                        For c = 1 To gArrPerson.GetUpperBound(1) 'suche nach person:
                            If gArrPerson(10, c) = sParentID Or gArrPerson(11, c) = sParentID Then
                                arrNextGenPerson(arrNextGenPerson.GetUpperBound(0)) = gArrPerson(0, c) 'und finde kinder:
                                ReDim Preserve arrNextGenPerson(arrNextGenPerson.GetUpperBound(0) + 1)
                            End If
                        Next c
                        'ausschreiben
                        If arrNextGenPerson(arrNextGenPerson.GetUpperBound(0)) <> "" Then
                            For t = 0 To CInt(arrNextGenPerson(arrNextGenPerson.GetUpperBound(0)))
                                Write(1, arrNextGenPerson(t))
                            Next t
                            WriteLine(1)
                        End If
                    End If
                Next i2

                ' Sorting as strings puts equal IDs side by side and the empty trailing slot
                ' first; VB treats that empty slot as equal to "", so starting sID at "" skips it.
                ' Example: {"8","12","8",empty} sorts to {empty,"12","8","8"} and yields 12 and 8
                ' once each.
                Array.Sort(arrNextGenPerson)

                'Kind nicht doppelt aufzählen:
                ReDim iarrChildPerson(0)
                sID = ""
                For t = 0 To arrNextGenPerson.GetUpperBound(0)
                    If sID <> arrNextGenPerson(t) Then
                        sID = arrNextGenPerson(t)
                        arrFinalPerson(arrFinalPerson.GetUpperBound(0)) = sID
                        ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                        iarrChildPerson(iarrChildPerson.GetUpperBound(0)) = CInt(sID)
                        ReDim Preserve iarrChildPerson(iarrChildPerson.GetUpperBound(0) + 1)
                    End If
                Next t
                ' Drops the trailing slot so the next pass sees only real IDs; with no child the
                ' lone 0 slot is kept, which ends the Do Until.
                If iarrChildPerson.GetUpperBound(0) > 0 Then ReDim Preserve iarrChildPerson(iarrChildPerson.GetUpperBound(0) - 1)

                If bShowProgress = True Then
                    ' Example: Maximum 100, third generation, 400 rows gives 100*3/800 = 0.375,
                    ' shown as 0. DoEvents lets the stop button's handler set gbStop; leaving here
                    ' happens before any file has been written.
                    Form1.ProgressBar1.Value = Form1.ProgressBar1.Maximum * iPeopleCount / (iPeopleCheck * 2)
                    My.Application.DoEvents()
                    If gbStop = True Then Exit Sub
                End If

            Loop

            '################ Vorverarbeiten und sortieren der Daten:
            Dim arrDoubleRemove() As String
            Dim arrFinalRowPerson(), arrThisRowPerson() As String

            ' Without a collected entry no data file is written; only the picture loop
            ' below runs.
            If arrFinalPerson.GetUpperBound(0) > 0 Then
                ' Sort, blank duplicates, sort again and reverse move blanks to the end, so the
                ' first empty index t counts the distinct IDs, and ReDim Preserve(t) keeps one
                ' empty slot as append point. Example: {empty,"4","4","9"} becomes
                ' {empty,"4","","9"}, then {"9","4","",empty}, t = 2, giving {"9","4",""}.
                Array.Sort(arrFinalPerson)

                'double:
                sID = ""
                For t = 0 To arrFinalPerson.GetUpperBound(0)
                    If sID = arrFinalPerson(t) Then
                        arrFinalPerson(t) = ""
                    Else
                        sID = arrFinalPerson(t)
                    End If
                Next t

                Array.Sort(arrFinalPerson)
                Array.Reverse(arrFinalPerson)

                'shorten sorted array from empty values:
                t = 0
                Do While arrFinalPerson(t) <> ""
                    t += 1
                Loop
                ReDim Preserve arrFinalPerson(t)

                '################ Verheiratungen richtig auswählen -----------------
                ReDim arrFinalRowPerson(0)
                ' i is fixed before the loop, so partners appended inside it are not scanned here;
                ' only marriages of the collected ancestors and descendants are taken, not further
                ' marriages of their partners.
                i = arrFinalPerson.GetUpperBound(0)
                For i2 = 0 To i
                    For t = 0 To gArrMarriage.GetUpperBound(1)
                        ' Columns 1 and 2 hold the two partners and column 0 the marriage ID;
                        ' whichever side matches, the ID is recorded and the other partner is
                        ' added to the person list.
                        If arrFinalPerson(i2) = gArrMarriage(1, t) Then
                            arrFinalRowPerson(arrFinalRowPerson.GetUpperBound(0)) = gArrMarriage(0, t)
                            ReDim Preserve arrFinalRowPerson(arrFinalRowPerson.GetUpperBound(0) + 1)
                            arrFinalPerson(arrFinalPerson.GetUpperBound(0)) = gArrMarriage(2, t)
                            ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                        End If
                        If arrFinalPerson(i2) = gArrMarriage(2, t) Then
                            arrFinalRowPerson(arrFinalRowPerson.GetUpperBound(0)) = gArrMarriage(0, t)
                            ReDim Preserve arrFinalRowPerson(arrFinalRowPerson.GetUpperBound(0) + 1)
                            arrFinalPerson(arrFinalPerson.GetUpperBound(0)) = gArrMarriage(1, t)
                            ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                        End If
                    Next t
                Next i2

                ' Same sort, blank and trim sequence as for persons, leaving the distinct marriage
                ' IDs followed by one empty slot.
                Array.Sort(arrFinalRowPerson)

                sID = ""
                For t = 0 To arrFinalRowPerson.GetUpperBound(0)
                    If sID = arrFinalRowPerson(t) Then
                        arrFinalRowPerson(t) = ""
                    Else
                        sID = arrFinalRowPerson(t)
                    End If
                Next t

                Array.Sort(arrFinalRowPerson)
                Array.Reverse(arrFinalRowPerson)

                'shorten sorted array from empty values:
                t = 0
                Do While arrFinalRowPerson(t) <> ""
                    t += 1
                Loop
                ReDim Preserve arrFinalRowPerson(t)

                ' Walks gArrMarriage in its own order, so written marriages keep the loaded
                ' table's order; all 8 columns of each selected row are copied.
                For i2 = 0 To gArrMarriage.GetUpperBound(1) 'alle verheiratungen zählen
                    sID = gArrMarriage(0, i2)
                    'nur die richtigen auswählen
                    For t = 0 To arrFinalRowPerson.GetUpperBound(0)
                        If arrFinalRowPerson(t) = sID Then
                            For i = 0 To 7 'Kopiere var in ein neues array
                                arrRowMarriage(i, arrRowMarriage.GetUpperBound(1)) = gArrMarriage(i, i2)
                            Next i
                            'füge einen Eintrag an:
                            ReDim Preserve arrRowMarriage(7, arrRowMarriage.GetUpperBound(1) + 1)
                        End If
                    Next t
                Next i2
                ' Removes the empty record left behind by the last append.
                ReDim Preserve arrRowMarriage(7, arrRowMarriage.GetUpperBound(1) - 1)

                '##### Other person -----------------------

                ReDim arrThisRowPerson(0)
                ' i now includes the partners added above, so their associations are collected as
                ' well; persons appended in this loop are again not scanned.
                i = arrFinalPerson.GetUpperBound(0)
                For i2 = 0 To i
                    For t = 0 To gArrOther.GetUpperBound(1)
                        ' Association rows are read with the same layout: ID in column 0, the two
                        ' linked persons in columns 1 and 2.
                        If arrFinalPerson(i2) = gArrOther(1, t) Then
                            arrThisRowPerson(arrThisRowPerson.GetUpperBound(0)) = gArrOther(0, t)
                            ReDim Preserve arrThisRowPerson(arrThisRowPerson.GetUpperBound(0) + 1)
                            arrFinalPerson(arrFinalPerson.GetUpperBound(0)) = gArrOther(2, t)
                            ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                        End If
                        If arrFinalPerson(i2) = gArrOther(2, t) Then
                            arrThisRowPerson(arrThisRowPerson.GetUpperBound(0)) = gArrOther(0, t)
                            ReDim Preserve arrThisRowPerson(arrThisRowPerson.GetUpperBound(0) + 1)
                            arrFinalPerson(arrFinalPerson.GetUpperBound(0)) = gArrOther(1, t)
                            ReDim Preserve arrFinalPerson(arrFinalPerson.GetUpperBound(0) + 1)
                        End If
                    Next t
                Next i2

                ' Same de-duplication as for the marriage IDs.
                Array.Sort(arrThisRowPerson)

                sID = ""
                For t = 0 To arrThisRowPerson.GetUpperBound(0)
                    If sID = arrThisRowPerson(t) Then
                        arrThisRowPerson(t) = ""
                    Else
                        sID = arrThisRowPerson(t)
                    End If
                Next t

                Array.Sort(arrThisRowPerson)
                Array.Reverse(arrThisRowPerson)

                'shorten sorted array from empty values:
                t = 0
                Do While arrThisRowPerson(t) <> ""
                    t += 1
                Loop
                ReDim Preserve arrThisRowPerson(t)

                ' Copies all 8 columns of every selected association row, in gArrOther order.
                For i2 = 0 To gArrOther.GetUpperBound(1) 'alle verbindungen zählen
                    sID = gArrOther(0, i2)
                    'nur die richtigen auswählen
                    For t = 0 To arrThisRowPerson.GetUpperBound(0)
                        If arrThisRowPerson(t) = sID Then
                            For i = 0 To 7 'Kopiere var in ein neues array
                                arrRowOther(i, arrRowOther.GetUpperBound(1)) = gArrOther(i, i2)
                            Next i
                            'füge einen Eintrag an:
                            ReDim Preserve arrRowOther(7, arrRowOther.GetUpperBound(1) + 1)
                        End If
                    Next t
                Next i2
                ReDim Preserve arrRowOther(7, arrRowOther.GetUpperBound(1) - 1)


                '##################################################### PERSON ######################################################
                'sortieren, nur die relevanten auswählen: 
                Array.Sort(arrFinalPerson)

                'double:
                sID = ""
                ' The person list now also holds partners and associated persons, often repeated,
                ' so duplicates are removed once more.
                For t = 0 To arrFinalPerson.GetUpperBound(0)
                    If sID = arrFinalPerson(t) Then
                        arrFinalPerson(t) = ""
                    Else
                        sID = arrFinalPerson(t)
                    End If
                Next t

                Array.Sort(arrFinalPerson)
                Array.Reverse(arrFinalPerson)

                'shorten sorted array from empty values:
                t = 0
                Do While arrFinalPerson(t) <> ""
                    t += 1
                Loop
                ' Unlike the earlier trims, t - 1 drops the empty slot too, so arrFinalPerson now
                ' holds exactly the distinct IDs used for the person and link selection.
                ReDim Preserve arrFinalPerson(t - 1)

                'nur die richtigen auswählen:
                For i2 = 0 To gArrPerson.GetUpperBound(1) 'alle personen zählen
                    sID = gArrPerson(0, i2)
                    'nur die richtigen auswählen
                    For t = 0 To arrFinalPerson.GetUpperBound(0)
                        If arrFinalPerson(t) = sID Then
                            For i = 0 To 18 'Kopiere var in ein neues array
                                arrRowPerson2(i, arrRowPerson2.GetUpperBound(1)) = gArrPerson(i, i2)
                            Next i
                            'füge einen Eintrag an:
                            ReDim Preserve arrRowPerson2(18, arrRowPerson2.GetUpperBound(1) + 1)
                        End If
                    Next t
                Next i2
                ReDim Preserve arrRowPerson2(18, arrRowPerson2.GetUpperBound(1) - 1)

                'alle IDs sammeln, welche in Row vorkommen:
                ReDim arrDoubleRemove(0)
                ' Collects the IDs of the rows actually copied, which the parent check compares
                ' against.
                For i2 = 0 To arrRowPerson2.GetUpperBound(1) 'alle personen zählen
                    arrDoubleRemove(i2) = arrRowPerson2(0, i2)
                    ReDim Preserve arrDoubleRemove(arrDoubleRemove.GetUpperBound(0) + 1)
                Next i2
                ReDim Preserve arrDoubleRemove(arrDoubleRemove.GetUpperBound(0) - 1)

                'eltern-IDs löschen, welche nicht in Row vorkommen
                For i2 = 0 To arrRowPerson2.GetUpperBound(1) 'alle personen zählen
                    sID = arrRowPerson2(10, i2)
                    arrRowPerson2(10, i2) = ""
                    For t = 0 To arrDoubleRemove.GetUpperBound(0)
                        If arrDoubleRemove(t) = sID Then
                            arrRowPerson2(10, i2) = sID
                            Exit For
                        End If
                    Next t
                    sID = arrRowPerson2(11, i2)
                    arrRowPerson2(11, i2) = ""
                    For t = 0 To arrDoubleRemove.GetUpperBound(0)
                        If arrDoubleRemove(t) = sID Then
                            arrRowPerson2(11, i2) = sID
                            Exit For
                        End If
                    Next t
                Next i2

                '################ Person neu erstellen ##########################

                'neue vorlage File erstellen
                CreateEmptyPerson()
                'rowperson in family file speichern;
                FileOpen(1, gsFamilyPath & "person.xyt", OpenMode.Append) 'to add
                For t = 0 To arrRowPerson2.GetUpperBound(1) 'alle personen zählen
                    For i = 0 To 17
                        Write(1, arrRowPerson2(i, t))
                    Next i
                    WriteLine(1)
                Next t
                FileClose(1)

                'neue vorlage File erstellen
                CreateEmptyMarriage()
                ' Only the first six of the eight marriage columns are written.
                FileOpen(1, gsFamilyPath & "marriage.xyt", OpenMode.Append) 'to add
                For t = 0 To arrRowMarriage.GetUpperBound(1) 'alle verheiratungen zählen
                    For i = 0 To 5
                        Write(1, arrRowMarriage(i, t))
                    Next i
                    WriteLine(1)
                Next t
                FileClose(1)

                'neue vorlage File erstellen
                CreateEmptyOther()
                ' Columns 0 to 6 of the association rows are written.
                FileOpen(1, gsFamilyPath & "association.xyt", OpenMode.Append) 'to add
                For t = 0 To arrRowOther.GetUpperBound(1) 'alle verbindungen zählen
                    For i = 0 To 6
                        Write(1, arrRowOther(i, t))
                    Next i
                    WriteLine(1)
                Next t
                FileClose(1)



                CreateEmptyLinkPersonSource()
                ' Column 0 of a link row is compared with person IDs and column 1 is gathered as
                ' source ID; a source linked to several persons is gathered several times, which
                ' the pass below removes.
                FileOpen(1, gsFamilyPath & "linkpersonsource.xyt", OpenMode.Append) 'to add
                For t = 0 To gArrLinkPersonSource.GetUpperBound(1)
                    sID = gArrLinkPersonSource(0, t) 'ID des Links
                    For i2 = 0 To arrFinalPerson.GetUpperBound(0)
                        If sID = arrFinalPerson(i2) Then
                            For i = 0 To 2
                                Write(1, gArrLinkPersonSource(i, t))
                            Next i
                            WriteLine(1)
                            'sorting later, not twice:
                            arrSourceID(arrSourceID.GetUpperBound(0)) = gArrLinkPersonSource(1, t)
                            ReDim Preserve arrSourceID(arrSourceID.GetUpperBound(0) + 1)
                        End If
                    Next i2
                Next t
                FileClose(1)

                'sort the sources: sort needed, therefore into new array, double entries must be removed:
                Array.Sort(arrSourceID)

                'double:
                sID = ""
                For t = 0 To arrSourceID.GetUpperBound(0)
                    If sID = arrSourceID(t) Then
                        arrSourceID(t) = ""
                    Else
                        sID = arrSourceID(t)
                    End If
                Next t

                'shorten sorted array from empty values:
                Array.Sort(arrSourceID)
                Array.Reverse(arrSourceID)
                t = 0
                Do While arrSourceID(t) <> ""
                    t += 1
                Loop
                ' t - 1 drops the trailing slot; with no linked source the array becomes empty and
                ' no source row is written.
                ReDim Preserve arrSourceID(t - 1)


                'neue vorlage File erstellen
                CreateEmptySource()
                FileOpen(1, gsFamilyPath & "source.xyt", OpenMode.Append) 'to add
                ' Column 1 of a source row is used as a file name relative to both folders.
                For t = 0 To gArrSource.GetUpperBound(1)
                    sID = gArrSource(0, t) 'suche ID des Links
                    For i2 = 0 To arrSourceID.GetUpperBound(0)
                        If sID = arrSourceID(i2) Then
                            For i = 0 To 2
                                Write(1, gArrSource(i, t))
                            Next i
                            WriteLine(1)

                            'Media
                            If bCopyMedia = True Then
                                ' The copy runs only when the file exists in the old folder and
                                ' not yet in the new one; CopyFile without the overwrite argument
                                ' throws when the target exists, which would end the whole routine
                                ' in the Catch.
                                If My.Computer.FileSystem.FileExists(strOldPath & gArrSource(1, t)) Then
                                    If My.Computer.FileSystem.FileExists(gsFamilyPath & gArrSource(1, t)) Then
                                    Else
                                        My.Computer.FileSystem.CopyFile(strOldPath & gArrSource(1, t), gsFamilyPath & gArrSource(1, t))
                                    End If
                                End If
                            End If
                        End If
                    Next i2
                Next t
                FileClose(1)

            End If

            'when was here, then copy the pictures
            Dim slinkperson As String
            slinkperson = ""
            ' With nothing collected, only the initial empty record is seen. Names are column 4, a
            ' space, column 2, " id" and the ID, looked up under links\ as jpg, jpeg and gif; e.g.
            ' "A", "B", ID "17" give "links\A B id17.jpg", and existing targets are left
            ' untouched.
            For t = 0 To arrRowPerson2.GetUpperBound(1)
                slinkperson = arrRowPerson2(4, t) & " " & arrRowPerson2(2, t) & " id" & arrRowPerson2(0, t)
                'copy media:
                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & slinkperson & ".jpg") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & slinkperson & ".jpg") Then _
                        My.Computer.FileSystem.CopyFile(strOldPath & "links\" & slinkperson & ".jpg",
                               gsFamilyPath & "links\" & slinkperson & ".jpg")
                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & slinkperson & ".jpeg") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & slinkperson & ".jpeg") Then _
                        My.Computer.FileSystem.CopyFile(strOldPath & "links\" & slinkperson & ".jpeg",
                               gsFamilyPath & "links\" & slinkperson & ".jpeg")
                If My.Computer.FileSystem.FileExists(strOldPath & "links\" & slinkperson & ".gif") AndAlso Not My.Computer.FileSystem.FileExists(gsFamilyPath & "links\" & slinkperson & ".gif") Then _
                        My.Computer.FileSystem.CopyFile(strOldPath & "links\" & slinkperson & ".gif",
                               gsFamilyPath & "links\" & slinkperson & ".gif")
            Next t

            Exit Sub

        Catch ex As Exception
            ' Err.Description reports the caught exception; rows already appended stay in the
            ' files.
            MsgBox(Err.Description)
            Exit Sub
        Finally
            ' Finally also runs on each Exit Sub above, so the controls are hidden after success,
            ' stop and error alike.
            Form1.ProgressBar1.Visible = False
            Form1.btnStop.Visible = False
        End Try

    End Sub
End Module
