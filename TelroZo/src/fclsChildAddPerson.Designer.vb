<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fclsChildAddPerson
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsChildAddPerson))
        Me.TextBoxNewID = New System.Windows.Forms.TextBox
        Me.TextBoxForename = New System.Windows.Forms.TextBox
        Me.TextBoxSurname = New System.Windows.Forms.TextBox
        Me.TextBoxDOB = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnUndo = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxSex = New System.Windows.Forms.ComboBox
        Me.TextBoxNotes = New System.Windows.Forms.TextBox
        Me.TextBoxPrivateNotes = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBoxMotherID = New System.Windows.Forms.TextBox
        Me.TextBoxDOD = New System.Windows.Forms.TextBox
        Me.TextBoxWhereBorn = New System.Windows.Forms.TextBox
        Me.TextBoxOtherSurname = New System.Windows.Forms.TextBox
        Me.ComboBoxFatherID = New System.Windows.Forms.ComboBox
        Me.TextBoxFatherID = New System.Windows.Forms.TextBox
        Me.ComboBoxMotherID = New System.Windows.Forms.ComboBox
        Me.lblPresumed = New System.Windows.Forms.Label
        Me.TextBoxWhereDied = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblNoParent = New System.Windows.Forms.Label
        Me.TextBoxBriefNote = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextBoxNewID
        '
        Me.TextBoxNewID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxNewID.Enabled = False
        Me.TextBoxNewID.Location = New System.Drawing.Point(418, 6)
        Me.TextBoxNewID.Multiline = True
        Me.TextBoxNewID.Name = "TextBoxNewID"
        Me.TextBoxNewID.Size = New System.Drawing.Size(33, 20)
        Me.TextBoxNewID.TabIndex = 7
        '
        'TextBoxForename
        '
        Me.TextBoxForename.Location = New System.Drawing.Point(117, 36)
        Me.TextBoxForename.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.TextBoxForename.Name = "TextBoxForename"
        Me.TextBoxForename.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxForename.TabIndex = 1
        '
        'TextBoxSurname
        '
        Me.TextBoxSurname.Location = New System.Drawing.Point(117, 61)
        Me.TextBoxSurname.Name = "TextBoxSurname"
        Me.TextBoxSurname.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxSurname.TabIndex = 2
        '
        'TextBoxDOB
        '
        Me.TextBoxDOB.Location = New System.Drawing.Point(117, 111)
        Me.TextBoxDOB.Margin = New System.Windows.Forms.Padding(1, 3, 3, 2)
        Me.TextBoxDOB.Multiline = True
        Me.TextBoxDOB.Name = "TextBoxDOB"
        Me.TextBoxDOB.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxDOB.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(187, 443)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(131, 28)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save and Return"
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(320, 443)
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(131, 28)
        Me.btnUndo.TabIndex = 13
        Me.btnUndo.Text = "Leave without saving"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(392, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "ID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Forenames"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Family Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 114)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Date Birth/Earliest"
        '
        'ComboBoxSex
        '
        Me.ComboBoxSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSex.FormattingEnabled = True
        Me.ComboBoxSex.Items.AddRange(New Object() {"M", "F", "U"})
        Me.ComboBoxSex.Location = New System.Drawing.Point(117, 9)
        Me.ComboBoxSex.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.ComboBoxSex.Name = "ComboBoxSex"
        Me.ComboBoxSex.Size = New System.Drawing.Size(38, 21)
        Me.ComboBoxSex.TabIndex = 0
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.AcceptsReturn = True
        Me.TextBoxNotes.AcceptsTab = True
        Me.TextBoxNotes.Location = New System.Drawing.Point(117, 298)
        Me.TextBoxNotes.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New System.Drawing.Size(334, 75)
        Me.TextBoxNotes.TabIndex = 10
        '
        'TextBoxPrivateNotes
        '
        Me.TextBoxPrivateNotes.AcceptsReturn = True
        Me.TextBoxPrivateNotes.AcceptsTab = True
        Me.TextBoxPrivateNotes.Location = New System.Drawing.Point(117, 380)
        Me.TextBoxPrivateNotes.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TextBoxPrivateNotes.Multiline = True
        Me.TextBoxPrivateNotes.Name = "TextBoxPrivateNotes"
        Me.TextBoxPrivateNotes.Size = New System.Drawing.Size(334, 51)
        Me.TextBoxPrivateNotes.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 239)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "ID of Mother"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(44, 139)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Where Born"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 164)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Date Death/Last"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(45, 214)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "ID of Father"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(83, 14)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Sex"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(76, 298)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Notes"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(38, 380)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Private Notes"
        '
        'TextBoxMotherID
        '
        Me.TextBoxMotherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxMotherID.Enabled = False
        Me.TextBoxMotherID.Location = New System.Drawing.Point(5, 237)
        Me.TextBoxMotherID.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxMotherID.MinimumSize = New System.Drawing.Size(0, 21)
        Me.TextBoxMotherID.Name = "TextBoxMotherID"
        Me.TextBoxMotherID.Size = New System.Drawing.Size(34, 21)
        Me.TextBoxMotherID.TabIndex = 37
        Me.TextBoxMotherID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxDOD
        '
        Me.TextBoxDOD.Location = New System.Drawing.Point(117, 161)
        Me.TextBoxDOD.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxDOD.Multiline = True
        Me.TextBoxDOD.Name = "TextBoxDOD"
        Me.TextBoxDOD.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxDOD.TabIndex = 6
        '
        'TextBoxWhereBorn
        '
        Me.TextBoxWhereBorn.Location = New System.Drawing.Point(117, 136)
        Me.TextBoxWhereBorn.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.TextBoxWhereBorn.Multiline = True
        Me.TextBoxWhereBorn.Name = "TextBoxWhereBorn"
        Me.TextBoxWhereBorn.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxWhereBorn.TabIndex = 5
        '
        'TextBoxOtherSurname
        '
        Me.TextBoxOtherSurname.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxOtherSurname.Location = New System.Drawing.Point(117, 86)
        Me.TextBoxOtherSurname.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxOtherSurname.Multiline = True
        Me.TextBoxOtherSurname.Name = "TextBoxOtherSurname"
        Me.TextBoxOtherSurname.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxOtherSurname.TabIndex = 3
        Me.TextBoxOtherSurname.Visible = False
        '
        'ComboBoxFatherID
        '
        Me.ComboBoxFatherID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFatherID.DropDownWidth = 260
        Me.ComboBoxFatherID.FormattingEnabled = True
        Me.ComboBoxFatherID.Location = New System.Drawing.Point(117, 211)
        Me.ComboBoxFatherID.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.ComboBoxFatherID.Name = "ComboBoxFatherID"
        Me.ComboBoxFatherID.Size = New System.Drawing.Size(271, 21)
        Me.ComboBoxFatherID.Sorted = True
        Me.ComboBoxFatherID.TabIndex = 8
        '
        'TextBoxFatherID
        '
        Me.TextBoxFatherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxFatherID.Enabled = False
        Me.TextBoxFatherID.Location = New System.Drawing.Point(5, 211)
        Me.TextBoxFatherID.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxFatherID.MinimumSize = New System.Drawing.Size(0, 21)
        Me.TextBoxFatherID.Name = "TextBoxFatherID"
        Me.TextBoxFatherID.Size = New System.Drawing.Size(34, 21)
        Me.TextBoxFatherID.TabIndex = 43
        Me.TextBoxFatherID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxMotherID
        '
        Me.ComboBoxMotherID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMotherID.DropDownWidth = 260
        Me.ComboBoxMotherID.FormattingEnabled = True
        Me.ComboBoxMotherID.Location = New System.Drawing.Point(117, 237)
        Me.ComboBoxMotherID.Margin = New System.Windows.Forms.Padding(0, 1, 3, 2)
        Me.ComboBoxMotherID.Name = "ComboBoxMotherID"
        Me.ComboBoxMotherID.Size = New System.Drawing.Size(271, 21)
        Me.ComboBoxMotherID.Sorted = True
        Me.ComboBoxMotherID.TabIndex = 9
        '
        'lblPresumed
        '
        Me.lblPresumed.AutoSize = True
        Me.lblPresumed.BackColor = System.Drawing.Color.DarkOrange
        Me.lblPresumed.Location = New System.Drawing.Point(394, 211)
        Me.lblPresumed.Name = "lblPresumed"
        Me.lblPresumed.Size = New System.Drawing.Size(57, 13)
        Me.lblPresumed.TabIndex = 45
        Me.lblPresumed.Text = "Presumed."
        Me.lblPresumed.Visible = False
        '
        'TextBoxWhereDied
        '
        Me.TextBoxWhereDied.Location = New System.Drawing.Point(117, 186)
        Me.TextBoxWhereDied.Name = "TextBoxWhereDied"
        Me.TextBoxWhereDied.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxWhereDied.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 189)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Where Died"
        '
        'lblNoParent
        '
        Me.lblNoParent.AutoSize = True
        Me.lblNoParent.BackColor = System.Drawing.Color.LightYellow
        Me.lblNoParent.Location = New System.Drawing.Point(271, 36)
        Me.lblNoParent.MaximumSize = New System.Drawing.Size(180, 144)
        Me.lblNoParent.MinimumSize = New System.Drawing.Size(180, 144)
        Me.lblNoParent.Name = "lblNoParent"
        Me.lblNoParent.Size = New System.Drawing.Size(180, 144)
        Me.lblNoParent.TabIndex = 48
        Me.lblNoParent.Text = resources.GetString("lblNoParent.Text")
        Me.lblNoParent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoParent.Visible = False
        '
        'TextBoxBriefNote
        '
        Me.TextBoxBriefNote.Location = New System.Drawing.Point(117, 273)
        Me.TextBoxBriefNote.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.TextBoxBriefNote.Multiline = True
        Me.TextBoxBriefNote.Name = "TextBoxBriefNote"
        Me.TextBoxBriefNote.Size = New System.Drawing.Size(334, 21)
        Me.TextBoxBriefNote.TabIndex = 49
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 273)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Brief Note"
        '
        'fclsChildAddPerson
        '
        Me.ClientSize = New System.Drawing.Size(468, 478)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxBriefNote)
        Me.Controls.Add(Me.lblNoParent)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxWhereDied)
        Me.Controls.Add(Me.lblPresumed)
        Me.Controls.Add(Me.ComboBoxMotherID)
        Me.Controls.Add(Me.TextBoxFatherID)
        Me.Controls.Add(Me.ComboBoxFatherID)
        Me.Controls.Add(Me.TextBoxOtherSurname)
        Me.Controls.Add(Me.TextBoxWhereBorn)
        Me.Controls.Add(Me.TextBoxDOD)
        Me.Controls.Add(Me.TextBoxMotherID)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxPrivateNotes)
        Me.Controls.Add(Me.TextBoxNotes)
        Me.Controls.Add(Me.ComboBoxSex)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TextBoxForename)
        Me.Controls.Add(Me.TextBoxSurname)
        Me.Controls.Add(Me.TextBoxDOB)
        Me.Controls.Add(Me.TextBoxNewID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsChildAddPerson"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "New Person"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxNewID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxForename As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurname As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDOB As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSex As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPrivateNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMotherID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDOD As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxWhereBorn As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOtherSurname As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxFatherID As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxFatherID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxMotherID As System.Windows.Forms.ComboBox
    Friend WithEvents lblPresumed As System.Windows.Forms.Label
    Friend WithEvents TextBoxWhereDied As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNoParent As System.Windows.Forms.Label
    Friend WithEvents TextBoxBriefNote As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
