<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fclsChildMarriage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsChildMarriage))
        Me.TextBoxMarriageRow = New System.Windows.Forms.TextBox
        Me.lblMale = New System.Windows.Forms.Label
        Me.lblFemale = New System.Windows.Forms.Label
        Me.TextBoxMarriageNotes = New System.Windows.Forms.TextBox
        Me.btnUndo = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblMarried = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxMarriageDate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxMarriageEnd = New System.Windows.Forms.TextBox
        Me.TextBoxMarriageID = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBoxMarriageRow
        '
        Me.TextBoxMarriageRow.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxMarriageRow.Enabled = False
        Me.TextBoxMarriageRow.Location = New System.Drawing.Point(383, 30)
        Me.TextBoxMarriageRow.Name = "TextBoxMarriageRow"
        Me.TextBoxMarriageRow.ReadOnly = True
        Me.TextBoxMarriageRow.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxMarriageRow.TabIndex = 0
        Me.TextBoxMarriageRow.Visible = False
        '
        'lblMale
        '
        Me.lblMale.AutoSize = True
        Me.lblMale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMale.Location = New System.Drawing.Point(59, 30)
        Me.lblMale.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.lblMale.Name = "lblMale"
        Me.lblMale.Size = New System.Drawing.Size(51, 16)
        Me.lblMale.TabIndex = 1
        Me.lblMale.Text = "Label1"
        '
        'lblFemale
        '
        Me.lblFemale.AutoSize = True
        Me.lblFemale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFemale.Location = New System.Drawing.Point(59, 51)
        Me.lblFemale.Margin = New System.Windows.Forms.Padding(1, 1, 3, 2)
        Me.lblFemale.Name = "lblFemale"
        Me.lblFemale.Size = New System.Drawing.Size(51, 16)
        Me.lblFemale.TabIndex = 2
        Me.lblFemale.Text = "Label2"
        '
        'TextBoxMarriageNotes
        '
        Me.TextBoxMarriageNotes.AcceptsReturn = True
        Me.TextBoxMarriageNotes.AcceptsTab = True
        Me.TextBoxMarriageNotes.Location = New System.Drawing.Point(8, 111)
        Me.TextBoxMarriageNotes.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.TextBoxMarriageNotes.Multiline = True
        Me.TextBoxMarriageNotes.Name = "TextBoxMarriageNotes"
        Me.TextBoxMarriageNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMarriageNotes.Size = New System.Drawing.Size(411, 165)
        Me.TextBoxMarriageNotes.TabIndex = 3
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(288, 283)
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(1, 3, 3, 2)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(131, 28)
        Me.btnUndo.TabIndex = 18
        Me.btnUndo.Text = "Leave without Saving"
        Me.ToolTip1.SetToolTip(Me.btnUndo, "Return to previous form without saving any changes.")
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(8, 283)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(131, 28)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "Save and Return"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save any changes and return to previous form.")
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(148, 283)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(131, 28)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Text = "Delete this Marriage"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete the record of the marriage, leaving both parties in the database.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Male:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Male")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Female:"
        '
        'lblMarried
        '
        Me.lblMarried.AutoSize = True
        Me.lblMarried.Location = New System.Drawing.Point(12, 74)
        Me.lblMarried.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.lblMarried.Name = "lblMarried"
        Me.lblMarried.Size = New System.Drawing.Size(71, 13)
        Me.lblMarried.TabIndex = 23
        Me.lblMarried.Text = "Date Married:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 96)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 0, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Notes about this marriage"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(310, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Marriage ID:"
        '
        'TextBoxMarriageDate
        '
        Me.TextBoxMarriageDate.Location = New System.Drawing.Point(82, 71)
        Me.TextBoxMarriageDate.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.TextBoxMarriageDate.Name = "TextBoxMarriageDate"
        Me.TextBoxMarriageDate.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxMarriageDate.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(221, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Date Ended:"
        '
        'TextBoxMarriageEnd
        '
        Me.TextBoxMarriageEnd.Location = New System.Drawing.Point(287, 71)
        Me.TextBoxMarriageEnd.Name = "TextBoxMarriageEnd"
        Me.TextBoxMarriageEnd.Size = New System.Drawing.Size(132, 20)
        Me.TextBoxMarriageEnd.TabIndex = 28
        '
        'TextBoxMarriageID
        '
        Me.TextBoxMarriageID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxMarriageID.Enabled = False
        Me.TextBoxMarriageID.Location = New System.Drawing.Point(383, 2)
        Me.TextBoxMarriageID.Name = "TextBoxMarriageID"
        Me.TextBoxMarriageID.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxMarriageID.TabIndex = 29
        '
        'fclsChildMarriage
        '
        Me.ClientSize = New System.Drawing.Size(428, 320)
        Me.Controls.Add(Me.TextBoxMarriageID)
        Me.Controls.Add(Me.TextBoxMarriageEnd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxMarriageDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblMarried)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TextBoxMarriageNotes)
        Me.Controls.Add(Me.lblFemale)
        Me.Controls.Add(Me.lblMale)
        Me.Controls.Add(Me.TextBoxMarriageRow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(13, 13)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsChildMarriage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Marriage Notes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxMarriageRow As System.Windows.Forms.TextBox
    Friend WithEvents lblMale As System.Windows.Forms.Label
    Friend WithEvents lblFemale As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarriageNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMarried As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarriageDate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarriageEnd As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMarriageID As System.Windows.Forms.TextBox
End Class
