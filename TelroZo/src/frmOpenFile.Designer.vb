<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenFile))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBoxSourceFind = New System.Windows.Forms.TextBox()
        Me.btnSourceFind = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUnfilter = New System.Windows.Forms.Button()
        Me.btnSourceFileFind = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(13, 8)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(558, 225)
        Me.ListBox1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(13, 240)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(558, 226)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(13, 472)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(558, 61)
        Me.TextBox1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TextBox1, "This text can only be edited when the file is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used in connection wit" & _
                "h at least one person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This text belongs to the file, not to the person.")
        '
        'TextBoxSourceFind
        '
        Me.TextBoxSourceFind.Location = New System.Drawing.Point(244, 540)
        Me.TextBoxSourceFind.Name = "TextBoxSourceFind"
        Me.TextBoxSourceFind.Size = New System.Drawing.Size(128, 20)
        Me.TextBoxSourceFind.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TextBoxSourceFind, "Just a very short piece of text. ""fred"" will find" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all with ""fred"" somewhere in the words." & _
                " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wildcards are not used here, so ""fr ed"" would" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "no" & _
                "t find ""fried"".")
        '
        'btnSourceFind
        '
        Me.btnSourceFind.Location = New System.Drawing.Point(378, 540)
        Me.btnSourceFind.Name = "btnSourceFind"
        Me.btnSourceFind.Size = New System.Drawing.Size(63, 21)
        Me.btnSourceFind.TabIndex = 5
        Me.btnSourceFind.Text = "Filter text"
        Me.ToolTip1.SetToolTip(Me.btnSourceFind, "Will show those source files where that piece " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of text is in the description. Use key words" & _
                " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when describing your source files.")
        Me.btnSourceFind.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 542)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Use a short piece of text or file name to filter on:"
        '
        'btnUnfilter
        '
        Me.btnUnfilter.Location = New System.Drawing.Point(509, 540)
        Me.btnUnfilter.Name = "btnUnfilter"
        Me.btnUnfilter.Size = New System.Drawing.Size(63, 21)
        Me.btnUnfilter.TabIndex = 7
        Me.btnUnfilter.Text = "See all"
        Me.ToolTip1.SetToolTip(Me.btnUnfilter, "Removes all filters and shows all files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Links folder, whether or not" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "they are" & _
                " linked to anything else.")
        Me.btnUnfilter.UseVisualStyleBackColor = True
        '
        'btnSourceFileFind
        '
        Me.btnSourceFileFind.Location = New System.Drawing.Point(443, 540)
        Me.btnSourceFileFind.Name = "btnSourceFileFind"
        Me.btnSourceFileFind.Size = New System.Drawing.Size(63, 21)
        Me.btnSourceFileFind.TabIndex = 8
        Me.btnSourceFileFind.Text = "Filter files"
        Me.ToolTip1.SetToolTip(Me.btnSourceFileFind, "Uses that piece of text to filter all source" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "files that have that text in their names.")
        Me.btnSourceFileFind.UseVisualStyleBackColor = True
        '
        'frmOpenFile
        '
        Me.ClientSize = New System.Drawing.Size(583, 567)
        Me.Controls.Add(Me.btnSourceFileFind)
        Me.Controls.Add(Me.btnUnfilter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSourceFind)
        Me.Controls.Add(Me.TextBoxSourceFind)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOpenFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Files in your Links folder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSourceFind As System.Windows.Forms.TextBox
    Friend WithEvents btnSourceFind As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUnfilter As System.Windows.Forms.Button
    Friend WithEvents btnSourceFileFind As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
