<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPrivacy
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDownYearsAgo = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBoxReplaceDOB = New System.Windows.Forms.CheckBox
        Me.TextBoxYearReplace = New System.Windows.Forms.TextBox
        Me.CheckBoxReplaceForenames = New System.Windows.Forms.CheckBox
        Me.TextBoxForenamesWith = New System.Windows.Forms.TextBox
        Me.CheckBoxReplaceFamilyName = New System.Windows.Forms.CheckBox
        Me.TextBoxFamilyNameWith = New System.Windows.Forms.TextBox
        Me.CheckBoxAssumeUndated = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.NumericUpDownYearsAgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Protect people with no death year, born in the last"
        '
        'NumericUpDownYearsAgo
        '
        Me.NumericUpDownYearsAgo.Location = New System.Drawing.Point(270, 13)
        Me.NumericUpDownYearsAgo.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownYearsAgo.Name = "NumericUpDownYearsAgo"
        Me.NumericUpDownYearsAgo.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDownYearsAgo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(331, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "years"
        '
        'CheckBoxReplaceDOB
        '
        Me.CheckBoxReplaceDOB.AutoSize = True
        Me.CheckBoxReplaceDOB.Location = New System.Drawing.Point(15, 48)
        Me.CheckBoxReplaceDOB.Name = "CheckBoxReplaceDOB"
        Me.CheckBoxReplaceDOB.Size = New System.Drawing.Size(200, 17)
        Me.CheckBoxReplaceDOB.TabIndex = 3
        Me.CheckBoxReplaceDOB.Text = "Replace their birth year with"
        Me.CheckBoxReplaceDOB.UseVisualStyleBackColor = True
        '
        'TextBoxYearReplace
        '
        Me.TextBoxYearReplace.Location = New System.Drawing.Point(230, 46)
        Me.TextBoxYearReplace.Name = "TextBoxYearReplace"
        Me.TextBoxYearReplace.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxYearReplace.TabIndex = 4
        '
        'CheckBoxReplaceForenames
        '
        Me.CheckBoxReplaceForenames.AutoSize = True
        Me.CheckBoxReplaceForenames.Location = New System.Drawing.Point(15, 78)
        Me.CheckBoxReplaceForenames.Name = "CheckBoxReplaceForenames"
        Me.CheckBoxReplaceForenames.Size = New System.Drawing.Size(200, 17)
        Me.CheckBoxReplaceForenames.TabIndex = 5
        Me.CheckBoxReplaceForenames.Text = "Replace their given names with"
        Me.CheckBoxReplaceForenames.UseVisualStyleBackColor = True
        '
        'TextBoxForenamesWith
        '
        Me.TextBoxForenamesWith.Location = New System.Drawing.Point(230, 76)
        Me.TextBoxForenamesWith.Name = "TextBoxForenamesWith"
        Me.TextBoxForenamesWith.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxForenamesWith.TabIndex = 6
        '
        'CheckBoxReplaceFamilyName
        '
        Me.CheckBoxReplaceFamilyName.AutoSize = True
        Me.CheckBoxReplaceFamilyName.Location = New System.Drawing.Point(15, 108)
        Me.CheckBoxReplaceFamilyName.Name = "CheckBoxReplaceFamilyName"
        Me.CheckBoxReplaceFamilyName.Size = New System.Drawing.Size(200, 17)
        Me.CheckBoxReplaceFamilyName.TabIndex = 7
        Me.CheckBoxReplaceFamilyName.Text = "Replace their family names with"
        Me.CheckBoxReplaceFamilyName.UseVisualStyleBackColor = True
        '
        'TextBoxFamilyNameWith
        '
        Me.TextBoxFamilyNameWith.Location = New System.Drawing.Point(230, 106)
        Me.TextBoxFamilyNameWith.Name = "TextBoxFamilyNameWith"
        Me.TextBoxFamilyNameWith.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxFamilyNameWith.TabIndex = 8
        '
        'CheckBoxAssumeUndated
        '
        Me.CheckBoxAssumeUndated.AutoSize = True
        Me.CheckBoxAssumeUndated.Location = New System.Drawing.Point(15, 138)
        Me.CheckBoxAssumeUndated.Name = "CheckBoxAssumeUndated"
        Me.CheckBoxAssumeUndated.Size = New System.Drawing.Size(300, 17)
        Me.CheckBoxAssumeUndated.TabIndex = 9
        Me.CheckBoxAssumeUndated.Text = "Protect people with no dates as well (assume they are living)"
        Me.CheckBoxAssumeUndated.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(208, 172)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(289, 172)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'fPrivacy
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(380, 210)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.CheckBoxAssumeUndated)
        Me.Controls.Add(Me.TextBoxFamilyNameWith)
        Me.Controls.Add(Me.CheckBoxReplaceFamilyName)
        Me.Controls.Add(Me.TextBoxForenamesWith)
        Me.Controls.Add(Me.CheckBoxReplaceForenames)
        Me.Controls.Add(Me.TextBoxYearReplace)
        Me.Controls.Add(Me.CheckBoxReplaceDOB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDownYearsAgo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fPrivacy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Privacy Rules for Upload"
        CType(Me.NumericUpDownYearsAgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownYearsAgo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxReplaceDOB As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxYearReplace As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxReplaceForenames As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxForenamesWith As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxReplaceFamilyName As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxFamilyNameWith As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxAssumeUndated As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
