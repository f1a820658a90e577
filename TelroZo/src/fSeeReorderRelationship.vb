''' <summary>
''' Lists the focal person's marriages or other relationships in ListBox1. ListBox2 holds, at the
''' same index, the array row of each entry. See or a double-click opens that row in Form1. Up and
''' Down swap neighbouring rows in gArrMarriage or gArrOther, save that array and redraw the focal
''' person. Every action reads ListBox2 by ListBox1's index, so the two lists must stay in step.
''' </summary>
Public Class fSeeReorderRelationship
    ' TextBoxArray says which array the rows in ListBox2 belong to: "Marriage" or "Other".

    Private Sub btnSee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSee.Click, ListBox1.DoubleClick
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then Exit Sub
        Dim iRow As Integer = GetInteger(ListBox2.Items(i))
        If TextBoxArray.Text = "Marriage" Then
            My.Forms.Form1.SeeMarriage(iRow)
            ' If the row's first field is empty after SeeMarriage, the entry is dropped from both
            ' lists at once, so their indexes still match.
            If gArrMarriage(0, iRow) = "" Then ListBox1.Items.RemoveAt(i) : ListBox2.Items.RemoveAt(i)
        Else
            My.Forms.Form1.SeeOther(iRow)
            If gArrOther(0, iRow) = "" Then ListBox1.Items.RemoveAt(i) : ListBox2.Items.RemoveAt(i)
        End If
        My.Forms.Form1.DoubleClickPerson(giFocalRow, 0)
    End Sub

    Private Sub MoveSelected(ByVal iStep As Integer)
        Dim i As Integer = ListBox1.SelectedIndex
        ' Stops at either end: moving item 0 up gives -1, and moving the last item down reaches
        ' Count.
        If i < 0 Or i + iStep < 0 Or i + iStep >= ListBox1.Items.Count Then Exit Sub
        ' The rows in ListBox2 stay in place; their contents are swapped in the array.
        If TextBoxArray.Text = "Marriage" Then
            SwapRowsAnyArray(ListBox2.Items(i), ListBox2.Items(i + iStep), gArrMarriage)
            SaveMarriage()
        Else
            SwapRowsAnyArray(ListBox2.Items(i), ListBox2.Items(i + iStep), gArrOther)
            SaveOther()
        End If
        Dim sName As String = ListBox1.Items(i)
        ListBox1.Items(i) = ListBox1.Items(i + iStep)
        ListBox1.Items(i + iStep) = sName
        ListBox1.SelectedIndex = i + iStep
        My.Forms.Form1.DoubleClickPerson(giFocalRow, 0)
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveSelected(-1)
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveSelected(1)
    End Sub

    Private Sub fSeeReorderRelationship_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub
End Class
