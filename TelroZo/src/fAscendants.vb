' Shows one person from the global gArrPerson table at the centre of a chart: four generations of
' ancestors in labels, spouses from gArrMarriage in six spouse labels, and children and
' grandchildren in two grids, plus a notes preview and a photo. seeAscendants does all the drawing
' for a given row index. Every click handler stores the clicked row in giFocalRow and calls
' seeAscendants again, so moving around the chart is just redrawing around a new row. Each label's
' Tag and each grid row's second cell hold a gArrPerson row index, and 0 means an empty slot that
' clicks ignore. The load handler draws the row held in giFocalRow when the form opens.
Option Explicit On

Public Class fAscendants
    ''' <summary>
    ''' Bitmap currently shown in PictureBox1, kept so it can be disposed before the next one is
    ''' loaded.
    ''' </summary>
    Dim MyImage As Bitmap
    ''' <summary>
    ''' Graphics of this form, used only to read DpiY when scaling grid heights; it lives as long as
    ''' the form and is disposed in the FormClosed handler.
    ''' </summary>
    Private dpi As Graphics = Me.CreateGraphics
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Loads one image file from the family links folder into PictureBox1, or clears the box when
    ''' the file is absent.
    ''' </summary>
    Private Sub ShowAscendantImage(ByVal fileToDisplay As String)
        ' Releasing the previous bitmap first frees its file, which GDI+ keeps open for a Bitmap
        ' built from a path, and stops the box from pointing at a disposed image.
        If Not MyImage Is Nothing Then
            MyImage.Dispose()
            PictureBox1.Image = Nothing
        End If
        ' Images live in a links folder under gsFamilyPath; backslashes are swapped for the
        ' platform separator so the path also works where the separator is not a backslash.
        Dim sPath As String = Replace(gsFamilyPath & "links\", "\", IO.Path.DirectorySeparatorChar)

        If My.Computer.FileSystem.FileExists(sPath & fileToDisplay) Then
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            MyImage = New Bitmap(sPath & fileToDisplay)
            ' Display the image.
            PictureBox1.Image = MyImage
        Else
            ' A missing file leaves the box empty, which seeAscendants checks before it tries the
            ' next file extension.
            PictureBox1.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Builds the label text for a row: the two name columns, then birth and death years from
    ''' columns 7 and 9 through GetYear. A name over 28 characters keeps the years on the same line
    ''' after a space, and a shorter one puts them on a new line. Example: a 7-character name gives
    ''' the name, a line break, then "b:" with its year and two spaces before "d:". Empty date
    ''' columns add nothing. On an error the message is shown and whatever was built so far is
    ''' returned.
    ''' </summary>
    Private Function getPerson(ByVal iRow As Integer) As String
        Dim s As String = ""
        Try
            s = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow)
            If Len(s) > 28 Then
                s = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " "
            Else
                s = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & vbCrLf
            End If
            ' Len is used as a condition here, so any non-empty value counts as true.
            If Len(gArrPerson(7, iRow)) Then
                s &= "b:" & GetYear(gArrPerson(7, iRow))
            End If
            If Len(gArrPerson(9, iRow)) Then
                s &= "  d:" & GetYear(gArrPerson(9, iRow))
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return s
    End Function
    ''' <summary>
    ''' Normalises column 6 to M or F, and to U for any other value, so callers choose a colour from
    ''' three cases; if the read fails it returns an empty string.
    ''' </summary>
    Private Function getSex(ByVal iRow As Integer) As String
        Dim s As String = ""
        Try
            s = gArrPerson(6, iRow)
            If s = "M" Or s = "F" Then
            Else
                s = "U"
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return s
    End Function
    ''' <summary>
    ''' Fills up to six spouse labels for the person at iRow from gArrMarriage, where rows 1 and 2
    ''' of each marriage column hold the two partners' IDs.
    ''' </summary>
    Private Sub GetSpouseAscendantView(ByVal iRow As Integer)

        Dim ColorTemp As Color
        Dim iFocalPersonID As Integer
        Dim iCurrentRow As Integer
        Dim i1, i2, iSpouse, iSpouseRow As Integer
        Dim sFocalSex As String
        Dim sSpouseSex As String
        ' A row past the end of gArrPerson returns at once and leaves the spouse labels as they
        ' were.
        If iRow > gArrPerson.GetUpperBound(1) Then
            'Error
            Exit Sub
        End If
        iFocalPersonID = GetInteger(gArrPerson(0, iRow))
        sFocalSex = gArrPerson(6, iRow)
        ' Clearing all six labels first, with Tag 0, stops spouses of the previously shown person
        ' from staying visible and clickable.
        Lab20spouse.Text = "" : Lab20spouse.Tag = 0 : Lab20spouse.BackColor = Color.White
        Lab21spouse.Text = "" : Lab21spouse.Tag = 0 : Lab21spouse.BackColor = Color.White
        Lab22spouse.Text = "" : Lab22spouse.Tag = 0 : Lab22spouse.BackColor = Color.White
        Lab23spouse.Text = "" : Lab23spouse.Tag = 0 : Lab23spouse.BackColor = Color.White
        Lab24spouse.Text = "" : Lab24spouse.Tag = 0 : Lab24spouse.BackColor = Color.White
        Lab25spouse.Text = "" : Lab25spouse.Tag = 0 : Lab25spouse.BackColor = Color.White

        lblSpouseLabel.Visible = False
        PanelLinkSpouse.Visible = False
        iCurrentRow = 0
        ' There are two passes. The first matches the focal ID in partner slot 1 and takes the
        ' spouse from slot 2, and the second does the reverse, so a marriage is found whichever
        ' side the person was recorded on.
        For i2 = 1 To 2
            If i2 = 1 Then
                i1 = 2
            Else
                i1 = 1
            End If
            For iSpouse = 1 To gArrMarriage.GetUpperBound(1)
                If Val(gArrMarriage(i2, iSpouse)) = iFocalPersonID Then
                    iSpouseRow = GetPersonRowFromID(gArrMarriage(i1, iSpouse))
                    ' Spouse IDs with no matching person row are skipped and do not use up a
                    ' label.
                    If iSpouseRow > 0 Then
                        iCurrentRow += 1
                        lblSpouseLabel.Visible = True
                        PanelLinkSpouse.Visible = True
                        ' The caption switches to the plural once a second spouse is found.
                        If iCurrentRow = 1 Then
                            lblSpouseLabel.Text = "Spouse"
                        Else
                            lblSpouseLabel.Text = "Spouses"
                        End If
                        sSpouseSex = getSex(iSpouseRow)
                        If sSpouseSex = "M" Then
                            ColorTemp = Color.LightBlue
                        ElseIf sSpouseSex = "F" Then
                            ColorTemp = Color.LightPink
                        ElseIf sSpouseSex = "U" Then
                            ColorTemp = Color.LightGray
                        End If
                        ' Only the first six spouses get a label; later ones still raise the count
                        ' but match no case and are not shown.
                        Select Case iCurrentRow
                            Case 1
                                Lab20spouse.Text = getPerson(iSpouseRow) : Lab20spouse.Tag = iSpouseRow : Lab20spouse.BackColor = ColorTemp
                            Case 2
                                Lab21spouse.Text = getPerson(iSpouseRow) : Lab21spouse.Tag = iSpouseRow : Lab21spouse.BackColor = ColorTemp
                            Case 3
                                Lab22spouse.Text = getPerson(iSpouseRow) : Lab22spouse.Tag = iSpouseRow : Lab22spouse.BackColor = ColorTemp
                            Case 4
                                Lab23spouse.Text = getPerson(iSpouseRow) : Lab23spouse.Tag = iSpouseRow : Lab23spouse.BackColor = ColorTemp
                            Case 5
                                Lab24spouse.Text = getPerson(iSpouseRow) : Lab24spouse.Tag = iSpouseRow : Lab24spouse.BackColor = ColorTemp
                            Case 6
                                Lab25spouse.Text = getPerson(iSpouseRow) : Lab25spouse.Tag = iSpouseRow : Lab25spouse.BackColor = ColorTemp
                        End Select

                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sizes each grid to its row count and centres it vertically on the focal label Lab20. Height
    ''' is 22 pixels per row plus 2, scaled by DpiY/96; anything over 640 is capped at 640 and
    ''' placed at top 25 instead. Example: 5 rows at 96 dpi give 112, so with Lab20 centred at 320
    ''' the grid top is 320 - 56 - 1 = 263; at 144 dpi the height becomes 168.
    ''' </summary>
    Private Sub PositionTheChildren()
        Dim iPanelHeight As Integer = 0
        Dim iPanelTop As Integer = 0
        Dim iPanelCentre As Integer = 0
        iPanelCentre = Lab20.Top + Lab20.Height / 2
        iPanelHeight = DataGridViewChildren.Rows.Count * 22 + 2
        ' The division yields a Double that is rounded when it is stored back into the Integer.
        iPanelHeight = iPanelHeight * dpi.DpiY / 96
        If iPanelHeight > 640 Then
            iPanelHeight = 640
            iPanelTop = 25
        Else
            iPanelTop = iPanelCentre - iPanelHeight / 2 - 1
        End If
        DataGridViewChildren.Height = iPanelHeight
        DataGridViewChildren.Top = iPanelTop


        ' The same calculation is repeated for the grandchildren grid, centred on the same point.
        iPanelCentre = Lab20.Top + Lab20.Height / 2
        iPanelHeight = DataGridViewGrandChildren.Rows.Count * 22 + 2
        iPanelHeight = iPanelHeight * dpi.DpiY / 96
        If iPanelHeight > 640 Then
            iPanelHeight = 640
            iPanelTop = 25
        Else
            iPanelTop = iPanelCentre - iPanelHeight / 2 - 1
        End If
        DataGridViewGrandChildren.Height = iPanelHeight
        DataGridViewGrandChildren.Top = iPanelTop
    End Sub
    ''' <summary>
    ''' Redraws the whole form around row iRow: grids, focal label, notes, title, spouses, the four
    ''' ancestor generations and the photo. All the work sits inside one Try. An error stops the
    ''' redraw where it happened, leaving the earlier parts updated, and shows the message.
    ''' </summary>
    Private Sub seeAscendants(ByVal iRow As Integer)
        Dim i1, i2, i3 As Integer
        Dim i4 As Integer
        Dim i5 As Integer
        Dim sPerson As String
        Try
            i1 = 0 : i2 = 0 : i3 = 0 : i4 = 0 : i5 = 0
            sPerson = ""
            ' i5 is the focal person's ID. Rows are matched against it through columns 10 and 11,
            ' which the code below treats as father and mother IDs.
            i5 = gArrPerson(0, iRow)
            Dim iParent(0) As Integer
            Dim iChildren(0) As Integer
            ' Despite the array names, iParent collects rows whose father or mother is the focal
            ' person, so it holds the focal person's children. iChildren collects the children of
            ' those rows, which are the grandchildren. The scans start at row 1, and each child
            ' found triggers a second full scan.
            For i1 = 1 To gArrPerson.GetUpperBound(1)
                If gArrPerson(10, i1) = CStr(i5) _
                     Or gArrPerson(11, i1) = CStr(i5) Then
                    ' Each find is written into the last slot and the array is then grown by one,
                    ' so both arrays always end with one unused slot.
                    iParent(i3) = i1
                    For i2 = 1 To gArrPerson.GetUpperBound(1)
                        If gArrPerson(10, i2) = gArrPerson(0, i1) _
                         Or gArrPerson(11, i2) = gArrPerson(0, i1) Then
                            iChildren(i4) = i2
                            i4 += 1
                            ReDim Preserve iChildren(i4)
                        End If
                    Next
                    i3 += 1
                    ReDim Preserve iParent(i3)
                End If
            Next

            DataGridViewChildren.Rows.Clear()
            Dim iUpperBound As Integer
            ' Subtracting 1 skips that spare last slot; with no children the bound is -1 and the
            ' loop does not run.
            iUpperBound = iParent.GetUpperBound(0) - 1
            For i1 = 0 To iUpperBound
                DataGridViewChildren.Rows.Add(1)
                ' Column 0 holds the display position, column 1 the gArrPerson row index that the
                ' CellClick handlers read, and column 2 the text.
                DataGridViewChildren.Rows(i1).Cells(0).Value = i1
                DataGridViewChildren.Rows(i1).Cells(1).Value = iParent(i1)
                sPerson = getPerson(iParent(i1))
                ' Grid cells are single-line, so the line break from getPerson becomes a dash.
                sPerson = Replace(sPerson, vbCrLf, " - ")
                DataGridViewChildren.Rows(i1).Cells(2).Value = sPerson
                Dim sSex As String
                sSex = gArrPerson(6, iParent(i1))
                If sSex = "M" Then
                    DataGridViewChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf sSex = "F" Then
                    DataGridViewChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightPink
                ElseIf sSex = "U" Then
                    DataGridViewChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightGray
                End If
            Next
            DataGridViewChildren.AllowUserToAddRows = False
            DataGridViewChildren.AllowUserToDeleteRows = False
            If DataGridViewChildren.Rows.Count > 0 Then
                DataGridViewChildren.DefaultCellStyle.SelectionForeColor = Color.Black
                ' Selection is drawn in the first row's colour with black text instead of the
                ' default highlight.
                DataGridViewChildren.DefaultCellStyle.SelectionBackColor = DataGridViewChildren.Rows(0).DefaultCellStyle.BackColor
            End If

            DataGridViewGrandChildren.Rows.Clear()
            ' Same pattern as the children grid, with the same spare slot at the end of the array.
            iUpperBound = iChildren.GetUpperBound(0) - 1
            For i1 = 0 To iUpperBound
                DataGridViewGrandChildren.Rows.Add(1)
                DataGridViewGrandChildren.Rows(i1).Cells(0).Value = i1
                DataGridViewGrandChildren.Rows(i1).Cells(1).Value = iChildren(i1)
                sPerson = getPerson(iChildren(i1))
                sPerson = Replace(sPerson, vbCrLf, " - ")
                DataGridViewGrandChildren.Rows(i1).Cells(2).Value = sPerson
                Dim sSex As String
                sSex = gArrPerson(6, iChildren(i1))
                If sSex = "M" Then
                    DataGridViewGrandChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf sSex = "F" Then
                    DataGridViewGrandChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightPink
                ElseIf sSex = "U" Then
                    DataGridViewGrandChildren.Rows(i1).DefaultCellStyle.BackColor = Color.LightGray
                End If
            Next
            DataGridViewGrandChildren.AllowUserToAddRows = False
            DataGridViewGrandChildren.AllowUserToDeleteRows = False
            If DataGridViewGrandChildren.Rows.Count > 0 Then
                DataGridViewGrandChildren.DefaultCellStyle.SelectionForeColor = Color.Black
                DataGridViewGrandChildren.DefaultCellStyle.SelectionBackColor = DataGridViewGrandChildren.Rows(0).DefaultCellStyle.BackColor
            End If

            ' Called after both grids are filled, because the heights come from their row counts.
            PositionTheChildren()
            'Show the focal person
            Lab20.Text = getPerson(iRow)
            ' The focal row is kept in Lab20.Tag, which Button1 and the notes handler read later.
            Lab20.Tag = iRow
            Dim sFocalSex As String
            sFocalSex = getSex(iRow)
            If sFocalSex = "M" Then
                Lab20.BackColor = Color.LightBlue
            ElseIf sFocalSex = "F" Then
                Lab20.BackColor = Color.LightPink
            ElseIf sFocalSex = "U" Then
                Lab20.BackColor = Color.LightGray
            End If
            Label1.BackColor = Color.Yellow 'A kind of backdrop

            ' Notes longer than 255 characters are cut to 255 with a prompt added; the full text
            ' opens when the notes label is clicked.
            If Len(gArrPerson(14, iRow)) > 255 Then
                Lab20Notes.Text = Strings.Left(gArrPerson(14, iRow), 255) & "..." & vbCrLf & "                MORE >>>"
            Else
                Lab20Notes.Text = gArrPerson(14, iRow)
            End If
            GetSpouseAscendantView(iRow)
            ' i3 is the number of children found above, so the title mentions children only when
            ' there is at least one.
            If i3 > 0 Then
                Me.Text = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " - Children and Ancestors"
            Else
                Me.Text = gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " - Ancestors"
            End If

            ' The ancestor labels are filled level by level. Each pair reads the father (column
            ' 10) and mother (column 11) of the label one level down, through that label's Tag.
            ' The order of these blocks matters: a level must be set before the level above reads
            ' its Tag. The 3x labels are parents, the 4x labels grandparents, and the 5x and 6x
            ' labels the next two generations.
            i1 = GetPersonRowFromID(gArrPerson(10, iRow)) 'Father of focal person
            If i1 > 0 Then
                Lab31.Text = getPerson(i1)
                Lab31.Tag = i1
            Else
                Lab31.Text = ""
                Lab31.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, iRow)) 'Mother of focal person
            If i1 > 0 Then
                Lab32.Text = getPerson(i1)
                Lab32.Tag = i1
            Else
                Lab32.Text = ""
                Lab32.Tag = 0
            End If
            ' When Lab31 is empty its Tag is 0, so this lookup reads the father column of row 0.
            i1 = GetPersonRowFromID(gArrPerson(10, Lab31.Tag))
            If i1 > 0 Then
                Lab41.Text = getPerson(i1)
                Lab41.Tag = i1
            Else
                Lab41.Text = ""
                Lab41.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab31.Tag))
            If i1 > 0 Then
                Lab42.Text = getPerson(i1)
                Lab42.Tag = i1
            Else
                Lab42.Text = ""
                Lab42.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(10, Lab32.Tag))
            If i1 > 0 Then
                Lab43.Text = getPerson(i1)
                Lab43.Tag = i1
            Else
                Lab43.Text = ""
                Lab43.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab32.Tag))
            If i1 > 0 Then
                Lab44.Text = getPerson(i1)
                Lab44.Tag = i1
            Else
                Lab44.Text = ""
                Lab44.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(10, Lab41.Tag))
            If i1 > 0 Then
                Lab51.Text = getPerson(i1)
                Lab51.Tag = i1
            Else
                Lab51.Text = ""
                Lab51.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab41.Tag))
            If i1 > 0 Then
                Lab52.Text = getPerson(i1)
                Lab52.Tag = i1
            Else
                Lab52.Text = ""
                Lab52.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab42.Tag))
            If i1 > 0 Then
                Lab53.Text = getPerson(i1)
                Lab53.Tag = i1
            Else
                Lab53.Text = ""
                Lab53.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab42.Tag))
            If i1 > 0 Then
                Lab54.Text = getPerson(i1)
                Lab54.Tag = i1
            Else
                Lab54.Text = ""
                Lab54.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab43.Tag))
            If i1 > 0 Then
                Lab55.Text = getPerson(i1)
                Lab55.Tag = i1
            Else
                Lab55.Text = ""
                Lab55.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab43.Tag))
            If i1 > 0 Then
                Lab56.Text = getPerson(i1)
                Lab56.Tag = i1
            Else
                Lab56.Text = ""
                Lab56.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab44.Tag))
            If i1 > 0 Then
                Lab57.Text = getPerson(i1)
                Lab57.Tag = i1
            Else
                Lab57.Text = ""
                Lab57.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab44.Tag))
            If i1 > 0 Then
                Lab58.Text = getPerson(i1)
                Lab58.Tag = i1
            Else
                Lab58.Text = ""
                Lab58.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab51.Tag))
            If i1 > 0 Then
                Lab61.Text = getPerson(i1)
                Lab61.Tag = i1
            Else
                Lab61.Text = ""
                Lab61.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab51.Tag))
            If i1 > 0 Then
                Lab62.Text = getPerson(i1)
                Lab62.Tag = i1
            Else
                Lab62.Text = ""
                Lab62.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab52.Tag))
            If i1 > 0 Then
                Lab63.Text = getPerson(i1)
                Lab63.Tag = i1
            Else
                Lab63.Text = ""
                Lab63.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab52.Tag))
            If i1 > 0 Then
                Lab64.Text = getPerson(i1)
                Lab64.Tag = i1
            Else
                Lab64.Text = ""
                Lab64.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab53.Tag))
            If i1 > 0 Then
                Lab65.Text = getPerson(i1)
                Lab65.Tag = i1
            Else
                Lab65.Text = ""
                Lab65.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab53.Tag))
            If i1 > 0 Then
                Lab66.Text = getPerson(i1)
                Lab66.Tag = i1
            Else
                Lab66.Text = ""
                Lab66.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab54.Tag))
            If i1 > 0 Then
                Lab67.Text = getPerson(i1)
                Lab67.Tag = i1
            Else
                Lab67.Text = ""
                Lab67.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab54.Tag))
            If i1 > 0 Then
                Lab68.Text = getPerson(i1)
                Lab68.Tag = i1
            Else
                Lab68.Text = ""
                Lab68.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab55.Tag))
            If i1 > 0 Then
                Lab69.Text = getPerson(i1)
                Lab69.Tag = i1
            Else
                Lab69.Text = ""
                Lab69.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab55.Tag))
            If i1 > 0 Then
                Lab610.Text = getPerson(i1)
                Lab610.Tag = i1
            Else
                Lab610.Text = ""
                Lab610.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab56.Tag))
            If i1 > 0 Then
                Lab611.Text = getPerson(i1)
                Lab611.Tag = i1
            Else
                Lab611.Text = ""
                Lab611.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab56.Tag))
            If i1 > 0 Then
                Lab612.Text = getPerson(i1)
                Lab612.Tag = i1
            Else
                Lab612.Text = ""
                Lab612.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab57.Tag))
            If i1 > 0 Then
                Lab613.Text = getPerson(i1)
                Lab613.Tag = i1
            Else
                Lab613.Text = ""
                Lab613.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab57.Tag))
            If i1 > 0 Then
                Lab614.Text = getPerson(i1)
                Lab614.Tag = i1
            Else
                Lab614.Text = ""
                Lab614.Tag = 0
            End If

            i1 = GetPersonRowFromID(gArrPerson(10, Lab58.Tag))
            If i1 > 0 Then
                Lab615.Text = getPerson(i1)
                Lab615.Tag = i1
            Else
                Lab615.Text = ""
                Lab615.Tag = 0
            End If
            i1 = GetPersonRowFromID(gArrPerson(11, Lab58.Tag))
            If i1 > 0 Then
                Lab616.Text = getPerson(i1)
                Lab616.Tag = i1
            Else
                Lab616.Text = ""
                Lab616.Tag = 0
            End If
            ' The photo file name is the two name columns, " id", the ID and an extension. For
            ' example, names Ann and Lee with ID 17 give "Ann Lee id17.jpg". The .jpg file is
            ' tried first, then .gif, then .jpeg, each only if the previous attempt left the box
            ' empty.
            ShowAscendantImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpg")
            If PictureBox1.Image Is Nothing Then
                ShowAscendantImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".gif")
            End If
            If PictureBox1.Image Is Nothing Then
                ShowAscendantImage(gArrPerson(4, iRow) & " " & gArrPerson(2, iRow) & " id" & gArrPerson(0, iRow) & ".jpeg")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub fAscendants_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the Graphics created with the form.
        dpi.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Hands the currently shown person, not the one the form opened with, to
        ' Form1.DoubleClickPerson, then closes this form.
        Form1.DoubleClickPerson(Lab20.Tag, 0)
        Me.Close()
    End Sub
    Private Sub Label_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the parent, grandparent and level-5 labels; an empty slot has Tag 0 and
    ''' is ignored. Setting giFocalRow keeps the global focal row in step with what is shown.
    ''' </summary>
    Private Sub Label_345_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lab31.Click, _
            Lab32.Click, Lab52.Click, Lab51.Click, Lab43.Click, Lab42.Click, Lab41.Click _
            , Lab58.Click, Lab57.Click, Lab56.Click, Lab55.Click, Lab54.Click, Lab53.Click, Lab44.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    ''' <summary>
    ''' The same behaviour applies to the sixteen top-level ancestor labels.
    ''' </summary>
    Private Sub Label_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            Lab64.Click, Lab63.Click, Lab62.Click, Lab68.Click, Lab67.Click, Lab66.Click _
            , Lab65.Click, Lab61.Click, Lab616.Click, Lab613.Click, Lab615.Click _
            , Lab614.Click, Lab612.Click, Lab611.Click, Lab610.Click, Lab69.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub fAscendants_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button2.Tag remembers the person the form opened with, so Button2 can return to that
        ' person after the user has moved around the chart.
        Button2.Tag = giFocalRow
        seeAscendants(giFocalRow)
    End Sub

    ''' <summary>
    ''' Each spouse label makes its spouse the focal person; Tag 0 means the label is empty.
    ''' </summary>
    Private Sub Lab20spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab20spouse.Click

        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab21spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab21spouse.Click

        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab22spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab22spouse.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab23spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab23spouse.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab24spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab24spouse.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab25spouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab25spouse.Click
        If sender.Tag > 0 Then
            giFocalRow = sender.Tag
            seeAscendants(giFocalRow)
        End If
    End Sub

    Private Sub Lab20Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lab20Notes.Click
        Try
            Dim newMDIChild As New fNotes
            ' Set the Parent Form of the Child window.
            newMDIChild.MdiParent = Me.MdiParent
            ' Reads the full notes for the person in Lab20.Tag, not the truncated label text.
            newMDIChild.TextBox1.Text = gArrPerson(14, CInt(Lab20.Tag))
            newMDIChild.StartPosition = FormStartPosition.CenterScreen
            ' Display the new form.
            newMDIChild.ShowDialog()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Redraws around the starting person saved at load; giFocalRow is not changed here.
        seeAscendants(Button2.Tag)
    End Sub

    Private Sub DataGridViewGrandChildren_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGrandChildren.CellClick
        Try
            ' RowIndex is -1 for header clicks, so those are excluded. The row's second cell holds
            ' the row index stored when the grid was filled.
            If e.RowIndex >= 0 AndAlso DataGridViewGrandChildren.Rows(e.RowIndex).Cells(1).Value > 0 Then
                giFocalRow = DataGridViewGrandChildren.Rows(e.RowIndex).Cells(1).Value
                seeAscendants(giFocalRow)
            End If
        Catch ex As Exception
            ' A missing object reference raises error 91 in VB, which is
            ' ignored here; other errors are shown.
            If Err.Number = 91 Then 'Using object reference to find cells
            Else
                MsgBox(Err.Description, MsgBoxStyle.Information)
            End If
        End Try

    End Sub
    Private Sub DataGridViewChildren_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewChildren.CellClick
        Try
            ' Works as in the grandchildren grid: a valid row whose person row is above 0 becomes
            ' the focal person, and error 91 is silently ignored.
            If e.RowIndex >= 0 AndAlso DataGridViewChildren.Rows(e.RowIndex).Cells(1).Value > 0 Then
                giFocalRow = DataGridViewChildren.Rows(e.RowIndex).Cells(1).Value
                seeAscendants(giFocalRow)
            End If
        Catch ex As Exception
            If Err.Number = 91 Then 'Using object reference to find cells
            Else
                MsgBox(Err.Description, MsgBoxStyle.Information)
            End If
        End Try

    End Sub
End Class
