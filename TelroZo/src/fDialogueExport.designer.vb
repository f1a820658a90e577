Partial Class fDialogueExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fDialogueExport))
        Me.lblWarnIE = New System.Windows.Forms.Label
        Me.btnTVAerialPortraitRight = New System.Windows.Forms.Button
        Me.btnTVAerialPortraitLeft = New System.Windows.Forms.Button
        Me.btnFamilyList = New System.Windows.Forms.Button
        Me.btnEggTimerDown = New System.Windows.Forms.Button
        Me.btnTVAerialRight = New System.Windows.Forms.Button
        Me.btnEggTimerUp = New System.Windows.Forms.Button
        Me.btnTVAerialLeft = New System.Windows.Forms.Button
        Me.btnPerson = New System.Windows.Forms.Button
        Me.btnFamily = New System.Windows.Forms.Button
        Me.btn8T = New System.Windows.Forms.Button
        Me.btn8B = New System.Windows.Forms.Button
        Me.btn8R = New System.Windows.Forms.Button
        Me.btn16R = New System.Windows.Forms.Button
        Me.btn8L = New System.Windows.Forms.Button
        Me.btn16L = New System.Windows.Forms.Button
        Me.btn16B = New System.Windows.Forms.Button
        Me.btn16T = New System.Windows.Forms.Button
        Me.btn32R = New System.Windows.Forms.Button
        Me.btn32L = New System.Windows.Forms.Button
        Me.btnLargePage = New System.Windows.Forms.Button
        Me.btnIDClusterColor = New System.Windows.Forms.Button
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.btnColorChild1 = New System.Windows.Forms.Button
        Me.btnColorMale = New System.Windows.Forms.Button
        Me.btnColorFemale = New System.Windows.Forms.Button
        Me.CheckBoxShowPicture = New System.Windows.Forms.CheckBox
        Me.CheckBoxShowDates = New System.Windows.Forms.CheckBox
        Me.CheckBoxShowBackground = New System.Windows.Forms.CheckBox
        Me.btnGoPro = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBoxIDClusterSize = New System.Windows.Forms.ComboBox
        Me.lblIDCluster = New System.Windows.Forms.Label
        Me.TextBoxTitle = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblLicensed = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBoxDirection = New System.Windows.Forms.ComboBox
        Me.TextBoxHeight = New System.Windows.Forms.TextBox
        Me.TextBoxWidth = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBoxCornerRadius = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ComboBoxGenAfter = New System.Windows.Forms.ComboBox
        Me.ComboBoxGenBefore = New System.Windows.Forms.ComboBox
        Me.lblPoint = New System.Windows.Forms.Label
        Me.chkLandscape = New System.Windows.Forms.CheckBox
        Me.btnA0 = New System.Windows.Forms.Button
        Me.btnA1 = New System.Windows.Forms.Button
        Me.btnA2 = New System.Windows.Forms.Button
        Me.btnA3 = New System.Windows.Forms.Button
        Me.btnA4 = New System.Windows.Forms.Button
        Me.btnA5 = New System.Windows.Forms.Button
        Me.TextBoxHeightInches = New System.Windows.Forms.TextBox
        Me.TextBoxWidthInches = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel0 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Dim ToolTip1 As System.Windows.Forms.ToolTip
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel0.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        ToolTip1.AutoPopDelay = 15000
        ToolTip1.InitialDelay = 400
        ToolTip1.IsBalloon = True
        ToolTip1.ReshowDelay = 100
        '
        'lblWarnIE
        '
        Me.lblWarnIE.AutoSize = True
        Me.lblWarnIE.BackColor = System.Drawing.SystemColors.Info
        Me.lblWarnIE.Location = New System.Drawing.Point(432, 12)
        Me.lblWarnIE.Name = "lblWarnIE"
        Me.lblWarnIE.Size = New System.Drawing.Size(281, 65)
        Me.lblWarnIE.TabIndex = 35
        Me.lblWarnIE.Text = resources.GetString("lblWarnIE.Text")
        ToolTip1.SetToolTip(Me.lblWarnIE, "Whichever browser you use, scripting must be enabled or lines will not show.")
        '
        'btnTVAerialPortraitRight
        '
        Me.btnTVAerialPortraitRight.BackgroundImage = My.Resources.Resources.tv_right
        Me.btnTVAerialPortraitRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTVAerialPortraitRight.Location = New System.Drawing.Point(198, 20)
        Me.btnTVAerialPortraitRight.Name = "btnTVAerialPortraitRight"
        Me.btnTVAerialPortraitRight.Size = New System.Drawing.Size(44, 64)
        Me.btnTVAerialPortraitRight.TabIndex = 34
        ToolTip1.SetToolTip(Me.btnTVAerialPortraitRight, "TV aerial looking left")
        Me.btnTVAerialPortraitRight.UseVisualStyleBackColor = True
        '
        'btnTVAerialPortraitLeft
        '
        Me.btnTVAerialPortraitLeft.BackgroundImage = My.Resources.Resources.tv_left
        Me.btnTVAerialPortraitLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTVAerialPortraitLeft.Location = New System.Drawing.Point(8, 20)
        Me.btnTVAerialPortraitLeft.Name = "btnTVAerialPortraitLeft"
        Me.btnTVAerialPortraitLeft.Size = New System.Drawing.Size(44, 64)
        Me.btnTVAerialPortraitLeft.TabIndex = 33
        ToolTip1.SetToolTip(Me.btnTVAerialPortraitLeft, "TV aerial looking right")
        Me.btnTVAerialPortraitLeft.UseVisualStyleBackColor = True
        '
        'btnFamilyList
        '
        Me.btnFamilyList.BackgroundImage = My.Resources.Resources.list
        Me.btnFamilyList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFamilyList.Location = New System.Drawing.Point(198, 120)
        Me.btnFamilyList.Name = "btnFamilyList"
        Me.btnFamilyList.Size = New System.Drawing.Size(44, 64)
        Me.btnFamilyList.TabIndex = 31
        ToolTip1.SetToolTip(Me.btnFamilyList, "CSV file of parents, grand parents, children," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "grand children, aunts, uncles, nie" & _
                "ces, nephews," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cousins and distant cousins, etc. (Kinship)")
        Me.btnFamilyList.UseVisualStyleBackColor = True
        '
        'btnEggTimerDown
        '
        Me.btnEggTimerDown.BackgroundImage = My.Resources.Resources.egg_down
        Me.btnEggTimerDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEggTimerDown.Location = New System.Drawing.Point(128, 70)
        Me.btnEggTimerDown.Name = "btnEggTimerDown"
        Me.btnEggTimerDown.Size = New System.Drawing.Size(64, 44)
        Me.btnEggTimerDown.TabIndex = 30
        ToolTip1.SetToolTip(Me.btnEggTimerDown, "Egg timer just starting")
        Me.btnEggTimerDown.UseVisualStyleBackColor = True
        '
        'btnTVAerialRight
        '
        Me.btnTVAerialRight.BackgroundImage = My.Resources.Resources.tv_right
        Me.btnTVAerialRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTVAerialRight.Location = New System.Drawing.Point(128, 19)
        Me.btnTVAerialRight.Name = "btnTVAerialRight"
        Me.btnTVAerialRight.Size = New System.Drawing.Size(64, 44)
        Me.btnTVAerialRight.TabIndex = 29
        ToolTip1.SetToolTip(Me.btnTVAerialRight, "TV aerial looking left")
        Me.btnTVAerialRight.UseVisualStyleBackColor = True
        '
        'btnEggTimerUp
        '
        Me.btnEggTimerUp.BackgroundImage = My.Resources.Resources.egg_up
        Me.btnEggTimerUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEggTimerUp.Location = New System.Drawing.Point(58, 70)
        Me.btnEggTimerUp.Name = "btnEggTimerUp"
        Me.btnEggTimerUp.Size = New System.Drawing.Size(64, 44)
        Me.btnEggTimerUp.TabIndex = 28
        ToolTip1.SetToolTip(Me.btnEggTimerUp, "Egg timer nearly done")
        Me.btnEggTimerUp.UseVisualStyleBackColor = True
        '
        'btnTVAerialLeft
        '
        Me.btnTVAerialLeft.BackgroundImage = My.Resources.Resources.tv_left
        Me.btnTVAerialLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTVAerialLeft.Location = New System.Drawing.Point(58, 19)
        Me.btnTVAerialLeft.Name = "btnTVAerialLeft"
        Me.btnTVAerialLeft.Size = New System.Drawing.Size(64, 44)
        Me.btnTVAerialLeft.TabIndex = 27
        ToolTip1.SetToolTip(Me.btnTVAerialLeft, "TV aerial looking right")
        Me.btnTVAerialLeft.UseVisualStyleBackColor = True
        '
        'btnPerson
        '
        Me.btnPerson.Image = My.Resources.Resources.Zentavan1
        Me.btnPerson.Location = New System.Drawing.Point(8, 120)
        Me.btnPerson.Name = "btnPerson"
        Me.btnPerson.Size = New System.Drawing.Size(44, 64)
        Me.btnPerson.TabIndex = 10
        ToolTip1.SetToolTip(Me.btnPerson, "A page showing an individual, parents, siblings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and children together with general de" & _
                "scription.")
        Me.btnPerson.UseVisualStyleBackColor = True
        '
        'btnFamily
        '
        Me.btnFamily.Image = My.Resources.Resources.Zentavan2
        Me.btnFamily.Location = New System.Drawing.Point(102, 120)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(44, 64)
        Me.btnFamily.TabIndex = 11
        ToolTip1.SetToolTip(Me.btnFamily, "A page showing an individual and spouse, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "parents, siblings and children together " & _
                "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with general description.")
        Me.btnFamily.UseVisualStyleBackColor = True
        '
        'btn8T
        '
        Me.btn8T.Image = My.Resources.Resources.Grid8T_small
        Me.btn8T.Location = New System.Drawing.Point(59, 20)
        Me.btn8T.Name = "btn8T"
        Me.btn8T.Size = New System.Drawing.Size(64, 44)
        Me.btn8T.TabIndex = 0
        ToolTip1.SetToolTip(Me.btn8T, "Top, 4 generations")
        Me.btn8T.UseVisualStyleBackColor = True
        '
        'btn8B
        '
        Me.btn8B.Image = My.Resources.Resources.Grid8B_small
        Me.btn8B.Location = New System.Drawing.Point(129, 20)
        Me.btn8B.Name = "btn8B"
        Me.btn8B.Size = New System.Drawing.Size(64, 44)
        Me.btn8B.TabIndex = 3
        ToolTip1.SetToolTip(Me.btn8B, "Bottom, 4 generations")
        Me.btn8B.UseVisualStyleBackColor = True
        '
        'btn8R
        '
        Me.btn8R.Image = My.Resources.Resources.Grid8R_small
        Me.btn8R.Location = New System.Drawing.Point(199, 20)
        Me.btn8R.Name = "btn8R"
        Me.btn8R.Size = New System.Drawing.Size(44, 64)
        Me.btn8R.TabIndex = 4
        ToolTip1.SetToolTip(Me.btn8R, "Right, 4 generations")
        Me.btn8R.UseVisualStyleBackColor = True
        '
        'btn16R
        '
        Me.btn16R.Image = My.Resources.Resources.Grid16R_small
        Me.btn16R.Location = New System.Drawing.Point(199, 90)
        Me.btn16R.Name = "btn16R"
        Me.btn16R.Size = New System.Drawing.Size(44, 64)
        Me.btn16R.TabIndex = 5
        ToolTip1.SetToolTip(Me.btn16R, "Right, 5 generations")
        Me.btn16R.UseVisualStyleBackColor = True
        '
        'btn8L
        '
        Me.btn8L.Image = My.Resources.Resources.Grid8L_small
        Me.btn8L.Location = New System.Drawing.Point(9, 20)
        Me.btn8L.Name = "btn8L"
        Me.btn8L.Size = New System.Drawing.Size(44, 64)
        Me.btn8L.TabIndex = 9
        ToolTip1.SetToolTip(Me.btn8L, "Left, 4 generations")
        Me.btn8L.UseVisualStyleBackColor = True
        '
        'btn16L
        '
        Me.btn16L.Image = My.Resources.Resources.Grid16L_small
        Me.btn16L.Location = New System.Drawing.Point(9, 90)
        Me.btn16L.Name = "btn16L"
        Me.btn16L.Size = New System.Drawing.Size(44, 64)
        Me.btn16L.TabIndex = 8
        ToolTip1.SetToolTip(Me.btn16L, "Left, 5 generations")
        Me.btn16L.UseVisualStyleBackColor = True
        '
        'btn16B
        '
        Me.btn16B.Image = My.Resources.Resources.Grid16B_small
        Me.btn16B.Location = New System.Drawing.Point(129, 90)
        Me.btn16B.Name = "btn16B"
        Me.btn16B.Size = New System.Drawing.Size(64, 44)
        Me.btn16B.TabIndex = 2
        ToolTip1.SetToolTip(Me.btn16B, "Bottom, 5 generations")
        Me.btn16B.UseVisualStyleBackColor = True
        '
        'btn16T
        '
        Me.btn16T.Image = My.Resources.Resources.Grid16T_small
        Me.btn16T.Location = New System.Drawing.Point(59, 90)
        Me.btn16T.Name = "btn16T"
        Me.btn16T.Size = New System.Drawing.Size(64, 44)
        Me.btn16T.TabIndex = 1
        ToolTip1.SetToolTip(Me.btn16T, "Top, 5 generations")
        Me.btn16T.UseVisualStyleBackColor = True
        '
        'btn32R
        '
        Me.btn32R.Image = My.Resources.Resources.Grid32R_small
        Me.btn32R.Location = New System.Drawing.Point(199, 160)
        Me.btn32R.Name = "btn32R"
        Me.btn32R.Size = New System.Drawing.Size(44, 64)
        Me.btn32R.TabIndex = 6
        ToolTip1.SetToolTip(Me.btn32R, "Right, 6 generations")
        Me.btn32R.UseVisualStyleBackColor = True
        '
        'btn32L
        '
        Me.btn32L.Image = My.Resources.Resources.Grid32L_small
        Me.btn32L.Location = New System.Drawing.Point(9, 160)
        Me.btn32L.Name = "btn32L"
        Me.btn32L.Size = New System.Drawing.Size(44, 64)
        Me.btn32L.TabIndex = 7
        ToolTip1.SetToolTip(Me.btn32L, "Left, 6 generations")
        Me.btn32L.UseVisualStyleBackColor = True
        '
        'btnLargePage
        '
        Me.btnLargePage.Location = New System.Drawing.Point(264, 260)
        Me.btnLargePage.Name = "btnLargePage"
        Me.btnLargePage.Size = New System.Drawing.Size(94, 25)
        Me.btnLargePage.TabIndex = 39
        Me.btnLargePage.Text = "SEE THIS"
        ToolTip1.SetToolTip(Me.btnLargePage, "See the picture. It will open in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your selected browser." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use Tools" & _
                " > Options > Browser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if you want to use a different" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "browser here. " & _
                "It does not change" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your default browser for websites.")
        Me.btnLargePage.UseVisualStyleBackColor = True
        '
        'btnIDClusterColor
        '
        Me.btnIDClusterColor.Location = New System.Drawing.Point(264, 201)
        Me.btnIDClusterColor.Name = "btnIDClusterColor"
        Me.btnIDClusterColor.Size = New System.Drawing.Size(94, 20)
        Me.btnIDClusterColor.TabIndex = 77
        Me.btnIDClusterColor.Text = "ID Cluster Color"
        ToolTip1.SetToolTip(Me.btnIDClusterColor, resources.GetString("btnIDClusterColor.ToolTip"))
        Me.btnIDClusterColor.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(264, 229)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(40, 25)
        Me.btnSaveSettings.TabIndex = 75
        Me.btnSaveSettings.Text = "Save"
        ToolTip1.SetToolTip(Me.btnSaveSettings, "Save the settings")
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnColorChild1
        '
        Me.btnColorChild1.BackColor = System.Drawing.Color.Yellow
        Me.btnColorChild1.Location = New System.Drawing.Point(308, 119)
        Me.btnColorChild1.Name = "btnColorChild1"
        Me.btnColorChild1.Size = New System.Drawing.Size(50, 23)
        Me.btnColorChild1.TabIndex = 74
        Me.btnColorChild1.Text = "<-Color"
        ToolTip1.SetToolTip(Me.btnColorChild1, "Click to choose the color of the nth generation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Closer generations will be paler.")
        Me.btnColorChild1.UseVisualStyleBackColor = False
        '
        'btnColorMale
        '
        Me.btnColorMale.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnColorMale.Location = New System.Drawing.Point(264, 170)
        Me.btnColorMale.Name = "btnColorMale"
        Me.btnColorMale.Size = New System.Drawing.Size(94, 21)
        Me.btnColorMale.TabIndex = 71
        Me.btnColorMale.Text = "Male Border"
        ToolTip1.SetToolTip(Me.btnColorMale, "Click to choose the color of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the border around males.")
        Me.btnColorMale.UseVisualStyleBackColor = False
        '
        'btnColorFemale
        '
        Me.btnColorFemale.BackColor = System.Drawing.Color.HotPink
        Me.btnColorFemale.Location = New System.Drawing.Point(112, 170)
        Me.btnColorFemale.Name = "btnColorFemale"
        Me.btnColorFemale.Size = New System.Drawing.Size(94, 21)
        Me.btnColorFemale.TabIndex = 69
        Me.btnColorFemale.Text = "Female Border"
        ToolTip1.SetToolTip(Me.btnColorFemale, "Click to choose the color of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the border around females.")
        Me.btnColorFemale.UseVisualStyleBackColor = False
        '
        'CheckBoxShowPicture
        '
        Me.CheckBoxShowPicture.AutoSize = True
        Me.CheckBoxShowPicture.Location = New System.Drawing.Point(112, 246)
        Me.CheckBoxShowPicture.Name = "CheckBoxShowPicture"
        Me.CheckBoxShowPicture.Size = New System.Drawing.Size(94, 17)
        Me.CheckBoxShowPicture.TabIndex = 45
        Me.CheckBoxShowPicture.Text = "Show Pictures"
        ToolTip1.SetToolTip(Me.CheckBoxShowPicture, "Show pictures of people if available")
        Me.CheckBoxShowPicture.UseVisualStyleBackColor = True
        '
        'CheckBoxShowDates
        '
        Me.CheckBoxShowDates.AutoSize = True
        Me.CheckBoxShowDates.Location = New System.Drawing.Point(112, 223)
        Me.CheckBoxShowDates.Name = "CheckBoxShowDates"
        Me.CheckBoxShowDates.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxShowDates.TabIndex = 68
        Me.CheckBoxShowDates.Text = "Show Dates"
        ToolTip1.SetToolTip(Me.CheckBoxShowDates, "Show DOB and DOD with person")
        Me.CheckBoxShowDates.UseVisualStyleBackColor = True
        '
        'CheckBoxShowBackground
        '
        Me.CheckBoxShowBackground.AutoSize = True
        Me.CheckBoxShowBackground.Location = New System.Drawing.Point(112, 269)
        Me.CheckBoxShowBackground.Name = "CheckBoxShowBackground"
        Me.CheckBoxShowBackground.Size = New System.Drawing.Size(114, 17)
        Me.CheckBoxShowBackground.TabIndex = 86
        Me.CheckBoxShowBackground.Text = "Show Background"
        ToolTip1.SetToolTip(Me.CheckBoxShowBackground, resources.GetString("CheckBoxShowBackground.ToolTip"))
        Me.CheckBoxShowBackground.UseVisualStyleBackColor = True
        '
        'btnGoPro
        '
        Me.btnGoPro.FlatAppearance.BorderColor = System.Drawing.Color.Lime
        Me.btnGoPro.FlatAppearance.BorderSize = 3
        Me.btnGoPro.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gold
        Me.btnGoPro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoPro.Location = New System.Drawing.Point(75, 248)
        Me.btnGoPro.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.btnGoPro.Name = "btnGoPro"
        Me.btnGoPro.Size = New System.Drawing.Size(134, 36)
        Me.btnGoPro.TabIndex = 41
        Me.btnGoPro.Text = "I want to help"
        ToolTip1.SetToolTip(Me.btnGoPro, "I would like to contribute to the development of this program." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnGoPro.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(296, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "Size"
        Me.Label10.Visible = False
        '
        'ComboBoxIDClusterSize
        '
        Me.ComboBoxIDClusterSize.AutoCompleteCustomSource.AddRange(New String() {"4", "6", "7", "8", "10", "12", "14"})
        Me.ComboBoxIDClusterSize.BackColor = System.Drawing.Color.Yellow
        Me.ComboBoxIDClusterSize.FormattingEnabled = True
        Me.ComboBoxIDClusterSize.Items.AddRange(New Object() {"4", "6", "8", "10", "12", "14", "16"})
        Me.ComboBoxIDClusterSize.Location = New System.Drawing.Point(342, 79)
        Me.ComboBoxIDClusterSize.Name = "ComboBoxIDClusterSize"
        Me.ComboBoxIDClusterSize.Size = New System.Drawing.Size(47, 21)
        Me.ComboBoxIDClusterSize.TabIndex = 79
        Me.ComboBoxIDClusterSize.Text = "8"
        Me.ComboBoxIDClusterSize.Visible = False
        '
        'lblIDCluster
        '
        Me.lblIDCluster.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblIDCluster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIDCluster.Location = New System.Drawing.Point(200, 204)
        Me.lblIDCluster.Name = "lblIDCluster"
        Me.lblIDCluster.Size = New System.Drawing.Size(62, 15)
        Me.lblIDCluster.TabIndex = 76
        Me.lblIDCluster.Text = "id33(29,30)"
        Me.lblIDCluster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxTitle
        '
        Me.TextBoxTitle.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTitle.Location = New System.Drawing.Point(12, 12)
        Me.TextBoxTitle.Name = "TextBoxTitle"
        Me.TextBoxTitle.ReadOnly = True
        Me.TextBoxTitle.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxTitle.TabIndex = 21
        Me.TextBoxTitle.TabStop = False
        Me.TextBoxTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 46)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(29, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(12, 72)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(29, 20)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.TabStop = False
        Me.TextBox3.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(289, 39)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Click a button to export a view of this person to a file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The file will be created and named autom" & _
            "atically." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Its location and name will be shown so you can find it e" & _
            "asily."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(273, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "The file can be viewed or printed with your web browser."
        '
        'lblLicensed
        '
        Me.lblLicensed.AutoSize = True
        Me.lblLicensed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensed.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLicensed.Location = New System.Drawing.Point(76, 181)
        Me.lblLicensed.Name = "lblLicensed"
        Me.lblLicensed.Size = New System.Drawing.Size(96, 16)
        Me.lblLicensed.TabIndex = 38
        Me.lblLicensed.Text = "XY Family Tree"
        Me.lblLicensed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Child Generations (younger)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(165, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Generations Before (older)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(213, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Direction"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(193, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Height"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(193, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Width"
        '
        'ComboBoxDirection
        '
        Me.ComboBoxDirection.FormattingEnabled = True
        Me.ComboBoxDirection.Items.AddRange(New Object() {"Left to Right", "Right to Left"})
        Me.ComboBoxDirection.Location = New System.Drawing.Point(112, 69)
        Me.ComboBoxDirection.Name = "ComboBoxDirection"
        Me.ComboBoxDirection.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxDirection.TabIndex = 46
        Me.ComboBoxDirection.Text = "Left to Right"
        '
        'TextBoxHeight
        '
        Me.TextBoxHeight.Location = New System.Drawing.Point(112, 45)
        Me.TextBoxHeight.Name = "TextBoxHeight"
        Me.TextBoxHeight.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxHeight.TabIndex = 43
        '
        'TextBoxWidth
        '
        Me.TextBoxWidth.AccessibleName = ""
        Me.TextBoxWidth.Location = New System.Drawing.Point(112, 21)
        Me.TextBoxWidth.Name = "TextBoxWidth"
        Me.TextBoxWidth.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxWidth.TabIndex = 42
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.ComboBoxIDClusterSize)
        Me.Panel1.Location = New System.Drawing.Point(359, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(406, 526)
        Me.Panel1.TabIndex = 54
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxShowBackground)
        Me.GroupBox3.Controls.Add(Me.lblIDCluster)
        Me.GroupBox3.Controls.Add(Me.btnIDClusterColor)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.btnSaveSettings)
        Me.GroupBox3.Controls.Add(Me.btnColorChild1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.ComboBoxCornerRadius)
        Me.GroupBox3.Controls.Add(Me.btnColorMale)
        Me.GroupBox3.Controls.Add(Me.btnColorFemale)
        Me.GroupBox3.Controls.Add(Me.CheckBoxShowDates)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.ComboBoxGenAfter)
        Me.GroupBox3.Controls.Add(Me.ComboBoxGenBefore)
        Me.GroupBox3.Controls.Add(Me.lblPoint)
        Me.GroupBox3.Controls.Add(Me.btnLargePage)
        Me.GroupBox3.Controls.Add(Me.chkLandscape)
        Me.GroupBox3.Controls.Add(Me.btnA0)
        Me.GroupBox3.Controls.Add(Me.btnA1)
        Me.GroupBox3.Controls.Add(Me.btnA2)
        Me.GroupBox3.Controls.Add(Me.btnA3)
        Me.GroupBox3.Controls.Add(Me.btnA4)
        Me.GroupBox3.Controls.Add(Me.btnA5)
        Me.GroupBox3.Controls.Add(Me.TextBoxHeightInches)
        Me.GroupBox3.Controls.Add(Me.TextBoxWidthInches)
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.ComboBoxDirection)
        Me.GroupBox3.Controls.Add(Me.CheckBoxShowPicture)
        Me.GroupBox3.Controls.Add(Me.TextBoxHeight)
        Me.GroupBox3.Controls.Add(Me.TextBoxWidth)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(375, 503)
        Me.GroupBox3.TabIndex = 86
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Custom"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(290, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 85
        Me.Label14.Text = "ins"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(290, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 84
        Me.Label13.Text = "ins"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(164, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 13)
        Me.Label12.TabIndex = 83
        Me.Label12.Text = "mm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(164, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 82
        Me.Label11.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Corner radius"
        '
        'ComboBoxCornerRadius
        '
        Me.ComboBoxCornerRadius.AutoCompleteCustomSource.AddRange(New String() {"1", "2"})
        Me.ComboBoxCornerRadius.FormattingEnabled = True
        Me.ComboBoxCornerRadius.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "6", "8", "10", "12", "14", "16", "18", "20", "24"})
        Me.ComboBoxCornerRadius.Location = New System.Drawing.Point(112, 144)
        Me.ComboBoxCornerRadius.Name = "ComboBoxCornerRadius"
        Me.ComboBoxCornerRadius.Size = New System.Drawing.Size(47, 21)
        Me.ComboBoxCornerRadius.TabIndex = 72
        Me.ComboBoxCornerRadius.Text = "10"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(318, 229)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 25)
        Me.Button1.TabIndex = 67
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBoxGenAfter
        '
        Me.ComboBoxGenAfter.AutoCompleteCustomSource.AddRange(New String() {"1", "2"})
        Me.ComboBoxGenAfter.FormattingEnabled = True
        Me.ComboBoxGenAfter.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.ComboBoxGenAfter.Location = New System.Drawing.Point(112, 119)
        Me.ComboBoxGenAfter.Name = "ComboBoxGenAfter"
        Me.ComboBoxGenAfter.Size = New System.Drawing.Size(47, 21)
        Me.ComboBoxGenAfter.TabIndex = 66
        Me.ComboBoxGenAfter.Text = "2"
        '
        'ComboBoxGenBefore
        '
        Me.ComboBoxGenBefore.AutoCompleteCustomSource.AddRange(New String() {"1", "2", "3", "4"})
        Me.ComboBoxGenBefore.FormattingEnabled = True
        Me.ComboBoxGenBefore.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.ComboBoxGenBefore.Location = New System.Drawing.Point(112, 94)
        Me.ComboBoxGenBefore.Name = "ComboBoxGenBefore"
        Me.ComboBoxGenBefore.Size = New System.Drawing.Size(47, 21)
        Me.ComboBoxGenBefore.TabIndex = 65
        Me.ComboBoxGenBefore.Text = "2"
        '
        'lblPoint
        '
        Me.lblPoint.AutoSize = True
        Me.lblPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoint.Location = New System.Drawing.Point(59, 46)
        Me.lblPoint.Name = "lblPoint"
        Me.lblPoint.Size = New System.Drawing.Size(18, 13)
        Me.lblPoint.TabIndex = 64
        Me.lblPoint.Text = "<-"
        Me.lblPoint.Visible = False
        '
        'chkLandscape
        '
        Me.chkLandscape.AutoSize = True
        Me.chkLandscape.Location = New System.Drawing.Point(15, 18)
        Me.chkLandscape.Name = "chkLandscape"
        Me.chkLandscape.Size = New System.Drawing.Size(79, 17)
        Me.chkLandscape.TabIndex = 63
        Me.chkLandscape.Text = "Landscape"
        Me.chkLandscape.UseVisualStyleBackColor = True
        '
        'btnA0
        '
        Me.btnA0.Location = New System.Drawing.Point(14, 151)
        Me.btnA0.Name = "btnA0"
        Me.btnA0.Size = New System.Drawing.Size(40, 19)
        Me.btnA0.TabIndex = 62
        Me.btnA0.Text = "A0"
        Me.btnA0.UseVisualStyleBackColor = True
        '
        'btnA1
        '
        Me.btnA1.Location = New System.Drawing.Point(14, 129)
        Me.btnA1.Name = "btnA1"
        Me.btnA1.Size = New System.Drawing.Size(40, 19)
        Me.btnA1.TabIndex = 61
        Me.btnA1.Text = "A1"
        Me.btnA1.UseVisualStyleBackColor = True
        '
        'btnA2
        '
        Me.btnA2.Location = New System.Drawing.Point(14, 107)
        Me.btnA2.Name = "btnA2"
        Me.btnA2.Size = New System.Drawing.Size(40, 19)
        Me.btnA2.TabIndex = 60
        Me.btnA2.Text = "A2"
        Me.btnA2.UseVisualStyleBackColor = True
        '
        'btnA3
        '
        Me.btnA3.Location = New System.Drawing.Point(14, 85)
        Me.btnA3.Name = "btnA3"
        Me.btnA3.Size = New System.Drawing.Size(40, 19)
        Me.btnA3.TabIndex = 59
        Me.btnA3.Text = "A3"
        Me.btnA3.UseVisualStyleBackColor = True
        '
        'btnA4
        '
        Me.btnA4.Location = New System.Drawing.Point(14, 63)
        Me.btnA4.Name = "btnA4"
        Me.btnA4.Size = New System.Drawing.Size(40, 19)
        Me.btnA4.TabIndex = 58
        Me.btnA4.Text = "A4"
        Me.btnA4.UseVisualStyleBackColor = True
        '
        'btnA5
        '
        Me.btnA5.Location = New System.Drawing.Point(15, 41)
        Me.btnA5.Name = "btnA5"
        Me.btnA5.Size = New System.Drawing.Size(40, 19)
        Me.btnA5.TabIndex = 57
        Me.btnA5.Text = "A5"
        Me.btnA5.UseVisualStyleBackColor = True
        '
        'TextBoxHeightInches
        '
        Me.TextBoxHeightInches.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBoxHeightInches.Location = New System.Drawing.Point(237, 45)
        Me.TextBoxHeightInches.Name = "TextBoxHeightInches"
        Me.TextBoxHeightInches.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxHeightInches.TabIndex = 55
        '
        'TextBoxWidthInches
        '
        Me.TextBoxWidthInches.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBoxWidthInches.Location = New System.Drawing.Point(237, 21)
        Me.TextBoxWidthInches.Name = "TextBoxWidthInches"
        Me.TextBoxWidthInches.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxWidthInches.TabIndex = 54
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.A4
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(14, 176)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(42, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 53
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.tv_left
        Me.PictureBox1.Location = New System.Drawing.Point(14, 288)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 41
        Me.PictureBox1.TabStop = False
        '
        'Panel0
        '
        Me.Panel0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel0.Controls.Add(Me.btnGoPro)
        Me.Panel0.Controls.Add(Me.GroupBox2)
        Me.Panel0.Controls.Add(Me.GroupBox1)
        Me.Panel0.Location = New System.Drawing.Point(36, 132)
        Me.Panel0.Name = "Panel0"
        Me.Panel0.Size = New System.Drawing.Size(288, 526)
        Me.Panel0.TabIndex = 55
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnTVAerialPortraitRight)
        Me.GroupBox2.Controls.Add(Me.btnTVAerialPortraitLeft)
        Me.GroupBox2.Controls.Add(Me.btnFamilyList)
        Me.GroupBox2.Controls.Add(Me.btnEggTimerDown)
        Me.GroupBox2.Controls.Add(Me.btnTVAerialRight)
        Me.GroupBox2.Controls.Add(Me.btnEggTimerUp)
        Me.GroupBox2.Controls.Add(Me.btnTVAerialLeft)
        Me.GroupBox2.Controls.Add(Me.btnPerson)
        Me.GroupBox2.Controls.Add(Me.btnFamily)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 298)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(253, 198)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Advanced"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn8T)
        Me.GroupBox1.Controls.Add(Me.btn8B)
        Me.GroupBox1.Controls.Add(Me.btn8R)
        Me.GroupBox1.Controls.Add(Me.btn16R)
        Me.GroupBox1.Controls.Add(Me.btn8L)
        Me.GroupBox1.Controls.Add(Me.btn16L)
        Me.GroupBox1.Controls.Add(Me.btn16B)
        Me.GroupBox1.Controls.Add(Me.btn16T)
        Me.GroupBox1.Controls.Add(Me.btn32R)
        Me.GroupBox1.Controls.Add(Me.btn32L)
        Me.GroupBox1.Controls.Add(Me.lblLicensed)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 235)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Basic"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(356, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(281, 26)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "All features below can be viewed on a PC but may require" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "specialist printing if you want to make t" & _
            "hem into hard copy."
        '
        'fDialogueExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 680)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel0)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblWarnIE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBoxTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fDialogueExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printing"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel0.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
