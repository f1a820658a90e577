Option Strict Off
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose, never from the finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
    Dim CtlArray As New ArrayList
    ''' <summary>
    ''' Bounds are upper indexes, so this array is 5 by 1: first index 0 to 4, second only 0.
    ''' </summary>
    Dim garrMyControls(4, 0) As Integer
    Dim mbDoubleClickedPerson As Boolean = False
    Dim msMessage As String = ""
    Dim msLatest As String = ""
    Dim miFlagLatest As Integer = 0
End Class
