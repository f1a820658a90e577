<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAscendants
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAscendants))
        Me.Lab61 = New System.Windows.Forms.Label()
        Me.Lab20 = New System.Windows.Forms.Label()
        Me.Lab31 = New System.Windows.Forms.Label()
        Me.Lab32 = New System.Windows.Forms.Label()
        Me.Lab64 = New System.Windows.Forms.Label()
        Me.Lab63 = New System.Windows.Forms.Label()
        Me.Lab62 = New System.Windows.Forms.Label()
        Me.Lab52 = New System.Windows.Forms.Label()
        Me.Lab51 = New System.Windows.Forms.Label()
        Me.Lab41 = New System.Windows.Forms.Label()
        Me.Lab68 = New System.Windows.Forms.Label()
        Me.Lab67 = New System.Windows.Forms.Label()
        Me.Lab66 = New System.Windows.Forms.Label()
        Me.Lab65 = New System.Windows.Forms.Label()
        Me.Lab54 = New System.Windows.Forms.Label()
        Me.Lab53 = New System.Windows.Forms.Label()
        Me.Lab42 = New System.Windows.Forms.Label()
        Me.Lab612 = New System.Windows.Forms.Label()
        Me.Lab611 = New System.Windows.Forms.Label()
        Me.Lab610 = New System.Windows.Forms.Label()
        Me.Lab69 = New System.Windows.Forms.Label()
        Me.Lab56 = New System.Windows.Forms.Label()
        Me.Lab55 = New System.Windows.Forms.Label()
        Me.Lab43 = New System.Windows.Forms.Label()
        Me.Lab616 = New System.Windows.Forms.Label()
        Me.Lab614 = New System.Windows.Forms.Label()
        Me.Lab615 = New System.Windows.Forms.Label()
        Me.Lab613 = New System.Windows.Forms.Label()
        Me.Lab58 = New System.Windows.Forms.Label()
        Me.Lab57 = New System.Windows.Forms.Label()
        Me.Lab44 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab20spouse = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Lab20Notes = New System.Windows.Forms.Label()
        Me.lblSpouseLabel = New System.Windows.Forms.Label()
        Me.PanelLinkSpouse = New System.Windows.Forms.Panel()
        Me.Lab21spouse = New System.Windows.Forms.Label()
        Me.Lab22spouse = New System.Windows.Forms.Label()
        Me.Lab23spouse = New System.Windows.Forms.Label()
        Me.Lab24spouse = New System.Windows.Forms.Label()
        Me.Lab25spouse = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridViewGrandChildren = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.DataGridViewChildren = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewGrandChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lab61
        '
        Me.Lab61.AutoSize = True
        Me.Lab61.BackColor = System.Drawing.Color.LightBlue
        Me.Lab61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab61.Location = New System.Drawing.Point(1013, 2)
        Me.Lab61.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Lab61.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab61.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab61.Name = "Lab61"
        Me.Lab61.Size = New System.Drawing.Size(160, 28)
        Me.Lab61.TabIndex = 10
        '
        'Lab20
        '
        Me.Lab20.AutoSize = True
        Me.Lab20.BackColor = System.Drawing.Color.Yellow
        Me.Lab20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Lab20.Location = New System.Drawing.Point(348, 326)
        Me.Lab20.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Lab20.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab20.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab20.Name = "Lab20"
        Me.Lab20.Size = New System.Drawing.Size(160, 28)
        Me.Lab20.TabIndex = 0
        '
        'Lab31
        '
        Me.Lab31.BackColor = System.Drawing.Color.LightBlue
        Me.Lab31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab31.Location = New System.Drawing.Point(515, 158)
        Me.Lab31.Name = "Lab31"
        Me.Lab31.Size = New System.Drawing.Size(160, 28)
        Me.Lab31.TabIndex = 1
        '
        'Lab32
        '
        Me.Lab32.AutoSize = True
        Me.Lab32.BackColor = System.Drawing.Color.LightPink
        Me.Lab32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab32.Location = New System.Drawing.Point(515, 497)
        Me.Lab32.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Lab32.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab32.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab32.Name = "Lab32"
        Me.Lab32.Size = New System.Drawing.Size(160, 28)
        Me.Lab32.TabIndex = 2
        '
        'Lab64
        '
        Me.Lab64.AutoSize = True
        Me.Lab64.BackColor = System.Drawing.Color.LightPink
        Me.Lab64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab64.Location = New System.Drawing.Point(1013, 131)
        Me.Lab64.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab64.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab64.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab64.Name = "Lab64"
        Me.Lab64.Size = New System.Drawing.Size(160, 28)
        Me.Lab64.TabIndex = 13
        '
        'Lab63
        '
        Me.Lab63.AutoSize = True
        Me.Lab63.BackColor = System.Drawing.Color.LightBlue
        Me.Lab63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab63.Location = New System.Drawing.Point(1013, 88)
        Me.Lab63.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab63.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab63.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab63.Name = "Lab63"
        Me.Lab63.Size = New System.Drawing.Size(160, 28)
        Me.Lab63.TabIndex = 12
        '
        'Lab62
        '
        Me.Lab62.AutoSize = True
        Me.Lab62.BackColor = System.Drawing.Color.LightPink
        Me.Lab62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab62.Location = New System.Drawing.Point(1013, 45)
        Me.Lab62.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Lab62.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab62.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab62.Name = "Lab62"
        Me.Lab62.Size = New System.Drawing.Size(160, 28)
        Me.Lab62.TabIndex = 11
        '
        'Lab52
        '
        Me.Lab52.AutoSize = True
        Me.Lab52.BackColor = System.Drawing.Color.LightPink
        Me.Lab52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab52.Location = New System.Drawing.Point(847, 114)
        Me.Lab52.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.Lab52.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab52.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab52.Name = "Lab52"
        Me.Lab52.Size = New System.Drawing.Size(160, 28)
        Me.Lab52.TabIndex = 9
        '
        'Lab51
        '
        Me.Lab51.AutoSize = True
        Me.Lab51.BackColor = System.Drawing.Color.LightBlue
        Me.Lab51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab51.Location = New System.Drawing.Point(847, 25)
        Me.Lab51.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Lab51.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab51.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab51.Name = "Lab51"
        Me.Lab51.Size = New System.Drawing.Size(160, 28)
        Me.Lab51.TabIndex = 8
        '
        'Lab41
        '
        Me.Lab41.AutoSize = True
        Me.Lab41.BackColor = System.Drawing.Color.LightBlue
        Me.Lab41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab41.Location = New System.Drawing.Point(681, 67)
        Me.Lab41.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab41.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab41.Name = "Lab41"
        Me.Lab41.Size = New System.Drawing.Size(160, 28)
        Me.Lab41.TabIndex = 7
        '
        'Lab68
        '
        Me.Lab68.AutoSize = True
        Me.Lab68.BackColor = System.Drawing.Color.LightPink
        Me.Lab68.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab68.Location = New System.Drawing.Point(1013, 303)
        Me.Lab68.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab68.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab68.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab68.Name = "Lab68"
        Me.Lab68.Size = New System.Drawing.Size(160, 28)
        Me.Lab68.TabIndex = 20
        '
        'Lab67
        '
        Me.Lab67.AutoSize = True
        Me.Lab67.BackColor = System.Drawing.Color.LightBlue
        Me.Lab67.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab67.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab67.Location = New System.Drawing.Point(1013, 260)
        Me.Lab67.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab67.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab67.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab67.Name = "Lab67"
        Me.Lab67.Size = New System.Drawing.Size(160, 28)
        Me.Lab67.TabIndex = 19
        '
        'Lab66
        '
        Me.Lab66.AutoSize = True
        Me.Lab66.BackColor = System.Drawing.Color.LightPink
        Me.Lab66.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab66.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab66.Location = New System.Drawing.Point(1013, 217)
        Me.Lab66.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Lab66.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab66.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab66.Name = "Lab66"
        Me.Lab66.Size = New System.Drawing.Size(160, 28)
        Me.Lab66.TabIndex = 18
        '
        'Lab65
        '
        Me.Lab65.AutoSize = True
        Me.Lab65.BackColor = System.Drawing.Color.LightBlue
        Me.Lab65.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab65.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab65.Location = New System.Drawing.Point(1013, 174)
        Me.Lab65.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Lab65.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab65.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab65.Name = "Lab65"
        Me.Lab65.Size = New System.Drawing.Size(160, 28)
        Me.Lab65.TabIndex = 17
        '
        'Lab54
        '
        Me.Lab54.AutoSize = True
        Me.Lab54.BackColor = System.Drawing.Color.LightPink
        Me.Lab54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab54.Location = New System.Drawing.Point(847, 282)
        Me.Lab54.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.Lab54.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab54.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab54.Name = "Lab54"
        Me.Lab54.Size = New System.Drawing.Size(160, 28)
        Me.Lab54.TabIndex = 16
        '
        'Lab53
        '
        Me.Lab53.AutoSize = True
        Me.Lab53.BackColor = System.Drawing.Color.LightBlue
        Me.Lab53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab53.Location = New System.Drawing.Point(847, 196)
        Me.Lab53.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Lab53.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab53.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab53.Name = "Lab53"
        Me.Lab53.Size = New System.Drawing.Size(160, 28)
        Me.Lab53.TabIndex = 15
        '
        'Lab42
        '
        Me.Lab42.AutoSize = True
        Me.Lab42.BackColor = System.Drawing.Color.LightPink
        Me.Lab42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab42.Location = New System.Drawing.Point(681, 239)
        Me.Lab42.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab42.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab42.Name = "Lab42"
        Me.Lab42.Size = New System.Drawing.Size(160, 28)
        Me.Lab42.TabIndex = 14
        '
        'Lab612
        '
        Me.Lab612.AutoSize = True
        Me.Lab612.BackColor = System.Drawing.Color.LightPink
        Me.Lab612.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab612.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab612.Location = New System.Drawing.Point(1013, 475)
        Me.Lab612.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab612.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab612.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab612.Name = "Lab612"
        Me.Lab612.Size = New System.Drawing.Size(160, 28)
        Me.Lab612.TabIndex = 27
        '
        'Lab611
        '
        Me.Lab611.AutoSize = True
        Me.Lab611.BackColor = System.Drawing.Color.LightBlue
        Me.Lab611.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab611.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab611.Location = New System.Drawing.Point(1013, 432)
        Me.Lab611.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab611.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab611.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab611.Name = "Lab611"
        Me.Lab611.Size = New System.Drawing.Size(160, 28)
        Me.Lab611.TabIndex = 26
        '
        'Lab610
        '
        Me.Lab610.AutoSize = True
        Me.Lab610.BackColor = System.Drawing.Color.LightPink
        Me.Lab610.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab610.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab610.Location = New System.Drawing.Point(1013, 389)
        Me.Lab610.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Lab610.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab610.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab610.Name = "Lab610"
        Me.Lab610.Size = New System.Drawing.Size(160, 28)
        Me.Lab610.TabIndex = 25
        '
        'Lab69
        '
        Me.Lab69.AutoSize = True
        Me.Lab69.BackColor = System.Drawing.Color.LightBlue
        Me.Lab69.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab69.Location = New System.Drawing.Point(1013, 346)
        Me.Lab69.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Lab69.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab69.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab69.Name = "Lab69"
        Me.Lab69.Size = New System.Drawing.Size(160, 28)
        Me.Lab69.TabIndex = 24
        '
        'Lab56
        '
        Me.Lab56.AutoSize = True
        Me.Lab56.BackColor = System.Drawing.Color.LightPink
        Me.Lab56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab56.Location = New System.Drawing.Point(847, 452)
        Me.Lab56.Margin = New System.Windows.Forms.Padding(3, 3, 1, 0)
        Me.Lab56.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab56.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab56.Name = "Lab56"
        Me.Lab56.Size = New System.Drawing.Size(160, 28)
        Me.Lab56.TabIndex = 23
        '
        'Lab55
        '
        Me.Lab55.AutoSize = True
        Me.Lab55.BackColor = System.Drawing.Color.LightBlue
        Me.Lab55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab55.Location = New System.Drawing.Point(847, 366)
        Me.Lab55.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Lab55.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab55.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab55.Name = "Lab55"
        Me.Lab55.Size = New System.Drawing.Size(160, 28)
        Me.Lab55.TabIndex = 22
        '
        'Lab43
        '
        Me.Lab43.AutoSize = True
        Me.Lab43.BackColor = System.Drawing.Color.LightBlue
        Me.Lab43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab43.Location = New System.Drawing.Point(681, 411)
        Me.Lab43.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab43.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab43.Name = "Lab43"
        Me.Lab43.Size = New System.Drawing.Size(160, 28)
        Me.Lab43.TabIndex = 21
        '
        'Lab616
        '
        Me.Lab616.AutoSize = True
        Me.Lab616.BackColor = System.Drawing.Color.LightPink
        Me.Lab616.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab616.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab616.Location = New System.Drawing.Point(1013, 647)
        Me.Lab616.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab616.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab616.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab616.Name = "Lab616"
        Me.Lab616.Size = New System.Drawing.Size(160, 28)
        Me.Lab616.TabIndex = 34
        '
        'Lab614
        '
        Me.Lab614.AutoSize = True
        Me.Lab614.BackColor = System.Drawing.Color.LightPink
        Me.Lab614.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab614.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab614.Location = New System.Drawing.Point(1013, 561)
        Me.Lab614.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Lab614.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab614.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab614.Name = "Lab614"
        Me.Lab614.Size = New System.Drawing.Size(160, 28)
        Me.Lab614.TabIndex = 33
        '
        'Lab615
        '
        Me.Lab615.AutoSize = True
        Me.Lab615.BackColor = System.Drawing.Color.LightBlue
        Me.Lab615.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab615.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab615.Location = New System.Drawing.Point(1013, 604)
        Me.Lab615.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Lab615.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab615.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab615.Name = "Lab615"
        Me.Lab615.Size = New System.Drawing.Size(160, 28)
        Me.Lab615.TabIndex = 32
        '
        'Lab613
        '
        Me.Lab613.AutoSize = True
        Me.Lab613.BackColor = System.Drawing.Color.LightBlue
        Me.Lab613.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab613.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab613.Location = New System.Drawing.Point(1013, 518)
        Me.Lab613.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Lab613.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab613.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab613.Name = "Lab613"
        Me.Lab613.Size = New System.Drawing.Size(160, 28)
        Me.Lab613.TabIndex = 31
        '
        'Lab58
        '
        Me.Lab58.AutoSize = True
        Me.Lab58.BackColor = System.Drawing.Color.LightPink
        Me.Lab58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab58.Location = New System.Drawing.Point(847, 623)
        Me.Lab58.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.Lab58.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab58.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab58.Name = "Lab58"
        Me.Lab58.Size = New System.Drawing.Size(160, 28)
        Me.Lab58.TabIndex = 30
        '
        'Lab57
        '
        Me.Lab57.AutoSize = True
        Me.Lab57.BackColor = System.Drawing.Color.LightBlue
        Me.Lab57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab57.Location = New System.Drawing.Point(847, 537)
        Me.Lab57.Margin = New System.Windows.Forms.Padding(3, 2, 1, 3)
        Me.Lab57.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab57.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab57.Name = "Lab57"
        Me.Lab57.Size = New System.Drawing.Size(160, 28)
        Me.Lab57.TabIndex = 29
        '
        'Lab44
        '
        Me.Lab44.AutoSize = True
        Me.Lab44.BackColor = System.Drawing.Color.LightPink
        Me.Lab44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab44.Location = New System.Drawing.Point(681, 583)
        Me.Lab44.MaximumSize = New System.Drawing.Size(160, 28)
        Me.Lab44.MinimumSize = New System.Drawing.Size(160, 28)
        Me.Lab44.Name = "Lab44"
        Me.Lab44.Size = New System.Drawing.Size(160, 28)
        Me.Lab44.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel1.CausesValidation = False
        Me.Panel1.Location = New System.Drawing.Point(841, 196)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(6, 113)
        Me.Panel1.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel2.CausesValidation = False
        Me.Panel2.Location = New System.Drawing.Point(841, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(6, 117)
        Me.Panel2.TabIndex = 36
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel3.CausesValidation = False
        Me.Panel3.Location = New System.Drawing.Point(1007, 2)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(6, 70)
        Me.Panel3.TabIndex = 36
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel4.CausesValidation = False
        Me.Panel4.Location = New System.Drawing.Point(1007, 88)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(6, 70)
        Me.Panel4.TabIndex = 37
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel5.CausesValidation = False
        Me.Panel5.Location = New System.Drawing.Point(1007, 174)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(6, 70)
        Me.Panel5.TabIndex = 37
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel6.CausesValidation = False
        Me.Panel6.Location = New System.Drawing.Point(1007, 260)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(6, 70)
        Me.Panel6.TabIndex = 37
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel7.CausesValidation = False
        Me.Panel7.Location = New System.Drawing.Point(1007, 346)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(6, 70)
        Me.Panel7.TabIndex = 37
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel8.CausesValidation = False
        Me.Panel8.Location = New System.Drawing.Point(1007, 432)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(6, 70)
        Me.Panel8.TabIndex = 37
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel9.CausesValidation = False
        Me.Panel9.Location = New System.Drawing.Point(1007, 518)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(6, 70)
        Me.Panel9.TabIndex = 37
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel10.CausesValidation = False
        Me.Panel10.Location = New System.Drawing.Point(1007, 604)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(6, 70)
        Me.Panel10.TabIndex = 37
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel11.CausesValidation = False
        Me.Panel11.Location = New System.Drawing.Point(675, 67)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(6, 199)
        Me.Panel11.TabIndex = 37
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel12.CausesValidation = False
        Me.Panel12.Location = New System.Drawing.Point(509, 158)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(6, 366)
        Me.Panel12.TabIndex = 38
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(349, 296)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 25)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "See or Edit Details"
        Me.ToolTip1.SetToolTip(Me.Button1, "of the person now in focus")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel13.CausesValidation = False
        Me.Panel13.Location = New System.Drawing.Point(675, 411)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(6, 199)
        Me.Panel13.TabIndex = 38
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel14.CausesValidation = False
        Me.Panel14.Location = New System.Drawing.Point(841, 366)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(6, 113)
        Me.Panel14.TabIndex = 36
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel15.CausesValidation = False
        Me.Panel15.Location = New System.Drawing.Point(841, 537)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(6, 113)
        Me.Panel15.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(348, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label1.MaximumSize = New System.Drawing.Size(123, 50)
        Me.Label1.MinimumSize = New System.Drawing.Size(160, 341)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 341)
        Me.Label1.TabIndex = 56
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox1.Location = New System.Drawing.Point(360, 67)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(138, 171)
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'Lab1
        '
        Me.Lab1.AutoSize = True
        Me.Lab1.Location = New System.Drawing.Point(240, 2)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(45, 13)
        Me.Lab1.TabIndex = 58
        Me.Lab1.Text = "Children"
        '
        'Lab2
        '
        Me.Lab2.AutoSize = True
        Me.Lab2.Location = New System.Drawing.Point(396, 2)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(69, 13)
        Me.Lab2.TabIndex = 59
        Me.Lab2.Text = "Focal Person"
        '
        'Lab3
        '
        Me.Lab3.AutoSize = True
        Me.Lab3.Location = New System.Drawing.Point(573, 2)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(43, 13)
        Me.Lab3.TabIndex = 60
        Me.Lab3.Text = "Parents"
        '
        'Lab20spouse
        '
        Me.Lab20spouse.AutoSize = True
        Me.Lab20spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab20spouse.Location = New System.Drawing.Point(349, 432)
        Me.Lab20spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab20spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab20spouse.Name = "Lab20spouse"
        Me.Lab20spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab20spouse.TabIndex = 61
        Me.Lab20spouse.Text = "Spouse details"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(349, 21)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(159, 25)
        Me.Button2.TabIndex = 66
        Me.Button2.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.Button2, "Go back to where you started")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Lab20Notes
        '
        Me.Lab20Notes.AutoSize = True
        Me.Lab20Notes.BackColor = System.Drawing.Color.LightYellow
        Me.Lab20Notes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab20Notes.Location = New System.Drawing.Point(522, 247)
        Me.Lab20Notes.MaximumSize = New System.Drawing.Size(147, 200)
        Me.Lab20Notes.Name = "Lab20Notes"
        Me.Lab20Notes.Size = New System.Drawing.Size(39, 13)
        Me.Lab20Notes.TabIndex = 63
        Me.Lab20Notes.Text = "Label3"
        '
        'lblSpouseLabel
        '
        Me.lblSpouseLabel.AutoSize = True
        Me.lblSpouseLabel.Location = New System.Drawing.Point(406, 411)
        Me.lblSpouseLabel.Name = "lblSpouseLabel"
        Me.lblSpouseLabel.Size = New System.Drawing.Size(43, 13)
        Me.lblSpouseLabel.TabIndex = 64
        Me.lblSpouseLabel.Text = "Spouse"
        '
        'PanelLinkSpouse
        '
        Me.PanelLinkSpouse.BackColor = System.Drawing.Color.Black
        Me.PanelLinkSpouse.Location = New System.Drawing.Point(430, 363)
        Me.PanelLinkSpouse.Name = "PanelLinkSpouse"
        Me.PanelLinkSpouse.Size = New System.Drawing.Size(1, 46)
        Me.PanelLinkSpouse.TabIndex = 65
        '
        'Lab21spouse
        '
        Me.Lab21spouse.AutoSize = True
        Me.Lab21spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab21spouse.Location = New System.Drawing.Point(349, 468)
        Me.Lab21spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab21spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab21spouse.Name = "Lab21spouse"
        Me.Lab21spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab21spouse.TabIndex = 67
        Me.Lab21spouse.Text = "Spouse details"
        '
        'Lab22spouse
        '
        Me.Lab22spouse.AutoSize = True
        Me.Lab22spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab22spouse.Location = New System.Drawing.Point(349, 504)
        Me.Lab22spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab22spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab22spouse.Name = "Lab22spouse"
        Me.Lab22spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab22spouse.TabIndex = 68
        Me.Lab22spouse.Text = "Spouse details"
        '
        'Lab23spouse
        '
        Me.Lab23spouse.AutoSize = True
        Me.Lab23spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab23spouse.Location = New System.Drawing.Point(349, 540)
        Me.Lab23spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab23spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab23spouse.Name = "Lab23spouse"
        Me.Lab23spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab23spouse.TabIndex = 69
        Me.Lab23spouse.Text = "Spouse details"
        '
        'Lab24spouse
        '
        Me.Lab24spouse.AutoSize = True
        Me.Lab24spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab24spouse.Location = New System.Drawing.Point(349, 576)
        Me.Lab24spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab24spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab24spouse.Name = "Lab24spouse"
        Me.Lab24spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab24spouse.TabIndex = 70
        Me.Lab24spouse.Text = "Spouse details"
        '
        'Lab25spouse
        '
        Me.Lab25spouse.AutoSize = True
        Me.Lab25spouse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lab25spouse.Location = New System.Drawing.Point(349, 612)
        Me.Lab25spouse.MaximumSize = New System.Drawing.Size(153, 28)
        Me.Lab25spouse.MinimumSize = New System.Drawing.Size(153, 28)
        Me.Lab25spouse.Name = "Lab25spouse"
        Me.Lab25spouse.Size = New System.Drawing.Size(153, 28)
        Me.Lab25spouse.TabIndex = 71
        Me.Lab25spouse.Text = "Spouse details"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Grandchildren"
        '
        'DataGridViewGrandChildren
        '
        Me.DataGridViewGrandChildren.AllowUserToAddRows = False
        Me.DataGridViewGrandChildren.AllowUserToDeleteRows = False
        Me.DataGridViewGrandChildren.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridViewGrandChildren.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.DataGridViewGrandChildren.ColumnHeadersVisible = False
        Me.DataGridViewGrandChildren.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column26, Me.Column27})
        Me.DataGridViewGrandChildren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DataGridViewGrandChildren.Location = New System.Drawing.Point(2, 25)
        Me.DataGridViewGrandChildren.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.DataGridViewGrandChildren.MultiSelect = False
        Me.DataGridViewGrandChildren.Name = "DataGridViewGrandChildren"
        Me.DataGridViewGrandChildren.ReadOnly = True
        Me.DataGridViewGrandChildren.RowHeadersVisible = False
        Me.DataGridViewGrandChildren.RowHeadersWidth = 8
        Me.DataGridViewGrandChildren.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewGrandChildren.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewGrandChildren.Size = New System.Drawing.Size(168, 640)
        Me.DataGridViewGrandChildren.TabIndex = 73
        '
        'Column19
        '
        Me.Column19.HeaderText = "row"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Visible = False
        '
        'Column26
        '
        Me.Column26.HeaderText = "ID"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.Visible = False
        '
        'Column27
        '
        Me.Column27.HeaderText = "Name"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.Width = 175
        '
        'Lab4
        '
        Me.Lab4.AutoSize = True
        Me.Lab4.Location = New System.Drawing.Point(725, 2)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(71, 13)
        Me.Lab4.TabIndex = 74
        Me.Lab4.Text = "Grandparents"
        '
        'DataGridViewChildren
        '
        Me.DataGridViewChildren.AllowUserToAddRows = False
        Me.DataGridViewChildren.AllowUserToDeleteRows = False
        Me.DataGridViewChildren.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridViewChildren.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.DataGridViewChildren.ColumnHeadersVisible = False
        Me.DataGridViewChildren.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DataGridViewChildren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DataGridViewChildren.Location = New System.Drawing.Point(175, 25)
        Me.DataGridViewChildren.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.DataGridViewChildren.MultiSelect = False
        Me.DataGridViewChildren.Name = "DataGridViewChildren"
        Me.DataGridViewChildren.ReadOnly = True
        Me.DataGridViewChildren.RowHeadersVisible = False
        Me.DataGridViewChildren.RowHeadersWidth = 8
        Me.DataGridViewChildren.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewChildren.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewChildren.Size = New System.Drawing.Size(168, 640)
        Me.DataGridViewChildren.TabIndex = 75
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "row"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 175
        '
        'fAscendants
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1174, 677)
        Me.Controls.Add(Me.DataGridViewChildren)
        Me.Controls.Add(Me.Lab4)
        Me.Controls.Add(Me.DataGridViewGrandChildren)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lab25spouse)
        Me.Controls.Add(Me.Lab24spouse)
        Me.Controls.Add(Me.Lab23spouse)
        Me.Controls.Add(Me.Lab22spouse)
        Me.Controls.Add(Me.Lab21spouse)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PanelLinkSpouse)
        Me.Controls.Add(Me.lblSpouseLabel)
        Me.Controls.Add(Me.Lab20Notes)
        Me.Controls.Add(Me.Lab20spouse)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lab616)
        Me.Controls.Add(Me.Lab614)
        Me.Controls.Add(Me.Lab615)
        Me.Controls.Add(Me.Lab613)
        Me.Controls.Add(Me.Lab58)
        Me.Controls.Add(Me.Lab57)
        Me.Controls.Add(Me.Lab44)
        Me.Controls.Add(Me.Lab612)
        Me.Controls.Add(Me.Lab611)
        Me.Controls.Add(Me.Lab610)
        Me.Controls.Add(Me.Lab69)
        Me.Controls.Add(Me.Lab56)
        Me.Controls.Add(Me.Lab55)
        Me.Controls.Add(Me.Lab43)
        Me.Controls.Add(Me.Lab68)
        Me.Controls.Add(Me.Lab67)
        Me.Controls.Add(Me.Lab66)
        Me.Controls.Add(Me.Lab65)
        Me.Controls.Add(Me.Lab54)
        Me.Controls.Add(Me.Lab53)
        Me.Controls.Add(Me.Lab42)
        Me.Controls.Add(Me.Lab64)
        Me.Controls.Add(Me.Lab63)
        Me.Controls.Add(Me.Lab62)
        Me.Controls.Add(Me.Lab61)
        Me.Controls.Add(Me.Lab52)
        Me.Controls.Add(Me.Lab51)
        Me.Controls.Add(Me.Lab41)
        Me.Controls.Add(Me.Lab32)
        Me.Controls.Add(Me.Lab31)
        Me.Controls.Add(Me.Lab20)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fAscendants"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Ascendants"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewGrandChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewChildren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lab20 As System.Windows.Forms.Label
    Friend WithEvents Lab31 As System.Windows.Forms.Label
    Friend WithEvents Lab32 As System.Windows.Forms.Label
    Friend WithEvents Lab64 As System.Windows.Forms.Label
    Friend WithEvents Lab63 As System.Windows.Forms.Label
    Friend WithEvents Lab62 As System.Windows.Forms.Label
    Friend WithEvents Lab52 As System.Windows.Forms.Label
    Friend WithEvents Lab51 As System.Windows.Forms.Label
    Friend WithEvents Lab41 As System.Windows.Forms.Label
    Friend WithEvents Lab68 As System.Windows.Forms.Label
    Friend WithEvents Lab67 As System.Windows.Forms.Label
    Friend WithEvents Lab66 As System.Windows.Forms.Label
    Friend WithEvents Lab65 As System.Windows.Forms.Label
    Friend WithEvents Lab54 As System.Windows.Forms.Label
    Friend WithEvents Lab53 As System.Windows.Forms.Label
    Friend WithEvents Lab42 As System.Windows.Forms.Label
    Friend WithEvents Lab612 As System.Windows.Forms.Label
    Friend WithEvents Lab611 As System.Windows.Forms.Label
    Friend WithEvents Lab610 As System.Windows.Forms.Label
    Friend WithEvents Lab69 As System.Windows.Forms.Label
    Friend WithEvents Lab56 As System.Windows.Forms.Label
    Friend WithEvents Lab55 As System.Windows.Forms.Label
    Friend WithEvents Lab43 As System.Windows.Forms.Label
    Friend WithEvents Lab616 As System.Windows.Forms.Label
    Friend WithEvents Lab614 As System.Windows.Forms.Label
    Friend WithEvents Lab615 As System.Windows.Forms.Label
    Friend WithEvents Lab613 As System.Windows.Forms.Label
    Friend WithEvents Lab58 As System.Windows.Forms.Label
    Friend WithEvents Lab57 As System.Windows.Forms.Label
    Friend WithEvents Lab44 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Lab61 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Lab1 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lab20spouse As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lab20Notes As System.Windows.Forms.Label
    Friend WithEvents lblSpouseLabel As System.Windows.Forms.Label
    Friend WithEvents PanelLinkSpouse As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Lab21spouse As System.Windows.Forms.Label
    Friend WithEvents Lab22spouse As System.Windows.Forms.Label
    Friend WithEvents Lab23spouse As System.Windows.Forms.Label
    Friend WithEvents Lab24spouse As System.Windows.Forms.Label
    Friend WithEvents Lab25spouse As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewGrandChildren As System.Windows.Forms.DataGridView
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewChildren As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
