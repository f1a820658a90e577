<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fclsChildOther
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsChildOther))
        Me.lblFemale = New System.Windows.Forms.Label
        Me.lblMale = New System.Windows.Forms.Label
        Me.TextBoxMarriageRow = New System.Windows.Forms.TextBox
        Me.TextBoxOtherRightNotes = New System.Windows.Forms.TextBox
        Me.TextBoxOtherLeftNotes = New System.Windows.Forms.TextBox
        Me.lblPartyB = New System.Windows.Forms.Label
        Me.lblPartyA = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUndo = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.TextBoxOtherRow = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxOtherID = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblFemale
        '
        Me.lblFemale.AutoSize = True
        Me.lblFemale.Location = New System.Drawing.Point(-54, 51)
        Me.lblFemale.Name = "lblFemale"
        Me.lblFemale.Size = New System.Drawing.Size(39, 13)
        Me.lblFemale.TabIndex = 22
        Me.lblFemale.Text = "Label2"
        '
        'lblMale
        '
        Me.lblMale.AutoSize = True
        Me.lblMale.Location = New System.Drawing.Point(-54, 32)
        Me.lblMale.Name = "lblMale"
        Me.lblMale.Size = New System.Drawing.Size(39, 13)
        Me.lblMale.TabIndex = 21
        Me.lblMale.Text = "Label1"
        '
        'TextBoxMarriageRow
        '
        Me.TextBoxMarriageRow.Location = New System.Drawing.Point(-54, 5)
        Me.TextBoxMarriageRow.Name = "TextBoxMarriageRow"
        Me.TextBoxMarriageRow.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxMarriageRow.TabIndex = 20
        '
        'TextBoxOtherRightNotes
        '
        Me.TextBoxOtherRightNotes.AcceptsReturn = True
        Me.TextBoxOtherRightNotes.AcceptsTab = True
        Me.TextBoxOtherRightNotes.Location = New System.Drawing.Point(224, 67)
        Me.TextBoxOtherRightNotes.Multiline = True
        Me.TextBoxOtherRightNotes.Name = "TextBoxOtherRightNotes"
        Me.TextBoxOtherRightNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxOtherRightNotes.Size = New System.Drawing.Size(200, 160)
        Me.TextBoxOtherRightNotes.TabIndex = 27
        '
        'TextBoxOtherLeftNotes
        '
        Me.TextBoxOtherLeftNotes.AcceptsReturn = True
        Me.TextBoxOtherLeftNotes.AcceptsTab = True
        Me.TextBoxOtherLeftNotes.Location = New System.Drawing.Point(14, 67)
        Me.TextBoxOtherLeftNotes.Multiline = True
        Me.TextBoxOtherLeftNotes.Name = "TextBoxOtherLeftNotes"
        Me.TextBoxOtherLeftNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxOtherLeftNotes.Size = New System.Drawing.Size(203, 160)
        Me.TextBoxOtherLeftNotes.TabIndex = 23
        '
        'lblPartyB
        '
        Me.lblPartyB.AutoEllipsis = True
        Me.lblPartyB.AutoSize = True
        Me.lblPartyB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartyB.Location = New System.Drawing.Point(220, 46)
        Me.lblPartyB.Margin = New System.Windows.Forms.Padding(1, 1, 3, 2)
        Me.lblPartyB.Name = "lblPartyB"
        Me.lblPartyB.Size = New System.Drawing.Size(69, 16)
        Me.lblPartyB.TabIndex = 29
        Me.lblPartyB.Text = "Label2 cc"
        '
        'lblPartyA
        '
        Me.lblPartyA.AutoSize = True
        Me.lblPartyA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartyA.Location = New System.Drawing.Point(12, 46)
        Me.lblPartyA.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.lblPartyA.Name = "lblPartyA"
        Me.lblPartyA.Size = New System.Drawing.Size(51, 16)
        Me.lblPartyA.TabIndex = 28
        Me.lblPartyA.Text = "Label1"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(153, 234)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(131, 28)
        Me.btnDelete.TabIndex = 34
        Me.btnDelete.Text = "Delete this Association"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete the record of this association, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "leaving both parties in the database.")
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(293, 234)
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(1, 2, 3, 2)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(131, 28)
        Me.btnUndo.TabIndex = 33
        Me.btnUndo.Text = "Leave without Saving"
        Me.ToolTip1.SetToolTip(Me.btnUndo, "Return to previous form without saving any changes.")
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(13, 234)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(131, 28)
        Me.btnSave.TabIndex = 32
        Me.btnSave.Text = "Save and Return"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save any changes and return to previous form.")
        '
        'TextBoxOtherRow
        '
        Me.TextBoxOtherRow.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxOtherRow.Enabled = False
        Me.TextBoxOtherRow.Location = New System.Drawing.Point(375, 27)
        Me.TextBoxOtherRow.Name = "TextBoxOtherRow"
        Me.TextBoxOtherRow.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxOtherRow.TabIndex = 35
        Me.TextBoxOtherRow.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(291, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Association ID:"
        '
        'TextBoxOtherID
        '
        Me.TextBoxOtherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxOtherID.Enabled = False
        Me.TextBoxOtherID.Location = New System.Drawing.Point(375, 3)
        Me.TextBoxOtherID.Name = "TextBoxOtherID"
        Me.TextBoxOtherID.Size = New System.Drawing.Size(47, 20)
        Me.TextBoxOtherID.TabIndex = 37
        '
        'fclsChildOther
        '
        Me.ClientSize = New System.Drawing.Size(436, 273)
        Me.Controls.Add(Me.TextBoxOtherID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxOtherRow)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblPartyB)
        Me.Controls.Add(Me.lblPartyA)
        Me.Controls.Add(Me.TextBoxOtherRightNotes)
        Me.Controls.Add(Me.TextBoxOtherLeftNotes)
        Me.Controls.Add(Me.lblFemale)
        Me.Controls.Add(Me.lblMale)
        Me.Controls.Add(Me.TextBoxMarriageRow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsChildOther"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Notes about the Association"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFemale As System.Windows.Forms.Label
    Friend WithEvents lblMale As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarriageRow As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOtherRightNotes As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOtherLeftNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyB As System.Windows.Forms.Label
    Friend WithEvents lblPartyA As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TextBoxOtherRow As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxOtherID As System.Windows.Forms.TextBox
End Class
