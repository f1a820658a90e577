Public Class fAddSource
    ' Tag holds the row in gArrSource and TextBoxLinkRow the row in gArrLinkPersonSource, both
    ' already added to the arrays by Form1.AddSource or Form1.AddURL.

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        gArrSource(2, CInt(Me.Tag)) = TextBoxSourceDescription.Text
        gArrLinkPersonSource(2, GetInteger(TextBoxLinkRow.Text)) = TextBoxSourcePersonNotes.Text
        SaveSource()
        CloseAndShowPerson()
    End Sub

    Private Sub btnSaveAsID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAsID.Click
        Try
            If PictureBox1.Image Is Nothing Then
                MsgBox("There is no picture to use as the default picture.", MsgBoxStyle.Information, MB)
                Exit Sub
            End If
            ' The main window looks for "<Forename> <Surname> id<ID>" with .jpg, .gif or .jpeg.
            Dim sFile As String = gsFamilyPath & "links\" & TextBoxFocalName.Text
            Dim sExt As String = LCase(My.Computer.FileSystem.GetFileInfo(PictureBox1.Tag).Extension)
            If sExt = ".jpg" Or sExt = ".gif" Or sExt = ".jpeg" Then
                My.Computer.FileSystem.CopyFile(PictureBox1.Tag, sFile & sExt, True)
            Else
                PictureBox1.Image.Save(Replace(sFile & ".jpg", "\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            CloseAndShowPerson()
        Catch ex As Exception
            MsgBox("Can't make this the default picture.", MsgBoxStyle.Information, MB)
        End Try
    End Sub

    Private Sub CloseAndShowPerson()
        ' Closed first: the refresh disposes the picture that PictureBox1 shows.
        Dim iRow As Integer = GetPersonRowFromID(TextBoxPersonID.Text)
        Me.Close()
        Form1.DoubleClickPerson(iRow, 0)
    End Sub

    Private Sub fAddSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub
End Class
