''' <summary>
''' A three-button dialogue whose actions depend on its caption, set before it is shown. For "Add
''' Media" and "Remove or Unlink Media", the first two buttons put an action keyword in the shared
''' gsDialogueReturn and close the form, and the third clears it and closes. The caller reads
''' gsDialogueReturn after the form closes, and for "AddURL" also reads the typed text from gsURL.
''' Under any other caption, the first two buttons do nothing.
''' </summary>
Public Class fDialogue3Buttons

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        gsDialogueReturn = ""
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TextDesc As String
        TextDesc = Me.Text
        Select Case TextDesc
            Case "Add Media"
                gsDialogueReturn = "AddSource"
                Me.Close()
            Case "Remove or Unlink Media"
                gsDialogueReturn = "DeleteSource"
                Me.Close()
        End Select

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim TextDesc As String
        Dim Http As String
        TextDesc = Me.Text
        Select Case TextDesc
            Case "Add Media"
                ' User wishes to add URL (or some other text)
                gsDialogueReturn = "AddURL"
                Http = Microsoft.VisualBasic.Left(Me.TextBox2.Text, 4)
                If Http = "www." Or Http = "http" Then
                    ' Continue
                Else
                    MsgBox("A valid URL must begin with http or www.", MsgBoxStyle.Information, "XY Family Tree")
                    ' Clearing the keyword and leaving without closing keeps the form open, so the
                    ' user can correct the text.
                    gsDialogueReturn = ""
                    Exit Sub
                End If
                gsURL = Me.TextBox2.Text
                Me.Close()
            Case "Remove or Unlink Media"
                ' User wishes to delete default media or URL
                gsDialogueReturn = "DeleteDefault"
                Me.Close()
        End Select

    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        ' Focusing the box wipes its contents, including anything typed earlier.
        Me.TextBox2.Text = ""

    End Sub

    Private Sub fDialogue3Buttons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
        ' The help link about the Links folder appears only under the "Add Media" caption.
        If Me.Text = "Add Media" Then
            Me.LinkLabel1.Visible = True
        Else
            Me.LinkLabel1.Visible = False
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim Msg As String
        Msg = "If your file is stored in your Links folder" & vbNewLine
        Msg = Msg & "it will also work if you run XY from a USB key." & vbNewLine
        Msg = Msg & "And it makes it easier to backup all your data."

        MsgBox(Msg, vbOKOnly + vbInformation)

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Once the user types, pressing Enter fires Button2.
        Me.AcceptButton = Me.Button2
    End Sub
End Class
