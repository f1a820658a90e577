''' <summary>
''' On load, follows the shared gbTopmost flag for staying above other windows.
''' </summary>
Public Class fAddSourceDialog

    Private Sub fAddSourceDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub
End Class
