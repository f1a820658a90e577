''' <summary>
''' Edits the privacy rules that SavePersonForUpload reads from xyprivacy.cfg, in its key=value
''' format. Opening shows the file's values, or the reader's defaults.
''' </summary>
Public Class fPrivacy

    ''' <summary>
    ''' The defaults are set first, so any key missing from the file, or a missing file, leaves them
    ''' in place.
    ''' </summary>
    Private Sub fPrivacy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s, sValue As String
        Dim i As Integer
        Me.TopMost = gbTopmost
        NumericUpDownYearsAgo.Value = 120
        CheckBoxReplaceDOB.Checked = True
        TextBoxYearReplace.Text = "xxxx"
        CheckBoxReplaceForenames.Checked = False
        TextBoxForenamesWith.Text = "hidden"
        CheckBoxReplaceFamilyName.Checked = False
        TextBoxFamilyNameWith.Text = "HIDDEN"
        CheckBoxAssumeUndated.Checked = False
        Try
            If System.IO.File.Exists(gsFilePath & "xyprivacy.cfg") Then
                ' btnOK_Click writes through the same file number 1; the Catch also closes it, so
                ' a failing line does not leave it open.
                FileOpen(1, gsFilePath & "xyprivacy.cfg", OpenMode.Input)
                Do While Not EOF(1)
                    s = LineInput(1)
                    ' The line is split at the first '=', so a value may itself contain '='. A
                    ' line with no '=' (i = 0) or with nothing before it (i = 1) is skipped. For
                    ' example, 'YearsAgo=90' gives the key YearsAgo and the value 90.
                    i = InStr(1, s, "=")
                    If i > 1 Then
                        sValue = Trim(Mid(s, i + 1))
                        ' Keys must match exactly, case included, and unknown keys are ignored.
                        Select Case Mid(s, 1, i - 1)
                            ' Val reads only leading digits, so text that is not a number becomes
                            ' 0. A number outside the control's range makes setting Value throw,
                            ' which ends the read in the Catch.
                            Case "YearsAgo" : NumericUpDownYearsAgo.Value = Val(sValue)
                            Case "ReplaceDOB" : CheckBoxReplaceDOB.Checked = (Val(sValue) <> 0)
                            Case "YearReplace" : TextBoxYearReplace.Text = sValue
                            Case "ReplaceForenames" : CheckBoxReplaceForenames.Checked = (Val(sValue) <> 0)
                            Case "ReplaceForenamesWith" : TextBoxForenamesWith.Text = sValue
                            Case "ReplaceFamilyName" : CheckBoxReplaceFamilyName.Checked = (Val(sValue) <> 0)
                            Case "ReplaceFamilyNameWith" : TextBoxFamilyNameWith.Text = sValue
                            ' Unlike the 1/0 flags above, this key is written as True or False, so
                            ' it is read back with CBool.
                            Case "AssumeUdatedAreLiving" : CheckBoxAssumeUndated.Checked = CBool(sValue)
                        End Select
                    End If
                Loop
                FileClose(1)
            End If
        Catch ex As Exception
            FileClose(1)
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The flags are read back with Val, so they are written as 1 or 0.
            FileOpen(1, gsFilePath & "xyprivacy.cfg", OpenMode.Output)
            ' Output mode replaces the whole file, so every key is written again on each save.
            PrintLine(1, "YearsAgo=" & NumericUpDownYearsAgo.Value)
            PrintLine(1, "ReplaceDOB=" & If(CheckBoxReplaceDOB.Checked, 1, 0))
            PrintLine(1, "YearReplace=" & TextBoxYearReplace.Text)
            PrintLine(1, "ReplaceForenames=" & If(CheckBoxReplaceForenames.Checked, 1, 0))
            PrintLine(1, "ReplaceForenamesWith=" & TextBoxForenamesWith.Text)
            PrintLine(1, "ReplaceFamilyName=" & If(CheckBoxReplaceFamilyName.Checked, 1, 0))
            PrintLine(1, "ReplaceFamilyNameWith=" & TextBoxFamilyNameWith.Text)
            ' The Boolean is written as its text, which CBool in fPrivacy_Load reads back.
            PrintLine(1, "AssumeUdatedAreLiving=" & CheckBoxAssumeUndated.Checked)
            FileClose(1)
            Me.Close()
        Catch ex As Exception
            ' Error 5 goes to DoError5; any other failure shows its description and leaves the
            ' form open.
            If Err.Number = 5 Then DoError5() Else MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

End Class
