' Test helper: a family of three generations, written with the program's own Save routines, and
' the main window opened on it as the program starts it (xyft.cfg names the family and person 1).
'   George Smith + Mary Jones: John (3) and Anne (4)
'   John + Sarah Brown: Peter (6); John + Alice Green (second marriage); John's associate Tom White
'   Anne + Robert Hall: Lucy (9), Peter's cousin.  Source 1 (a picture) is linked to John.
Public Module TestFamily
    Public Const FamilyName As String = "TestFam"
    ' ID, family name, given names, sex, date of birth, father ID, mother ID
    Private ReadOnly People As String(,) = {
        {"1", "Smith", "George", "M", "12 Mar 1850", "", ""},
        {"2", "Jones", "Mary", "F", "03 Jun 1852", "", ""},
        {"3", "Smith", "John", "M", "05 Jan 1880", "1", "2"},
        {"4", "Smith", "Anne", "F", "20 Aug 1882", "1", "2"},
        {"5", "Brown", "Sarah", "F", "11 Nov 1881", "", ""},
        {"6", "Smith", "Peter", "M", "02 Feb 1910", "3", "5"},
        {"7", "Green", "Alice", "F", "30 Apr 1885", "", ""},
        {"8", "White", "Tom", "M", "14 Jul 1879", "", ""},
        {"9", "Hall", "Lucy", "F", "09 Sep 1911", "10", "4"},
        {"10", "Hall", "Robert", "M", "01 Dec 1878", "", ""}}

    ''' <summary>The data folder the program uses when no filepath.cfg is there.</summary>
    Public ReadOnly Property DataPath As String
        Get
            Return Application.StartupPath & "\"
        End Get
    End Property

    ''' <summary>Writes the family afresh and opens the main window on it; returns the window.</summary>
    Public Function Open() As TelroZo.Form1
        Close()
        gsFilePath = DataPath
        ' Each test starts as a first run: no other family and no settings.
        If Directory.Exists(gsFilePath & "families") Then Directory.Delete(gsFilePath & "families", True)
        For Each cfg As String In Directory.GetFiles(gsFilePath, "*.cfg")
            File.Delete(cfg)
        Next
        gsFamilyPath = gsFilePath & "families\" & FamilyName & "\"
        Directory.CreateDirectory(gsFamilyPath & "links\")
        Directory.CreateDirectory(gsFamilyPath & "my_files\")
        ReDim gArrPerson(18, People.GetLength(0))
        For i As Integer = 0 To People.GetLength(0) - 1
            For j As Integer = 0 To 17
                gArrPerson(j, i + 1) = ""
            Next
            gArrPerson(0, i + 1) = People(i, 0)
            gArrPerson(2, i + 1) = People(i, 1)
            gArrPerson(4, i + 1) = People(i, 2)
            gArrPerson(6, i + 1) = People(i, 3)
            gArrPerson(7, i + 1) = People(i, 4)
            gArrPerson(8, i + 1) = Right(People(i, 4), 4)
            gArrPerson(10, i + 1) = People(i, 5)
            gArrPerson(11, i + 1) = People(i, 6)
            gArrPerson(14, i + 1) = "Notes of " & People(i, 2)
        Next
        SavePerson()
        gArrMarriage = Table({"MarriageID", "MaleID", "FemaleID", "DateOfMarriage", "EndOfMarriage", "Notes", "", ""},
                             {"1", "1", "2", "1879", "", "", "", ""}, {"2", "3", "5", "1905", "", "", "", ""},
                             {"3", "3", "7", "1920", "", "", "", ""}, {"4", "10", "4", "1908", "", "", "", ""})
        SaveMarriage()
        gArrOther = Table({"AssociationID", "LeftID", "RightID", "DateOfAssociation", "EndOfAssociation", "LeftNotes", "RightNotes", ""},
                          {"1", "3", "8", "1900", "", "partner in trade", "", ""})
        SaveOther()
        Using bmp As New Drawing.Bitmap(8, 8), fs As FileStream = File.Create(gsFamilyPath & "links\photo.jpg")
            bmp.Save(fs, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        gArrSource = Table({"ID", "SourcePath", "Text", ""}, {"1", "links\photo.jpg", "John at work", ""})
        SaveSource()
        gArrLinkPersonSource = Table({"PersonID", "SourceID", "Comment", ""}, {"3", "1", "taken in 1900", ""})
        SaveLinkPersonSource()
        File.WriteAllText(gsFilePath & "xyft.cfg", "StartID=1" & vbCrLf & "Dataset=" & FamilyName & vbCrLf)
        ' No start-up check of the update server.
        SaveUpdateVersion(False)
        SaveLastMessage("Never check again")
        giStartPerson = 0
        Dim f As TelroZo.Form1 = TelroZo.My.MyProject.Forms.Form1
        Using ans As New MsgBoxAnswerer()
            f.Show()
            Application.DoEvents()
            OpenMessages = ans.AllText
        End Using
        ' Closes a message box that no answerer of the test closes, so that no run hangs on one.
        Watchdog = New MsgBoxAnswerer() With {.AfterMs = 3000}
        Return f
    End Function

    ''' <summary>The message boxes shown while the window opened.</summary>
    Public OpenMessages As String
    Private Watchdog As MsgBoxAnswerer

    ''' <summary>Closes every window the program opened and drops the main window's default instance.</summary>
    Public Sub Close()
        Using ans As New MsgBoxAnswerer()
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If frm.GetType().Assembly Is GetType(TelroZo.Form1).Assembly Then frm.Dispose()
            Next
        End Using
        TelroZo.My.MyProject.Forms.Form1 = Nothing
        If Watchdog IsNot Nothing Then Watchdog.Dispose()
        Watchdog = Nothing
        gbChanged = False
        gbSourceChanged = False
    End Sub

    ''' <summary>A table of the program's layout: one record per column, fields down the rows.</summary>
    Private Function Table(ParamArray rows()() As String) As String(,)
        Dim t(rows(0).Length - 1, rows.Length - 1) As String
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                t(c, r) = rows(r)(c)
            Next
        Next
        Return t
    End Function
End Module
