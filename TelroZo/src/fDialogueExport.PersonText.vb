' Builds HTML snippets and plain-text labels for people in the shared gArrPerson table, each found
' by numeric ID through GetPersonRowFromID, where a row of 0 means not found. getPersonFromID and
' getPersonAndSpousesFromID share one layout: an optional portrait found by getPersonPicture, the
' name from columns 4 and 2, an id line with columns 0, 10 and 11, and years from columns 7 and 9
' via GetYear. The spouse variant then scans gArrMarriage for marriages naming the person and
' appends a smaller block per spouse. getTitleFromID gives name and years as plain text,
' GetFatherIDFromID reads column 10 and hides suppressed fathers, and FindAssociatedApplication
' turns a shell result code into a program path or an exception. Except in
' FindAssociatedApplication, errors are shown in a message box and swallowed, so callers get the
' fallback value back.
Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks FindExecutable for the program registered to open FileName and returns its path from a
    ''' buffer of MAX_PATH characters; Directory is passed as Nothing, so no default directory is
    ''' given.
    ''' </summary>
    Private Function FindAssociatedApplication(ByVal FileName As String) As String
        Dim ret As Integer
        Dim s As New System.Text.StringBuilder(MAX_PATH)
        Dim msg As String
        Dim Directory As String = Nothing
        ret = FindExecutable(FileName, Directory, s)
        ' Result codes of 32 or less are errors.
        If ret > 32 Then
            ' This signals success
            FindAssociatedApplication = s.ToString()
        Else
            ' Default message unknown
            msg = "Unknown error."
            ' Now check for the right error message
            Select Case ret
                Case 2
                    msg = "File not found."
                Case SE_ERR_NOASSOC
                    msg = "No file association found."
                Case 8
                    msg = "Out of memory."
            End Select
            ' Codes 2, SE_ERR_NOASSOC and 8 get specific messages, every other failing code keeps
            ' "Unknown error.", and the caller receives a plain Exception rather than a return
            ' value.
            Throw New Exception(msg)
        End If
    End Function
    ''' <summary>
    ''' Returns an img tag when fileToDisplay exists in the links subfolder of gsFamilyPath, or ""
    ''' otherwise; callers test for "" to try the next extension or fall back to a text-only layout.
    ''' </summary>
    Private Function getPersonPicture(ByVal fileToDisplay As String, Optional ByVal iPicWidth As Integer = 40) As String
        Dim sTEST As String = ""
        Try
            Dim gsLinkPath As String = gsFamilyPath & "links\"
            If My.Computer.FileSystem.FileExists(gsLinkPath & fileToDisplay) Then
                ' Only spaces are escaped for the file URL, so "Anna Berg id17.jpg" becomes
                ' "Anna%20Berg%20id17.jpg" while the folder's backslashes stay as they are; the
                ' width is iPicWidth pixels.
                sTEST = "<img src=""" & Replace("file:///" & gsLinkPath & fileToDisplay, " ", "%20") & """ width='" & iPicWidth & "' class='lft' alt=''>"
            End If
        Catch ex As Exception
            ' A file-system error is reported and sTEST stays "", so the caller treats it as no
            ' picture.
            MsgBox(Err.Description)
        End Try

        Return sTEST
    End Function
    ''' <summary>
    ''' Renders one person as an HTML fragment, or as bare text when bNameOnly is set.
    ''' </summary>
    Private Function getPersonFromID(ByVal iID As Integer, Optional ByVal bPicture As Boolean = True, Optional ByVal bOneLine As Boolean = False, Optional ByVal bNameOnly As Boolean = False, Optional ByVal iPicWidth As Integer = 40, Optional ByVal bShowDates As Boolean = True, Optional ByVal iClass As Integer = 1, Optional bSimple As Boolean = False) As String
        Dim iClassSub As Integer = 11
        Dim sTEST As String = "&nbsp;"
        ' "&nbsp;" is the result for an ID of 0 or below, an unknown row, or any exception, so a
        ' table cell is never left empty.
        getPersonFromID = sTEST
        Try
            Dim iRow As Integer = 0
            If iID > 0 Then
                iRow = GetPersonRowFromID(iID)
                If iRow = 0 Then
                    Exit Function
                End If
                If bNameOnly Then
                    ' Name only: column 4, a space, column 2, with every other option ignored.
                    sTEST = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow)
                    getPersonFromID = sTEST
                    Exit Function
                End If
                iClassSub = iPicWidth * 0.1
                If bPicture Then
                    ' The picture name joins name and id, e.g. columns 4 "Anna", 2 "Berg", 0 "17"
                    ' give "Anna Berg id17.jpg"; .jpg is tried first, then .gif.
                    sTEST = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpg", iPicWidth)
                    If sTEST = "" Then
                        sTEST = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".gif", iPicWidth)
                    End If
                    ' No picture found: a text block with the name and, unless bSimple, an id line
                    ' with columns 10 and 11 in parentheses; column 10 is the field
                    ' GetFatherIDFromID reads as the father's ID.
                    If sTEST = "" Then
                        If bSimple Then
                            sTEST = "<div class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "</div>"

                        Else
                            sTEST = "<div class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div>"
                        End If


                    Else
                        ' With bSimple the image tag sits directly before the name div; otherwise
                        ' picture and name are two cells of a one-row table.
                        If bSimple Then
                            sTEST = sTEST & "<div class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "</div>"

                        Else
                            sTEST = "<table><tr><td>" & sTEST & "<td class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><div class='ctr'><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div></tr></table>"
                        End If

                    End If
                    ' Years go in a separate dat{iClass} div padded with &nbsp; on both sides; Len
                    ' of an empty field is 0, which counts as False, so missing years are skipped.
                    If bShowDates Then
                        sTEST = sTEST & "<div class='dat" & iClass & "'>&nbsp;"
                        If Len(gArrPerson(7, iRow)) Then
                            sTEST = sTEST & " b:" & GetYear(gArrPerson(7, iRow))
                        End If
                        If Len(gArrPerson(9, iRow)) Then
                            sTEST = sTEST & " d:" & GetYear(gArrPerson(9, iRow))
                        End If
                        sTEST = sTEST & "&nbsp;</div>"
                    End If
                Else
                    ' Without a picture the name and years share one td{iClass} div and the id
                    ' line never appears, whatever bSimple is.
                    sTEST = "<div class='td" & iClass & "'>"
                    ' bOneLine only matters on the no-picture path, where it ends the name with
                    ' &nbsp; instead of a line break.
                    If bOneLine Then
                        sTEST = sTEST & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "&nbsp;"
                    Else
                        sTEST = sTEST & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br>"
                    End If
                    If bShowDates Then
                        If Len(gArrPerson(7, iRow)) Then
                            sTEST = sTEST & " b:" & GetYear(gArrPerson(7, iRow))
                        End If
                        If Len(gArrPerson(9, iRow)) Then
                            sTEST = sTEST & " d:" & GetYear(gArrPerson(9, iRow))
                        End If
                    End If


                    sTEST = sTEST & "</div>"
                End If

                ' Reached only without an exception; an error after sTEST was built still returns
                ' "&nbsp;".
                getPersonFromID = sTEST
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Same person block as getPersonFromID but with "b." and "d." labels, followed by one block
    ''' per spouse; bNameOnly returns only the person's plain name, without spouses.
    ''' </summary>
    Private Function getPersonAndSpousesFromID(ByVal iID As Integer, Optional ByVal bPicture As Boolean = True, Optional ByVal bOneLine As Boolean = False, Optional ByVal bNameOnly As Boolean = False, Optional ByVal iPicWidth As Integer = 40, Optional ByVal bShowDates As Boolean = True, Optional ByVal iClass As Integer = 1, Optional bSimple As Boolean = False) As String
        Dim iClassSub As Integer = 11
        Dim sTEST As String = "&nbsp;"
        getPersonAndSpousesFromID = sTEST
        Dim iH As Integer
        Dim iW As Integer
        Dim ii As Integer
        Dim iOtherSex As Integer
        Dim sPicFileToShow As String
        Dim sSpouseText As String
        Try
            Dim iRow As Integer = 0
            If iID > 0 Then
                iRow = GetPersonRowFromID(iID)
                If iRow = 0 Then
                    Exit Function
                End If
                If bNameOnly Then
                    sTEST = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow)
                    getPersonAndSpousesFromID = sTEST
                    Exit Function
                End If
                iClassSub = iPicWidth * 0.1
                If bPicture Then
                    sTEST = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpg", iPicWidth)
                    If sTEST = "" Then
                        sTEST = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".gif", iPicWidth)
                    End If
                    If sTEST = "" Then
                        If bSimple Then
                            'skip pic as is is not initialized
                            sTEST = "<div class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "</div>"

                        Else
                            sTEST = "<div class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div>"

                        End If

                    Else
                        ' Unlike getPersonFromID, bSimple with a picture still uses the two-cell
                        ' table, only leaving out the id line.
                        If bSimple Then
                            'make a table outside pic cell, where pic is in element 2,1, dates/name is in element 2,2
                            sTEST = "<table><tr><td>" & sTEST & "<td class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "</td></tr></table>"

                        Else
                            'make a table outside pic cell, where pic is in element 2,1, dates/name is in element 2,2
                            sTEST = "<table><tr><td>" & sTEST & "<td class='td" & iClass & "'>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><div class='ctr'><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div></td></tr></table>"

                        End If

                    End If
                    ' The date div here has no &nbsp; padding.
                    If bShowDates Then
                        sTEST = sTEST & "<div class='dat" & iClass & "'>"
                        If Len(gArrPerson(7, iRow)) Then
                            sTEST = sTEST & " b." & GetYear(gArrPerson(7, iRow))
                        End If
                        If Len(gArrPerson(9, iRow)) Then
                            sTEST = sTEST & " d." & GetYear(gArrPerson(9, iRow))
                        End If
                        sTEST = sTEST & "</div>"
                    End If
                Else
                    sTEST = "<div class='td" & iClass & "'>"
                    If bOneLine Then
                        sTEST = sTEST & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "&nbsp;"
                    Else
                        sTEST = sTEST & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br>"
                    End If
                    If bShowDates Then
                        If Len(gArrPerson(7, iRow)) Then
                            sTEST = sTEST & " b." & GetYear(gArrPerson(7, iRow))
                        End If
                        If Len(gArrPerson(9, iRow)) Then
                            sTEST = sTEST & " d." & GetYear(gArrPerson(9, iRow))
                        End If
                    End If

                    sTEST = sTEST & "</div>"
                End If
                sSpouseText = ""
                sPicFileToShow = ""
                ' Two passes: first iID is sought in column 1 with the spouse taken from column 2,
                ' then the reverse, so marriages with the person in column 1 come first, each pass
                ' in array order.
                For iH = 1 To 2
                    iOtherSex = iH
                    If iOtherSex = 1 Then
                        iW = 2
                    Else
                        iW = 1
                    End If
                    ' The scan starts at index 1, so entry 0 is never checked; Val turns a
                    ' non-numeric entry into 0, which never equals an iID that passed the test
                    ' above.
                    For ii = 1 To gArrMarriage.GetUpperBound(1)
                        If Val(gArrMarriage(iOtherSex, ii)) = iID Then
                            'checks if we have a marriage by this person- either man or woman
                            iRow = GetPersonRowFromID(gArrMarriage(iW, ii)) 'get data for spouse
                            ' A spouse ID with no row is skipped silently.
                            If iRow > 0 Then
                                iClassSub = iPicWidth * 0.1
                                If bPicture Then
                                    ' Spouse portraits are 70% of iPicWidth, converted to Integer
                                    ' on the call, so the default 40 gives 28.
                                    sPicFileToShow = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpg", iPicWidth * 0.7)
                                    If sPicFileToShow = "" Then
                                        sPicFileToShow = getPersonPicture(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".gif", iPicWidth * 0.7)
                                    End If

                                    If sPicFileToShow = "" Then
                                        ' Spouse blocks start with "M:" and use classes
                                        ' td{iClass+1} and dat{iClass+1}, e.g. td2 when iClass is
                                        ' 1; bSimple is ignored here, so the id line always
                                        ' appears on the picture path.
                                        sSpouseText = sSpouseText & "<div class='td" & iClass + 1 & "'>M:<br>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div>"
                                    Else
                                        sSpouseText = sSpouseText & "<table><tr><td>" & sPicFileToShow & "<td class='td" & iClass + 1 & "'>M:<br>" & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br><div class='ctr'><span class='idlist'>id" & gArrPerson(0, iRow) & " (" & gArrPerson(10, iRow) & ", " & gArrPerson(11, iRow) & ")</span></div></tr></table>"

                                    End If
                                    If bShowDates Then
                                        sSpouseText = sSpouseText & "<div class='dat" & iClass + 1 & "'>"
                                        If Len(gArrPerson(7, iRow)) Then
                                            sSpouseText = sSpouseText & " b." & GetYear(gArrPerson(7, iRow))
                                        End If
                                        If Len(gArrPerson(9, iRow)) Then
                                            sSpouseText = sSpouseText & " d." & GetYear(gArrPerson(9, iRow))

                                        End If

                                        sSpouseText = sSpouseText & "</div>"
                                    End If
                                Else
                                    ' Without pictures the spouse block follows the person's
                                    ' no-picture layout, with bOneLine choosing &nbsp; or a line
                                    ' break after the name.
                                    sSpouseText = sSpouseText & "<div class='td" & iClass + 1 & "'>M:<br>"
                                    If bOneLine Then
                                        sSpouseText = sSpouseText & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "&nbsp;"
                                    Else
                                        sSpouseText = sSpouseText & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & "<br>"
                                    End If
                                    If bShowDates Then
                                        If Len(gArrPerson(7, iRow)) Then
                                            sSpouseText = sSpouseText & " b." & GetYear(gArrPerson(7, iRow))
                                        End If
                                        If Len(gArrPerson(9, iRow)) Then
                                            sSpouseText = sSpouseText & " d." & GetYear(gArrPerson(9, iRow))
                                        End If
                                    End If

                                    sSpouseText = sSpouseText & "</div>"


                                End If
                            End If
                        End If
                    Next
                Next
                ' Person block first, then each spouse block in the order found; with no marriages
                ' sSpouseText is "" and only the person's block is returned.
                getPersonAndSpousesFromID = sTEST & sSpouseText
            End If
        Catch ex As Exception
            ' The return value still holds "&nbsp;" here, since it is only replaced at the end of
            ' a successful run.
            MsgBox(Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Plain-text title: name from columns 4 and 2, then " b" and " d" followed by the year when
    ''' those fields are non-empty, without markup or punctuation; returns "" for an ID of 0 or
    ''' below, an unknown row or an exception.
    ''' </summary>
    Private Function getTitleFromID(ByVal iID As Integer) As String
        Dim sTEST As String = ""
        getTitleFromID = sTEST
        Try
            Dim iRow As Integer = 0
            If iID > 0 Then
                iRow = GetPersonRowFromID(iID)
                If iRow = 0 Then
                    Exit Function
                End If
                sTEST = sTEST & gArrPerson(4, iRow) & " " & gArrPerson(2, iRow)
                If Len(gArrPerson(7, iRow)) Then
                    sTEST = sTEST & " b" & GetYear(gArrPerson(7, iRow))
                End If
                If Len(gArrPerson(9, iRow)) Then
                    sTEST = sTEST & " d" & GetYear(gArrPerson(9, iRow))
                End If
                getTitleFromID = sTEST
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Returns the father's ID from column 10, or 0 when the person is unknown, column 10 is empty,
    ''' or the father's column 1 is "Not Print" or "Hide".
    ''' </summary>
    Private Function GetFatherIDFromID(ByVal iID As Integer) As Integer
        Try
            Dim iRow As Integer = 0
            Dim sLast As String = ""
            iRow = GetPersonRowFromID(iID)
            If iRow > 0 Then
                sLast = gArrPerson(10, iRow)
            End If
            If sLast <> "" Then
                ' The result is set before the visibility check, which may reset it to 0; if CInt
                ' throws on a non-numeric value, the catch shows the message and the function
                ' returns 0, the Integer default.
                GetFatherIDFromID = CInt(sLast)
                ' The father's own row is looked up so his column 1 can be checked.
                iRow = GetPersonRowFromID(sLast)
                If gArrPerson(1, iRow) = "Not Print" Or gArrPerson(1, iRow) = "Hide" Then
                    GetFatherIDFromID = 0
                End If
            Else
                GetFatherIDFromID = 0
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function

End Class
