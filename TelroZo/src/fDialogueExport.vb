' Windows Forms dialog for exporting, whose designer-declared controls (buttons, labels, group
' boxes, a combo box and a check box) are declared WithEvents so handlers can attach to them. It
' also carries a shell32 FindExecutable import and its return codes, for finding the program
' registered for a file, plus two fixed message texts. The constructor builds the controls first,
' and Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fDialogueExport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnColorChild1 As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxIDClusterSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnIDClusterColor As System.Windows.Forms.Button
    Friend WithEvents lblIDCluster As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxShowBackground As System.Windows.Forms.CheckBox
    Friend WithEvents btnGoPro As System.Windows.Forms.Button

#Region " module level variables"
    '--------- Module level variables -------------

    Dim m_iListRow As Integer = 0
    ' -------  Module constants ------------

    Dim m_arrList(,) As String = New String(7, 0) {}


#End Region

#Region "Run it using the standard application pointed to in the registry"

#Region "DLL  Declarations"


    ''' <summary>
    ''' Declared Auto so the ANSI or Unicode entry point matches the platform. The result buffer
    ''' should hold at least MAX_PATH characters, and a return value of 32 or less means failure.
    ''' </summary>
    Private Declare Auto Function FindExecutable Lib "shell32.dll" _
      (ByVal lpFile As String, ByVal lpDirectory As String, _
      ByVal lpResult As System.Text.StringBuilder) As Int32


    ''' <summary>
    ''' Failure codes FindExecutable can return: file not found, no association, and out of memory.
    ''' </summary>
    Private Const SE_ERR_FNF As Integer = 2
    Private Const SE_ERR_NOASSOC As Integer = 31
    Private Const SE_ERR_OOM As Integer = 8
    Private Const MAX_PATH As Integer = 260

#End Region

#End Region

    Const mstrMessage As String = "This is a bonus feature of XY Family Tree." & vbCrLf & _
            "It will become enabled when you enter your " & vbCrLf & _
            "key code, a reward for making a donation." & vbCrLf & _
            "On the main form choose Help > Donate..."

    ''' <summary>
    ''' Line breaks use &lt;br&gt; tags, so the text reads correctly only when rendered as HTML.
    ''' </summary>
    Const mstrWrongBrowser As String = "If you can see this text your browser does not support <br>" & _
            "the latest standards and cannot show the connecting lines.<br>" & _
            "Please select a different browser using Tools > Options > Browser"


    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips disposal when no component container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
