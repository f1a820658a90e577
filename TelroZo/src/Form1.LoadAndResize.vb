Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Collections
Imports System.IO.Compression

Imports System.Web.UI.Control

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '----------------resizing code

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while either flag is set. Exit Sub also keeps the child forms open
        ' and skips DestroyEmptyLock.
        If gbChanged Or gbSourceChanged Then
            MsgBox("You cannot close until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
            e.Cancel = True
            Exit Sub
        End If

        ' OpenForms(name) returns only the first form with that name. The loop keeps closing until
        ' no form of that name remains, because several can be open at once.
        While My.Application.OpenForms("fAscendants") IsNot Nothing
            My.Application.OpenForms("fAscendants").Close()
        End While

        While My.Application.OpenForms("fclsChildFind") IsNot Nothing
            My.Application.OpenForms("fclsChildFind").Close()
        End While

        If Not (My.Application.OpenForms("fCheckVersion") Is Nothing) Then
            My.Application.OpenForms("fCheckVersion").Close()
        End If

        If Not (My.Application.OpenForms("fCheckMessage") Is Nothing) Then
            My.Application.OpenForms("fCheckMessage").Close()
        End If

        If Not (My.Application.OpenForms("frmStatus") Is Nothing) Then
            My.Application.OpenForms("frmStatus").Close()
        End If

        If Not (My.Application.OpenForms("frmOpenFile") Is Nothing) Then
            My.Application.OpenForms("frmOpenFile").Close()
        End If

        ' This runs last, after all the named child forms have been closed.
        DestroyEmptyLock()

    End Sub

    Public Sub CheckLicence()

        Dim sTitle As String = "XY Family Tree"
        Dim lLen As Long = 0
        ' FreeFile returns a file number that is not in use, for the legacy FileOpen/LineInput
        ' calls.
        Dim iFErr As Integer = FreeFile()

        Try
            ' The flag is reset first, so a missing licence file, or one with no matching line,
            ' leaves the program unlicensed.
            gbLicensed = False
            If File.Exists(gsFilePath & "licence.xyt") Then
                FileOpen(iFErr, gsFilePath & "licence.xyt", OpenMode.Input)
                Dim s As String
                While Not EOF(iFErr)
                    s = LineInput(iFErr)
                    ' InStr with CompareMethod.Text matches anywhere in a line and ignores case.
                    ' One matching line is enough. gsLicensedTo keeps the last matching line.
                    If InStr(s, "X-M3TB", CompareMethod.Text) <> 0 Then gbLicensed = True
                    If InStr(s, "Licensed to:", CompareMethod.Text) <> 0 Then gsLicensedTo = s
                End While
                FileClose(iFErr)
            End If

            If gbLicensed Then
                sTitle = "XY Family Tree"
                btnBuy.Visible = False
            Else
                sTitle = "XY Family Tree" & " - Free Version"
                btnBuy.Visible = False
            End If
            btnBuy.Visible = False

            Me.Text = sTitle

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try


    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myControl As Control
        Dim sMsg As String

        Try

            GetFilePath()
            If CheckFileStructureIsNew() = False Then

                sMsg = "XY has detected that you have been using an earlier version of the program." & vbNewLine &
                    "In order to proceed the XY family Tree file structure must be changed." & vbNewLine &
                    "None of your data wil be lost." & vbNewLine &
                    "Existing family data will be copied to new folders." & vbNewLine &
                    "Pictures and other linked files will be copied to new folders." & vbNewLine &
                    "All links will be maintained." & vbNewLine & vbNewLine &
                    "If you have a lot of data this process may take a few minutes." & vbNewLine &
                    "Please be patient." & vbNewLine & vbNewLine &
                    "Click OK to proceed."

                ' Cancel on the first prompt leads to a second one, and Cancel there ends the
                ' process at once with End. OK on either prompt goes on to ConvertFileStructure.
                If MsgBox(sMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Information, "XY Family Tree") = MsgBoxResult.Cancel Then

                    sMsg = "This version of XY will not work until the file structure is changed." & vbNewLine &
                        "None of your data wil be lost." & vbNewLine &
                        "Your data folder will be renamed data_old. The links folder will be renamed links_old." & vbNewLine &
                        "The process takes only a few seconds." & vbNewLine & vbNewLine &
                        "Click OK to proceed or Cancel to quit."
                    If MsgBox(sMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Question Or MsgBoxStyle.Critical,
                            "XY Family Tree") = MsgBoxResult.Cancel Then
                        End
                    End If

                End If

                ConvertFileStructure()

            End If

            LoadFamilyNames()
            CheckLicence()

            ' CtlArray must already hold an ArrayList. Top-level controls go in first, and
            ' GetTheChildren then appends the nested ones.
            For Each myControl In Me.Controls
                CtlArray.Add(myControl)
            Next

            GetTheChildren()

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub

    Private Sub GetTheChildren()
        Dim myControl As Control

        Try
            Dim ctlControls() As Control = GetAllControls(Me)

            For l As Integer = 0 To ctlControls.Length - 1
                myControl = ctlControls(l)
                ' Top-level controls are skipped because Form1_Load has already added them, so
                ' none is listed twice.
                If Not myControl.Parent Is Me Then
                    If TypeOf myControl.Parent Is TabPage Then
                        If myControl.Name = "" Then
                            CtlArray.Add(myControl)
                        Else
                            CtlArray.Add(myControl)
                        End If
                    Else
                        ' TabPages themselves are left out of CtlArray. Every other nested control
                        ' is added, including controls placed directly on a tab page.
                        If Not (TypeOf myControl Is TabPage) Then
                            If myControl.Name = "" Then
                                CtlArray.Add(myControl)
                            Else
                                CtlArray.Add(myControl)
                            End If
                        End If
                    End If
                End If
            Next l

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Public Function GetAllControls(ByVal container As Control) As Control()
        Dim al As New ArrayList
        ' This walks depth-first and adds each control before its children, so the array includes
        ' the top-level controls as well.
        For Each ctl As Control In container.Controls
            GetControlsWithChildren(ctl, al)
        Next
        Return CType(al.ToArray(GetType(System.Windows.Forms.Control)), Control())
    End Function

    Public Sub GetControlsWithChildren(ByVal container As Control,
                                        ByVal al As ArrayList)
        Try
            ' add the control to the ArrayList
            al.Add(container)
            ' recursively add the control's child controls
            For Each ctl As Control In container.Controls
                GetControlsWithChildren(ctl, al)
            Next
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    Private Sub CaptureInitialSizes()
        Dim i As Integer

        Try

            For i = 0 To CtlArray.Count - 1
                ' Only the last dimension of an array can grow under ReDim Preserve, so the column
                ' count is raised to i + 1 on every pass. Column i always lines up with
                ' CtlArray(i); row 0 is never used, and rows 1 to 4 hold width, left, height and
                ' top.
                ReDim Preserve garrMyControls(4, i + 1)

                ' MenuStrips, and Panels not placed directly on the form, are skipped. Their
                ' columns stay 0, and ResizeThem skips the same controls.
                If TypeOf CtlArray(i) Is MenuStrip Then
                ElseIf (TypeOf CtlArray(i) Is Panel) = True And CtlArray(i).parent IsNot Me Then
                Else
                    garrMyControls(1, i) = CtlArray(i).width
                    garrMyControls(2, i) = CtlArray(i).left
                    garrMyControls(3, i) = CtlArray(i).height
                    garrMyControls(4, i) = CtlArray(i).top
                End If
            Next

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub ResizeThem()
        Dim i As Integer

        Try
            For i = 0 To CtlArray.Count - 1

                If TypeOf CtlArray(i) Is MenuStrip Then
                ElseIf (TypeOf CtlArray(i) Is Panel) = True And CtlArray(i).parent IsNot Me Then
                Else
                    ' AutoSize and Dock are switched off first, because a docked or auto-sized
                    ' control would override the bounds set below.
                    CtlArray(i).autosize = False
                    CtlArray(i).dock = 0
                    ' The stored size is scaled and rounded to a whole pixel. For example, a width
                    ' of 120 and a left of 30 with Xratio 1.5 become 180 and 45. This needs
                    ' CaptureInitialSizes to have run after CtlArray was filled, so that the
                    ' indexes still match.
                    CtlArray(i).width = garrMyControls(1, i) * Xratio
                    CtlArray(i).left = garrMyControls(2, i) * Xratio
                    CtlArray(i).height = garrMyControls(3, i) * Yratio
                    CtlArray(i).top = garrMyControls(4, i) * Yratio
                End If
            Next

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try
    End Sub

    '---------------------------------

    Private Sub CheckOrCreateSubFolders()

        Try

            ' gsFamilyPath must end with a backslash, because the folder names are appended
            ' directly to it.
            If Not Directory.Exists(gsFamilyPath & "my_files\") Then
                Directory.CreateDirectory(gsFamilyPath & "my_files\")
            End If

            If Not Directory.Exists(gsFamilyPath & "links\") Then
                Directory.CreateDirectory(gsFamilyPath & "links\")
            End If

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub

    Public Sub MakeStartFile()

        Dim i As Integer
        Try

            ' This writes column 0 before the ReDim, so gArrPerson must already have at least 19
            ' rows and a column 0.
            For i = 0 To 18
                gArrPerson(i, 0) = "0"
            Next

            ' ReDim Preserve may only change the last bound, so gArrPerson must already have a
            ' first bound of 18 or this line throws. Afterwards it has exactly two columns, 0 and
            ' 1.
            ReDim Preserve gArrPerson(18, 1)

            gArrPerson(0, 1) = "0"

            For i = 1 To 18
                gArrPerson(i, 1) = ""
            Next

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub


    Private Sub zzShowAltNamesAll(ByVal sText As String)

        '========================================
        'NOTE AltNameData will be smaller than garrPerson
        'it only contains:
        '    [Given Names] 4
        '    [Family Names] 2
        '    [PlaceOfBirth] 5
        '    [PlaceOfDeath] 12

        'This sub displays all names with the chosen SoundEx
        'NOTE Cross checking is not done here
        '========================================


        Dim i As Integer
        Dim l As Integer
        Dim iSoundex As Integer
        Dim iSoundexF As Integer

        Try

            iSoundex = 0
            iSoundexF = 0

            '----------------------------------------------

            ListBoxNamesGiven.Items.Clear()
            TextBoxNamesGivenGroup.Text = ""


            'get the SoundEx only of the clicked name, for the given name list
            For i = 1 To (garrNamesGiven.GetUpperBound(1))


                'NOTE NOW WORKING WITH NUMBER 1 ARRAY ITEMS - xrefALNames was number 0!
                Dim sNameIsPresent As String = garrNamesGiven(1, i)

                ' Each list entry is split on single spaces, and sText must equal one whole word
                ' of it. Option Compare Text makes the match ignore case.
                For l = 0 To sNameIsPresent.Split(" "c).Length - 1

                    If sNameIsPresent.Split(" "c)(l) = sText Then

                        ' When nothing matches, iSoundex stays 0, and the next loop lists any
                        ' entries coded 0.
                        iSoundex = garrNamesGiven(0, i)
                        TextBoxNamesGivenGroup.Text = iSoundex
                        ' Exit For leaves only the word loop, so the scan goes on and the last
                        ' matching entry sets iSoundex.
                        Exit For

                    End If

                Next l

            Next i

            'find matching Given Names in the listbox array
            For i = 1 To garrNamesGiven.GetUpperBound(1)

                If garrNamesGiven(0, i) = iSoundex Then

                    ListBoxNamesGiven.Items.Add(garrNamesGiven(1, i))
                    ' SelectTab(6) needs at least seven tab pages. Otherwise it throws, and the
                    ' Catch below reports the error.
                    TabControl1.SelectTab(6)

                End If

            Next i

            '====================================

            'now do the same for the selected NameFamily

            ListBoxNamesFamily.Items.Clear()
            TextBoxNamesFamilyGroup.Text = ""

            'get the SoundEx only of the clicked name, for the xref array
            For i = 1 To (garrNamesFamily.GetUpperBound(1))

                ' Family names are compared as whole strings, and the first match wins.
                If garrNamesFamily(1, i) = sText Then

                    iSoundexF = garrNamesFamily(0, i)
                    TextBoxNamesFamilyGroup.Text = iSoundexF
                    Exit For

                End If

            Next i

            'find matching Family Names in the listbox array
            For i = 1 To garrNamesFamily.GetUpperBound(1)

                If garrNamesFamily(0, i) = iSoundexF Then

                    ListBoxNamesFamily.Items.Add(garrNamesFamily(1, i))
                    TabControl1.SelectTab(6)

                End If

            Next i

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
        End Try

    End Sub


    Private Sub ShowAltNames(ByVal sFile As String, ByVal iRow As Integer)

        '========================================
        'NOTE AltNameData will be smaller than garrPerson
        'it only contains:
        '    [Given Names] 4
        '    [Family Names] 2
        '    [PlaceOfBirth] 5
        '    [PlaceOfDeath] 12

        'This sub displays all names with the clicked SoundEx
        'and does the cross checking in the AltName fields of gArrPerson
        '========================================


        Dim i As Integer
        Dim l As Integer
        Dim iSoundexG As Integer
        Dim iSoundexF As Integer
        Dim iSoundexP As Integer
        Dim sName As String
        Dim sStr As String
        Dim sStrArray() As String

        Try

            iSoundexG = 0
            iSoundexF = 0
            iSoundexP = 0

            '----------------------------------------------
            'COMPARE AND ADD SED TO GIVEN NAMES

            Select Case sFile
                ' sFile picks the gArrPerson row that is read at column iRow: Given 4, Family 2,
                ' PlaceOfBirth 5, PlaceOfDeath 12. Any other value leaves the lists unchanged.
                Case "Given"

                    ListBoxNamesGiven.Items.Clear()
                    TextBoxNamesGivenGroup.Text = ""

                    'NOTE NOW WORKING WITH NUMBER 4 ARRAY ITEMS - xrefALNames was number 0!
                    'get the value of the clicked name, from the main array
                    sName = StripBrackets(gArrPerson(4, iRow), True)

                    sStr = sName
                    ' Here each word of the person's name is compared with whole list entries,
                    ' which is the reverse of zzShowAltNamesAll.
                    sStrArray = sStr.Split(" "c)

                    'get the SoundEx only of the clicked name, for the given name list
                    'NOTE searches for clicked name in all names, not just actual selected
                    For i = 1 To garrNamesGiven.GetUpperBound(1)

                        For l = 0 To sStrArray.Length - 1
                            If sStrArray(l) = garrNamesGiven(1, i) Then

                                iSoundexG = garrNamesGiven(0, i)
                                TextBoxNamesGivenGroup.Text = iSoundexG
                                ' Exit For leaves only the word loop, so the last list entry that
                                ' matches any word wins.
                                Exit For

                            End If
                        Next l

                    Next i

                    'show the SoundEx in the form for testing/user check

                    TextBoxNamesGivenGroup.Text = iSoundexG

                    'find matching Given Names in the listbox array
                    For i = 1 To garrNamesGiven.GetUpperBound(1)

                        If garrNamesGiven(0, i) = iSoundexG Then _
                                ListBoxNamesGiven.Items.Add(garrNamesGiven(1, i))

                    Next i

                    '----------------------------------------------
                    'COMPARE AND ADD SED TO FAMILY NAMES

                Case "Family"

                    ListBoxNamesFamily.Items.Clear()
                    TextBoxNamesFamilyGroup.Text = ""

                    'NOTE NOW WORKING WITH NUMBER ARRAY ITEMS - xrefALNames was number 0!
                    'get the value of the clicked name, from the main array
                    sName = StripBrackets(gArrPerson(2, iRow), True)

                    sStr = sName
                    sStrArray = sStr.Split(" "c)

                    'get the SoundEx only of the clicked name, for the xref array
                    For i = 1 To garrNamesFamily.GetUpperBound(1)

                        For l = 0 To sStrArray.Length - 1
                            If sStrArray(l) = garrNamesFamily(1, i) Then

                                iSoundexF = garrNamesFamily(0, i)
                                TextBoxNamesFamilyGroup.Text = iSoundexF
                                Exit For

                            End If
                        Next l

                    Next i

                    'show the SoundEx selected in the form for testing/user check
                    TextBoxNamesFamilyGroup.Text = iSoundexF

                    'find matching Family Names in the listbox array
                    For i = 1 To garrNamesFamily.GetUpperBound(1)

                        If garrNamesFamily(0, i) = iSoundexF Then _
                                ListBoxNamesFamily.Items.Add(garrNamesFamily(1, i))

                    Next i

                    '----------------------------------------------
                    'COMPARE AND ADD SED TO PLACES OF BIRTH

                Case "PlaceOfBirth"

                    ListBoxNamesPlaceOfBirth.Items.Clear()
                    TextBoxNamesPlaceOBGroup.Text = ""

                    'NOTE NOW WORKING WITH ARRAY ITEMS - xref was 0!
                    'get the value of the clicked name, from the main array
                    sName = gArrPerson(5, iRow)

                    'get the SoundEx only of the clicked name, for the xref array
                    For i = 1 To garrNamesPlace.GetUpperBound(1)

                        ' The first matching place wins, and with no match the code stays 0.
                        If garrNamesPlace(1, i) = sName Then

                            iSoundexP = garrNamesPlace(0, i)
                            TextBoxNamesPlaceOBGroup.Text = iSoundexP
                            Exit For

                        End If

                    Next i

                    'show the SoundEx selected in the form for testing/user check
                    TextBoxNamesPlaceOBGroup.Text = iSoundexP

                    'find matching PlaceName in the listbox array
                    For i = 1 To garrNamesPlace.GetUpperBound(1)

                        If garrNamesPlace(0, i) = iSoundexP Then _
                                ListBoxNamesPlaceOfBirth.Items.Add(garrNamesPlace(1, i))

                    Next i

                    '----------------------------------------------
                    'COMPARE AND ADD SED TO PLACES OF DEATH

                Case "PlaceOfDeath"

                    ListBoxNamesPlaceOfDeath.Items.Clear()
                    TextBoxNamesPlaceODGroup.Text = ""

                    'NOTE NOW WORKING WITH ARRAY ITEMS - xref was 0!
                    'get the value of the clicked name, from the main array
                    sName = gArrPerson(12, iRow)

                    'get the SoundEx only of the clicked name, for the xref array
                    For i = 1 To garrNamesPlace.GetUpperBound(1)

                        If garrNamesPlace(1, i) = sName Then

                            iSoundexP = garrNamesPlace(0, i)
                            TextBoxNamesPlaceODGroup.Text = iSoundexP
                            Exit For

                        End If

                    Next i

                    'show the SoundEx selected in the form for testing/user check
                    TextBoxNamesPlaceODGroup.Text = iSoundexP

                    'find matching PlaceName in the listbox array
                    For i = 1 To garrNamesPlace.GetUpperBound(1)

                        If garrNamesPlace(0, i) = iSoundexP Then _
                                ListBoxNamesPlaceOfDeath.Items.Add(garrNamesPlace(1, i))

                    Next i

                    '----------------------------------------------

            End Select

        Catch ex As Exception

            ' Error 91 is the Visual Basic number for an object reference that is not set, for
            ' example a name cell that holds Nothing.
            If Err.Number = 91 Then
                MsgBox("Possibly you have some empty Given Names or Family Names in this family.",
                       MsgBoxStyle.Exclamation, "XY Family Tree")
            Else
                MsgBox(Err.Description, MsgBoxStyle.OkOnly, "XY Family Tree")
            End If

        End Try

    End Sub

End Class
