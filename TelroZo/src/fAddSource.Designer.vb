<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAddSource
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
        Me.TextBoxFocalName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxSourceFile = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxSourceDescription = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxSourcePersonNotes = New System.Windows.Forms.TextBox
        Me.btnSaveAsID = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.TextBoxSourceID = New System.Windows.Forms.TextBox
        Me.TextBoxPersonID = New System.Windows.Forms.TextBox
        Me.TextBoxLinkRow = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxFocalName
        '
        Me.TextBoxFocalName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFocalName.Location = New System.Drawing.Point(8, 8)
        Me.TextBoxFocalName.Name = "TextBoxFocalName"
        Me.TextBoxFocalName.ReadOnly = True
        Me.TextBoxFocalName.Size = New System.Drawing.Size(544, 22)
        Me.TextBoxFocalName.TabIndex = 10
        Me.TextBoxFocalName.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "File:"
        '
        'TextBoxSourceFile
        '
        Me.TextBoxSourceFile.Location = New System.Drawing.Point(60, 36)
        Me.TextBoxSourceFile.Name = "TextBoxSourceFile"
        Me.TextBoxSourceFile.ReadOnly = True
        Me.TextBoxSourceFile.Size = New System.Drawing.Size(492, 20)
        Me.TextBoxSourceFile.TabIndex = 12
        Me.TextBoxSourceFile.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(8, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Description of the source (for everyone linked to it)"
        '
        'TextBoxSourceDescription
        '
        Me.TextBoxSourceDescription.Location = New System.Drawing.Point(216, 80)
        Me.TextBoxSourceDescription.Multiline = True
        Me.TextBoxSourceDescription.Name = "TextBoxSourceDescription"
        Me.TextBoxSourceDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxSourceDescription.Size = New System.Drawing.Size(336, 78)
        Me.TextBoxSourceDescription.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Notes about this person's link to the source"
        '
        'TextBoxSourcePersonNotes
        '
        Me.TextBoxSourcePersonNotes.Location = New System.Drawing.Point(216, 182)
        Me.TextBoxSourcePersonNotes.Multiline = True
        Me.TextBoxSourcePersonNotes.Name = "TextBoxSourcePersonNotes"
        Me.TextBoxSourcePersonNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxSourcePersonNotes.Size = New System.Drawing.Size(336, 82)
        Me.TextBoxSourcePersonNotes.TabIndex = 1
        '
        'btnSaveAsID
        '
        Me.btnSaveAsID.Location = New System.Drawing.Point(8, 272)
        Me.btnSaveAsID.Name = "btnSaveAsID"
        Me.btnSaveAsID.Size = New System.Drawing.Size(200, 28)
        Me.btnSaveAsID.TabIndex = 3
        Me.btnSaveAsID.Text = "Make this the Default Picture"
        Me.btnSaveAsID.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(421, 272)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(131, 28)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save and Return"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TextBoxSourceID
        '
        Me.TextBoxSourceID.Location = New System.Drawing.Point(216, 276)
        Me.TextBoxSourceID.Name = "TextBoxSourceID"
        Me.TextBoxSourceID.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxSourceID.TabIndex = 16
        Me.TextBoxSourceID.Visible = False
        '
        'TextBoxPersonID
        '
        Me.TextBoxPersonID.Location = New System.Drawing.Point(256, 276)
        Me.TextBoxPersonID.Name = "TextBoxPersonID"
        Me.TextBoxPersonID.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxPersonID.TabIndex = 17
        Me.TextBoxPersonID.Visible = False
        '
        'TextBoxLinkRow
        '
        Me.TextBoxLinkRow.Location = New System.Drawing.Point(296, 276)
        Me.TextBoxLinkRow.Name = "TextBoxLinkRow"
        Me.TextBoxLinkRow.Size = New System.Drawing.Size(36, 20)
        Me.TextBoxLinkRow.TabIndex = 18
        Me.TextBoxLinkRow.Visible = False
        '
        'fAddSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 308)
        Me.Controls.Add(Me.TextBoxLinkRow)
        Me.Controls.Add(Me.TextBoxPersonID)
        Me.Controls.Add(Me.TextBoxSourceID)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSaveAsID)
        Me.Controls.Add(Me.TextBoxSourcePersonNotes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxSourceDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBoxSourceFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxFocalName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fAddSource"
        Me.Text = "fAddSource"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxFocalName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSourceFile As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSourceDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSourcePersonNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveAsID As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TextBoxSourceID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPersonID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLinkRow As System.Windows.Forms.TextBox
End Class
