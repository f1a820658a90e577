Option Compare Text
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " form actions "
    Private Function CheckFileStructureIsNew() As Boolean
        ' ?new FT xx data file 
        ' ?Is this the Installed folder being used as the data folder? 
        ' If so there shouldn't be a data folder but a families folder with subfolders in it 
        Dim bNew As Boolean
        Dim iCount As Integer
        Try
            ' A missing marker file means the families folder has not been set up yet, so the
            ' layout counts as new.
            If My.Computer.FileSystem.FileExists(gsFilePath & "families\do_not_delete.me") = False Then
                Return True
            End If
            ' The families subfolders are counted only when neither a data nor a links folder
            ' exists beside families.
            If My.Computer.FileSystem.DirectoryExists(gsFilePath & "data") = False Then
                If My.Computer.FileSystem.DirectoryExists(gsFilePath & "links") Then
                Else
                    For Each gotdir As String In My.Computer.FileSystem.GetDirectories(gsFilePath & "families\")
                        iCount += 1
                    Next
                    ' With two or more family folders the marker is deleted, so every later call
                    ' also returns True.
                    If iCount >= 2 Then
                        ' don't allow any changes to the Installed folder 
                        My.Computer.FileSystem.DeleteFile(gsFilePath & "families\do_not_delete.me")
                        bNew = True
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Err.Description)
        End Try

        Return bNew
    End Function
    Private Sub GetFilePath()
        ' first line of filename should be a line containing ";filepath=c:\data\" 
        gsConfigPath = System.Windows.Forms.Application.StartupPath & "\"
        gsFilePath = System.Windows.Forms.Application.StartupPath & "\"
        Dim iFile As Integer
        Dim sLine As String
        Try
            sLine = ""
            iFile = FreeFile()
            If System.IO.File.Exists(gsConfigPath & "\filepath.cfg") Then
                FileOpen(iFile, gsConfigPath & "\filepath.cfg", OpenMode.Input)
                ' Every line is checked, so the last line containing "filepath=" wins.
                Do While Not EOF(iFile)
                    sLine = LineInput(iFile)
                    ' Option Compare Text makes this match in any letter case.
                    If InStr(sLine, "filepath=", CompareMethod.Text) <> 0 Then
                        ' Mid skips past the nine characters of "filepath=" wherever the key
                        ' starts on the line.
                        gsFilePath = Mid(sLine, InStr(sLine, "filepath=", CompareMethod.Text) + 9) & "\"
                    End If
                Loop
                FileClose(iFile)
            Else
                ' if none given then put data in the folder this program is being run from 
                gsFilePath = System.Windows.Forms.Application.StartupPath & "\"
            End If
        Catch ex As Exception
            MsgBox("Error in path to files", , "XY Family Tree")
        End Try
    End Sub
#End Region

