' Builds a single HTML page that shows a person's ancestors spread across columns and their
' descendants in columns on the other side, then writes it to the family folder and opens it in
' the browser. The click handler reads the page size, generation counts, direction, corner radius,
' colours and display options from the form. From these it derives a width for every column so the
' columns fill the page, and it emits a style sheet with one class per generation. Boxes are
' absolutely positioned divs laid over a canvas. Connecting lines are drawn by small script blocks
' that all use the canvas context created once at the top of the body. Ancestor ids come from
' MakeAncestorArray, descendants come from repeated GetChildrenArray calls starting at the root
' person, and each box's markup comes from getPersonFromID or getPersonAndSpousesFromID.
Option Strict Off

Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole page is built as one string in memory and written only at the end, so cancelling
    ''' at the warning, or an exception before the file is opened, writes nothing.
    ''' </summary>
    Private Sub btnLargePage_Click(sender As System.Object, e As System.EventArgs) Handles btnLargePage.Click
        Dim i(), l(,) As Integer, lWidth, lHeight As Integer, bGetPicture, bGetDates, bGetBackground As Boolean
        Dim dLarge, dFactor, dSheetHeight, dMargin As Double
        Dim lMargin, lBoxMargin, lGen, lGenBefore, lGenAfter, lGenLast As Integer
        Dim lIdNum, lTop, lDepth, lTopLast, lDepthLast, lDepthPrev As Long
        Dim lBoxW(), lBoxW0(), lWidth0, lIDClu, lPapCorn, lFontSize As Integer, iGen, iGenChild As Integer
        Dim lBoxesDeep As Integer, iBoxSize As Integer
        Dim slDirection, sColor, sColorSpouse, sColorIDCluster As String
        Dim sTitle, sHead As String
        Dim lMaleRed, lMaleGreen, lMaleBlue As Integer, lMaleIncrementRed, lMaleIncrementGreen, lMaleIncrementBlue As Integer
        Dim sComp, sColor1, sSheet, slSheet, sFileName As String
        Dim e2 As Exception
        ' Any conversion failure, such as non-numeric text in a size or generation box, lands in
        ' the Catch below and is shown in a message box.
        Try
            ' dLarge turns the entered page size into canvas pixels; the default 297 by 210
            ' becomes 980 by 693, because the product is rounded to Integer on assignment (980.1
            ' becomes 980).
            dLarge = 3.3
            ' dFactor makes the scaled column widths add up to about 5% more than the page width.
            dFactor = 1.05
            lWidth = 297 ' Reasonable default
            If TextBoxWidth.Text <> "" Then lWidth = TextBoxWidth.Text
            lWidth = lWidth * dLarge
            lHeight = 210 ' Reasonable default
            If TextBoxHeight.Text <> "" Then lHeight = TextBoxHeight.Text
            lHeight = lHeight * dLarge
            lGenBefore = 3 ' Reasonable default
            ' One is added so the count includes the root person's own generation; the default 3
            ' means the root, parents and grandparents.
            If ComboBoxGenBefore.Text <> "" Then lGenBefore = CInt(ComboBoxGenBefore.Text) + 1
            lGenAfter = 1 ' Must be one
            ' The same +1 rule applies here: lGenAfter 1 means no descendant columns, because
            ' every descendant loop runs only to lGenAfter - 1.
            If ComboBoxGenAfter.Text <> "" Then lGenAfter = CInt(ComboBoxGenAfter.Text) + 1
            lPapCorn = 10
            If ComboBoxCornerRadius.Text <> "" Then lPapCorn = ComboBoxCornerRadius.Text
            slDirection = "ltr"
            slDirection = ComboBoxDirection.Text
            bGetPicture = True
            If CheckBoxShowPicture.Checked = True Then
                bGetPicture = True
            Else
                bGetPicture = False
            End If
            bGetDates = True
            If CheckBoxShowDates.Checked = True Then
                bGetDates = True
            Else
                bGetDates = False
            End If
            bGetBackground = True
            If CheckBoxShowBackground.Checked = True Then
                bGetBackground = True
            Else
                bGetBackground = False
            End If
            ' Ancestor generation iGen holds 2^(iGen - 1) boxes stacked down the page, so the
            ' warning quotes that count for the deepest generation; answering No leaves before
            ' anything is built.
            If lGenBefore > 6 Then
                If MsgBox("This may take some time and be too large to show." & vbCrLf &
                "Stacked at 1cm per person this page should be at least " & 2 ^ (lGenBefore - 1) & "cm high to avoid ovelaps." & vbCrLf &
                "Do you wish to continue? It could be slow.",
                   MsgBoxStyle.YesNo, "XY Family Tree") = MsgBoxResult.No Then Exit Sub
            End If

            lMargin = 8
            lBoxMargin = 3 ' margin between boxes
            lBoxesDeep = 2 ^ (lGenBefore - 1) ' Means you need 2 ^ (lGenBefore - 1) cm if using normal boxes
            ReDim l(lGenBefore, lBoxesDeep)
            ' l is indexed l(generation, position): l(1,1) is the root person, and generation iGen
            ' uses positions 1 to 2^(iGen - 1), with odd positions laid out as fathers and even
            ' ones as mothers.
            l = MakeAncestorArray(lGenBefore)

            ' i holds the current descendant generation; it starts as a single slot that is later
            ' filled with the root person.
            ReDim i(0)
            ReDim lBoxW(0), lBoxW0(0)
            iBoxSize = 0
            ' lBoxW holds relative column widths for the root and each ancestor generation, and
            ' lBoxW0 holds them for descendant generations; each entry is 90% of the one before,
            ' rounded to Integer: 100, 90, 81, 73, 66.
            lBoxW(0) = 100 ' Zero is widest
            lBoxW0(0) = 100

            ' lWidth0 totals the relative widths of the columns actually drawn, so they can be
            ' scaled to the page.
            lWidth0 = lBoxW(0)

            For iGen = 1 To lGenBefore
                ReDim Preserve lBoxW(iGen)
                lBoxW(iGen) = lBoxW(iGen - 1) * 0.9
                lWidth0 = lWidth0 + lBoxW(iGen)
            Next
            For iGen = 1 To lGenAfter
                ReDim Preserve lBoxW0(iGen)
                lBoxW0(iGen) = lBoxW0(iGen - 1) * 0.9
                lWidth0 = lWidth0 + lBoxW0(iGen)
            Next iGen
            ' After the loop iGen is lGenAfter + 1, so this removes lBoxW0(lGenAfter), which no
            ' loop draws; the total becomes lBoxW(0..lGenBefore) plus lBoxW0(1..lGenAfter - 1),
            ' which is 100+90+81+73 = 344 with the defaults.
            lWidth0 = lWidth0 - lBoxW0(iGen - 1)
            ' Scales to pixels: with a 980 pixel page and a total of 344, the root column becomes
            ' 100 * 980 * 1.05 / 344, which rounds to 299.
            For iGen = 0 To lGenBefore
                lBoxW(iGen) = lBoxW(iGen) * lWidth * dFactor / lWidth0
            Next iGen

            For iGen = 0 To lGenAfter
                lBoxW0(iGen) = lBoxW0(iGen) * lWidth * dFactor / lWidth0
            Next iGen

            lFontSize = 6
            slSheet = ""

            ' Colours are written as "(r, g, b)" so they can follow "rgb" in the CSS; the male and
            ' female button colours edge the father and mother boxes.
            sColorSpouse = "(" & btnColorFemale.BackColor.R & ", " &
            btnColorFemale.BackColor.G & ", " &
            btnColorFemale.BackColor.B & ")"
            sColor = "(" & btnColorMale.BackColor.R & ", " &
            btnColorMale.BackColor.G & ", " &
            btnColorMale.BackColor.B & ")"
            sColor1 = "(" & btnColorChild1.BackColor.R & ", " &
            btnColorChild1.BackColor.G & ", " &
            btnColorChild1.BackColor.B & ")"
            lIDClu = ComboBoxIDClusterSize.Text
            sColorIDCluster = "(" & lblIDCluster.ForeColor.R & ", " &
            lblIDCluster.ForeColor.G & ", " &
            lblIDCluster.ForeColor.B & ")"

            ' The rules are collected in slSheet, wrapped in an HTML comment inside the style
            ' element, and later placed in the head.
            slSheet = slSheet & "<style>" & vbCrLf
            slSheet = slSheet & "<!--" & vbCrLf
            ' The background image is a relative name, so it resolves next to the written page.
            If bGetBackground Then
                slSheet = slSheet & "body {" & vbCrLf
                slSheet = slSheet & "  background-image: url(background.jpg);" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
            End If

            slSheet = slSheet & "img {" & vbCrLf
            slSheet = slSheet & "  border:1px solid #;" & vbCrLf
            ' Pictures get a corner radius 2 pixels smaller than the boxes.
            slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn - 2 & "px;" & vbCrLf
            slSheet = slSheet & "  -moz-border-radius: " & lPapCorn - 2 & "px;" & vbCrLf
            slSheet = slSheet & "  border-radius: " & lPapCorn - 2 & "px;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            ' The root font is 7% of the root column width; m0 and f0 style the root box, and each
            ' width is 90% of its column, leaving a gap before the next column.
            lFontSize = lBoxW(0) * 0.07
            slSheet = slSheet & ".m0 {" & vbCrLf
            slSheet = slSheet & "	 text-align: center;" & vbCrLf
            slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
            slSheet = slSheet & "	 border: thin solid rgb" & sColor & ";" & vbCrLf
            slSheet = slSheet & "	 width: " & lBoxW(0) * 0.9 & "px;" & vbCrLf
            slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
            slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
            slSheet = slSheet & "	 border-radius: " & lPapCorn & "px" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            slSheet = slSheet & ".f0 {" & vbCrLf
            slSheet = slSheet & "	 text-align: center;" & vbCrLf
            slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
            slSheet = slSheet & "	 border: thin solid rgb" & sColorSpouse & ";" & vbCrLf
            slSheet = slSheet & "	 width: " & lBoxW(0) * 0.9 & "px;" & vbCrLf
            slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
            slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
            slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            slSheet = slSheet & ".td0 {" & vbCrLf
            slSheet = slSheet & "  font-family: Arial, Helvetica, sans-serif;" & vbCrLf
            slSheet = slSheet & "  font-size: " & lFontSize & "px;" & vbCrLf
            slSheet = slSheet & "  font-style: normal;" & vbCrLf
            slSheet = slSheet & "  font-weight: bold;" & vbCrLf
            slSheet = slSheet & "	 text-align: center;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            slSheet = slSheet & ".dat0 {" & vbCrLf
            slSheet = slSheet & "  font-family: Arial, Helvetica, sans-serif;" & vbCrLf
            slSheet = slSheet & "  font-size: " & lFontSize & "px;" & vbCrLf
            slSheet = slSheet & "  font-style: normal;" & vbCrLf
            slSheet = slSheet & "  font-weight: bold;" & vbCrLf
            slSheet = slSheet & "	 text-align: center;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            slSheet = slSheet & ".ctr {" & vbCrLf
            slSheet = slSheet & "	text-align: center;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            slSheet = slSheet & ".lft {" & vbCrLf
            slSheet = slSheet & "	align: left;" & vbCrLf
            slSheet = slSheet & "}" & vbCrLf
            ' Suffix N here is used by ancestor generation N + 1 below, whose column is lBoxW(N)
            ' wide, so every box takes 90% of its own column.
            For iGen = 1 To lGenBefore
                lFontSize = lBoxW(iGen) * 0.1
                slSheet = slSheet & ".m" & iGen & " {" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
                slSheet = slSheet & "	 border: thin solid rgb" & sColor & ";" & vbCrLf
                slSheet = slSheet & "	 width: " & lBoxW(iGen) * 0.9 & "px;" & vbCrLf
                slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
                slSheet = slSheet & ".f" & iGen & " {" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
                slSheet = slSheet & "	 border: thin solid rgb" & sColorSpouse & ";" & vbCrLf
                slSheet = slSheet & "	 width: " & lBoxW(iGen) * 0.9 & "px;" & vbCrLf
                slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
            Next
            ' td and dat classes cover as many generations as the longer side. Their font follows
            ' the ancestor widths when there are more ancestor generations and the descendant
            ' widths otherwise; the test gives the same answer on every pass.
            lGenLast = lGenAfter
            If lGenBefore > lGenLast Then lGenLast = lGenBefore
            For iGen = 1 To lGenLast
                If lGenLast > lGenAfter Then
                    lFontSize = lBoxW(iGen) * 0.07
                Else
                    lFontSize = lBoxW0(iGen) * 0.07
                End If
                slSheet = slSheet & ".td" & iGen & " {" & vbCrLf
                slSheet = slSheet & "  font-family: Arial, Helvetica, sans-serif;" & vbCrLf
                slSheet = slSheet & "  font-size: " & lFontSize & "px;" & vbCrLf
                slSheet = slSheet & "  font-style: normal;" & vbCrLf
                slSheet = slSheet & "  font-weight: bold;" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
                slSheet = slSheet & ".dat" & iGen & " {" & vbCrLf
                slSheet = slSheet & "  font-family: Arial, Helvetica, sans-serif;" & vbCrLf
                slSheet = slSheet & "  font-size: " & lFontSize & "px;" & vbCrLf
                slSheet = slSheet & "  font-style: normal;" & vbCrLf
                slSheet = slSheet & "  font-weight: bold;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
            Next
            ' Descendant shading fades from near white toward the Child1 button colour. Each
            ' channel steps by its distance from 255, split over lGenAfter - 1 generations when
            ' lGenAfter is above 2. For example, red 55 with lGenAfter 3 gives a step of 100, so
            ' generation 1 gets 155 and generation 2 gets 55.
            lMaleRed = (btnColorChild1.BackColor.R)
            lMaleGreen = (btnColorChild1.BackColor.G)
            lMaleBlue = (btnColorChild1.BackColor.B)
            lMaleIncrementRed = 255 - lMaleRed
            lMaleIncrementGreen = 255 - lMaleGreen
            lMaleIncrementBlue = 255 - lMaleBlue
            If lGenAfter > 2 Then
                lMaleIncrementRed = (255 - lMaleRed) / (lGenAfter - 1)
                lMaleIncrementGreen = (255 - lMaleGreen) / (lGenAfter - 1)
                lMaleIncrementBlue = (255 - lMaleBlue) / (lGenAfter - 1)
            End If

            For iGen = 1 To lGenAfter - 1
                lMaleRed = 255 - lMaleIncrementRed * iGen
                lMaleGreen = 255 - lMaleIncrementGreen * iGen
                lMaleBlue = 255 - lMaleIncrementBlue * iGen
                ' Clamping is needed because the step is rounded: channel 0 with lGenAfter 3 gives
                ' a step of 128 (127.5 rounded to even), and 255 - 256 would be -1.
                If lMaleRed < 0 Then lMaleRed = 0
                If lMaleGreen < 0 Then lMaleGreen = 0
                If lMaleBlue < 0 Then lMaleBlue = 0
                sColor1 = "(" & lMaleRed & "," & lMaleGreen & "," & lMaleBlue & ")"
                ' Descendant fonts never go below 6 pixels; the ancestor classes have no such
                ' floor.
                lFontSize = lBoxW0(iGen) * 0.07
                If lFontSize < 6 Then lFontSize = 6
                slSheet = slSheet & ".mc" & iGen & " {" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
                slSheet = slSheet & "	 border: thin solid rgb" & sColor & ";" & vbCrLf
                slSheet = slSheet & "	 width: " & lBoxW0(iGen) * 0.9 & "px;" & vbCrLf
                slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
                slSheet = slSheet & ".fc" & iGen & " {" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "	 background-color: #FFFFFF;" & vbCrLf
                slSheet = slSheet & "	 border: thin solid rgb" & sColorSpouse & ";" & vbCrLf
                slSheet = slSheet & "	 width: " & lBoxW0(iGen) * 0.9 & "px;" & vbCrLf
                slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
                ' childN styles the column heading div with the shaded background and the full
                ' page height, so it paints a band behind that descendant column.
                slSheet = slSheet & ".child" & iGen & " {" & vbCrLf
                slSheet = slSheet & "  font-family: Arial, Helvetica, sans-serif;" & vbCrLf
                slSheet = slSheet & "  font-size: " & lFontSize & "px;" & vbCrLf
                slSheet = slSheet & "  font-style: normal;" & vbCrLf
                slSheet = slSheet & "  font-weight: bold;" & vbCrLf
                slSheet = slSheet & "	 text-align: center;" & vbCrLf
                slSheet = slSheet & "	 background-color: rgb" & sColor1 & ";" & vbCrLf
                slSheet = slSheet & "	 border: thin solid rgb" & sColorSpouse & ";" & vbCrLf
                slSheet = slSheet & "	 width: " & lBoxW0(iGen) * 0.9 & "px;" & vbCrLf
                slSheet = slSheet & "	 height: " & lHeight & "px;" & vbCrLf
                slSheet = slSheet & "  -webkit-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "  -moz-border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "	 border-radius: " & lPapCorn & "px;" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
                ' This rule is written on every pass, so it appears once per descendant generation
                ' and not at all when lGenAfter is 1.
                slSheet = slSheet & ".idlist {" & vbCrLf 'color for IDlists relating to parents and children
                slSheet = slSheet & " color: rgb" & sColorIDCluster & ";" & vbCrLf
                slSheet = slSheet & "}" & vbCrLf
            Next iGen
            slSheet = slSheet & "-->" & vbCrLf
            slSheet = slSheet & "</style>" & vbCrLf & vbCrLf

            sSheet = ""

            ' The root person's title names both the page and the output file.
            sTitle = getTitleFromID(l(1, 1))
            ' The title becomes the file name, so ':', '/', '\' and other characters not allowed in file names are replaced before use.
            sTitle = Replace(Replace(Replace(sTitle, ":", " "), "/", "-"), "\", "-")
            ' Any character still invalid in a file name on this system becomes '-'.
            For Each cBad As Char In System.IO.Path.GetInvalidFileNameChars()
                sTitle = sTitle.Replace(cBad, "-"c)
            Next
            sSheet = "<!DOCTYPE HTML><html><head><meta charset='UTF-8'><title>" & sTitle & "</title>" & vbCrLf & slSheet & "</head><body>"

            sSheet = sSheet & "<noscript><h2>For this to display properly you should enable javascript using your browser options</h2></noscript>"
            ' The canvas covers the whole scaled page; the lines are drawn on it and the boxes sit
            ' above it at z-index 2.
            sSheet = sSheet & "<canvas id='myCanvas' width='" & lWidth & "' height='" & lHeight & "' style='border:1px solid #c3c3c3;'>If you can see this text your browser does not support <br>the latest standards and cannot show the connecting lines.<br>Please select a different browser using Tools > Options > Browser</canvas>"
            sSheet = sSheet & "<script>"
            ' cxt is a page-level script variable, so every later script block draws on this same
            ' context.
            sSheet = sSheet & "var c=document.getElementById('myCanvas');"
            sSheet = sSheet & "var cxt=c.getContext('2d');"
            sSheet = sSheet & "</script>"

            ' dMargin * 2^(lGenAfter - iGen) reduces to lHeight / 2^iGen, so the vertical
            ' placement of ancestors does not depend on lGenAfter.
            dMargin = lHeight / (2 ^ (lGenAfter - 1) * 2)

            ' Direction is tested by the combo's exact text, and anything other than "Left to
            ' Right" takes the right-to-left layout. Left to right puts the root column after the
            ' margin and all descendant columns; right to left mirrors that from the page width.
            If ComboBoxDirection.Text = "Left to Right" Then
                lDepth = lMargin
                For iGen = 1 To lGenAfter - 1
                    lDepth = lDepth + lBoxW0(iGen)
                Next iGen
            Else ' "Right to Left")
                lDepth = lMargin
                For iGen = 1 To lGenAfter - 1
                    lDepth = lDepth + lBoxW0(iGen)
                Next iGen
                lDepth = lWidth - lDepth - lBoxW(0) + (2 * lMargin)
            End If

            ' Generation iGen splits the page height into 2^(iGen - 1) equal bands and places each
            ' box top in the middle of its band. On a 693 pixel page, generation 2 sits at about
            ' 173 and 520, so each child's top lies midway between its two parents.
            For iGen = 1 To lGenBefore

                lTop = dMargin * 2 ^ (lGenAfter - iGen)

                dSheetHeight = dMargin * 2 ^ (lGenAfter + 1 - iGen)
                ' lGen walks this generation's positions in l; odd positions get the father class
                ' and even ones the mother class, both using the previous generation's suffix.
                For lGen = 1 To 2 ^ (iGen - 1)
                    lIdNum = lTop + (lGen - 1) * dSheetHeight
                    iGenChild = iGen - 1

                    If lGen Mod 2 = 1 Then
                        sComp = "m" & iGenChild
                    Else
                        sComp = "f" & iGenChild
                    End If

                    ' The root box also lists spouses, uses m0 or f0 by the sex shown on Form1,
                    ' and is sized from half of lBoxW(1); each ancestor gets a quarter of its own
                    ' lBoxW.
                    If iGen = 1 Then ' Get child at 100 pixels width
                        If Form1.ComboBoxSex.Text = "F" Then sComp = "f0" Else sComp = "m0"
                        iBoxSize = lBoxW(iGen) / 2
                        sSheet = sSheet & "<div Style = ""top: " & lIdNum & "px; left: " & lDepth & "px; position: absolute; z-index: 2; visibility: show;"" class=""" & sComp & """> " &
                        getPersonAndSpousesFromID(l(iGen, lGen), bGetPicture, True, False, iBoxSize, bGetDates, iGenChild, False) & "</div>" & vbCrLf
                    Else ' half size
                        iBoxSize = lBoxW(iGen) / 4
                        sSheet = sSheet & "<div Style = ""top: " & lIdNum & "px; left: " & lDepth & "px; position: absolute; z-index: 2; visibility: show;"" class=""" & sComp & """> " &
                        getPersonFromID(l(iGen, lGen), bGetPicture, True, False, iBoxSize, bGetDates, iGenChild, True) & "</div>" & vbCrLf
                    End If
                    sSheet = sSheet & "<script>"
                    If ComboBoxDirection.Text = "Left to Right" Then
                        ' For the mother (even position), a vertical line runs up one band to her
                        ' partner's top, joining the couple; because the child sits midway between
                        ' them, the child's horizontal line is at a height this segment spans.
                        If lGen Mod 2 = 0 Then
                            sSheet = sSheet & "cxt.moveTo(" & lDepth + lBoxW(iGen - 1) - lBoxW(iGen) - lMargin & "," & lIdNum - lBoxMargin & ");"
                            sSheet = sSheet & "cxt.lineTo(" & lDepth + lBoxW(iGen - 1) - lBoxW(iGen) - lMargin & "," & lIdNum - dSheetHeight - lBoxMargin & ");"
                            sSheet = sSheet & "cxt.stroke();"
                        End If
                        ' Every generation except the last draws a horizontal line from just
                        ' inside the box, about 1.09 columns to the right, toward the next column.
                        If (iGen < lGenBefore) Then
                            lTopLast = lDepth - lMargin + 10
                            lDepthLast = lDepth - lMargin + lBoxW(iGen - 1) * 1.09

                            sSheet = sSheet & "cxt.moveTo(" & lTopLast & "," & lIdNum - lBoxMargin + 5 & ");"
                            sSheet = sSheet & "cxt.lineTo(" & lDepthLast & "," & lIdNum - lBoxMargin + 5 & ");"
                            sSheet = sSheet & "cxt.stroke();"
                        End If
                    Else ' "Right to Left")
                        If lGen Mod 2 = 0 Then
                            ' lDepthPrev is the end of the previous generation's horizontal lines;
                            ' the root generation never reaches here, because it has only one
                            ' position and that position is odd.
                            sSheet = sSheet & "cxt.moveTo(" & lDepthPrev & "," & lIdNum - lBoxMargin & ");"
                            sSheet = sSheet & "cxt.lineTo(" & lDepthPrev & "," & lIdNum - dSheetHeight - lBoxMargin & ");"
                            sSheet = sSheet & "cxt.stroke();"
                        End If
                        ' The guard also keeps lBoxW(iGen + 1) inside the array; this line runs
                        ' leftwards past the box's left margin.
                        If (iGen < lGenBefore) Then
                            lTopLast = lDepth - lMargin + 10
                            lDepthLast = lDepth - lMargin - lBoxW(iGen + 1) * 0.19
                            sSheet = sSheet & "cxt.moveTo(" & lTopLast & "," & lIdNum - lBoxMargin + 5 & ");"
                            sSheet = sSheet & "cxt.lineTo(" & lDepthLast & "," & lIdNum - lBoxMargin + 5 & ");"
                            sSheet = sSheet & "cxt.stroke();"
                        End If
                    End If
                    sSheet = sSheet & "</script>"
                Next lGen
                ' Moves to the next column: rightwards by the column just drawn, or leftwards by
                ' the next generation's width, saving the line end for the next generation's
                ' couple joins.
                If ComboBoxDirection.Text = "Left to Right" Then
                    lDepth = lDepth + lBoxW(iGen - 1)
                Else
                    lDepth = lDepth - lBoxW(iGen)
                    lDepthPrev = lDepthLast
                End If

            Next iGen

            sComp = "u"

            sHead = ""
            ' Descendants start again from the root column and step away from it on the side
            ' opposite the ancestors.
            If ComboBoxDirection.Text = "Left to Right" Then
                lDepth = lMargin
                For iGen = 1 To lGenAfter - 1
                    lDepth = lDepth + lBoxW0(iGen)
                Next iGen
            Else ' "Right to Left")
                lDepth = lMargin
                For iGen = 1 To lGenAfter - 1
                    lDepth = lDepth + lBoxW0(iGen)
                Next iGen
                lDepth = lWidth - lDepth - lBoxW(0) + (2 * lMargin)
            End If
            i(0) = l(1, 1)
            ' Each pass replaces i with the children of everyone in it, so pass iGen holds every
            ' descendant found at that depth.
            For iGen = 1 To lGenAfter - 1
                i = GetChildrenArray(i)
                ' The heading sits 8 pixels from the top, and the first box goes 45 pixels lower.
                lTop = lBoxMargin + 5 ' Start of row
                lIdNum = lTop + 45

                iBoxSize = lBoxW0(iGen) / 4

                If ComboBoxDirection.Text = "Left to Right" Then
                    lDepth = lDepth - lBoxW0(iGen)
                Else
                    lDepth = lDepth + lBoxW0(iGen - 1)
                End If
                ' Heading names by pass: 1 Children, 2 Grandchildren, 3 Great Grandchildren, 4
                ' "Great x2 Grandchildren".
                Select Case iGen - 1
                    Case 0 : sHead = "Children"
                    Case 1 : sHead = "Grandchildren"
                    Case 2 : sHead = "Great Grandchildren"
                    Case Else : sHead = "Great x" & iGen - 2 & " Grandchildren"
                End Select
                sSheet = sSheet & "<div Style = ""top: " & lTop & "px; left: " & lDepth & "px; position: absolute; z-index: 2; visibility: show; "" class=""child" & iGen & """>" &
                    sHead & "</div>" & vbCrLf
                ' Boxes share the page height evenly by the array's upper bound, and only indices
                ' 0 to upper bound - 1 are placed. An upper bound of 0 makes the division give
                ' Infinity and the loop run zero times, without an error.
                dSheetHeight = lHeight / (i.GetUpperBound(0))
                'Do the child boxes
                For lGen = 0 To i.GetUpperBound(0) - 1
                    ' The class is the lower-cased gender, then "c", then the generation, for
                    ' example "mc2" or "fc2".
                    sComp = LCase(GetGenderFromID(i(lGen))) & "c"
                    sSheet = sSheet & "<div Style = ""top: " & lIdNum & "px; left: " & lDepth & "px; position: absolute; z-index: 2; visibility: show; "" class=""" & sComp & iGen & """> " &
                    getPersonFromID(i(lGen), bGetPicture, True, False, iBoxSize, bGetDates, iGen, False) & "</div>" & vbCrLf
                    lIdNum = lIdNum + dSheetHeight
                Next lGen
            Next iGen
            sSheet = sSheet & "</body></html>"

            ' Every backslash in the finished page, including any in text returned by the person
            ' lookups, becomes a forward slash.
            sSheet = Replace(sSheet, "\", "/")

            ' The page is written under my_files in the family folder, named by the cleaned title;
            ' FileOpen in Output mode replaces any existing file of that name.
            sFileName = gsFamilyPath & "my_files\" & sTitle & ".htm"
            FileOpen(1, sFileName, OpenMode.Output)
            ' 4. Write Clicked Data to File
            Print(1, sSheet)
            ' 5. Close Disk File
            FileClose(1)
            ' Opens the written file for viewing.
            ReadInBrowser(sFileName)

        Catch e2
            ' Err.Description holds the caught exception's message.
            MsgBox(Err.Description)
        End Try
    End Sub

End Class
