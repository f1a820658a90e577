Option Compare Text

Public Class frmOpenFamily


    ''' <summary>
    ''' Lists each folder under families that holds a .xyt file whose text contains sFilter,
    ''' ignoring case. Any error is shown in a message box.
    ''' </summary>
    Public Sub Populate(ByVal sFilter As String)
        'show all files in your links folder

        Dim aLinks() As String

        Dim file As String
        Dim folder As String

        Dim PastFamily As String
        Dim CurrentFamily As String
        Dim i As Integer

        Try

            ListBox1.Items.Clear()

            file = gsFilePath & "families\"

            'get all the files in the Links folder into a string array
            Dim FilesCol As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Dim filefilter As String
            filefilter = sFilter

            FilesCol = My.Computer.FileSystem.FindInFiles(file, filefilter, True, _
                        FileIO.SearchOption.SearchAllSubDirectories, "*.xyt")


            ' With no matches this makes an empty array, so the loop below does not run.
            ReDim aLinks(FilesCol.Count - 1)

            FilesCol.CopyTo(aLinks, 0)

            CurrentFamily = "" 'start it blank because you don't know what the first on is at this point
            PastFamily = ""
            For i = 0 To FilesCol.Count - 1

                'find the path itself without the file name
                folder = aLinks(i).Substring(0, aLinks(i).LastIndexOf(IO.Path.DirectorySeparatorChar))

                ' Option Compare Text makes this test case-insensitive. Files directly in families
                ' are skipped, so only subfolders are listed.
                If Microsoft.VisualBasic.Right(folder, 9) = IO.Path.DirectorySeparatorChar & "families" Then
                    Continue For
                Else
                    ' make sure the folder is different from the last one added
                    If folder <> PastFamily Then
                        ListBox1.Items.Add(folder)
                        PastFamily = folder
                    End If
                End If

            Next


        Catch ex As Exception

            MsgBox(Err.Description, , Err.Number)


        End Try

    End Sub

    Private Sub btnGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoTo.Click, ListBox1.DoubleClick

        'gets the selected folder and copies its name to the family names box

        Try
            ' "...\families\Smith" becomes "Smith". With nothing selected, SelectedItem is
            ' Nothing, which raises error 91 in the handler.
            Dim sFolder As String = ListBox1.SelectedItem.ToString.Substring(ListBox1.SelectedItem.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)

            If sFolder <> "" Then
                Form1.ToolStripCboNames.Text = sFolder

                Me.Close()
            Else
                MsgBox("Nothing selected", MsgBoxStyle.Information, "XY Family Tree")
            End If


        Catch ex As Exception
            If Err.Number = 91 Then
                MsgBox("Nothing selected", MsgBoxStyle.Information, "XY Family Tree")
            Else
                MsgBox(Err.Description, , Err.Number)
            End If

        End Try

    End Sub

End Class
