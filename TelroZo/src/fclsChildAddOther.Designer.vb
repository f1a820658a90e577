<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fclsChildAddOther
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsChildAddOther))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxLeftNotes = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxRightNotes = New System.Windows.Forms.TextBox()
        Me.TextBoxOtherID = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBoxMotherID = New System.Windows.Forms.ComboBox()
        Me.TextBoxFatherID = New System.Windows.Forms.TextBox()
        Me.ComboBoxFatherID = New System.Windows.Forms.ComboBox()
        Me.TextBoxMotherID = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxDOD = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxDOB = New System.Windows.Forms.TextBox()
        Me.TextBoxNewID = New System.Windows.Forms.TextBox()
        Me.TextBoxOtherSurname = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBoxSex = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxForename = New System.Windows.Forms.TextBox()
        Me.TextBoxSurname = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxOtherPersonID = New System.Windows.Forms.TextBox()
        Me.ComboBoxOtherID = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBoxFocalDOD = New System.Windows.Forms.TextBox()
        Me.TextBoxFocalDOB = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBoxSexFocal = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxForenameFocal = New System.Windows.Forms.TextBox()
        Me.TextBoxSurnameFocal = New System.Windows.Forms.TextBox()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveWithoutRelating = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.TextBoxLeftNotes)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.TextBoxRightNotes)
        Me.Panel4.Controls.Add(Me.TextBoxOtherID)
        Me.Panel4.Location = New System.Drawing.Point(13, 371)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(563, 139)
        Me.Panel4.TabIndex = 114
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(217, 13)
        Me.Label16.TabIndex = 113
        Me.Label16.Text = "Notes relating Focal Person to Other Person "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(425, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "Association ID:"
        '
        'TextBoxLeftNotes
        '
        Me.TextBoxLeftNotes.AcceptsReturn = True
        Me.TextBoxLeftNotes.AcceptsTab = True
        Me.TextBoxLeftNotes.Location = New System.Drawing.Point(4, 48)
        Me.TextBoxLeftNotes.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.TextBoxLeftNotes.MinimumSize = New System.Drawing.Size(250, 45)
        Me.TextBoxLeftNotes.Multiline = True
        Me.TextBoxLeftNotes.Name = "TextBoxLeftNotes"
        Me.TextBoxLeftNotes.Size = New System.Drawing.Size(250, 76)
        Me.TextBoxLeftNotes.TabIndex = 111
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 6)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "Association"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(308, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(214, 13)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "Notes relating Other Person to Focal Person"
        '
        'TextBoxRightNotes
        '
        Me.TextBoxRightNotes.AcceptsReturn = True
        Me.TextBoxRightNotes.AcceptsTab = True
        Me.TextBoxRightNotes.Location = New System.Drawing.Point(308, 48)
        Me.TextBoxRightNotes.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TextBoxRightNotes.MinimumSize = New System.Drawing.Size(250, 45)
        Me.TextBoxRightNotes.Multiline = True
        Me.TextBoxRightNotes.Name = "TextBoxRightNotes"
        Me.TextBoxRightNotes.Size = New System.Drawing.Size(250, 76)
        Me.TextBoxRightNotes.TabIndex = 90
        '
        'TextBoxOtherID
        '
        Me.TextBoxOtherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxOtherID.Enabled = False
        Me.TextBoxOtherID.Location = New System.Drawing.Point(506, 3)
        Me.TextBoxOtherID.Margin = New System.Windows.Forms.Padding(2, 3, 1, 3)
        Me.TextBoxOtherID.Multiline = True
        Me.TextBoxOtherID.Name = "TextBoxOtherID"
        Me.TextBoxOtherID.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxOtherID.TabIndex = 88
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.ComboBoxMotherID)
        Me.Panel2.Controls.Add(Me.TextBoxFatherID)
        Me.Panel2.Controls.Add(Me.ComboBoxFatherID)
        Me.Panel2.Controls.Add(Me.TextBoxMotherID)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label20)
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
        Me.Panel2.Location = New System.Drawing.Point(13, 120)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(561, 157)
        Me.Panel2.TabIndex = 112
        '
        'ComboBoxMotherID
        '
        Me.ComboBoxMotherID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMotherID.DropDownWidth = 400
        Me.ComboBoxMotherID.FormattingEnabled = True
        Me.ComboBoxMotherID.Location = New System.Drawing.Point(319, 117)
        Me.ComboBoxMotherID.Name = "ComboBoxMotherID"
        Me.ComboBoxMotherID.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxMotherID.Sorted = True
        Me.ComboBoxMotherID.TabIndex = 77
        '
        'TextBoxFatherID
        '
        Me.TextBoxFatherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxFatherID.Enabled = False
        Me.TextBoxFatherID.Location = New System.Drawing.Point(505, 90)
        Me.TextBoxFatherID.Name = "TextBoxFatherID"
        Me.TextBoxFatherID.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxFatherID.TabIndex = 76
        '
        'ComboBoxFatherID
        '
        Me.ComboBoxFatherID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFatherID.DropDownWidth = 400
        Me.ComboBoxFatherID.FormattingEnabled = True
        Me.ComboBoxFatherID.Location = New System.Drawing.Point(319, 90)
        Me.ComboBoxFatherID.MaximumSize = New System.Drawing.Size(400, 0)
        Me.ComboBoxFatherID.MaxLength = 400
        Me.ComboBoxFatherID.MinimumSize = New System.Drawing.Size(178, 0)
        Me.ComboBoxFatherID.Name = "ComboBoxFatherID"
        Me.ComboBoxFatherID.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxFatherID.Sorted = True
        Me.ComboBoxFatherID.TabIndex = 75
        '
        'TextBoxMotherID
        '
        Me.TextBoxMotherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxMotherID.Enabled = False
        Me.TextBoxMotherID.Location = New System.Drawing.Point(505, 117)
        Me.TextBoxMotherID.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxMotherID.Name = "TextBoxMotherID"
        Me.TextBoxMotherID.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxMotherID.TabIndex = 74
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(277, 93)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "Father"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(274, 120)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "Mother"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(112, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(177, 17)
        Me.CheckBox1.TabIndex = 71
        Me.CheckBox1.Text = "Create a new person in the data"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "New Person"
        '
        'TextBoxDOD
        '
        Me.TextBoxDOD.Location = New System.Drawing.Point(319, 64)
        Me.TextBoxDOD.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxDOD.Multiline = True
        Me.TextBoxDOD.Name = "TextBoxDOD"
        Me.TextBoxDOD.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxDOD.TabIndex = 67
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(240, 68)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Date of Death"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(247, 41)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Date of Birth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(483, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "ID:"
        '
        'TextBoxDOB
        '
        Me.TextBoxDOB.Location = New System.Drawing.Point(319, 38)
        Me.TextBoxDOB.Margin = New System.Windows.Forms.Padding(1, 1, 3, 2)
        Me.TextBoxDOB.Multiline = True
        Me.TextBoxDOB.Name = "TextBoxDOB"
        Me.TextBoxDOB.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxDOB.TabIndex = 48
        '
        'TextBoxNewID
        '
        Me.TextBoxNewID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxNewID.Enabled = False
        Me.TextBoxNewID.Location = New System.Drawing.Point(505, 3)
        Me.TextBoxNewID.Margin = New System.Windows.Forms.Padding(2, 3, 3, 2)
        Me.TextBoxNewID.Name = "TextBoxNewID"
        Me.TextBoxNewID.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxNewID.TabIndex = 45
        Me.TextBoxNewID.TabStop = False
        '
        'TextBoxOtherSurname
        '
        Me.TextBoxOtherSurname.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxOtherSurname.Location = New System.Drawing.Point(100, 117)
        Me.TextBoxOtherSurname.Margin = New System.Windows.Forms.Padding(1, 3, 3, 2)
        Me.TextBoxOtherSurname.Multiline = True
        Me.TextBoxOtherSurname.Name = "TextBoxOtherSurname"
        Me.TextBoxOtherSurname.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxOtherSurname.TabIndex = 69
        Me.TextBoxOtherSurname.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(69, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Sex"
        '
        'ComboBoxSex
        '
        Me.ComboBoxSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSex.FormattingEnabled = True
        Me.ComboBoxSex.Items.AddRange(New Object() {"M", "F", "U"})
        Me.ComboBoxSex.Location = New System.Drawing.Point(100, 38)
        Me.ComboBoxSex.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.ComboBoxSex.Name = "ComboBoxSex"
        Me.ComboBoxSex.Size = New System.Drawing.Size(38, 21)
        Me.ComboBoxSex.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Family name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Forenames"
        '
        'TextBoxForename
        '
        Me.TextBoxForename.Location = New System.Drawing.Point(100, 64)
        Me.TextBoxForename.Margin = New System.Windows.Forms.Padding(2, 2, 3, 3)
        Me.TextBoxForename.Name = "TextBoxForename"
        Me.TextBoxForename.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxForename.TabIndex = 46
        '
        'TextBoxSurname
        '
        Me.TextBoxSurname.Location = New System.Drawing.Point(100, 90)
        Me.TextBoxSurname.Name = "TextBoxSurname"
        Me.TextBoxSurname.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxSurname.TabIndex = 47
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.TextBoxOtherPersonID)
        Me.Panel3.Controls.Add(Me.ComboBoxOtherID)
        Me.Panel3.Location = New System.Drawing.Point(13, 284)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(561, 80)
        Me.Panel3.TabIndex = 113
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(483, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "ID:"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(112, 4)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(1, 3, 3, 1)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox2.TabIndex = 109
        Me.CheckBox2.Text = "Use a person already in the data"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 16)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Existing Person"
        '
        'TextBoxOtherPersonID
        '
        Me.TextBoxOtherPersonID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxOtherPersonID.Enabled = False
        Me.TextBoxOtherPersonID.Location = New System.Drawing.Point(505, 3)
        Me.TextBoxOtherPersonID.Name = "TextBoxOtherPersonID"
        Me.TextBoxOtherPersonID.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxOtherPersonID.TabIndex = 105
        '
        'ComboBoxOtherID
        '
        Me.ComboBoxOtherID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOtherID.Enabled = False
        Me.ComboBoxOtherID.FormattingEnabled = True
        Me.ComboBoxOtherID.Location = New System.Drawing.Point(100, 36)
        Me.ComboBoxOtherID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.ComboBoxOtherID.Name = "ComboBoxOtherID"
        Me.ComboBoxOtherID.Size = New System.Drawing.Size(366, 21)
        Me.ComboBoxOtherID.Sorted = True
        Me.ComboBoxOtherID.TabIndex = 104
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
        Me.Panel1.Controls.Add(Me.ComboBoxSexFocal)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TextBoxForenameFocal)
        Me.Panel1.Controls.Add(Me.TextBoxSurnameFocal)
        Me.Panel1.Location = New System.Drawing.Point(13, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(561, 100)
        Me.Panel1.TabIndex = 111
        '
        'TextBoxFocalDOD
        '
        Me.TextBoxFocalDOD.Location = New System.Drawing.Point(334, 70)
        Me.TextBoxFocalDOD.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TextBoxFocalDOD.Name = "TextBoxFocalDOD"
        Me.TextBoxFocalDOD.ReadOnly = True
        Me.TextBoxFocalDOD.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxFocalDOD.TabIndex = 103
        '
        'TextBoxFocalDOB
        '
        Me.TextBoxFocalDOB.Location = New System.Drawing.Point(334, 46)
        Me.TextBoxFocalDOB.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.TextBoxFocalDOB.Name = "TextBoxFocalDOB"
        Me.TextBoxFocalDOB.ReadOnly = True
        Me.TextBoxFocalDOB.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxFocalDOB.TabIndex = 102
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 16)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Focal Person"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(253, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 13)
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "Date of Death"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(260, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "Date of Birth"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(70, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 13)
        Me.Label15.TabIndex = 87
        Me.Label15.Text = "Sex"
        '
        'ComboBoxSexFocal
        '
        Me.ComboBoxSexFocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSexFocal.Enabled = False
        Me.ComboBoxSexFocal.FormattingEnabled = True
        Me.ComboBoxSexFocal.Items.AddRange(New Object() {"M", "F", "U"})
        Me.ComboBoxSexFocal.Location = New System.Drawing.Point(100, 21)
        Me.ComboBoxSexFocal.Name = "ComboBoxSexFocal"
        Me.ComboBoxSexFocal.Size = New System.Drawing.Size(38, 21)
        Me.ComboBoxSexFocal.TabIndex = 79
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(47, 73)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 77
        Me.Label22.Text = "Surname"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(36, 49)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 76
        Me.Label23.Text = "Forenames"
        '
        'TextBoxForenameFocal
        '
        Me.TextBoxForenameFocal.Location = New System.Drawing.Point(100, 46)
        Me.TextBoxForenameFocal.Margin = New System.Windows.Forms.Padding(2, 3, 3, 3)
        Me.TextBoxForenameFocal.Name = "TextBoxForenameFocal"
        Me.TextBoxForenameFocal.ReadOnly = True
        Me.TextBoxForenameFocal.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxForenameFocal.TabIndex = 73
        '
        'TextBoxSurnameFocal
        '
        Me.TextBoxSurnameFocal.Location = New System.Drawing.Point(100, 70)
        Me.TextBoxSurnameFocal.Margin = New System.Windows.Forms.Padding(2, 3, 3, 3)
        Me.TextBoxSurnameFocal.Name = "TextBoxSurnameFocal"
        Me.TextBoxSurnameFocal.ReadOnly = True
        Me.TextBoxSurnameFocal.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxSurnameFocal.TabIndex = 74
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(402, 515)
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(174, 28)
        Me.btnUndo.TabIndex = 116
        Me.btnUndo.Text = "Leave without saving"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(218, 515)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(174, 28)
        Me.btnSave.TabIndex = 115
        Me.btnSave.Text = "Save Person and Association"
        '
        'btnSaveWithoutRelating
        '
        Me.btnSaveWithoutRelating.Location = New System.Drawing.Point(34, 515)
        Me.btnSaveWithoutRelating.Name = "btnSaveWithoutRelating"
        Me.btnSaveWithoutRelating.Size = New System.Drawing.Size(174, 28)
        Me.btnSaveWithoutRelating.TabIndex = 117
        Me.btnSaveWithoutRelating.Text = "Save without Associating"
        '
        'fclsChildAddOther
        '
        Me.ClientSize = New System.Drawing.Size(589, 551)
        Me.Controls.Add(Me.btnSaveWithoutRelating)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsChildAddOther"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Association"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRightNotes As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOtherID As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDOD As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDOB As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNewID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOtherSurname As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxForename As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurname As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOtherPersonID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxOtherID As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxFocalDOD As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFocalDOB As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSexFocal As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxForenameFocal As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurnameFocal As System.Windows.Forms.TextBox
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TextBoxLeftNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnSaveWithoutRelating As System.Windows.Forms.Button
    Friend WithEvents ComboBoxMotherID As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxFatherID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxFatherID As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxMotherID As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
