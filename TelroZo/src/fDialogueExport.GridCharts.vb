Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Ionic.Zip
Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form



    Private Function GetMotherIDFromID(ByVal iID As Integer) As Integer
        'this function returns the MOTHER no of the ID_No passed into it
        'if not found, it returns zero
        Try

            Dim iRow As Integer = 0 'row in gArrperson
            Dim sFind As String = "" 'place to save what you find

            'get the row first to avoid error
            iRow = GetPersonRowFromID(iID)
            If iRow > 0 Then
                ' Column 11 holds the mother's ID_No. Row 0 is never a person, so a row of 0 from
                ' the lookup means not found.
                sFind = gArrPerson(11, iRow)
            End If

            If sFind <> "" Then 'found it
                GetMotherIDFromID = CInt(sFind)
                'does it exist as someone too ;-)
                iRow = GetPersonRowFromID(sFind)
                ' A mother marked "Not Print" or "Hide" comes back as 0, the same as having no
                ' mother, so she and all her ancestors drop out of the chart.
                If gArrPerson(1, iRow) = "Not Print" Or gArrPerson(1, iRow) = "Hide" Then
                    'can't put them in: they are "out"
                    GetMotherIDFromID = 0
                End If
            Else
                GetMotherIDFromID = 0
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function


    Private Function GetGenderFromID(ByVal iID As Integer) As String
        'this function returns the Gender of the ID_No passed into it
        'if not found, it returns unknown "u"
        'v6.1.1 use array
        GetGenderFromID = "u"
        Try

            Dim iRow As Integer = 0 'row in gArrperson
            Dim sFind As String = "" 'place to save what you find

            'get the row first to avoid error
            iRow = GetPersonRowFromID(iID)
            If iRow > 0 Then
                sFind = gArrPerson(6, iRow)
            End If


            If sFind <> "" Then 'found it
                GetGenderFromID = sFind
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Function


    ''' <summary>
    ''' Returns a 1-based array of ancestor ID_No by generation (first index) and position (second
    ''' index), with zero where unknown. Row and column 0 are unused.
    ''' </summary>
    Private Function MakeAncestorArray(ByVal iGen As Integer) As Array
        'specify the number of lines in the array
        'populate it from the first person
        '6.0.12

        Dim iNumberRows As Integer = 2 ^ (iGen - 1)
        Dim iAnc(iGen, iNumberRows) As Integer

        Try
            Dim i As Integer 'row 
            Dim j As Integer 'column

            'put person one in the array - the oldest man
            iAnc(1, 1) = TextBoxTitle.Tag
            For i = 1 To iGen - 1
                For j = 1 To iNumberRows
                    ' A zero slot means no known parent, so every slot above it stays zero.
                    ' Generation i only fills columns 1 to 2^(i-1), so 2j never passes iNumberRows
                    ' even though j runs across every column.
                    If iAnc(i, j) > 0 Then
                        ' Slot (i, j) has its father at (i+1, 2j-1) and its mother at (i+1, 2j).
                        ' For example, (3, 2) feeds (4, 3) and (4, 4). The aaagG_NN placeholders
                        ' in ExportHTM rely on this layout.
                        iAnc(i + 1, j * 2 - 1) = GetFatherIDFromID(iAnc(i, j))
                        iAnc(i + 1, j * 2) = GetMotherIDFromID(iAnc(i, j))
                    End If

                Next
            Next


        Catch ex As Exception
            ' On failure the partly filled array is still returned, so the chart shows whoever was
            ' reached before the error.
            MsgBox(Err.Description)
        End Try
        Return iAnc
    End Function


    Private Sub ReadInBrowser(ByVal sPathOut As String)
        'this function reads in a browser from some allowable ones 
        'v.4.0.6mp   prevent the IE warning if asked bydefault 
        Static bUsedIE As Boolean
        Try
            'v4.0.6mu use a variable to see if you've displayed the browser
            Dim bStartedBrowser As Boolean = False
            Dim sBrowser As String = "Firefox" 'setting a default
            If System.IO.File.Exists(gsFilePath & "browser.cfg") Then
                'get the default browser from settings
                FileOpen(1, gsFilePath & "browser.cfg", OpenMode.Input)
                Dim s As String
                Dim i As Integer
                'get default values from the file
                Do While Not EOF(1)
                    s = LineInput(1)
                    ' Lines are read as key=value, and i > 1 skips lines with no key. Any key
                    ' containing "Browser" (case-sensitive) counts, and the last such line wins.
                    i = InStr(1, s, "=")
                    If i > 1 Then
                        If InStr(Mid(s, 1, i - 1), "Browser") <> 0 Then
                            'replace the default with it
                            sBrowser = Trim(Mid(s, i + 1))
                        End If
                    End If
                Loop
                FileClose(1)
                ' An empty value is treated like a missing file: the user is sent to choose a
                ' browser and nothing is opened this time.
                If sBrowser = "" Then
                    MsgBox("You need to select a preferred browser before you can print. Click OK and choose a browser.", MsgBoxStyle.OkOnly, "Browser Choice")
                    Form1.ChooseBrowser()
                    Return
                End If
            Else
                'no file: therefore no browser: MUST specify 
                MsgBox("You need to select a preferred browser before you can print. Click OK and choose a browser.", MsgBoxStyle.OkOnly, "Browser Choice")
                Form1.ChooseBrowser()
                Return
            End If

            ' Names must match exactly, including case. Any other value falls through to the
            ' firefox attempt below.
            Select Case sBrowser
                Case "Firefox"
                    System.Diagnostics.Process.Start("firefox", Chr(34) & "file:///" & sPathOut & Chr(34))
                    bStartedBrowser = True
                Case "Opera"
                    System.Diagnostics.Process.Start("opera", Chr(34) & "file:///" & sPathOut & Chr(34))
                    bStartedBrowser = True
                Case "Chrome"
                    System.Diagnostics.Process.Start("chrome", Chr(34) & "file:///" & sPathOut & Chr(34))
                    bStartedBrowser = True
                Case "Safari"
                    System.Diagnostics.Process.Start("safari", Chr(34) & "file:///" & sPathOut & Chr(34))
                    bStartedBrowser = True
                Case "Internet Explorer"
                    If Not bUsedIE Then
                        MsgBox("Internet Explorer is not recommended here:" & vbCrLf & "it gives unsatisfactory results." & vbCrLf & "Chrome, Safari, Firefox and Opera are better.", MsgBoxStyle.Information, "XY Family Tree Advice")
                        bUsedIE = True
                    End If
                    System.Diagnostics.Process.Start("iexplore", Chr(34) & "file:///" & sPathOut & Chr(34))
                    bStartedBrowser = True

            End Select
            ' Only a browser name not listed above reaches here. If firefox fails to start, the
            ' exception goes to the handler below.
            If bStartedBrowser = False Then
                'could not open the default browsers: 
                'try the others before finally whinging 
                System.Diagnostics.Process.Start("firefox", Chr(34) & "file:///" & sPathOut & Chr(34))
                bStartedBrowser = True
            End If
            If bStartedBrowser = True Then Exit Sub

            System.Diagnostics.Process.Start("opera", "file:///" & Chr(34) & sPathOut & Chr(34))
            bStartedBrowser = True
            If bStartedBrowser = True Then Exit Sub

            System.Diagnostics.Process.Start("chrome", "file:///" & Chr(34) & sPathOut & Chr(34))
            bStartedBrowser = True
            If bStartedBrowser = True Then Exit Sub

            If Not bUsedIE Then
                MsgBox("Internet Explorer is not recommended here:" & vbCrLf & "it gives unsatisfactory results." & vbCrLf & "Chrome, Safari, Firefox and Opera are better." & vbCrLf & "Use Tools > Options > Browser to set the default browser for XY Family Tree", MsgBoxStyle.Information, "XY Advice")
                bUsedIE = True
            End If
            System.Diagnostics.Process.Start("file:///" & sPathOut)

        Catch ex As Exception
            ' Err.Number 5 is taken to mean the chosen browser could not be started, and the user
            ' is pointed to the browser option.
            If Err.Number = 5 Then
                MsgBox("It seems that your selected browser does not work here." & vbCrLf & "Please choose another from Tools > Options > Browser")
            Else
                MsgBox(Err.Description, , Err.Number)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' sHTM names a file in gsFilePath\templates and also ends the output file name.
    ''' </summary>
    Private Sub ExportHTM(ByVal sHTM As String)
        'version 4.0.6
        'exports the rectangle tree to HTM
        'needs a template sHTM = "printtemplate1.htm"  
        'v6.2.6 - use 6 gen deep array for calcs -yielding 32 grandgreats

        Try
            'new code for version 6.0.12 uses the 2D array.
            'There are now NO useless array since it is used to hold the ID_No of each ancestor
            Dim gArrAnc(6, 32) As Integer 'create and fill array - 32 grandgmothers

            ' The placeholders below index up to (6, 32), so this must stay at 6 generations. A
            ' smaller array would make them throw.
            gArrAnc = MakeAncestorArray(6) '6 versions v6.2.2

            'get the focal person into the array
            Dim iCount As Integer = 0

            'load in the template file
            Dim sPath As String = gsFilePath & "templates\" & sHTM
            ' A missing template ends the export with a message: no file is written and no browser
            ' is opened.
            If My.Computer.FileSystem.FileExists(sPath) = False Then

                MsgBox("Your template file is missing. XY cannot show this output.")
                Exit Sub
            End If
            FileOpen(1, sPath, OpenMode.Input)
            Dim sData As String 'all the output will go here
            Dim sLine As String = "" 'each line will be read into this
            sData = "" 'to hold the file
            Do While Not EOF(1)
                'read in each line of the file
                sLine = LineInput(1)
                ' LineInput drops each line ending, so one is put back after each line to keep
                ' the template's lines apart.
                sData = sData & sLine & vbCrLf
            Loop
            FileClose(1)


            'replace non-person details including the title
            Dim sTitle As String = "XY Tree" 'Make something up
            sTitle = getTitleFromID(gArrAnc(1, 1))
            ' Replace changes every occurrence. The title and focal person go in before the
            ' ancestor tags, using the title with any colon or slash still in it.
            sData = Replace(sData, "Document Title", sTitle)
            'v.4.2.4 Do not sub underscore for %20 in PDF
            sData = Replace(sData, "Focal Person", getPersonFromID(gArrAnc(1, 1), 0, 1, 0, 40, 1, 1, 1))
            'now substitute each data item with the array person
            'gArrPerson uses underscore in PDF for Spaces..
            'v4.2.4 Do not sub underscore for %20 in PDF
            'v6.2.4 use second PARAMETER "1" for Include Family Names to sort out 1820-40 problem
            sData = Replace(sData, "aaag1_01", getPersonFromID(gArrAnc(1, 1), 1, 0, 0, 40, 1, 1, 1))
            ' Each placeholder aaagG_NN takes gArrAnc(G, NN). Every number has two digits, so no
            ' placeholder is the start of another and these replacements can run in any order.
            sData = Replace(sData, "aaag2_01", getPersonFromID(gArrAnc(2, 1), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag2_02", getPersonFromID(gArrAnc(2, 2), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag3_01", getPersonFromID(gArrAnc(3, 1), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag3_02", getPersonFromID(gArrAnc(3, 2), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag3_03", getPersonFromID(gArrAnc(3, 3), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag3_04", getPersonFromID(gArrAnc(3, 4), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_01", getPersonFromID(gArrAnc(4, 1), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_02", getPersonFromID(gArrAnc(4, 2), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_03", getPersonFromID(gArrAnc(4, 3), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_04", getPersonFromID(gArrAnc(4, 4), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_05", getPersonFromID(gArrAnc(4, 5), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_06", getPersonFromID(gArrAnc(4, 6), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_07", getPersonFromID(gArrAnc(4, 7), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag4_08", getPersonFromID(gArrAnc(4, 8), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_01", getPersonFromID(gArrAnc(5, 1), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_02", getPersonFromID(gArrAnc(5, 2), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_03", getPersonFromID(gArrAnc(5, 3), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_04", getPersonFromID(gArrAnc(5, 4), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_05", getPersonFromID(gArrAnc(5, 5), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_06", getPersonFromID(gArrAnc(5, 6), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_07", getPersonFromID(gArrAnc(5, 7), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_08", getPersonFromID(gArrAnc(5, 8), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_09", getPersonFromID(gArrAnc(5, 9), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_10", getPersonFromID(gArrAnc(5, 10), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_11", getPersonFromID(gArrAnc(5, 11), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_12", getPersonFromID(gArrAnc(5, 12), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_13", getPersonFromID(gArrAnc(5, 13), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_14", getPersonFromID(gArrAnc(5, 14), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_15", getPersonFromID(gArrAnc(5, 15), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag5_16", getPersonFromID(gArrAnc(5, 16), 1, 0, 0, 40, 1, 1, 1))
            '6 generations
            sData = Replace(sData, "aaag6_01", getPersonFromID(gArrAnc(6, 1), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_02", getPersonFromID(gArrAnc(6, 2), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_03", getPersonFromID(gArrAnc(6, 3), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_04", getPersonFromID(gArrAnc(6, 4), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_05", getPersonFromID(gArrAnc(6, 5), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_06", getPersonFromID(gArrAnc(6, 6), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_07", getPersonFromID(gArrAnc(6, 7), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_08", getPersonFromID(gArrAnc(6, 8), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_09", getPersonFromID(gArrAnc(6, 9), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_10", getPersonFromID(gArrAnc(6, 10), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_11", getPersonFromID(gArrAnc(6, 11), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_12", getPersonFromID(gArrAnc(6, 12), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_13", getPersonFromID(gArrAnc(6, 13), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_14", getPersonFromID(gArrAnc(6, 14), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_15", getPersonFromID(gArrAnc(6, 15), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_16", getPersonFromID(gArrAnc(6, 16), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_17", getPersonFromID(gArrAnc(6, 17), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_18", getPersonFromID(gArrAnc(6, 18), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_19", getPersonFromID(gArrAnc(6, 19), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_20", getPersonFromID(gArrAnc(6, 20), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_21", getPersonFromID(gArrAnc(6, 21), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_22", getPersonFromID(gArrAnc(6, 22), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_23", getPersonFromID(gArrAnc(6, 23), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_24", getPersonFromID(gArrAnc(6, 24), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_25", getPersonFromID(gArrAnc(6, 25), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_26", getPersonFromID(gArrAnc(6, 26), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_27", getPersonFromID(gArrAnc(6, 27), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_28", getPersonFromID(gArrAnc(6, 28), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_29", getPersonFromID(gArrAnc(6, 29), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_30", getPersonFromID(gArrAnc(6, 30), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_31", getPersonFromID(gArrAnc(6, 31), 1, 0, 0, 40, 1, 1, 1))
            sData = Replace(sData, "aaag6_32", getPersonFromID(gArrAnc(6, 32), 1, 0, 0, 40, 1, 1, 1))
            'v6.1.1 - CONFIRMED - remove the colon
            'v6.1.1 - CONFIRMED - remove the slash
            'v6.2.2 remove both backslashes
            sTitle = Replace(sTitle, ":", " ")
            sTitle = Replace(sTitle, "/", "-")
            sTitle = Replace(sTitle, "\", "-")
            sTitle = Replace(sTitle, Chr(34), " ")
            sTitle = Replace(sTitle, "?", " ")
            sTitle = Replace(sTitle, "*", " ")
            sTitle = Replace(sTitle, "<", " ")
            sTitle = Replace(sTitle, ">", " ")
            sTitle = Replace(sTitle, "|", "-")

            'write out the HTML file
            Dim sOut As String = gsFamilyPath & "my_files\" & sTitle & " " & sHTM
            FileOpen(1, sOut, OpenMode.Output)
            Print(1, sData)
            ' Must be closed before ReadInBrowser runs, because it opens browser.cfg under the
            ' same file number 1.
            FileClose(1)

            'HTM file is built. Now open it as it can be used for printing
            ReadInBrowser(sOut)

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub


    ''' <summary>
    ''' Builds an HTML fragment listing everyone who shares a father or mother with the person in
    ''' row iRow.
    ''' </summary>
    Private Function GetSiblingsForOutput(ByVal iRow As Integer) As String

        Try
            Dim iYou As Integer = 0 'the ID_No of the focal person 
            Dim iFatherOfYou As Integer = 0 'the ID_No of the father of the focal person
            Dim iMotherOfYou As Integer = 0 'the ID_No of the mother of the focal person
            Dim sSibs As String = ""

            ' Columns 0, 10 and 11 hold the person's own, father's and mother's ID_No.
            iYou = GetInteger(gArrPerson(0, iRow))
            iFatherOfYou = GetInteger(gArrPerson(10, iRow))
            iMotherOfYou = GetInteger(gArrPerson(11, iRow))

            Dim i As Integer
            ' Row 0 is skipped, and the list follows the order of rows in gArrPerson.
            For i = 1 To gArrPerson.GetUpperBound(1)

                ' Sharing either parent lists the person. Sharing both takes the full-sibling
                ' branch, where the focal person's own row gets the siblingme wrapper and marker.
                If (iFatherOfYou <> 0 And Val(gArrPerson(10, i)) = iFatherOfYou) Or (iMotherOfYou <> 0 And Val(gArrPerson(11, i)) = iMotherOfYou) Then
                    'v4.2.4 Do not sub underscore for %20 in RTF
                    If Val(gArrPerson(10, i)) = iFatherOfYou And Val(gArrPerson(11, i)) = iMotherOfYou Then
                        'exclusive birth 
                        If Val(gArrPerson(0, i)) = iYou Then
                            sSibs = sSibs & "<div class='siblingme'>" & getPersonFromID(Val(gArrPerson(0, i)), 1, 0, 0, 40, 1, 1, 1) & "[FOCAL PERSON]</div><br><br><br>"
                        Else
                            sSibs = sSibs & getPersonFromID(Val(gArrPerson(0, i)), 1, 0, 0, 40, 1, 1, 1) & "<br><br>"
                        End If
                    Else
                        'half sib birth
                        If Val(gArrPerson(10, i)) = iFatherOfYou Then
                            sSibs = sSibs & getPersonFromID(Val(gArrPerson(0, i)), 1, 0, 0, 40, 1, 1, 1) & " (same father)<br><br>"
                            If Val(gArrPerson(0, i)) = iYou Then
                                sSibs = "<div class='siblingme'>" & sSibs & "[FOCAL PERSON]</div>"
                            End If
                        Else
                            sSibs = sSibs & getPersonFromID(Val(gArrPerson(0, i)), 1, 0, 0, 40, 1, 1, 1) & " (same mother)<br><br>"
                            If Val(gArrPerson(0, i)) = iYou Then
                                sSibs = "<div class='siblingme'>" & sSibs & "[FOCAL PERSON]</div>"
                            End If
                        End If
                    End If

                End If


            Next
            GetSiblingsForOutput = sSibs
        Catch ex As Exception
            ' Any error discards the partial list and returns an empty string.
            GetSiblingsForOutput = ""
            MsgBox(Err.Description)
        End Try

    End Function

End Class
