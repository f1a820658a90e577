' Turns the family data into an HTML page and manages a family list and a contribution link.
' EggTimerView lays out five generations from MakeAncestorArray in absolutely positioned divs and
' joins them with canvas lines written as inline script. It then places the subject's partnership
' entries and their children on the other side of the subject, saves the page under gsFamilyPath
' and opens it with ReadInBrowser. Which of the two buttons raised the click decides the
' direction: in the Up view later generations fan downward with partners and children above, and
' in the Down view they fan upward with partners and children below. Every lookup scans the shared
' gArrPerson table, reading field 0 as an entry's ID and fields 10 and 11 as links to another ID,
' and skipping entries whose field 1 is "Not Print" or "Hide".
Partial Public Class fDialogueExport
    Inherits Form

    ''' <summary>
    ''' Both buttons share this handler, and sender.name is tested at each placement step to choose
    ''' between the two layouts.
    ''' </summary>
    Private Sub EggTimerView(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEggTimerUp.Click, btnEggTimerDown.Click

        Try
            ' The declared bounds are replaced by whatever MakeAncestorArray(6) returns. The
            ' drawing loops read columns 1 to 5 and at most 16 rows of a column, so the returned
            ' array must cover at least that.
            Dim Ancestors(6, 32) As Integer
            Ancestors = MakeAncestorArray(6)

            Dim sHtml As String = ""
            Dim sFileName As String = ""
            Dim iMaxColumn As Integer
            Dim iMaxHeight As Integer
            Dim lMarginLeft As Long
            Dim lMarginTop As Long
            Dim lRowHeight As Long
            Dim lColumnWidth As Long
            Dim lLineHeight As Long
            Dim iMaxRow As Integer
            Dim iStartRow As Integer
            Dim iLastRowWithLines As Integer
            Dim iRow As Integer
            Dim lTop As Long
            Dim iColumn As Integer
            Dim lLeft As Long
            Dim lMaxLeft As Long
            Dim iLineRise As Integer
            Dim iLeftOffset As Integer
            Dim iTopOffset As Integer
            Dim iPosCount As Integer
            Dim sPosX As String
            Dim sTitle As String
            Dim iPosX As Integer
            Dim iLineX As Integer
            Dim lVerticalLine As Long

            iMaxColumn = 1200     ' width of the drawing area
            iMaxHeight = 820      ' height of the drawing area
            lMarginTop = 10       ' margin from top of screen
            lRowHeight = 120      ' height of each generation row
            lColumnWidth = 65
            ' iMaxRow is the number of generations drawn, and iLastRowWithLines is the last one
            ' that gets a stub toward the next. iStartRow leaves two row heights above the first
            ' generation in the Up view for partners and children.
            iMaxRow = 5
            iLastRowWithLines = 4
            iStartRow = 2
            lMarginLeft = 35      ' margin from left of screen
            lLineHeight = 30
            lMaxLeft = iMaxColumn

            ' Up gives 40 and Down gives -80. Together with lVerticalLine below, this makes a
            ' child's stub and its parents' stubs end at the same height. For example, in Up the
            ' child at top 250 runs down 80 to 330, and the parents at 370 rise 40 to 330.
            If sender.name = "btnEggTimerUp" Then
                iLineRise = lRowHeight / 3
            Else
                iLineRise = -lRowHeight * 2 / 3
            End If

            iLeftOffset = 8
            iTopOffset = 8

            ' The same title names the page and, further down, the saved file.
            sTitle = getTitleFromID(Ancestors(1, 1))
            sHtml = "<!DOCTYPE HTML><html><head><meta charset='UTF-8'><title>" & sTitle & "</title>" & _
                "<link href='../../xyv.css' rel='stylesheet'></head><body>"

            sHtml = sHtml & "<noscript><h2>For this to display properly you should enable javascript using your browser options</h2></noscript>"

            sHtml = sHtml & "<canvas id='myCanvas' width='" & iMaxColumn & "' height='" & iMaxHeight & "' style='border:1px solid #c3c3c3;'>If you can see this text your browser does not support <br>the latest standards and cannot show the connecting lines.<br>Please select a different browser using Tools > Options > Browser</canvas>"
            ' The context is stored in the page-level variable cxt, which every later script block
            ' after the divs reuses, so this block must come before any drawing script.
            sHtml = sHtml & "<script>"
            sHtml = sHtml & "var c=document.getElementById('myCanvas');"
            sHtml = sHtml & "var cxt=c.getContext('2d');"
            sHtml = sHtml & "</script>"

            ' Write in the people of each generation
            For iColumn = 1 To iMaxRow
                ' iColumn is the generation, where 1 is the single person centred on the page, and
                ' iRow is the slot within it. Up puts generation 1 at top 250 and generation 5 at
                ' 730, while Down reverses this, with generation 1 at 490 and generation 5 at 10.
                For iRow = 1 To 32
                    If sender.name = "btnEggTimerUp" Then
                        lTop = lMarginTop + (iColumn - 1 + iStartRow) * lRowHeight
                    Else
                        lTop = lMarginTop + (iMaxRow - iColumn) * lRowHeight
                    End If
                    ' Slots are spread evenly across the width with one more division than the
                    ' 2^(n-1) people, so nobody sits on either edge. For generation 3, 1200/5
                    ' gives 240, 480, 720 and 960, and the fifth slot reaches 1200, which ends the
                    ' row loop.
                    iPosCount = 2 ^ (iColumn - 1) + 1
                    lLeft = iRow * (iMaxColumn / iPosCount)
                    If lLeft >= lMaxLeft Then ' Once we have reached the edge we have finished
                        Exit For
                    End If

                    iPosX = lLeft
                    ' iPosX keeps the slot point for the connectors while the div itself is moved
                    ' left, by less in later generations where slots are narrower. Generation 5
                    ' slots are about 70 px apart and move left by 32.
                    Select Case iColumn - 1
                        Case 0
                            lLeft = lLeft - 75
                        Case 1
                            lLeft = lLeft - 75
                        Case 2
                            lLeft = lLeft - 75
                        Case 3
                            lLeft = lLeft - 50
                        Case 4
                            lLeft = lLeft - 32
                        Case 5
                            lLeft = lLeft - 15
                    End Select
                    ' Odd slots get class "m" plus the generation number and even slots get "f".
                    ' The horizontal bar drawn later always starts from the odd slot of each pair.
                    If iRow Mod 2 = 0 Then
                        sPosX = "f" & iColumn
                    Else
                        sPosX = "m" & iColumn
                    End If
                    ' Only the outermost generation asks getPersonFromID for a different
                    ' combination of its first three flags.
                    If iColumn > iLastRowWithLines Then
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""" & sPosX & """> " & getPersonFromID(Ancestors(iColumn, iRow), False, True, False, 40, True, 1, True) & "</div>" & vbCrLf
                    Else
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""" & sPosX & """> " & getPersonFromID(Ancestors(iColumn, iRow), True, False, False, 40, True, 1, True) & "</div>" & vbCrLf
                    End If

                    ' Add vertical line and finishes when we are at the child row
                    If (iMaxRow - iColumn) > 0 Then
                        ' Generations 1 to 4 draw a stub from the person's top toward their
                        ' parents: 80 down in Up and 40 up in Down. Like every connector, the stub
                        ' is 8 px left of the slot point.
                        If sender.name = "btnEggTimerUp" Then
                            lVerticalLine = lRowHeight * 2 / 3
                        Else
                            lVerticalLine = -(lRowHeight / 3)
                        End If
                        sHtml = sHtml & "<script>"
                        sHtml = sHtml & "cxt.moveTo(" & iPosX - iLeftOffset & "," & lTop & ");"
                        sHtml = sHtml & "cxt.lineTo(" & iPosX - iLeftOffset & "," & (lTop + lVerticalLine) & ");"
                        sHtml = sHtml & "cxt.stroke();"
                        sHtml = sHtml & "</script>"
                    End If
                Next iRow
            Next iColumn

            ' Now write in the vertical lines
            For iColumn = 2 To iMaxRow
                ' Generations 2 to 5 draw the matching stub back toward their child. For example,
                ' in Up generation 2 draws at x 392 from 370 up to 330 and then across to 792. The
                ' child's stub at x 592, running from 250 to 330, meets the middle of that bar.
                For iRow = 1 To 32
                    If sender.name = "btnEggTimerUp" Then
                        lTop = lMarginTop + (iColumn - 1 + iStartRow) * lRowHeight
                    Else
                        lTop = lMarginTop + (iMaxRow - iColumn) * lRowHeight
                    End If
                    iPosCount = 2 ^ (iColumn - 1) + 1

                    lLeft = iRow * (iMaxColumn / iPosCount)
                    If lLeft >= lMaxLeft Then ' Once we have reached the edge we have finished
                        Exit For
                    End If

                    iLineX = lLeft
                    sHtml = sHtml & "<script>"
                    sHtml = sHtml & "cxt.moveTo(" & iLineX - iLeftOffset & "," & lTop & ");"
                    sHtml = sHtml & "cxt.lineTo(" & iLineX - iLeftOffset & "," & (lTop - iLineRise) & ");"

                    ' Odd slot n is paired with slot n+1, so the bar runs across both parents at
                    ' the height where their stubs end. Even slots draw only their stub.
                    If iRow Mod 2 <> 0 Then
                        ' Draw a horizontal line for male people
                        lLeft = (iRow + 1) * (iMaxColumn / iPosCount)
                        sHtml = sHtml & "cxt.lineTo(" & lLeft - iLeftOffset & "," & (lTop - iLineRise) & ");"
                    End If

                    sHtml = sHtml & "cxt.stroke();"
                    sHtml = sHtml & "</script>"
                Next iRow
            Next iColumn

            'Need child details
            Dim lChildID As Integer = Ancestors(1, 1)
            ' Both arrays keep one spare trailing slot: a value is written at the current count
            ' and the array then grows by one. As a result, GetUpperBound(0) equals the number of
            ' entries, and the display loops stop one short of it.
            Dim arrMarriageID(0) As Integer
            Dim arrChildrenID(0) As Integer
            Dim iMarriageCount As Integer
            Dim iChildrenCount As Integer

            ' First set up marriage array with availabe spouses
            '   May be single
            Dim iIndex As Integer
            Dim iChild As Integer
            ' Index 0 of the table's second dimension is never examined. An entry counts as a
            ' partnership when field 10 or 11 holds the subject's ID as text.
            For iIndex = 1 To gArrPerson.GetUpperBound(1)
                If (gArrPerson(10, iIndex) = CStr(lChildID) Or gArrPerson(11, iIndex) = CStr(lChildID)) Then
                    If gArrPerson(1, iIndex) = "Not Print" Or gArrPerson(1, iIndex) = "Hide" Then
                        Continue For
                    End If
                    arrMarriageID(iMarriageCount) = gArrPerson(0, iIndex)

                    ' For each partnership, every entry whose field 10 or 11 equals that
                    ' partnership's field 0 is taken as a child, and Continue For here skips only
                    ' the current candidate child. A child linked to two collected partnerships is
                    ' added twice.
                    For iChild = 1 To gArrPerson.GetUpperBound(1)
                        ' Only bother to add spouse's children if child is of partnership
                        If gArrPerson(10, iChild) = gArrPerson(0, iIndex) Or gArrPerson(11, iChild) = gArrPerson(0, iIndex) Then
                            If gArrPerson(1, iChild) = "Not Print" Or gArrPerson(1, iChild) = "Hide" Then
                                Continue For
                            End If

                            arrChildrenID(iChildrenCount) = gArrPerson(0, iChild)
                            iChildrenCount = iChildrenCount + 1
                            ReDim Preserve arrChildrenID(iChildrenCount)

                        End If
                    Next iChild

                    If gArrPerson(1, iIndex) = "Not Print" Or gArrPerson(1, iIndex) = "Hide" Then
                        Continue For
                    End If
                    ' The count advances only after the children are gathered, which keeps the ID
                    ' stored at the current slot. A subject with no linked entries leaves both
                    ' counts at zero.
                    iMarriageCount = iMarriageCount + 1
                    ReDim Preserve arrMarriageID(iMarriageCount)
                End If
            Next iIndex

            Dim iMarriageVerticalLine As Integer = 1

            If iStartRow > 0 Then
                ' Draw the marriage partners
                If sender.name = "btnEggTimerUp" Then
                    ' Partners sit one row above generation 1 in Up (top 130) or half a row below
                    ' the last generation in Down (top 550). Children go a further row out, at 10
                    ' in Up and 670 in Down.
                    lTop = lMarginTop + lRowHeight * (iStartRow - 1)
                Else
                    lTop = lMarginTop + lRowHeight * (iMaxRow - 1) + lRowHeight / 2
                End If

                If (arrMarriageID.GetUpperBound(0) < iMarriageVerticalLine) Then
                    ' Display all partners in a horizontal line
                    lLeft = iLeftOffset + iMaxColumn / 2
                    lLeft = lLeft - arrMarriageID.GetUpperBound(0) * 80 / 2
                    For iIndex = 0 To arrMarriageID.GetUpperBound(0) - 1
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""c""> " & getPersonFromID(arrMarriageID(iIndex), False, True, False, 40, True, 1, True) & "</div>" & vbCrLf
                        lLeft = lLeft + 80
                    Next
                Else
                    ' When we have more partners we display them
                    ' in vertical boxes side by side
                    lTop = lTop + 50
                    ' Boxes are 30 px apart, centred on the page midpoint plus the 8 px offset and
                    ' then moved 45 px left. Three partners give 608 - 45 - 45 = 518, so the boxes
                    ' sit at 518, 548 and 578, all 50 px below the row top.
                    lLeft = iLeftOffset + iMaxColumn / 2
                    lLeft = lLeft - arrMarriageID.GetUpperBound(0) * 30 / 2
                    lLeft = lLeft - 45
                    For iIndex = 0 To arrMarriageID.GetUpperBound(0) - 1
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""css-vertical-child""> " & getPersonFromID(arrMarriageID(iIndex), True, False, True, 40, True, 1, True) & "</div>" & vbCrLf
                        lLeft = lLeft + 30
                    Next
                End If

            End If

            ' We now have the marriage array with the 'MarriageID' for children
            ' We now have the Child array with the 'ChildID'
            If iStartRow > iMarriageVerticalLine Then
                If sender.name = "btnEggTimerUp" Then
                    lTop = lMarginTop + lRowHeight * (iStartRow - 2)
                Else
                    lTop = lMarginTop + lRowHeight * iMaxRow + lRowHeight / 2
                End If

                If (arrChildrenID.GetUpperBound(0) < 1) Then
                    ' Display all children in a horizontal line
                    lLeft = iLeftOffset + iMaxColumn / 2
                    lLeft = lLeft - arrChildrenID.GetUpperBound(0) * 80 / 2
                    For iIndex = 0 To arrChildrenID.GetUpperBound(0) - 1
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""c""> " & getPersonFromID(arrChildrenID(iIndex), True, False, True, 40, True, 1, False) & "</div>" & vbCrLf
                        lLeft = lLeft + 80
                    Next iIndex
                Else
                    ' When we have more children we display them
                    ' in vertical boxes side by side
                    lTop = lTop + 50
                    ' Children use the same centring as partners; with the extra 50 px they land
                    ' at 60 in Up and 720 in Down, inside the 820 px canvas. Unlike the other
                    ' calls, the last flag passed to getPersonFromID here is False.
                    lLeft = iLeftOffset + iMaxColumn / 2
                    lLeft = lLeft - arrChildrenID.GetUpperBound(0) * 30 / 2
                    lLeft = lLeft - 45
                    For iIndex = 0 To arrChildrenID.GetUpperBound(0) - 1
                        sHtml = sHtml & "<div Style = ""top: " & lTop & "px; left: " & lLeft & "px; position: absolute; z-index: 2; visibility: show; "" class=""css-vertical-child""> " & getPersonFromID(arrChildrenID(iIndex), True, False, True, 40, True, 1, False) & "</div>" & vbCrLf
                        lLeft = lLeft + 30
                    Next iIndex
                End If

            End If

            sHtml = sHtml & "</body></html>"
            ' Every backslash in the finished page becomes a forward slash, including any in text
            ' returned by getPersonFromID.
            sHtml = Replace(sHtml, "\", "/")

            ' Mid drops "btn", so the two buttons write separate files, such as the title followed
            ' by "EggTimerUp.htm" or "EggTimerDown.htm".
            sFileName = gsFamilyPath & "my_files\" & sTitle & Mid(sender.name, 4) & ".htm"
            ' File number 1 is fixed, so no other file may be open under that number at this
            ' point. OpenMode.Output replaces any earlier page of the same name.
            FileOpen(1, sFileName, OpenMode.Output)
            Print(1, sHtml)
            FileClose(1)

            ReadInBrowser(sFileName)


        Catch ex As Exception
            ' Any failure while building, writing or opening the page lands here; the error text
            ' is shown and the steps after the failing one are skipped.
            MsgBox(Err.Description)
        End Try


    End Sub

    Private Sub btnFamilyList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFamilyList.Click
        Try
            ' DoEvents lets pending messages run before the wait cursor appears. The cursor is
            ' reset on both the normal and the error path, so a failure in CreateFamilyList does
            ' not leave it showing.
            My.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            modCSV.CreateFamilyList()
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub Contribute()
        Dim sMessage As String
        sMessage = "By making a contribution to help with the development" & vbCrLf
        sMessage = sMessage & "of XY family Tree you will be rewarded with a key code" & vbCrLf
        sMessage = sMessage & "to enable its bonus features." & vbCrLf
        sMessage = sMessage & "" & vbCrLf
        sMessage = sMessage & "A contribution could be a donation or it could be other" & vbCrLf
        sMessage = sMessage & "help, such as promotion on another website or blog or" & vbCrLf
        sMessage = sMessage & "by making useful suggestions for improvement." & vbCrLf
        sMessage = sMessage & "" & vbCrLf
        sMessage = sMessage & "Please click OK to proceed."

        Try
            ' frmBuy is shown before the contribution page is launched through the system's
            ' default handler. This form closes only if that launch succeeds; otherwise a message
            ' reports it and both forms stay open.
            frmBuy.Show()
            Process.Start("http://genealogy.example/contribute.php")
            Me.Close()
        Catch
            MessageBox.Show("Unable to open link that was clicked.")
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   Utility Routines
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Function GetChildrenArray(ByVal arrInID As Array) As Array

        ' Returns the gArrPerson entries whose field 10 or 11 equals any ID in arrInID, compared
        ' as text and skipping hidden or non-printing entries. Results come in input order, then
        ' table order. The result uses the same spare trailing slot, so its upper bound is the
        ' count, and an entry matching two input IDs appears twice.
        Try
            Dim arrChildrenID(0) As Integer
            Dim arrInOutID As Array = arrInID
            Dim iCount As Integer
            Dim iIndexI As Integer
            Dim iIndexO As Integer

            ' An empty input, whose upper bound is -1, skips this loop and yields a one-slot array
            ' with a count of zero.
            For iIndexO = 0 To arrInID.GetUpperBound(0)
                For iIndexI = 1 To gArrPerson.GetUpperBound(1)
                    If (gArrPerson(10, iIndexI) = CStr(arrInID(iIndexO)) Or gArrPerson(11, iIndexI) = CStr(arrInID(iIndexO))) Then
                        If gArrPerson(1, iIndexI) = "Not Print" Or gArrPerson(1, iIndexI) = "Hide" Then
                            Continue For
                        End If
                        arrChildrenID(iCount) = gArrPerson(0, iIndexI)
                        iCount = iCount + 1
                        ReDim Preserve arrChildrenID(iCount)
                    End If
                Next
            Next iIndexO

            ' Transfer 
            arrInOutID = arrChildrenID

            Return arrInOutID

        Catch ex As Exception
            MsgBox(Err.Description)
            ' On failure the caller gets Nothing after the message, so it must check for Nothing
            ' before reading the result.
            Return Nothing
        End Try

    End Function

End Class
