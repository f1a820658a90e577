' Keeps the export dialog's paper size, orientation, preview picture and chart colours in step,
' and saves or restores them. The millimetre and inch text boxes are converted into each other
' through ConvertUnits, and PictureBox1 is sized at one pixel per 5 mm. IndicateButton moves
' lblPoint beside the A-series button whose size matches. The TextChanged and CheckStateChanged
' handlers act only while their own control has focus, so values written by code, including by the
' other handlers and the A-size buttons, do not set off further conversions. SaveSettings writes
' key=value lines to printsettings.cfg under gsFilePath, and ReadSettings parses the same keys
' back.
Imports VB = Microsoft.VisualBasic

Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------
    Private Function ConvertUnits(ByVal sIn As String, ByVal atob As String) As Double
        ' Stays 0 when the input is not numeric or the conversion throws, so after the message box
        ' callers get 0 back rather than an error.
        Dim answer As Double = 0
        Try
            If IsNumeric(sIn) Then
                ' Any value of atob other than "mmtoinch" means inches to millimetres, as the inch
                ' boxes use. Example: "210" gives 210 / 25.4 = 8.2677, rounded to 8.27.
                If atob = "mmtoinch" Then
                    answer = Math.Round(CDbl(sIn) / 25.4, 2)
                Else
                    ' Millimetres are rounded to whole numbers, so "8.27" gives 8.27 * 25.4 =
                    ' 210.058, shown as 210. The A-size inch values all land back on the exact
                    ' millimetre sizes IndicateButton compares against, e.g. 33.11 gives 840.994
                    ' and so 841.
                    answer = Math.Round(CDbl(sIn) * 25.4)
                End If
                Return answer
            Else
                MsgBox("Not a valid number!")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    Private Sub TextBoxWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWidth.TextChanged
        ' Only the user's typing is handled. When code sets this box (the inch box's handler, an
        ' A-size button or the orientation swap), the box is not focused and nothing cascades.
        If TextBoxWidth.Focused Then
            If IsNumeric(TextBoxWidth.Text) Then
                TextBoxWidthInches.Text = ConvertUnits(TextBoxWidth.Text, "mmtoinch")
                ' The preview scale is 5 mm per pixel. The Double is converted to the Integer
                ' Width, so 297 mm gives 59.4 and a 59-pixel width.
                PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
                ' Re-evaluated on every keystroke, so lblPoint and the landscape box follow
                ' whatever partial number is in the box.
                IndicateButton()
            Else
                ' Every keystroke that leaves non-numeric text, including clearing the box, brings
                ' up this message.
                MsgBox("This is not a number.", MsgBoxStyle.Information, "Checking")
            End If
        End If

    End Sub
    Private Sub TextBoxHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxHeight.TextChanged
        ' Height counterpart of the width handler: it converts to inches, resizes the preview at 5
        ' mm per pixel and refreshes the size marker.
        If TextBoxHeight.Focused Then
            If IsNumeric(TextBoxHeight.Text) Then
                TextBoxHeightInches.Text = ConvertUnits(TextBoxHeight.Text, "mmtoinch")
                PictureBox1.Height = CDbl(TextBoxHeight.Text) / 5
                IndicateButton()
            Else
                MsgBox("This is not a number.", MsgBoxStyle.Information, "Checking")
            End If
        End If
    End Sub

    Private Sub TextBoxWidthInches_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWidthInches.TextChanged
        ' Only focused edits count, so the mm handler writing this box does not convert back.
        ' Non-numeric text is ignored here without a message.
        If TextBoxWidthInches.Focused Then
            If IsNumeric(TextBoxWidthInches.Text) Then
                ' The mm value is rounded to whole millimetres before the preview uses it, so
                ' 11.69 in becomes 297 mm and a 59-pixel width.
                TextBoxWidth.Text = ConvertUnits(TextBoxWidthInches.Text, "")
                PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
                IndicateButton()
            End If
        End If

    End Sub

    Private Sub TextBoxHeightInches_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxHeightInches.TextChanged
        ' Writing TextBoxHeight below does not re-enter its handler, because that box lacks focus.
        If TextBoxHeightInches.Focused Then
            If IsNumeric(TextBoxHeightInches.Text) Then
                TextBoxHeight.Text = ConvertUnits(TextBoxHeightInches.Text, "")
                PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
                IndicateButton()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Starts from portrait with no marker, so any size that matches none of the pairs below ends
    ''' unmarked and with chkLandscape cleared.
    ''' </summary>
    Private Sub IndicateButton()
        lblPoint.Visible = False
        ' Checked is changed by code while another control has focus, so
        ' chkLandscape_CheckStateChanged does not swap the sizes.
        Me.chkLandscape.Checked = False
        If Not IsNumeric(TextBoxWidth.Text) Then Exit Sub
        ' Height selects the case and width the orientation. A pair is portrait when the width is
        ' the next smaller A-size edge and landscape when it is the next larger one: height 210
        ' with width 297 marks A4 landscape, and with width 148 it marks A5 portrait.
        Select Case TextBoxHeight.Text
            Case 148
                If CDbl(TextBoxWidth.Text) = 210 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA5.Top
                    lblPoint.Visible = True
                End If
            Case 210
                If CDbl(TextBoxWidth.Text) = 297 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA4.Top
                    lblPoint.Visible = True
                ElseIf CDbl(TextBoxWidth.Text) = 148 Then
                    lblPoint.Top = btnA5.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                Else
                    ' Any other width moves the marker to A5 but leaves it hidden.
                    lblPoint.Top = btnA5.Top
                End If
            Case 297
                If CDbl(TextBoxWidth.Text) = 420 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA3.Top
                    lblPoint.Visible = True
                ElseIf CDbl(TextBoxWidth.Text) = 210 Then
                    lblPoint.Top = btnA4.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                End If
            Case 420
                If CDbl(TextBoxWidth.Text) = 594 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA2.Top
                    lblPoint.Visible = True
                ElseIf CDbl(TextBoxWidth.Text) = 297 Then
                    lblPoint.Top = btnA3.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                End If
            Case 594
                If CDbl(TextBoxWidth.Text) = 841 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA1.Top
                    lblPoint.Visible = True
                ElseIf CDbl(TextBoxWidth.Text) = 420 Then
                    lblPoint.Top = btnA2.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                End If
            Case 841
                If CDbl(TextBoxWidth.Text) = 1189 Then
                    chkLandscape.Checked = True
                    lblPoint.Top = btnA0.Top
                    lblPoint.Visible = True
                ElseIf CDbl(TextBoxWidth.Text) = 594 Then
                    lblPoint.Top = btnA1.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                End If
            ' A height of 1189 mm occurs only as portrait A0, since no larger size is offered for
            ' a landscape pair.
            Case 1189
                If CDbl(TextBoxWidth.Text) = 841 Then
                    lblPoint.Top = btnA0.Top
                    lblPoint.Visible = True
                    chkLandscape.Checked = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills both unit boxes with fixed A5 values oriented by chkLandscape. The button has focus,
    ''' so the TextChanged handlers skip these writes; that is why the preview is resized here.
    ''' IndicateButton is not run, so chkLandscape keeps its state.
    ''' </summary>
    Private Sub btnA5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA5.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 148
            TextBoxHeightInches.Text = 5.83
            TextBoxWidth.Text = 210
            TextBoxWidthInches.Text = 8.27
        Else
            TextBoxWidth.Text = 148
            TextBoxWidthInches.Text = 5.83
            TextBoxHeight.Text = 210
            TextBoxHeightInches.Text = 8.27
        End If
        ' In portrait, 148 / 5 = 29.6 and 210 / 5 = 42 give the preview 30 by 42 pixels.
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        ' Aligns the marker with this button's row.
        lblPoint.Top = btnA5.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern as btnA5 for A4: 210 by 297 mm, or 8.27 by 11.69 in.
    ''' </summary>
    Private Sub btnA4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA4.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 210
            TextBoxHeightInches.Text = 8.27
            TextBoxWidth.Text = 297
            TextBoxWidthInches.Text = 11.69
        Else
            TextBoxWidth.Text = 210
            TextBoxWidthInches.Text = 8.27
            TextBoxHeight.Text = 297
            TextBoxHeightInches.Text = 11.69
        End If
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        lblPoint.Top = btnA4.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' A3 is 297 by 420 mm, or 11.69 by 16.54 in.
    ''' </summary>
    Private Sub btnA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA3.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 297
            TextBoxHeightInches.Text = 11.69
            TextBoxWidth.Text = 420
            TextBoxWidthInches.Text = 16.54
        Else
            TextBoxWidth.Text = 297
            TextBoxWidthInches.Text = 11.69
            TextBoxHeight.Text = 420
            TextBoxHeightInches.Text = 16.54
        End If
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        lblPoint.Top = btnA3.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' A2 is 420 by 594 mm, or 16.54 by 23.39 in.
    ''' </summary>
    Private Sub btnA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 420
            TextBoxHeightInches.Text = 16.54
            TextBoxWidth.Text = 594
            TextBoxWidthInches.Text = 23.39
        Else
            TextBoxWidth.Text = 420
            TextBoxWidthInches.Text = 16.54
            TextBoxHeight.Text = 594
            TextBoxHeightInches.Text = 23.39
        End If
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        lblPoint.Top = btnA2.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' A1 is 594 by 841 mm, or 23.39 by 33.11 in.
    ''' </summary>
    Private Sub btnA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 594
            TextBoxHeightInches.Text = 23.39
            TextBoxWidth.Text = 841
            TextBoxWidthInches.Text = 33.11
        Else
            TextBoxWidth.Text = 594
            TextBoxWidthInches.Text = 23.39
            TextBoxHeight.Text = 841
            TextBoxHeightInches.Text = 33.11
        End If
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        lblPoint.Top = btnA1.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' A0 is 841 by 1189 mm, or 33.11 by 46.81 in, the largest size offered.
    ''' </summary>
    Private Sub btnA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA0.Click
        If chkLandscape.Checked Then
            TextBoxHeight.Text = 841
            TextBoxHeightInches.Text = 33.11
            TextBoxWidth.Text = 1189
            TextBoxWidthInches.Text = 46.81
        Else
            TextBoxWidth.Text = 841
            TextBoxWidthInches.Text = 33.11
            TextBoxHeight.Text = 1189
            TextBoxHeightInches.Text = 46.81
        End If
        PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
        PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
        lblPoint.Top = btnA0.Top
        lblPoint.Visible = True
    End Sub

    ''' <summary>
    ''' Swaps the two mm boxes and the two inch boxes only when the user toggles the box. Code
    ''' setting Checked, as IndicateButton does during typing, leaves the sizes alone.
    ''' </summary>
    Private Sub chkLandscape_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLandscape.CheckStateChanged
        Try
            If chkLandscape.Focused Then
                Dim t As String = TextBoxHeight.Text
                ' The text boxes lack focus, so their handlers neither reconvert nor call
                ' IndicateButton; the inch values are swapped as text instead.
                TextBoxHeight.Text = TextBoxWidth.Text
                TextBoxWidth.Text = t
                Dim ti As String = TextBoxHeightInches.Text
                TextBoxHeightInches.Text = TextBoxWidthInches.Text
                TextBoxWidthInches.Text = ti
                ' A non-numeric width or height makes CDbl throw here. The empty Catch then leaves
                ' the boxes swapped and the preview at its old size.
                PictureBox1.Width = (CDbl(TextBoxWidth.Text) / 5)
                PictureBox1.Height = (CDbl(TextBoxHeight.Text) / 5)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBoxDirection_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDirection.SelectedValueChanged
        ' Static, so the count persists between calls on this form instance. The first
        ' SelectedValueChanged is skipped and every later one sets the preview image.
        Static quit_once_only As Integer
        Try
            If quit_once_only > 0 Then
                ' Text that matches none of the four directions leaves the current image.
                Select Case ComboBoxDirection.Text
                    Case "Left to Right"
                        PictureBox1.Image = My.Resources.tv_left
                    Case "Right to Left"
                        PictureBox1.Image = My.Resources.tv_right
                    Case "Top to Bottom"
                        PictureBox1.Image = My.Resources.egg_up
                    Case "Bottom to Top"
                        PictureBox1.Image = My.Resources.egg_down
                End Select
            End If
            quit_once_only += 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Builds a fixed multi-line note with vbCrLf breaks and shows it in one message box.
        Dim s As String = "Printing to various sizes and layouts depends very much on your browser and printer." + vbCrLf
        s = s + "In this version of XY the feature may not be fully compatible with your needs." + vbCrLf
        s = s + "Using Adobe Reader X (available since early 2012) it's possible to print pages" + vbCrLf
        s = s + "as tiled PDFs. This means it should be possible to print a very large family tree" + vbCrLf
        s = s + "chart as separate sheets and stick it together. In this release of XY the feature" + vbCrLf
        s = s + "has not been fully tested. If it works for you that's good. If it doesn't then" + vbCrLf
        s = s + "don't use this feature. You may need to master Adobe Reader and PDF printing first." + vbCrLf
        s = s + "There are free PDF creating tools available on the Internet." + vbCrLf
        s = s + "But your printer may work directly with the outputs - not needing a PDF intermediate." + vbCrLf
        s = s + vbCrLf
        s = s + "Please use the contact form on the website if you'd like to comment." + vbCrLf
        MsgBox(s)
    End Sub


    ''' <summary>
    ''' Opens a colour dialog on the control's BackColor in both modes. On OK it writes the choice
    ''' to ForeColor when fnt is True and to BackColor otherwise; Cancel changes nothing.
    ''' </summary>
    Private Sub SelectTextColorWho(btn As Control, Optional fnt As Boolean = False)
        Try
            Dim colorPicker As New ColorDialog
            colorPicker.AllowFullOpen = True
            colorPicker.Color = btn.BackColor
            If colorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If fnt = True Then
                    btn.ForeColor = colorPicker.Color
                Else
                    btn.BackColor = colorPicker.Color
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The three colour buttons keep their chosen colour in BackColor, which SaveSettings stores as
    ''' the button's R, G and B.
    ''' </summary>
    Private Sub btnColorFemale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorFemale.Click
        SelectTextColorWho(btnColorFemale, False)
    End Sub

    Private Sub btnColorMale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorMale.Click
        SelectTextColorWho(btnColorMale, False)
    End Sub
    Private Sub btnColorChild1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorChild1.Click
        SelectTextColorWho(btnColorChild1, False)
    End Sub
    Private Sub btnIDClusterColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDClusterColor.Click
        ' The ID cluster colour goes to the label's ForeColor, matching the lblIDCluster keys in
        ' the settings file.
        SelectTextColorWho(lblIDCluster, True)
    End Sub

    Private Sub ComboBoxIDClusterSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxIDClusterSize.TextChanged
        ' As the size boxes: only typing by the user is checked; the export reads the size from the box.
        If ComboBoxIDClusterSize.Focused Then
            If Not IsNumeric(ComboBoxIDClusterSize.Text) Then
                MsgBox("This is not a number.", MsgBoxStyle.Information, "Checking")
            End If
        End If
    End Sub

    Private Sub btnGoPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoPro.Click
        Contribute()
    End Sub


    ''' <summary>
    ''' OpenMode.Output replaces any existing printsettings.cfg. The path is built by plain
    ''' concatenation, so gsFilePath must end with a separator for the file to land in that folder.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            Dim filenum As Integer
            filenum = FreeFile()
            FileOpen(filenum, gsFilePath + "printsettings.cfg", OpenMode.Output)
            ' Booleans are written as True or False, which CBool in ReadSettings accepts back.
            PrintLine(filenum, "chkLandscape=" + CStr(chkLandscape.Checked))
            PrintLine(filenum, "ComboBoxDirection=" + ComboBoxDirection.Text)
            PrintLine(filenum, "CheckBoxShowPicture=" + CStr(CheckBoxShowPicture.Checked))
            PrintLine(filenum, "CheckBoxShowBackground=" + CStr(CheckBoxShowBackground.Checked))
            PrintLine(filenum, "TextBoxHeight=" + CStr(TextBoxHeight.Text))
            PrintLine(filenum, "TextBoxWidth=" + CStr(TextBoxWidth.Text))
            PrintLine(filenum, "ComboBoxGenAfter=" + ComboBoxGenAfter.Text)
            PrintLine(filenum, "ComboBoxGenBefore=" + ComboBoxGenBefore.Text)
            PrintLine(filenum, "ComboBoxCornerRadius=" + ComboBoxCornerRadius.Text)
            PrintLine(filenum, "CheckBoxShowDates=" + CStr(CheckBoxShowDates.Checked))
            ' Each colour is split into three lines keyed by the control's Name plus R, G or B.
            ' ReadSettings rebuilds the colours by that naming, so renaming a control orphans its
            ' saved keys.
            PrintLine(filenum, "btnColorChild1R=" + CStr(btnColorChild1.BackColor.R))
            PrintLine(filenum, "btnColorChild1G=" + CStr(btnColorChild1.BackColor.G))
            PrintLine(filenum, "btnColorChild1B=" + CStr(btnColorChild1.BackColor.B))
            PrintLine(filenum, "btnColorMaleR=" + CStr(btnColorMale.BackColor.R))
            PrintLine(filenum, "btnColorMaleG=" + CStr(btnColorMale.BackColor.G))
            PrintLine(filenum, "btnColorMaleB=" + CStr(btnColorMale.BackColor.B))
            PrintLine(filenum, "btnColorFemaleR=" + CStr(btnColorFemale.BackColor.R))
            PrintLine(filenum, "btnColorFemaleG=" + CStr(btnColorFemale.BackColor.G))
            PrintLine(filenum, "btnColorFemaleB=" + CStr(btnColorFemale.BackColor.B))
            PrintLine(filenum, "lblIDClusterR=" + CStr(lblIDCluster.ForeColor.R))
            PrintLine(filenum, "lblIDClusterG=" + CStr(lblIDCluster.ForeColor.G))
            PrintLine(filenum, "lblIDClusterB=" + CStr(lblIDCluster.ForeColor.B))
            PrintLine(filenum, "ComboBoxIDClusterSize=" + ComboBoxIDClusterSize.Text)

            ' Closing flushes the output and releases the file number taken from FreeFile.
            FileClose(filenum)
        Catch ex As Exception
            ' Error 5 goes to DoError5; every other error is shown as a message.
            If Err.Number = 5 Then
                DoError5()
            Else
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads back what SaveSettings writes to printsettings.cfg. Without the file nothing changes.
    ''' </summary>
    Private Sub ReadSettings()
        Try
            If Not System.IO.File.Exists(gsFilePath + "printsettings.cfg") Then Exit Sub
            Dim sKey, sValue, sLine As String
            ' The file number comes from FreeFile so it does not clash with another file opened
            ' through the VB file functions.
            Dim filenum As Integer = FreeFile()
            Dim dicColor As New Collections.Generic.Dictionary(Of String, Integer)
            FileOpen(filenum, gsFilePath + "printsettings.cfg", OpenMode.Input)
            Do While Not EOF(filenum)
                sLine = LineInput(filenum)
                ' Lines without = are skipped.
                If InStr(sLine, "=") = 0 Then Continue Do
                ' Splits at the first =, so a value may itself contain =: "A=b=c" gives key A and
                ' value b=c.
                sKey = Microsoft.VisualBasic.Left(sLine, InStr(sLine, "=") - 1)
                sValue = Mid(sLine, InStr(sLine, "=") + 1)
                ' Lines are applied in file order, so a later duplicate of a key overrides an
                ' earlier one.
                Select Case sKey
                    ' If CBool cannot read a value, the exception ends the whole read and the
                    ' Catch shows its message.
                    Case "chkLandscape" : chkLandscape.Checked = CBool(sValue)
                    Case "ComboBoxDirection" : ComboBoxDirection.Text = sValue
                    Case "CheckBoxShowPicture" : CheckBoxShowPicture.Checked = CBool(sValue)
                    Case "CheckBoxShowBackground" : CheckBoxShowBackground.Checked = CBool(sValue)
                    ' Setting the size text runs the TextChanged handlers, but they act only on a
                    ' focused box. Unless that box has focus, the inch boxes and preview are not
                    ' recomputed from these values.
                    Case "TextBoxHeight" : TextBoxHeight.Text = sValue
                    Case "TextBoxWidth" : TextBoxWidth.Text = sValue
                    Case "ComboBoxGenAfter" : ComboBoxGenAfter.Text = sValue
                    Case "ComboBoxGenBefore" : ComboBoxGenBefore.Text = sValue
                    Case "ComboBoxCornerRadius" : ComboBoxCornerRadius.Text = sValue
                    Case "CheckBoxShowDates" : CheckBoxShowDates.Checked = CBool(sValue)
                    Case "ComboBoxIDClusterSize" : ComboBoxIDClusterSize.Text = sValue
                    ' Every other key, expected or not, is kept as a colour channel; Val turns
                    ' unreadable text into 0.
                    Case Else : dicColor(sKey) = CInt(Val(sValue))
                End Select
            Loop
            ' The file is closed before any colour is applied, so the order of keys in the file
            ' does not matter.
            FileClose(filenum)
            ' A colour is set only when all three channels are present: btnColorMaleR=0, G=0 and
            ' B=255 make the male button blue. A channel outside 0 to 255 makes Color.FromArgb
            ' throw, which skips the remaining controls.
            For Each ctl As Control In New Control() {btnColorChild1, btnColorMale, btnColorFemale, lblIDCluster}
                If dicColor.ContainsKey(ctl.Name & "R") AndAlso dicColor.ContainsKey(ctl.Name & "G") AndAlso dicColor.ContainsKey(ctl.Name & "B") Then
                    Dim c As Color = Color.FromArgb(dicColor(ctl.Name & "R"), dicColor(ctl.Name & "G"), dicColor(ctl.Name & "B"))
                    ' SaveSettings stores the ID cluster's text colour and the buttons' background.
                    If ctl Is lblIDCluster Then ctl.ForeColor = c Else ctl.BackColor = c
                End If
            Next
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        SaveSettings()
    End Sub


End Class
