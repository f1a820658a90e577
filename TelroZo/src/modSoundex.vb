' Computes Soundex-style sound codes for names and uses them to find people whose names sound like
' the typed search terms. Compute keeps the first letter of a word, appends digit codes for the
' letters after it and pads with zeros to a fixed length. SearchNames codes the search terms and
' each person's name columns the same way, then lists the rows whose codes are equal in a new
' fclsChildFind grid. Both sides add a space before coding so that one-letter names still get a
' code.
Imports System.Text

Module ModSoundex

    ''' <summary>
    ''' The default length is four: the letter plus three digits.
    ''' </summary>
    Public Function Compute(ByVal Word As String) As String
        Return Compute(Word, 4)
    End Function

    Public Function Compute(ByVal Word As String, ByVal Length As Integer) As String

        Dim Sounds As String = ""
        Try
            Dim l As Integer = Word.Length
            ' A word of length 0 or 1 gives an empty result, and so does any exception, including
            ' the one raised for a null Word.
            If l > 1 Then

                Word = Word.ToUpper
                Dim c As Char() = Word.ToCharArray
                Dim Drop As StringBuilder = New StringBuilder
                Drop.Length = 0

                Dim Prev, Coded, num2 As Integer
                Prev = 0
                Coded = 0
                ' The first letter is kept uncoded, so Prev starts at 0 whatever that letter is.
                Drop.Append(c(0))

                num2 = l - 1

                For i As Integer = 1 To num2
                    ' A character that matches no case, such as H, a space or a digit, leaves
                    ' Coded at the previous value; it appends nothing and does not break a run of
                    ' equal codes.
                    Select Case (c(i))
                        ' Vowels, W and Y code to 0, which is never appended but resets Prev, so a
                        ' code repeated after a vowel is written again.
                        Case "A"c, "E"c, "I"c, "O"c, "U"c, "W"c, "Y"c
                            Coded = 0
                        Case "B"c, "P"c, "F"c, "V"c
                            Coded = 1
                        Case "C"c, "G"c, "J"c, "K"c, "Q"c, "S"c, "X"c, "Z"c
                            Coded = 2
                        Case "D"c, "T"c
                            Coded = 3
                        Case "L"c
                            Coded = 4
                        Case "M"c, "N"c
                            Coded = 5
                        Case "R"c
                            Coded = 6
                    End Select

                    If Coded <> Prev Then
                        If Coded <> 0 Then Drop.Append(Coded)
                    End If

                    ' Worked case "ROBERT ": R is kept, B appends 1, R appends 6 and T appends 3,
                    ' giving R163, and the loop stops at four characters.
                    If Drop.Length = Length Then Exit For

                    Prev = Coded

                Next i

                l = Drop.Length
                ' For the input "A ", the space matches nothing, so the code is padded to A000.
                If l < Length Then Drop.Append("0"c, Length - l)

                Sounds = Drop.ToString

            End If
        Catch ex As Exception
        End Try
        Return Sounds
    End Function

    ''' <summary>
    ''' Removes every opening and closing parenthesis, and spaces are left as they are.
    ''' </summary>
    Public Function StripBrackets(ByVal str As String, Optional ByVal DropSpaces As Boolean = False) As String

        Try
            str = Replace(str, "(", "")
            str = Replace(str, ")", "")
        Catch ex As Exception
        End Try
        Return str

    End Function
    Public Sub SearchNames(ByVal str1 As String, ByVal str2 As String)
            ' No search runs while either change flag is set.
            If gbChanged Or gbSourceChanged Then

                MsgBox("You cannot carry on until your changes have been saved or canceled.", MsgBoxStyle.OkOnly, "XY Family Tree")
                Exit Sub
            End If

            ' row(0) stays empty, so matches begin at index 1 and the display loop starts there;
            ' row numbers are stored as text and read back with CInt.
            Dim row(0) As String
            Dim Arraywidth As Integer
            Dim myRow As Integer = 0
            Dim rowctr As Int32
        Try
            CloseForm("fclsChildFind")
            Dim fc As fclsChildFind = New fclsChildFind
            fc.StartPosition = FormStartPosition.CenterScreen
            fc.Show()
            fc.Tag = Form1.TextBoxCurrentRow.Text


            rowctr = 0
            Dim fullCode As String = ""
            Dim fullCode2 As String = ""

            If str1 <> "" Then
                ' The trailing space matches the one added to stored names below. A non-empty term
                ' always yields a code, while an empty stored name yields an empty code and never
                ' matches.
                fullCode = ModSoundex.Compute(str1 & " ")
            End If
            If str2 <> "" Then
                fullCode2 = ModSoundex.Compute(str2 & " ")
            End If

            'if str2 is blank, just check str1

            fc.DataGridViewFound.Rows.Clear()

            'str1 is not blank, str2 is blank
            For k As Integer = 1 To gArrPerson.GetUpperBound(1)

                ' Person row 0 is never searched. The first term alone is compared with column 4
                ' and the second alone with column 2, and with both terms both must match; with
                ' both blank nothing matches.
                If str1 <> "" And str2 = "" Then

                    If ModSoundex.Compute(gArrPerson(4, k) & " ") = fullCode Then
                        Arraywidth = row.GetUpperBound(0) + 1
                        ReDim Preserve row(Arraywidth)
                        row(Arraywidth) = k
                    End If
                End If
                If str1 = "" And str2 <> "" Then

                    If ModSoundex.Compute(gArrPerson(2, k) & " ") = fullCode2 Then
                        Arraywidth = row.GetUpperBound(0) + 1
                        ReDim Preserve row(Arraywidth)
                        row(Arraywidth) = k
                    End If
                End If
                If str1 <> "" And str2 <> "" Then

                If ModSoundex.Compute(gArrPerson(4, k) & " ") = fullCode And ModSoundex.Compute(gArrPerson(2, k) & " ") = fullCode2 Then

                    Arraywidth = row.GetUpperBound(0) + 1
                    ReDim Preserve row(Arraywidth)
                    row(Arraywidth) = k
                End If
            End If

            Next

        For j As Integer = 1 To row.Length - 1
            myRow = CInt(row(j))

            fc.DataGridViewFound.Rows.Add(1)
            fc.DataGridViewFound.Rows(rowctr).Cells(0).Value = myRow
            fc.DataGridViewFound.Rows(rowctr).Cells(1).Value = gArrPerson(0, myRow)
            fc.DataGridViewFound.Rows(rowctr).Cells(2).Value = gArrPerson(4, myRow) & " " & gArrPerson(2, myRow)
            ' Cell 3 shows a year range built from columns 7 and 9, and cells 4 and 5 copy columns
            ' 10 and 11.
            fc.DataGridViewFound.Rows(rowctr).Cells(3).Value = GetYear(gArrPerson(7, myRow)) & "-" & GetYear(gArrPerson(9, myRow))
            fc.DataGridViewFound.Rows(rowctr).Cells(4).Value = gArrPerson(10, myRow)
            fc.DataGridViewFound.Rows(rowctr).Cells(5).Value = gArrPerson(11, myRow)

            ' M gives blue and F gives pink on the first three data cells, and any other value,
            ' including empty, gives grey.
            Select Case gArrPerson(6, myRow) 'gender
                Case "M"
                    fc.DataGridViewFound.Rows(rowctr).Cells(1).Style.BackColor = Color.LightBlue
                    fc.DataGridViewFound.Rows(rowctr).Cells(2).Style.BackColor = Color.LightBlue
                    fc.DataGridViewFound.Rows(rowctr).Cells(3).Style.BackColor = Color.LightBlue
                Case "F"
                    fc.DataGridViewFound.Rows(rowctr).Cells(1).Style.BackColor = Color.LightPink
                    fc.DataGridViewFound.Rows(rowctr).Cells(2).Style.BackColor = Color.LightPink
                    fc.DataGridViewFound.Rows(rowctr).Cells(3).Style.BackColor = Color.LightPink
                Case Else
                    fc.DataGridViewFound.Rows(rowctr).Cells(1).Style.BackColor = Color.LightGray
                    fc.DataGridViewFound.Rows(rowctr).Cells(2).Style.BackColor = Color.LightGray
                    fc.DataGridViewFound.Rows(rowctr).Cells(3).Style.BackColor = Color.LightGray
            End Select

            rowctr += 1
        Next

            fc.DataGridViewFound.AllowUserToAddRows = False
            fc.DataGridViewFound.AllowUserToDeleteRows = False

        If rowctr > 0 Then
            fc.DataGridViewFound.DefaultCellStyle.SelectionForeColor = Color.Black
            ' The selection takes cell 3's colour of the current row with black text, so the
            ' gender colour stays visible; this is set only when rows were added.
            fc.DataGridViewFound.DefaultCellStyle.SelectionBackColor = fc.DataGridViewFound.CurrentRow.Cells(3).Style.BackColor
        End If

    Catch ex As Exception
        MsgBox(Err.Description)

    End Try
End Sub
End Module
