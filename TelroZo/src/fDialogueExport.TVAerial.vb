' Builds rows of a person list from the global table gArrPerson, and writes an HTML chart of a
' focal person's ancestors, children and grandchildren. GetChildren appends one m_arrList row for
' each person whose field 10 or 11 holds a given ID. It advances m_iListRow first so that
' FillNameYOBYOD writes into that same row, and RemoveDuplicates later blanks repeated IDs in the
' list. TVAerialView serves four buttons: it lays out six generations from MakeAncestorArray as
' absolutely positioned divs joined by canvas lines, adds visible children and grandchildren in
' outer columns, saves the page and opens it with ReadInBrowser.
Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each match gets x and y in slots 0 and 1, its ID in slot 2, slots 3 to 6 from
    ''' FillNameYOBYOD, and slot 7 from the sex code in field 6: "M" takes sMale, "F" takes sFemale
    ''' and anything else takes sNeuter. An iID of zero or less appends nothing. An error is shown
    ''' in a message box and ends the scan, but rows already added stay.
    ''' </summary>
    Private Sub GetChildren(ByVal iID As Integer, ByVal x As Integer, ByVal y As Integer, ByVal sMale As String, ByVal sFemale As String, ByVal sNeuter As String)
        Try
            Dim i As Integer
            For i = 1 To gArrPerson.GetUpperBound(1)
                If iID > 0 Then
                    If Val(gArrPerson(10, i)) = iID Or Val(gArrPerson(11, i)) = iID Then
                        m_iListRow = m_iListRow + 1
                        ' ReDim Preserve can only grow the last dimension, so rows run along
                        ' dimension 1 and the eight slots run along dimension 0.
                        ReDim Preserve m_arrList(7, m_iListRow)
                        m_arrList(0, m_iListRow) = x
                        m_arrList(1, m_iListRow) = y
                        m_arrList(2, m_iListRow) = gArrPerson(0, i)
                        ' This call must follow the increment above, because FillNameYOBYOD writes
                        ' to row m_iListRow.
                        FillNameYOBYOD(gArrPerson(0, i))
                        If gArrPerson(6, i) = "M" Then
                            m_arrList(7, m_iListRow) = sMale
                        ElseIf gArrPerson(6, i) = "F" Then
                            m_arrList(7, m_iListRow) = sFemale
                        Else
                            m_arrList(7, m_iListRow) = sNeuter
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the first row that holds each ID and sets slot 2 of every later row with that ID to 0.
    ''' Rows are not removed. Example: IDs 5, 7, 5 become 5, 7, 0.
    ''' </summary>
    Private Sub RemoveDuplicates()
        Dim i As Integer, j As Integer, iID As Integer
        For i = 0 To m_arrList.GetUpperBound(1)

            iID = m_arrList(2, i)
            For j = i + 1 To m_arrList.GetUpperBound(1)

                If m_arrList(2, j) = iID Then
                    m_arrList(2, j) = 0
                End If
            Next j

        Next i
    End Sub

    ''' <summary>
    ''' Copies fields 4 and 2 of the person's table row into slots 3 and 4 of the current list row,
    ''' and the GetYear results for fields 7 and 9 into slots 5 and 6. An ID of zero or less leaves
    ''' these slots untouched.
    ''' </summary>
    Private Sub FillNameYOBYOD(ByVal iID As Integer)
        Try
            Dim iRow As Integer = 0

            If iID > 0 Then
                iRow = GetPersonRowFromID(iID)
                m_arrList(3, m_iListRow) = gArrPerson(4, iRow)
                m_arrList(4, m_iListRow) = gArrPerson(2, iRow)
                m_arrList(5, m_iListRow) = GetYear(gArrPerson(7, iRow))
                m_arrList(6, m_iListRow) = GetYear(gArrPerson(9, iRow))
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Left buttons set iDirection to 1 and right buttons set it to -1. This sign picks the column
    ''' formulas and flips the connector stubs. Portrait buttons use an 820 by 1200 canvas, a longer
    ''' vertical span, narrower columns and another stylesheet.
    ''' </summary>
    Private Sub TVAerialView(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTVAerialLeft.Click, btnTVAerialRight.Click, btnTVAerialPortraitLeft.Click, btnTVAerialPortraitRight.Click
        Try

            Dim arrAnc(,) As Integer
            ReDim arrAnc(6, 32)
            ' The result is read as arrAnc(generation, position), with generations 1 to 6 and up
            ' to 32 positions. The cell (1,1) is the focal person: it titles the page and supplies
            ' the ID used for the children.
            arrAnc = MakeAncestorArray(6)

            Dim iDirection As Integer
            Dim sSS As String = "xy.css"
            Dim sHTML As String = ""
            Dim sHTMLPath As String = ""
            Dim iWidth As Integer = 1200
            Dim iHeight As Integer = 820
            Dim iBoxHeight As Long = 20
            Dim iX As Long = 150 'Box horizontal spacing
            Dim iSWT As Long = 120 'short line width
            Dim iMX As Long
            Dim iGen As Integer = 6
            Dim iShort As Integer = 4
            Dim iSiblingGen As Integer = 2
            Dim iBoxWidth As Long = 35
            Dim iLineRowHeight As Long = 30
            Dim iYMargin As Long = 800
            Dim iMarginX As Integer = 8
            Dim iMarginY As Integer = 8
            Dim iDepth As Integer
            Dim iChildrenList() As Integer
            Dim iGChildrenList() As Integer
            Dim sFilePath As String
            Dim output() As Object
            ReDim output(0)
            ' The button name is matched as a string here and is reused in the output file name.
            If sender.name = "btnTVAerialLeft" Then
                iDirection = 1
            ElseIf sender.name = "btnTVAerialRight" Then
                iDirection = -1
            ElseIf sender.name = "btnTVAerialPortraitLeft" Then
                iDirection = 1
                iWidth = 820
                iHeight = 1200
                iYMargin = 1180
                iX = 100
                iSWT = 80
                sSS = "xyp.css"
            ElseIf sender.name = "btnTVAerialPortraitRight" Then
                iDirection = -1
                iWidth = 820
                iHeight = 1200
                iYMargin = 1180
                iX = 100
                iSWT = 80
                sSS = "xyp.css"
            End If

            Dim sN As String = getTitleFromID(arrAnc(1, 1))

            sHTML = "<!DOCTYPE HTML><html><head><meta charset='UTF-8'><title>" + sN + "</title><link href='../../" + sSS + "' rel='stylesheet'></head><body>"
            sHTML = sHTML + "<noscript><h2>For this to display properly you should enable javascript using your browser options</h2></noscript>"

            sHTML = sHTML + "<canvas id='myCanvas' width='" & iWidth & "' height='" & iHeight & "' style='border:1px solid #c3c3c3;'>If you can see this text your browser does not support <br>the latest standards and cannot show the connecting lines.<br>Please select a different browser using Tools > Options > Browser</canvas>"

            sHTML = sHTML + "<script>"
            ' The context is held in a global cxt, so every later script block draws on the same
            ' canvas.
            sHTML = sHTML + "var c=document.getElementById('myCanvas');"
            sHTML = sHTML + "var cxt=c.getContext('2d');"
            sHTML = sHTML + "</script>"

            Dim i As Integer, j As Integer
            For i = 1 To iGen
                For j = 1 To 32
                    If iDirection = 1 Then
                        ' In landscape with iDirection 1, generation 1 sits at x 20 + 2*150 = 320
                        ' and each later generation moves right by iX, which leaves two left
                        ' columns for descendants. With -1, generation 1 sits at 20 + 5*150 = 770
                        ' and later generations move left.
                        iMX = iBoxHeight + (i - 1 + iSiblingGen) * iX
                    Else
                        iMX = iBoxHeight + (iGen - i) * iX
                    End If
                    ' Generation i has 2^(i-1) slots spread over iYMargin in 2^(i-1)+1 steps. In
                    ' landscape, generation 1 has one box at y 400. Generation 2 uses 800/3, which
                    ' gives rows at about 267 and 533.
                    iDepth = Math.Pow(2, (i - 1)) + 1
                    Dim iMY As Long = j * (iYMargin / iDepth)
                    ' Once a slot reaches the bottom margin, the generation ends. The -2 allows
                    ' for rounding to Long: for generation 2, j = 3 gives 800.
                    If iMY >= iYMargin - 2 Then Exit For
                    Dim sImgM As String
                    ' Even positions get class f and odd positions get class m, except that
                    ' position 1 of generation 1 gets class focal.
                    If j Mod 2 = 0 Then sImgM = "f" Else sImgM = "m"
                    If i = 1 And j = 1 Then sImgM = "focal"
                    ' Generations beyond iShort (5 and 6) pass False as the second getPersonFromID
                    ' argument; all other generations pass True.
                    If i > iShort Then
                        sHTML = sHTML + "<div Style = ""top: " & iMY & "px; left: " & iMX & "px; position: absolute; z-index: 2; visibility: show; "" class=""" & sImgM & """> " & getPersonFromID(arrAnc(i, j), False, False, False, 40, True, 1, True) & "</div>" + vbCrLf
                    Else
                        sHTML = sHTML + "<div Style = ""top: " & iMY & "px; left: " & iMX & "px; position: absolute; z-index: 2; visibility: show; "" class=""" & sImgM & """> " & getPersonFromID(arrAnc(i, j), True, False, False, 40, True, 1, True) & "</div>" + vbCrLf
                    End If
                    ' Every generation except the last draws a (iX - iSWT) / 2 = 15 pixel stub on
                    ' the side facing the next generation. For landscape, direction 1, generation
                    ' 1, it runs from x 432 to 447 at y 400.
                    If iGen - i > 0 Then
                        If iDirection = 1 Then
                            iMX = iBoxHeight + (i - 1 + iSiblingGen) * iX
                        Else
                            iMX = iBoxHeight + (iGen - i) * iX - iSWT
                        End If
                        sHTML = sHTML + "<script>"
                        sHTML = sHTML + "cxt.moveTo(" & (iMX + iSWT - iMarginX) & "," & (iMY) & ");"
                        sHTML = sHTML + "cxt.lineTo(" & (iMX + iSWT - iMarginX + ((iX - iSWT) / 2) * iDirection) & "," & (iMY) & ");"
                        sHTML = sHTML + "cxt.stroke();"
                        sHTML = sHTML + "</script>"
                    End If
                Next j
            Next i

            ' From generation 2 on, each box gets a stub back toward its child that ends at the
            ' child's stub end. For example, generation 2 at x 470 draws from 462 to 447. Odd
            ' positions then drop by (iYMargin + 1) / iDepth to the even partner's row, forming a
            ' bracket, such as 267 to about 534 around y 400.
            For i = 2 To iGen
                For j = 1 To 32
                    If iDirection = 1 Then
                        iMX = iBoxHeight + (i - 1 + iSiblingGen) * iX
                    Else
                        ' Adding iSWT makes the stubs meet when the direction is -1. Generation 1
                        ' runs from 762 to 747, and generation 2 runs from 732 to 747.
                        iMX = iBoxHeight + (iGen - i) * iX + iSWT
                    End If
                    iDepth = Math.Pow(2, (i - 1)) + 1
                    Dim iMY As Long = j * (iYMargin / iDepth)
                    If iMY >= iYMargin - 2 Then Exit For
                    sHTML = sHTML + "<script>"
                    sHTML = sHTML + "cxt.moveTo(" & (iMX - iMarginX) & "," & (iMY) & ");"
                    sHTML = sHTML + "cxt.lineTo(" & (iMX - iMarginX - ((iX - iSWT) / 2) * iDirection) & "," & (iMY) & ");"
                    If j Mod 2 = 1 Then sHTML = sHTML + "cxt.lineTo(" & (iMX - iMarginX - ((iX - iSWT) / 2) * iDirection) & "," & (iMY + (iYMargin + 1) / iDepth) & ");"
                    sHTML = sHTML + "cxt.stroke();"
                    sHTML = sHTML + "</script>"
                Next j
            Next i

            Dim lFocalID As Integer = arrAnc(1, 1)
            ' Each list keeps a spare trailing slot: an ID is written at the current count, then
            ' the array grows by one. So GetUpperBound(0) equals the number of entries, and the
            ' display loops stop one short of it.
            ReDim iChildrenList(0)
            ReDim iGChildrenList(0)
            'now do the children and grandchildren
            Dim l As Integer
            Dim iCC As Integer
            Dim iGCC As Integer
            For l = 1 To gArrPerson.GetUpperBound(1)
                ' A person is a child when field 10 or 11 holds the focal ID, compared as strings.
                ' The field 1 values "Not Print" and "Hide" exclude a person from both lists.
                If gArrPerson(10, l) = CStr(lFocalID) Or gArrPerson(11, l) = CStr(lFocalID) Then
                    If gArrPerson(1, l) = "Not Print" Or gArrPerson(1, l) = "Hide" Then
                        Continue For
                    End If
                    iChildrenList(iCC) = gArrPerson(0, l)

                    ' Grandchildren of all visible children go into one list, in table order. The
                    ' inner loop reuses j.
                    For j = 1 To gArrPerson.GetUpperBound(1)
                        If gArrPerson(10, j) = gArrPerson(0, l) Or gArrPerson(11, j) = gArrPerson(0, l) Then
                            If gArrPerson(1, j) = "Not Print" Or gArrPerson(1, j) = "Hide" Then
                                Continue For
                            End If
                            iGChildrenList(iGCC) = gArrPerson(0, j)
                            iGCC = iGCC + 1
                            ReDim Preserve iGChildrenList(iGCC)
                        End If
                    Next j

                    If gArrPerson(1, l) = "Not Print" Or gArrPerson(1, l) = "Hide" Then
                        Continue For
                    End If
                    iCC = iCC + 1
                    ReDim Preserve iChildrenList(iCC)
                End If
            Next l

            ' Children sit one column outside generation 1, at x 170 or 920 in landscape, and are
            ' centred on y 400 + iMarginY. With 3 children, the first sits at 408 - 3*30/2 = 363
            ' and the next at 393 and 423.
            If iSiblingGen > 0 Then
                If iDirection = 1 Then
                    iMX = iBoxHeight + iX * (iSiblingGen - 1)
                Else
                    iMX = iBoxHeight + iX * iGen
                End If
                iDepth = 2
                Dim iMY As Long
                iMY = 1 * (iYMargin / iDepth) + iMarginY
                iBoxWidth = 30
                iMY = iMY - (iChildrenList.GetUpperBound(0) * iBoxWidth / 2)
                For l = 0 To iChildrenList.GetUpperBound(0) - 1

                    sHTML = sHTML + "<div Style = ""top: " & iMY & "px; left: " & iMX & "px; position: absolute; z-index: 2; visibility: show; "" class=""c""> " & getPersonFromID(iChildrenList(l), True, False, True, 40, True, 1, False) & "</div>" + vbCrLf

                    iMY = iMY + iBoxWidth
                Next l
            End If
            ' Grandchildren sit one column further out, at x 20 or 1070 in landscape. They are
            ' centred the same way, with a 25 pixel step.
            If iSiblingGen > 1 Then
                If iDirection = 1 Then
                    iMX = iBoxHeight + iX * (iSiblingGen - 2)
                Else
                    iMX = iBoxHeight + iX * (iGen + 1)
                End If
                iDepth = 2
                Dim iMY As Long
                iMY = 1 * (iYMargin / iDepth) + iMarginY
                iLineRowHeight = 25
                iMY = iMY - (iGChildrenList.GetUpperBound(0) * iLineRowHeight / 2)
                For l = 0 To iGChildrenList.GetUpperBound(0) - 1

                    sHTML = sHTML + "<div Style = ""top: " & iMY & "px; left: " & iMX & "px; position: absolute; z-index: 2; visibility: show; "" class=""gc""> " & getPersonFromID(iGChildrenList(l), True, False, True, 40, True, 1, False) & "</div>" + vbCrLf

                    iMY = iMY + iLineRowHeight
                Next l
            End If

            sHTML = sHTML + "</body></html>"

            ' Every backslash in the page becomes a forward slash, including any inside text
            ' returned by getPersonFromID or getTitleFromID.
            sHTML = Replace(sHTML, "\", "/")
            ' Mid from position 4 drops the "btn" prefix, so each button writes its own file, such
            ' as the title followed by "TVAerialLeft.htm".
            sHTMLPath = gsFamilyPath + "my_files\" + sN + Mid(sender.name, 4) + ".htm"

            ' Output mode replaces any existing file, and Print writes the single string held in
            ' output.
            FileOpen(1, sHTMLPath, OpenMode.Output)
            output(0) = sHTML

            Print(1, output)

            FileClose(1)

            ReadInBrowser(sHTMLPath)

        Catch ex As Exception
            ' Any error, including a failed write, is shown in a message box, and the page is then
            ' not opened.
            MsgBox(Err.Description)
        End Try
    End Sub

End Class