#Region " person tab  "
    Private Sub LoadFamilyNames()
        Dim sname As String
        Dim iPerson As Integer
        Dim sLeft As String
        Try
            ToolStripCboNames.Items.Clear()
            For Each foundDir As String In My.Computer.FileSystem.GetDirectories(gsFilePath & "families\")
                ' Len(gsFilePath) + 10 skips the data path plus the nine characters of
                ' "families\". For example "C:\xy\" (6 chars) and "C:\xy\families\Smith" give Mid
                ' from 16, which is "Smith".
                sLeft = Mid(foundDir, Len(gsFilePath) + 10)
                ' Under Option Compare Text, "_WEB" or "_Web" is skipped too.
                If sLeft = "_web" Then
                    ' don't add as a database name 
                Else
                    ToolStripCboNames.Items.Add(sLeft)
                    iPerson += 1
                End If
            Next
            ' The count leaves out the _web folder, so it matches the number of combo entries.
            giCountFamilies = iPerson
        Catch ex As Exception
            MsgBox(Err.Description, 0, "XY Family Tree")
        End Try


    End Sub

#End Region

#Region " alt names "
    Private Sub AddNameToAltList(ByVal sFile As String, ByVal iGroup As Integer, ByVal sName As String)
        ' add name to array, then sort it, then save it 
        Try
            ' Any other sFile value does nothing. Birth and death places share one list and one
            ' names-place file.
            Select Case sFile
                Case "Given"
                    SaveArray(garrNamesGiven, sFile)
                Case "Family"
                    SaveArray(garrNamesFamily, sFile)
                Case "PlaceOfBirth", "PlaceOfDeath"
                    SaveArray(garrNamesPlace, sFile)
            End Select
        Catch ex As Exception
            MsgBox(Err.Description, 0, "XY Family Tree")
        End Try
    End Sub
    Private Sub SaveArray(ByRef myArray(,) As String, ByVal sFile As String, Optional ByVal sRemove As String = "")
        ' 200709 added remove name 
        ' First sort arrary and write it back to file 
        Dim I, J As Integer, K As Integer, sHold1, sHold2 As String
        Try
            ' Birth and death places are written to the same names-place.xyt file.
            If sFile = "PlaceOfBirth" Or sFile = "PlaceOfDeath" Then
                sFile = "Place"
            End If
            '  sort the array by ascending number 
            For K = 1 To myArray.GetUpperBound(1) - 1
                For I = 1 To myArray.GetUpperBound(1) - K
                    If Val(myArray(0, I)) > Val(myArray(0, I + 1)) Then
                        sHold1 = myArray(0, I)
                        sHold2 = myArray(1, I)
                        myArray(0, I) = myArray(0, I + 1)
                        myArray(1, I) = myArray(1, I + 1)
                        myArray(0, I + 1) = sHold1
                        myArray(1, I + 1) = sHold2
                    End If
                Next I
            Next K
            ' File number 1 is fixed, so this fails if number 1 is already open elsewhere. Output
            ' mode replaces the whole file.
            FileOpen(1, gsFilePath & "families\names-" & LCase(sFile) & ".xyt", OpenMode.Output)
            '  write column titles 
            Write(1, "Group")
            Write(1, "Name")
            WriteLine(1)

            For I = 1 To myArray.GetUpperBound(1)
                ' if not removing  this name 
                If myArray(1, I) <> sRemove And myArray(1, I) <> "" Then
                    ' must write to disk to set the file pointer 
                    Write(1, myArray(0, I))
                    Write(1, myArray(1, I))
                    WriteLine(1)
                Else
                    ' set to -1 as marker to be ignored when read back in. 
                    myArray(0, I) = -1
                    myArray(1, I) = ""
                End If

            Next I
            FileClose(1)
        Catch Ex As Exception
            MsgBox(Err.Description, 0, "XY Family Tree")
        End Try
    End Sub
    Private Sub RemoveNameFromAltList(ByVal sFile As String, ByVal sName As String)
        Try
            Select Case sFile
                Case "Given"
                    SaveArray(garrNamesGiven, sFile, sName)
                Case "Family"
                    SaveArray(garrNamesFamily, sFile, sName)
                Case "PlaceOfBirth", "PlaceOfDeath"
                    ' Lower case is harmless here because SaveArray compares text
                    ' case-insensitively and applies LCase to the file name.
                    SaveArray(garrNamesPlace, "place", sName)
            End Select
        Catch ex As Exception
            MsgBox(Err.Description, 0, "XY Family Tree")
        End Try
    End Sub
#End Region

#Region " execute functions "
    Private Sub StartFromScratch()
        Dim iPos, iScratch, I, iLoc As Integer
        Dim sLine, sTemp As String
        Dim c As Color
        Try
            CheckOrCreateSubFolders()
            MakeStartFile()
            ' (for timer)After they enter their own personal folder then set this 
            giFocalRow = -1
            gbLoaded = True
            Refresh()
            sTemp = gsFilePath & "xyft.cfg"
            ' check what Focal person is whose id number is saved in the config file in the folder 
            Dim boolStart As Boolean = False
            If GetYearFormat() Then
                ' all ok 
            Else
                giYearPos = 1
            End If
            GetTopmost()
            ' xyft.cfg is read only when no start person is set yet. Otherwise iScratch is -1,
            ' which matches no id, so the first person is shown.
            If giStartPerson = 0 Then
                If System.IO.File.Exists(sTemp) Then
                    ' File number 199 is fixed. If it is already open, error 55 is raised and
                    ' reported below.
                    FileOpen(199, sTemp, OpenMode.Input)
                    Do While Not EOF(199)
                        sLine = LineInput(199)
                        iLoc = InStr(1, sLine, "=", CompareMethod.Text)
                        ' The test iLoc > 1 skips lines that start with "=" as well as lines with
                        ' no "=".
                        If iLoc > 1 Then
                            Select Case Mid(sLine, 1, iLoc - 1)
                                Case "StartID"
                                    ' Val gives 0 for a bad value. If there is no StartID line at
                                    ' all, iScratch stays 0 and the search looks for id 0.
                                    iScratch = Val(Trim(Mid(sLine, iLoc + 1)))
                                    giStartPerson = iScratch
                                    giStartPersonID = iScratch
                                Case "Dataset"
                                    gsFamilyName = Trim(Mid(sLine, iLoc + 1))
                                    gsStartFamilyName = gsFamilyName
                                Case "AncestralView"
                                    If Trim(Mid(sLine, iLoc + 1)) = "True" Then
                                        boolStart = True
                                    End If
                                    gbStartAncestralView = boolStart
                                Case "StartMaximized"
                                    If Trim(Mid(sLine, iLoc + 1)) = "True" Then
                                        ' gbStartMaximized is only ever set to True here, never
                                        ' cleared.
                                        gbStartMaximized = True
                                    End If
                                Case Else
                            End Select
                        End If
                    Loop
                    FileClose(199)
                Else
                    iScratch = -1
                End If
            Else
                iScratch = -1
            End If

            If gsFamilyName = "" Then
                gsFamilyName = "Sample_Data"
            End If
            gsFamilyPath = gsFilePath & "families\" & gsFamilyName & "\"
            ' The folder is created only when person.xyt is missing. The name list is reloaded so
            ' the new folder shows up in the combo. Each remaining file is created on its own if
            ' missing.
            If System.IO.File.Exists(gsFamilyPath & "person.xyt") = False Then
                ' create empty person.xyt file 
                My.Computer.FileSystem.CreateDirectory(gsFamilyPath)
                CreateEmptyPerson()
                ' build database names list
                LoadFamilyNames()
            End If
            If System.IO.File.Exists(gsFamilyPath & "marriage.xyt") = False Then
                ' create empty marriage.xyt file 
                CreateEmptyMarriage()
            End If
            If System.IO.File.Exists(gsFamilyPath & "association.xyt") = False Then
                ' create empty association.xyt file 
                CreateEmptyOther()
            End If
            If System.IO.File.Exists(gsFamilyPath & "source.xyt") = False Then
                CreateEmptySource()
            End If
            If System.IO.File.Exists(gsFamilyPath & "linkpersonsource.xyt") = False Then
                CreateEmptyLinkPersonSource()
            End If

            Select Case gsFamilyName
                Case "CherishedData"
                    lblLive.Text = "Cherished Data"
                    lblLive.BackColor = Color.Yellow
                    ToolStripCboNames.BackColor = Color.Yellow
                    ToolStripCboNames.SelectedItem = "CherishedData"
                Case "Sample_Data"
                    ' sample data 
                    lblLive.Text = "Sample Data"
                    lblLive.BackColor = Color.LightGreen
                    ToolStripCboNames.BackColor = Color.LightGreen
                    ToolStripCboNames.SelectedItem = ("Sample_Data")
                Case Else
                    lblLive.Text = gsFamilyName & " Data"
                    lblLive.BackColor = Color.White
                    ToolStripCboNames.BackColor = Color.White
                    ToolStripCboNames.SelectedItem = gsFamilyName
            End Select

            If giFocalRow = 0 Then TabControl1.Visible = False
            ReadArray()
            ' 2009087 allow early exit as it caused a loop (Bad database) 
            If gbStop Then
                gbStop = False
                giFocalRow = 0
                ' Clearing giStartPerson makes the recursive call read xyft.cfg again.
                giStartPerson = 0
                StartFromScratch()
            End If
            ' now are we jumping to a predetermined
            Dim iFocalRow As Integer
            iFocalRow = 0
            ' Person rows start at 1. If no id matches, row 1 is used, so the person array must
            ' have at least one row.
            For I = 1 To gArrPerson.GetUpperBound(1)
                If iScratch = CDbl(gArrPerson(0, I)) Then
                    ' found it 
                    iFocalRow = I
                    Exit For
                End If
            Next
            If iFocalRow = 0 Then
                ' didn't find it 
                If iScratch <> -1 Then
                    ' want to continue on past this error 
                End If
                ' then set it to first person 
                iFocalRow = 1
            End If

            '  the array of 100 last visited starts at row 0 
            '  to give (100 - 1) back accesses as the first entry is always the current one. 
            ' 
            For I = 0 To 100
                garrVisitedPerson(I) = 0
            Next I
            ' set the first visited person as the one we are starting from. 
            giPointer = 0
            giPointerMax = 0
            garrVisitedPerson(giPointer) = iFocalRow
            ' display the start person. 
            DoubleClickPerson(iFocalRow, 0)
            TabControl1.Visible = True
            StartPosition = FormStartPosition.CenterScreen
            ProgressBar1.Visible = False
            btnStop.Visible = False
            gbStop = False
            ' The history holds only the current person, so Back and Forward start disabled.
            btnBack.Enabled = False
            btnForward.Enabled = False
            ' ? is this starting in ancestral mode 
            If boolStart Then
                seeAscendantsForm(iFocalRow)
            End If


        Catch ex As Exception
            ' In VB runtime codes, 52 is a bad file name or number.
            If Err.Number = 52 Or Err.Number = 55 Then
                ' 55 already open 
                MsgBox("err1 " & Err.Description, MsgBoxStyle.SystemModal, Err.Number)
            Else
                MsgBox("err2 " & Err.Description, MsgBoxStyle.SystemModal, Err.Number)
            End If
        End Try
    End Sub

#End Region


End Class
