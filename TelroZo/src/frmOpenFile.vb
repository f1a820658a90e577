' Lists the files under the family's links folder, previews the selected one as a picture and
' shows the source notes stored for it in gArrSource. Populate fills ListBox1 from disk, filtered
' on part of the path, while PopulateByNotes fills it with the paths whose note text matches.
' Either way, selecting an entry runs ShowListedImage, which loads the bitmap, finds the matching
' gArrSource column and passes that column's first value to Form1.btnFind_Click. Option Compare
' Text makes the = comparisons here ignore case.
Option Compare Text
Public Class frmOpenFile

    Private Sub frmOpenFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        ' "000normal000" is the value Populate reads as "no filter", so every file is listed.
        Populate("000normal000")
    End Sub

    Private Sub ShowListedImage(ByVal fileToDisplay As String)
        Try
            Dim MyBitmap As Bitmap
            If My.Computer.FileSystem.FileExists(fileToDisplay) = True Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                ' Backslashes become the platform separator before loading, so Windows-style paths
                ' still open.
                MyBitmap = New System.Drawing.Bitmap(Replace(fileToDisplay, "\", IO.Path.DirectorySeparatorChar))
                PictureBox1.Image = MyBitmap
            Else
                PictureBox1.Image = Nothing
            End If
        Catch ex As Exception
            ' A file that exists but cannot be read as an image ends up here, and the preview is
            ' left blank.
            Try
                PictureBox1.Image = Nothing
            Catch exx As Exception
                MsgBox(Err.Description, , Err.Number)
            End Try
        End Try
        ' show source notes
        Try
            TextBox1.Text = ""
            CloseForm("fclsChildFind")
            Dim q As Integer
            ' Each column of gArrSource is one entry: row 0 goes to Form1's find, row 1 is the
            ' file path and row 2 is the note text.
            For q = 0 To gArrSource.GetUpperBound(1)
                Dim sFile As String
                If Microsoft.VisualBasic.Left(ListBox1.SelectedItem.ToString, 6) = "links/" Then
                    sFile = gsFamilyPath & ListBox1.SelectedItem.ToString
                Else
                    sFile = ListBox1.SelectedItem.ToString
                End If
                ' Only the first column whose path matches is used, and case is ignored, so
                ' "Links/A.JPG" matches "links/a.jpg".
                If gArrSource(1, q) = sFile Then
                    TextBox1.Text = gArrSource(2, q)
                    Form1.btnFind_Click(gArrSource(0, q), Tag)
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(Err.Description, , Err.Number)
        End Try
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Dim sFile As String
        ' A filter that matched no files leaves nothing selected.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        If Microsoft.VisualBasic.Left(ListBox1.SelectedItem.ToString, 6) = "links\" Then
            sFile = gsFamilyPath & ListBox1.SelectedItem.ToString
        Else
            sFile = ListBox1.SelectedItem.ToString
        End If
        EnlargePicture(sFile)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim sFile As String
        ' Items that start with links\ get gsFamilyPath put in front; all other items are used as
        ' listed.
        If Microsoft.VisualBasic.Left(ListBox1.SelectedItem.ToString, 6) = "links\" Then
            sFile = gsFamilyPath & ListBox1.SelectedItem.ToString
        Else
            sFile = ListBox1.SelectedItem.ToString
        End If
        ShowListedImage(sFile)
    End Sub

    Private Sub EnlargePicture(ByVal fileToDisplay As String)
        Try
            ' Process.Start opens the file in the program the system associates with its type; any
            ' failure only shows a notice.
            System.Diagnostics.Process.Start(fileToDisplay)
        Catch ex As Exception
            MsgBox("Can't enlarge this picture.", MsgBoxStyle.Information, "XY Family Tree")
        End Try
    End Sub

    Private Sub frmOpenFile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PictureBox1.Image = Nothing
    End Sub

    Public Sub Populate(ByVal sFilter As String)
        ' on startup, or when the source filter button is clicked
        Try
            ListBox1.Items.Clear()
            If sFilter = "000normal000" Then
                ' Every subfolder of links\ is searched, so the list holds the full paths of files
                ' at any depth.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(gsFamilyPath & "links\", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    ListBox1.Items.Add(foundFile)
                Next
            Else
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(gsFamilyPath & "links\", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    ' InStr returns the 1-based position of the filter, or 0 if it is absent, and
                    ' any nonzero value counts as True. For example, the filter "smith" in
                    ' "...\links\Smith_1900.jpg" gives a positive position, so that file is
                    ' listed.
                    If InStr(foundFile, sFilter, CompareMethod.Text) Then
                        ListBox1.Items.Add(foundFile)
                    End If
                Next
            End If
            If ListBox1.Items.Count > 0 Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which also calls
                ' ShowListedImage for this item.
                ListBox1.SelectedIndex = 0
                ShowListedImage(ListBox1.Items(0).ToString)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, , Err.Number)
        End Try
    End Sub

    Public Sub PopulateByNotes(ByVal sFilter As String)
        ' called from button to fill in the names, linked the notes
        Try
            ListBox1.Items.Clear()
            Dim q As Integer
            For q = 0 To gArrSource.GetUpperBound(1)
                ' The search runs on the note text in row 2 but lists the path from row 1, so a
                ' file appears once for each matching column.
                If InStr(gArrSource(2, q), sFilter, CompareMethod.Text) Then
                    ListBox1.Items.Add(gArrSource(1, q))
                End If
            Next
            If ListBox1.Items.Count > 0 Then
                ' Selecting the first hit raises SelectedIndexChanged, which shows its picture and
                ' notes; errors in this method are dropped without any message.
                ListBox1.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        ' Unlike a double-click on the list, this opens the selected text as it is, without adding
        ' gsFamilyPath.
        EnlargePicture(ListBox1.SelectedItem.ToString)
    End Sub

    Private Sub btnSourceFind_Click(sender As Object, e As EventArgs) Handles btnSourceFind.Click
        Try
            If TextBoxSourceFind.Text <> "" Then
                PopulateByNotes(TextBoxSourceFind.Text)
            Else
                MsgBox("Please show some text to filter the notes on.", MsgBoxStyle.Information, "XY Family Tree")
            End If
        Catch ex As Exception
            MsgBox(Err.Description, , Err.Number)
        End Try
    End Sub

    Private Sub TextBoxSourceFind_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSourceFind.KeyPress
        ' With btnSourceFind as the AcceptButton, pressing Enter after typing in the box runs the
        ' notes filter.
        Me.AcceptButton = btnSourceFind
    End Sub

    Private Sub btnUnfilter_Click(sender As Object, e As EventArgs) Handles btnUnfilter.Click
        ' show all files in the links folder
        Populate("000normal000")
    End Sub

    Private Sub btnSourceFileFind_Click(sender As Object, e As EventArgs) Handles btnSourceFileFind.Click
        ' filter on the file name
        Try
            If TextBoxSourceFind.Text <> "" Then
                Populate(TextBoxSourceFind.Text)
            Else
                MsgBox("Please show some text to filter the file name on.", MsgBoxStyle.Information, "XY Family Tree")
            End If
        Catch ex As Exception
            MsgBox(Err.Description, , Err.Number)
        End Try
    End Sub

End Class
