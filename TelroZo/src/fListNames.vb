''' <summary>
''' Lets the user pick one entry from ListBox1, by OK or by double-click; a choice that is missing
''' or blank shows a message and keeps the dialog open.
''' </summary>
Public Class fListNames
    Public sPartOfName As String = ""

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, ListBox1.DoubleClick
        ' A blank entry comes from two spaces in a row in the name.
        If ListBox1.SelectedIndex < 0 OrElse Trim(ListBox1.SelectedItem) = "" Then
            MsgBox("Please choose one of the names.", MsgBoxStyle.Information, MB)
            Exit Sub
        End If
        ' The choice is kept in this public field, so it can still be read once the dialog has
        ' returned OK.
        sPartOfName = ListBox1.SelectedItem
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub fListNames_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub
End Class
