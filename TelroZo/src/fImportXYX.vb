''' <summary>
''' Imports an XYXchange file (a family folder zipped by Export XYXchange) as a new family under
''' families\. The open family, gsFamilyPath, is left as it was.
''' </summary>
Public Class fImportXYX

    Private Sub fImportXYX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then TextBoxFile.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim sName As String = TextBoxName.Text
        Dim sPath As String
        Try
            If Not System.IO.File.Exists(TextBoxFile.Text) Then
                MsgBox("Please choose an XYXchange file.", MsgBoxStyle.Exclamation, MB)
                Exit Sub
            End If
            ' The name is checked as New Empty File checks it, before anything is written.
            If Len(sName) = 0 Then
                MsgBox("Please type a name for the new family.", MsgBoxStyle.Exclamation, MB)
                Exit Sub
            End If
            If Not FileNameIsOk(sName) Then
                MsgBox("This would not be a valid file name.", MsgBoxStyle.Exclamation, sName)
                Exit Sub
            End If
            If CheckFamilyNames(sName) Then
                MsgBox("This family name is already in use." & vbNewLine & vbNewLine & _
                       "Please choose another name for the imported family.", MsgBoxStyle.Exclamation, sName)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            sPath = gsFilePath & "families\" & sName & "\"
            My.Computer.FileSystem.CreateDirectory(sPath)
            If UnzipXYX(TextBoxFile.Text, sPath) Then
                My.Computer.FileSystem.CreateDirectory(sPath & "links\")
                My.Computer.FileSystem.CreateDirectory(sPath & "my_files\")
                Me.Cursor = Cursors.Arrow
                MsgBox("The family " & sName & " has been imported." & vbNewLine & _
                       "You can open it from the list of families.", MsgBoxStyle.Information, MB)
                ' One import per showing: the caller checks the family limit before showing the form.
                Me.Close()
            Else
                My.Computer.FileSystem.DeleteDirectory(sPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Me.Cursor = Cursors.Arrow
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, MB)
        End Try
    End Sub

End Class
