''' <summary>
''' Help window whose only behaviour is following the topmost setting.
''' </summary>
Public Class frmHelp

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = gbTopmost
    End Sub

End Class
