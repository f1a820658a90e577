<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fclsChildAddMarriage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsChildAddMarriage))
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.TextBoxOtherSurname = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBoxSex = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxForename = New System.Windows.Forms.TextBox()
        Me.TextBoxSurname = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxForenameSpouse = New System.Windows.Forms.TextBox()
        Me.TextBoxSurnameSpouse = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBoxSexSpouse = New System.Windows.Forms.ComboBox()
        Me.TextBoxMarriageID = New System.Windows.Forms.TextBox()
        Me.TextBoxMarriageNotes = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxMarriageStart = New System.Windows.Forms.TextBox()
        Me.TextBoxMarriageEnd = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBoxSpouseID = New System.Windows.Forms.ComboBox()
        Me.TextBoxSpouseID = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBoxFocalDOD = New System.Windows.Forms.TextBox()
        Me.TextBoxFocalDOB = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxNewID = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TextBoxDOB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxDOD = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUndo
        '
        resources.ApplyResources(Me.btnUndo, "btnUndo")
        Me.btnUndo.Name = "btnUndo"
        '
        'TextBoxOtherSurname
        '
        Me.TextBoxOtherSurname.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.TextBoxOtherSurname, "TextBoxOtherSurname")
        Me.TextBoxOtherSurname.Name = "TextBoxOtherSurname"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'ComboBoxSex
        '
        Me.ComboBoxSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSex.FormattingEnabled = True
        Me.ComboBoxSex.Items.AddRange(New Object() {resources.GetString("ComboBoxSex.Items"), resources.GetString("ComboBoxSex.Items1"), resources.GetString("ComboBoxSex.Items2")})
        resources.ApplyResources(Me.ComboBoxSex, "ComboBoxSex")
        Me.ComboBoxSex.Name = "ComboBoxSex"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TextBoxForename
        '
        resources.ApplyResources(Me.TextBoxForename, "TextBoxForename")
        Me.TextBoxForename.Name = "TextBoxForename"
        '
        'TextBoxSurname
        '
        resources.ApplyResources(Me.TextBoxSurname, "TextBoxSurname")
        Me.TextBoxSurname.Name = "TextBoxSurname"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TextBoxForenameSpouse
        '
        resources.ApplyResources(Me.TextBoxForenameSpouse, "TextBoxForenameSpouse")
        Me.TextBoxForenameSpouse.Name = "TextBoxForenameSpouse"
        Me.TextBoxForenameSpouse.ReadOnly = True
        '
        'TextBoxSurnameSpouse
        '
        resources.ApplyResources(Me.TextBoxSurnameSpouse, "TextBoxSurnameSpouse")
        Me.TextBoxSurnameSpouse.Name = "TextBoxSurnameSpouse"
        Me.TextBoxSurnameSpouse.ReadOnly = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'ComboBoxSexSpouse
        '
        Me.ComboBoxSexSpouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxSexSpouse, "ComboBoxSexSpouse")
        Me.ComboBoxSexSpouse.FormattingEnabled = True
        Me.ComboBoxSexSpouse.Items.AddRange(New Object() {resources.GetString("ComboBoxSexSpouse.Items"), resources.GetString("ComboBoxSexSpouse.Items1"), resources.GetString("ComboBoxSexSpouse.Items2")})
        Me.ComboBoxSexSpouse.Name = "ComboBoxSexSpouse"
        Me.ComboBoxSexSpouse.TabStop = False
        '
        'TextBoxMarriageID
        '
        Me.TextBoxMarriageID.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TextBoxMarriageID, "TextBoxMarriageID")
        Me.TextBoxMarriageID.Name = "TextBoxMarriageID"
        Me.TextBoxMarriageID.TabStop = False
        '
        'TextBoxMarriageNotes
        '
        Me.TextBoxMarriageNotes.AcceptsReturn = True
        Me.TextBoxMarriageNotes.AcceptsTab = True
        resources.ApplyResources(Me.TextBoxMarriageNotes, "TextBoxMarriageNotes")
        Me.TextBoxMarriageNotes.MinimumSize = New System.Drawing.Size(288, 45)
        Me.TextBoxMarriageNotes.Name = "TextBoxMarriageNotes"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TextBoxMarriageStart
        '
        resources.ApplyResources(Me.TextBoxMarriageStart, "TextBoxMarriageStart")
        Me.TextBoxMarriageStart.Name = "TextBoxMarriageStart"
        '
        'TextBoxMarriageEnd
        '
        resources.ApplyResources(Me.TextBoxMarriageEnd, "TextBoxMarriageEnd")
        Me.TextBoxMarriageEnd.Name = "TextBoxMarriageEnd"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'ComboBoxSpouseID
        '
        Me.ComboBoxSpouseID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSpouseID.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxSpouseID, "ComboBoxSpouseID")
        Me.ComboBoxSpouseID.Name = "ComboBoxSpouseID"
        Me.ComboBoxSpouseID.Sorted = True
        '
        'TextBoxSpouseID
        '
        Me.TextBoxSpouseID.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TextBoxSpouseID, "TextBoxSpouseID")
        Me.TextBoxSpouseID.Name = "TextBoxSpouseID"
        Me.TextBoxSpouseID.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TextBoxFocalDOD)
        Me.Panel1.Controls.Add(Me.TextBoxFocalDOB)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.ComboBoxSexSpouse)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TextBoxForenameSpouse)
        Me.Panel1.Controls.Add(Me.TextBoxSurnameSpouse)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TextBoxFocalDOD
        '
        resources.ApplyResources(Me.TextBoxFocalDOD, "TextBoxFocalDOD")
        Me.TextBoxFocalDOD.Name = "TextBoxFocalDOD"
        Me.TextBoxFocalDOD.ReadOnly = True
        '
        'TextBoxFocalDOB
        '
        resources.ApplyResources(Me.TextBoxFocalDOB, "TextBoxFocalDOB")
        Me.TextBoxFocalDOB.Name = "TextBoxFocalDOB"
        Me.TextBoxFocalDOB.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.TextBoxSpouseID)
        Me.Panel3.Controls.Add(Me.ComboBoxSpouseID)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'TextBoxNewID
        '
        Me.TextBoxNewID.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TextBoxNewID, "TextBoxNewID")
        Me.TextBoxNewID.Name = "TextBoxNewID"
        Me.TextBoxNewID.TabStop = False
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'TextBoxDOB
        '
        resources.ApplyResources(Me.TextBoxDOB, "TextBoxDOB")
        Me.TextBoxDOB.Name = "TextBoxDOB"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TextBoxDOD
        '
        resources.ApplyResources(Me.TextBoxDOD, "TextBoxDOD")
        Me.TextBoxDOD.Name = "TextBoxDOD"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TextBoxDOD)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TextBoxDOB)
        Me.Panel2.Controls.Add(Me.TextBoxNewID)
        Me.Panel2.Controls.Add(Me.TextBoxOtherSurname)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.ComboBoxSex)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextBoxForename)
        Me.Panel2.Controls.Add(Me.TextBoxSurname)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Name = "CheckBox1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.TextBoxMarriageEnd)
        Me.Panel4.Controls.Add(Me.TextBoxMarriageStart)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.TextBoxMarriageNotes)
        Me.Panel4.Controls.Add(Me.TextBoxMarriageID)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'fclsChildAddMarriage
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsChildAddMarriage"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBoxOtherSurname As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxForename As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurname As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxForenameSpouse As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurnameSpouse As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSexSpouse As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxMarriageID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMarriageNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarriageStart As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMarriageEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents ComboBoxSpouseID As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxSpouseID As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxNewID As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TextBoxDOB As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDOD As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxFocalDOD As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFocalDOB As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
