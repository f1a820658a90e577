' Builds HTML pages for one person or for one married couple by filling placeholder tokens in a
' template file from the global person and marriage arrays, then saves the page and opens it with
' ReadInBrowser. ExportHTM_style1 and ExportHTM_style2 follow the same steps: read the template
' into one string, Replace each token, clean the title into a file name, write to my_files and
' open the result. GetChildrenForOutput supplies the children list for both. GetParents appends
' parent rows to the shared m_arrList, advancing m_iListRow. The event handlers send fixed
' template names to the exporters, and the Load handler sets up the browser warning and page size
' from browser.cfg and the saved settings.
Option Strict Off
Option Explicit On
Partial Public Class fDialogueExport
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans every person row and lists each one whose father ID matches iFatherID or whose mother
    ''' ID matches iMotherID, one entry per row followed by &lt;br&gt;. Passing -1 for one parent
    ''' limits the match to the other parent's column; for example, (5, -1) lists each child of
    ''' person 5, and each gets " (same father)" because the mother test can only pass for a stored
    ''' -1.
    ''' </summary>
    Private Function GetChildrenForOutput(ByVal iFatherID As Integer, ByVal iMotherID As Integer) As String
        'Purpose:   Get a list of children of the parents
        'Inputs:    int: father id, int: mother id
        'Returns:   string: text of the children each on a new line
        Dim i As Integer
        Dim sl As String

        Try
            sl = ""

            ' Rows start at index 1, so column set 0 of the second dimension is never scanned;
            ' columns 10 and 11 hold the father and mother IDs and column 0 the child's own ID.
            For i = 1 To gArrPerson.GetUpperBound(1)

                ' Val turns a blank cell into 0, so an ID of 0 matches every row that has no
                ' parent recorded in that column.
                If Val(gArrPerson(10, i)) = iFatherID Or Val(gArrPerson(11, i)) = iMotherID Then
                    ' A child of both parents gets no suffix; a child sharing only one parent is
                    ' marked with which one it shares.
                    If Val(gArrPerson(10, i)) = iFatherID And Val(gArrPerson(11, i)) = iMotherID Then
                        sl = sl & getPersonFromID(Val(gArrPerson(0, i)), False, True, False, 40, True, 1, True) & "<br>"
                    Else
                        If Val(gArrPerson(10, i)) = iFatherID Then
                            sl = sl & getPersonFromID(Val(gArrPerson(0, i)), False, True, False, 40, True, 1, True) & " (same father)<br>"
                        Else
                            sl = sl & getPersonFromID(Val(gArrPerson(0, i)), False, True, False, 40, True, 1, True) & " (same mother)<br>"
                        End If
                    End If
                End If

            Next i

            GetChildrenForOutput = sl
        Catch
            ' On any error the caller sees an empty string, which it treats the same as having no
            ' children.
            GetChildrenForOutput = ""
            MsgBox(Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Exports a single-person page for the person whose ID is in Form1.TextBoxID, using the
    ''' template named by sHTM.
    ''' </summary>
    Private Sub ExportHTM_style1(ByVal sHTM As String)
        Dim iID As Integer
        Dim iParentIDs(,) As Integer
        Dim iPersonRow As Integer
        Dim sTemplateFileName As String
        Dim sFile As String
        Dim sTemplateLine As String
        Dim sHTMLpage As String
        Dim sTitle As String
        Dim sPeopleSingle As String

        Try
            iID = 0
            ' With Option Strict Off the text is converted implicitly; text that is not a number
            ' throws and ends in the Catch message.
            iID = Form1.TextBoxID.Text
            iPersonRow = GetPersonRowFromID(iID)
            ' Only row 0 of this 2x2 array is used here: (0,0) for the father and (0,1) for the
            ' mother. Both stay 0 when iID is not positive.
            ReDim iParentIDs(1, 1)

            If iID > 0 Then
                iParentIDs(0, 0) = GetFatherIDFromID(iID)
                iParentIDs(0, 1) = GetMotherIDFromID(iID)
            End If

            'Read in template file into a string
            sTemplateFileName = gsFilePath & "templates\" & sHTM
            ' File number 1 is used for both reading the template and writing the page, so it must
            ' be closed before the output FileOpen.
            FileOpen(1, sTemplateFileName, OpenMode.Input)
            sTemplateLine = ""
            sHTMLpage = ""

            sPeopleSingle = ""
            ' LineInput drops line endings, so one is put back after each template line.
            While Not EOF(1)
                sTemplateLine = LineInput(1)
                sHTMLpage = sHTMLpage & sTemplateLine & vbCrLf
            End While
            FileClose(1)

            'Replace the required parts of the template
            '1. Title
            sTitle = ""
            sTitle = "Person " & getTitleFromID(iID)
            ' Replace substitutes every occurrence of the token, so a template can show the title
            ' in several places.
            sHTMLpage = Replace(sHTMLpage, "Document Title", sTitle)

            ' For an ID of 0 or less the person, parents and notes tokens are left unreplaced in
            ' the page.
            If iID > 0 Then
                '2. Person
                sPeopleSingle = getPersonFromID(iID, True, False, False, 40, True, 1, True)
                If Len(sPeopleSingle) <> 0 Then
                    sHTMLpage = Replace(sHTMLpage, "aaaperson1", sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaperson1", "unknown")
                End If

                '3. Parents
                sPeopleSingle = ""
                sPeopleSingle = getPersonFromID(iParentIDs(0, 0), True, False, False, 40, True, 1, True) & "<br><br>" & getPersonFromID(iParentIDs(0, 1), True, False, False, 40, True, 1, True)
                ' getPersonFromID gives &nbsp; for an unknown parent, so this is the text when both are
                ' unknown.
                If sPeopleSingle <> "&nbsp;<br><br>&nbsp;" Then
                    sHTMLpage = Replace(sHTMLpage, "aaaparents1", "<span class='subheading'>Parents</span><br>" & sPeopleSingle)

                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaparents1", "Parents not known")
                End If

                '4. Notes About Person
                sPeopleSingle = ""
                ' Column 14 holds the notes text; its line breaks become <br> so they survive in
                ' HTML.
                sPeopleSingle = gArrPerson(14, iPersonRow)
                If Len(sPeopleSingle) <> 0 Then
                    sPeopleSingle = Replace(sPeopleSingle, vbCrLf, "<br>")
                    ' The heading uses the value from column 4 of the person's row.
                    sHTMLpage = Replace(sHTMLpage, "aaanotes1", "<span class='subheading'>Notes about " & gArrPerson(4, iPersonRow) & "</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaanotes1", "&nbsp;")
                End If
                sPeopleSingle = ""
            End If

            '5. Siblings
            sPeopleSingle = GetSiblingsForOutput(iPersonRow)
            If sPeopleSingle <> "" Then
                sHTMLpage = Replace(sHTMLpage, "aaasiblings1", "<span class='subheading'>Siblings <small>(all)</small></span><br>" & sPeopleSingle)
            Else
                sHTMLpage = Replace(sHTMLpage, "aaasiblings1", "Siblings not known")
            End If
            sPeopleSingle = ""

            '6. Children
            If Form1.ComboBoxSex.Text = "M" Then
                sPeopleSingle = GetChildrenForOutput(iID, -1)
                If sPeopleSingle <> "" Then
                    sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "<span class='subheading'>Children</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "Children not known")
                End If
            Else
                sPeopleSingle = GetChildrenForOutput(-1, iID)
                If sPeopleSingle <> "" Then
                    sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "<span class='subheading'>Children</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "Children not known")
                End If
            End If
            sPeopleSingle = ""

            'Fix up the file path and the title
            sHTMLpage = Replace(sHTMLpage, "\", "/")
            ' The title becomes part of the file name: ":" becomes a space and slashes become "-",
            ' then any other character the file system rejects also becomes "-". For example
            ' "Person A/B" becomes "Person A-B".
            sTitle = Replace(Replace(Replace(sTitle, ":", " "), "/", "-"), "\", "-")
            For Each cBad As Char In System.IO.Path.GetInvalidFileNameChars()
                sTitle = sTitle.Replace(cBad, "-"c)
            Next

            'Determine source file name and open it
            sFile = gsFamilyPath & "my_files\" & sTitle & " " & sHTM
            FileOpen(1, sFile, OpenMode.Output)
            'Replace sHTML in the text
            Print(1, sHTMLpage)
            FileClose(1)

            ReadInBrowser(sFile)
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Exports a family page for one marriage of the current person, with both spouses, their
    ''' parents, notes, siblings, shared children and marriage notes.
    ''' </summary>
    Private Sub ExportHTM_style2(ByVal sHTM As String)
        Dim iSpouseID As Integer
        Dim iFatherID As Integer
        Dim iMotherID As Integer
        Dim iParentIDs(,) As Integer
        Dim iFatherRow As Integer
        Dim iMotherRow As Integer
        Dim sTemplateFileName As String
        Dim sFile As String
        Dim sTemplateLine As String
        Dim sHTMLpage As String
        Dim sTitle As String
        Dim sPeopleSingle As String
        Dim nRows As Integer
        Dim j As Integer

        Try
            ' The row count of the spouse grid decides the path: several rows ask the user, one
            ' row uses it directly, none ends with a message.
            nRows = Form1.DataGridViewSpouse.Rows.Count

            If nRows > 0 Then
                If nRows > 1 Then
                    'there is more than 1 spouse, ask which one to use
                    j = GetInteger(InputBox("Please select a row between 1 and " & nRows, "Please select which marriage for this view"))
                    ' A result of -1 ends the export with no message.
                    If j = -1 Then
                        Return
                    End If
                    If j < 1 Or j > nRows Then
                        MsgBox("Please choose a number between 1 and " & nRows, MsgBoxStyle.OkOnly, "XY Family Tree")
                        Return
                    Else
                        j = j - 1
                        ' Cell 6 holds the value used as the column index into gArrMarriage for
                        ' this marriage.
                        iSpouseID = GetInteger(Form1.DataGridViewSpouse.Rows(j).Cells(6).Value)
                    End If
                Else
                    'There is 1 spouse, use that.
                    iSpouseID = GetInteger(Form1.DataGridViewSpouse.Rows(Form1.DataGridViewSpouse.CurrentCell.RowIndex).Cells(6).Value)
                End If

            Else
                'There is no spouse
                If sHTM = "View1" Then
                    MsgBox("This layout is um view 1", MsgBoxStyle.Information, "XY Family Tree")
                Else
                    MsgBox("This person is not married. Please use a different template.", MsgBoxStyle.Information, "XY Family Tree")
                End If
                Return
            End If

            ' Marriage columns 1 and 2 hold the two partners' IDs, and 3, 4 and 5 supply the
            ' marriage text further down; the IDs are turned into person rows and the IDs are read
            ' back from column 0 of those rows.
            iFatherRow = GetPersonRowFromID(gArrMarriage(1, iSpouseID))
            iMotherRow = GetPersonRowFromID(gArrMarriage(2, iSpouseID))

            iFatherID = gArrPerson(0, (iFatherRow))
            iMotherID = gArrPerson(0, (iMotherRow))

            ' Row 0 holds the father's parents and row 1 the mother's parents, each as (father,
            ' mother); unset entries stay 0.
            ReDim iParentIDs(1, 1)
            If iFatherID > 0 Then
                iParentIDs(0, 0) = GetFatherIDFromID(iFatherID)
                iParentIDs(0, 1) = GetMotherIDFromID(iFatherID)
            End If

            If iMotherID > 0 Then
                iParentIDs(1, 0) = GetFatherIDFromID(iMotherID)
                iParentIDs(1, 1) = GetMotherIDFromID(iMotherID)
            End If

            'Determine template file name, open it and read it into a string
            sTemplateFileName = gsFilePath & "templates\" & sHTM
            FileOpen(1, sTemplateFileName, OpenMode.Input)
            sTemplateLine = ""
            sHTMLpage = ""
            sPeopleSingle = ""

            While Not EOF(1)
                sTemplateLine = LineInput(1)
                sHTMLpage = sHTMLpage & sTemplateLine & vbCrLf
            End While
            FileClose(1)

            'Replace the required parts of the template
            '-----------------------------------------------------------
            '1. Title
            sTitle = "default=nothing"
            ' Builds the title from both partners, e.g. "Family " followed by each partner's title
            ' separated by a space; the default just above is always overwritten.
            sTitle = "Family " & getTitleFromID(iFatherID) & " " & getTitleFromID(iMotherID)
            sHTMLpage = Replace(sHTMLpage, "Document Title", sTitle)

            ' The first partner fills the tokens ending in 1; the second partner, below, fills the
            ' matching tokens ending in 2.
            If iFatherID > 0 Then
                '2. Person1 (the male)
                sPeopleSingle = getPersonFromID(iFatherID, True, False, False, 40, True, 1, True)
                If Len(sPeopleSingle) <> 0 Then
                    sHTMLpage = Replace(sHTMLpage, "aaaperson1", sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaperson1", "unknown")
                End If

                '3. Parents
                sPeopleSingle = ""
                ' As in the single-person page, "&nbsp;<br><br>&nbsp;" is the result when both
                ' parents are unknown.
                sPeopleSingle = getPersonFromID(iParentIDs(0, 0), True, False, False, 40, True, 1, True) & "<br><br>" & getPersonFromID(iParentIDs(0, 1), True, False, False, 40, True, 1, True)
                If sPeopleSingle <> "&nbsp;<br><br>&nbsp;" Then
                    sHTMLpage = Replace(sHTMLpage, "aaaparents1", "<span class='subheading'>Parents</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaparents1", "Parents not known")
                End If

                '4. Notes About Person
                sPeopleSingle = ""
                sPeopleSingle = gArrPerson(14, iFatherRow)
                ' Line breaks are converted before the length test here; an empty note stays empty
                ' either way, so the outcome matches the single-person page.
                sPeopleSingle = Replace(sPeopleSingle, vbCrLf, "<br>")

                If Len(sPeopleSingle) <> 0 Then
                    sHTMLpage = Replace(sHTMLpage, "aaanotes1", "<span class='subheading'>Notes about " & gArrPerson(4, iFatherRow) & "</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaanotes1", "&nbsp;")
                End If
                sPeopleSingle = ""
            End If

            If iMotherID > 0 Then
                '21. Person2 (the female)
                sPeopleSingle = getPersonFromID(iMotherID, True, False, False, 40, True, 1, True)
                If Len(sPeopleSingle) <> 0 Then
                    sHTMLpage = Replace(sHTMLpage, "aaaperson2", sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaperson2", "unknown")
                End If

                '31. Parents
                sPeopleSingle = ""
                sPeopleSingle = getPersonFromID(iParentIDs(1, 0), True, False, False, 40, True, 1, True) & "<br><br>" & getPersonFromID(iParentIDs(1, 1), True, False, False, 40, True, 1, True)
                If sPeopleSingle <> "&nbsp;<br><br>&nbsp;" Then
                    sHTMLpage = Replace(sHTMLpage, "aaaparents2", "<span class='subheading'>Parents</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaaparents2", "Parents not known")
                End If

                '41. Notes About Person
                sPeopleSingle = ""
                sPeopleSingle = gArrPerson(14, iMotherRow)
                sPeopleSingle = Replace(sPeopleSingle, vbCrLf, "<br>")
                If Len(sPeopleSingle) <> 0 Then
                    sHTMLpage = Replace(sHTMLpage, "aaanotes2", "<span class='subheading'>Notes about " & gArrPerson(4, iMotherRow) & "</span><br>" & sPeopleSingle)
                Else
                    sHTMLpage = Replace(sHTMLpage, "aaanotes2", "&nbsp;")
                End If
                sPeopleSingle = ""
            End If

            '6. Siblings 1 (the father)
            sPeopleSingle = GetSiblingsForOutput(iFatherRow)
            If sPeopleSingle <> "" Then
                sHTMLpage = Replace(sHTMLpage, "aaasiblings1", "<span class='subheading'>Siblings <small>(all)</small></span><br>" & sPeopleSingle)
            Else
                sHTMLpage = Replace(sHTMLpage, "aaasiblings1", "Siblings not known")
            End If
            sPeopleSingle = ""


            '6. Siblings 2 (the mother)
            sPeopleSingle = GetSiblingsForOutput(iMotherRow)
            If sPeopleSingle <> "" Then
                sHTMLpage = Replace(sHTMLpage, "aaasiblings2", "<span class='subheading'>Siblings <small>(all)</small></span><br>" & sPeopleSingle)
            Else
                sHTMLpage = Replace(sHTMLpage, "aaasiblings2", "Siblings not known")
            End If
            sPeopleSingle = ""

            '7. Children (both)
            sPeopleSingle = GetChildrenForOutput(iFatherID, iMotherID)
            If sPeopleSingle <> "" Then
                sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "<span class='subheading'>Children</span><br>" & sPeopleSingle)
            Else
                sHTMLpage = Replace(sHTMLpage, "aaachildrenlist", "Children not known")
            End If
            sPeopleSingle = ""

            '8. Marriage notes
            If gArrMarriage(3, iSpouseID) <> "" Then
                sPeopleSingle = sPeopleSingle & "Married: " & gArrMarriage(3, iSpouseID) & "&nbsp;&nbsp;"
            End If
            If gArrMarriage(4, iSpouseID) <> "" Then
                sPeopleSingle = sPeopleSingle & "Marriage ended: " & gArrMarriage(4, iSpouseID)
            End If
            ' The <br> is added only when a start or end line exists, so notes alone begin at the
            ' top.
            If sPeopleSingle <> "" Then
                sPeopleSingle = sPeopleSingle & "<br>"
            End If
            sPeopleSingle = sPeopleSingle & gArrMarriage(5, iSpouseID)
            If sPeopleSingle <> "" Then
                sPeopleSingle = Replace(sPeopleSingle, vbCrLf, "<br>")
                sHTMLpage = Replace(sHTMLpage, "aaamarriage", "<span class='subheading'>Notes about the marriage</span><br>" & sPeopleSingle)
            Else
                sHTMLpage = Replace(sHTMLpage, "aaamarriage", "&nbsp;")
            End If
            sPeopleSingle = ""

            'Fix up the file path and the title
            sHTMLpage = Replace(sHTMLpage, "\", "/")
            ' Only ":" and the slashes are replaced in this title; the output name is then built
            ' the same way as for the single-person page.
            sTitle = Replace(Replace(Replace(sTitle, ":", " "), "/", "-"), "\", "-")

            sFile = gsFamilyPath & "my_files\" & sTitle & " " & sHTM
            FileOpen(1, sFile, OpenMode.Output)
            'Replace sHTML in the text
            Print(1, sHTMLpage)
            FileClose(1)

            ReadInBrowser(sFile)
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Appends two rows to m_arrList for the father and then the mother of iID, both at the same
    ''' point (x, y), with sMale or sFemale as their labels.
    ''' </summary>
    Private Sub GetParents(ByVal iID As Integer, ByVal x As Integer, ByVal y As Integer, ByVal sMale As String, ByVal sFemale As String)
        'Purpose:   fill the array with the parents' ids and nodal points relative to the current screen coordinates
        'Inputs:    iID: the id of the most recent child to join the diagram
        'Returns:   through global array m_arrList
        Dim iParentID As Integer

        Try
            ' m_iListRow is advanced first so it indexes the new last row; ReDim Preserve can
            ' change only the last dimension, which is why rows run along the second index.
            m_iListRow = m_iListRow + 1
            ReDim Preserve m_arrList(7, m_iListRow)
            iParentID = GetFatherIDFromID(iID)
            m_arrList(0, m_iListRow) = x
            m_arrList(1, m_iListRow) = y
            ' Column 2 takes the parent ID, 0 and 1 the coordinates and 7 the label;
            ' FillNameYOBYOD is called while m_iListRow still points at this new row.
            m_arrList(2, m_iListRow) = iParentID
            FillNameYOBYOD(iParentID)
            m_arrList(7, m_iListRow) = sMale

            m_iListRow = m_iListRow + 1
            ReDim Preserve m_arrList(7, m_iListRow)
            iParentID = GetMotherIDFromID(iID)
            m_arrList(0, m_iListRow) = x
            m_arrList(1, m_iListRow) = y
            m_arrList(2, m_iListRow) = iParentID
            FillNameYOBYOD(iParentID)
            m_arrList(7, m_iListRow) = sFemale
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

#Region "Events"
    ''' <summary>
    ''' Each grid button passes a fixed template file name from the templates folder to ExportHTM.
    ''' </summary>
    Private Sub btn32L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn32L.Click
        ExportHTM("grid32_left.htm")
    End Sub

    Private Sub btn32R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn32R.Click
        ExportHTM("grid32_right.htm")
    End Sub

    Private Sub btn16L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16L.Click
        ExportHTM("grid16_left.htm")
    End Sub

    Private Sub btn16R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16R.Click
        ExportHTM("grid16_right.htm")
    End Sub

    Private Sub btn8L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8L.Click
        ExportHTM("grid8_left.htm")
    End Sub

    Private Sub btn8R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8R.Click
        ExportHTM("grid8_right.htm")
    End Sub

    Private Sub btn8T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8T.Click
        ExportHTM("grid8_top.htm")
    End Sub

    Private Sub btn8B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8B.Click
        ExportHTM("grid8_bottom.htm")
    End Sub

    Private Sub btn16T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16T.Click
        ExportHTM("grid16_top.htm")
    End Sub

    Private Sub btn16B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16B.Click
        ExportHTM("grid16_bottom.htm")
    End Sub

    ''' <summary>
    ''' The exporter already catches its own errors; this outer Try covers anything thrown before
    ''' its Try is reached.
    ''' </summary>
    Private Sub btnFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamily.Click
        Try
            ExportHTM_style2("view2.htm")
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub btnPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPerson.Click
        Try
            ExportHTM_style1("view1.htm")

        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the help button, decides whether to show the warning label, then loads the saved
    ''' settings and sizes the preview.
    ''' </summary>
    Private Sub fDialogueExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iPos As Integer
        Dim sLine As String
        Dim sBrowserPath As String
        Dim sTemplateFileName As String

        Try
            Me.btnGoPro.Text = "I want to help"
            btnGoPro.Visible = False

            sBrowserPath = ""
            lblWarnIE.Visible = False

            ' browser.cfg holds key=value lines; the value of each line whose key contains
            ' "Browser" is kept, so a later matching line overrides an earlier one. For example
            ' "Browser=abc" has "=" at position 8, so the key is "Browser" and the value is "abc".
            If System.IO.File.Exists(gsFilePath & "browser.cfg") Then
                FileOpen(1, gsFilePath & "browser.cfg", OpenMode.Input)
                While Not EOF(1)
                    sLine = LineInput(1)
                    iPos = InStr(1, sLine, "=")

                    ' Requiring "=" after position 1 skips lines with an empty key as well as
                    ' lines without "=".
                    If iPos > 1 Then
                        If InStr(Mid(sLine, 1, iPos - 1), "Browser") <> 0 Then
                            sBrowserPath = Trim(Mid(sLine, iPos + 1))
                        End If
                    End If

                End While
                FileClose(1)
            Else
                ' Without a config file, the application associated with the grid8_left.htm
                ' template is checked instead.
                sTemplateFileName = gsFilePath & "templates\grid8_left.htm"

                If Not My.Computer.FileSystem.FileExists(sTemplateFileName) Then
                    MsgBox("Your template file, grid8_left.htm, is missing. XY might have a problem.")
                End If

                ' The label is shown when the path of the associated application contains
                ' "xplore"; InStr here is case-sensitive.
                If InStr(FindAssociatedApplication(sTemplateFileName), "xplore") <> 0 Then
                    lblWarnIE.Visible = True
                Else
                    lblWarnIE.Visible = False
                End If
            End If

            ' A browser named in the config file can show the label too; this check runs after the
            ' file loop and never hides the label.
            If InStr(sBrowserPath, "xplore") <> 0 Then lblWarnIE.Visible = True

            btnPerson.Enabled = True
            btnFamily.Enabled = True

            btn8L.Focus()
            ' btnA4_Click runs before ReadSettings, so values loaded by ReadSettings are applied
            ' after it.
            btnA4_Click(Me, e)

            ReadSettings()
            ' The preview is drawn at one fifth of the width and height boxes; for example a width
            ' of 210 gives 42 pixels.
            PictureBox1.Width = (CDbl(Me.TextBoxWidth.Text) / 5)
            PictureBox1.Height = (CDbl(Me.TextBoxHeight.Text) / 5)

            ' The width and height boxes are passed to ConvertUnits with "mmtoinch", so they are
            ' read as millimetres and shown again in inches.
            Me.TextBoxWidthInches.Text = ConvertUnits(Me.TextBoxWidth.Text, "mmtoinch")
            Me.TextBoxHeightInches.Text = ConvertUnits(Me.TextBoxHeight.Text, "mmtoinch")

        Catch ex As Exception
            ' Any error during loading is shown and the form still opens.
            MsgBox(ex.Message & vbCrLf & "Something is wrong but carry on and see what happens.")
        End Try
    End Sub
#End Region

End Class
