''' <summary>
''' Chooses the browser that exports open in, among the names ReadInBrowser knows, and writes it
''' to browser.cfg as a Browser= line.
''' </summary>
Public Class fBrowser

    Private Sub fBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s As String
        Dim i As Integer
        Me.TopMost = gbTopmost
        Try
            ' This reads the file the same way as ReadInBrowser: any key containing "Browser"
            ' counts, and the last such line sets the selection.
            If System.IO.File.Exists(gsFilePath & "browser.cfg") Then
                FileOpen(1, gsFilePath & "browser.cfg", OpenMode.Input)
                Do While Not EOF(1)
                    s = LineInput(1)
                    i = InStr(1, s, "=")
                    If i > 1 Then
                        If InStr(Mid(s, 1, i - 1), "Browser") <> 0 Then ListBox1.SelectedItem = Trim(Mid(s, i + 1))
                    End If
                Loop
                FileClose(1)
            End If
        Catch ex As Exception
            ' The file is closed on failure too, so that number 1 is free for the save below and
            ' for ReadInBrowser.
            FileClose(1)
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected, nothing is written and the form stays open.
        If ListBox1.SelectedItem Is Nothing Then
            MsgBox("Please choose a browser.", MsgBoxStyle.Information, MB)
            Exit Sub
        End If
        Try
            ' Output mode replaces the whole file, so browser.cfg ends up holding only this one
            ' line.
            FileOpen(1, gsFilePath & "browser.cfg", OpenMode.Output)
            PrintLine(1, "Browser=" & ListBox1.SelectedItem.ToString)
            FileClose(1)
            ' The form closes only after a successful write, and stays open on any error.
            Me.Close()
        Catch ex As Exception
            If Err.Number = 5 Then DoError5() Else MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an entry saves it the same way OK does.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        btnOK.PerformClick()
    End Sub

End Class
