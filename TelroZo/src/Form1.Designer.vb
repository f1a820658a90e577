Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Label9 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBoxDOD = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblNoPicture = New System.Windows.Forms.Label
        Me.btnSeeOther = New System.Windows.Forms.Button
        Me.btnSeeMarriage = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.DataGridViewOther = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridViewSpouse = New System.Windows.Forms.DataGridView
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TextBoxMotherRow = New System.Windows.Forms.TextBox
        Me.TextBoxFatherRow = New System.Windows.Forms.TextBox
        Me.TextBoxMother = New System.Windows.Forms.TextBox
        Me.TextBoxFather = New System.Windows.Forms.TextBox
        Me.DataGridViewChildren = New System.Windows.Forms.DataGridView
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStripChildren = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MoveUpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridViewSiblings = New System.Windows.Forms.DataGridView
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStripSiblings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBoxCurrentRow = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStripPicture = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnEditUUID = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBoxUUID = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBoxLastModified = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxBriefNote = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxPrivateNotes = New System.Windows.Forms.TextBox
        Me.TextBoxNotes = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lblNoImage = New System.Windows.Forms.Label
        Me.TextBoxDataGridViewSourceRow = New System.Windows.Forms.TextBox
        Me.btnSeeOthersLinkedToSource = New System.Windows.Forms.Button
        Me.TextBoxLinkPersonSourceRow = New System.Windows.Forms.TextBox
        Me.btnSeeFile = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBoxLinkPersonSource = New System.Windows.Forms.TextBox
        Me.btnDeleteSource = New System.Windows.Forms.Button
        Me.btnSaveSource = New System.Windows.Forms.Button
        Me.btnUndoSource = New System.Windows.Forms.Button
        Me.TextBoxSourceRow = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBoxSourceCaption = New System.Windows.Forms.TextBox
        Me.TextBoxSourceFile = New System.Windows.Forms.TextBox
        Me.btnAddSource = New System.Windows.Forms.Button
        Me.DataGridViewSource = New System.Windows.Forms.DataGridView
        Me.SourceRow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FileExtension = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LocalCaption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LinkPersonSourceRow = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCountOthers = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStripSource = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureBoxSource = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.btnUploadFiles = New System.Windows.Forms.Button
        Me.btnUploadMedia = New System.Windows.Forms.Button
        Me.btnSeeWebFolder = New System.Windows.Forms.Button
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBoxNamesPlaceODGroup = New System.Windows.Forms.TextBox
        Me.btnAddPlace2 = New System.Windows.Forms.Button
        Me.TextBoxAddPlace2 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.btnDelPlace2 = New System.Windows.Forms.Button
        Me.ListBoxNamesPlaceOfDeath = New System.Windows.Forms.ListBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnAddPlace = New System.Windows.Forms.Button
        Me.TextBoxAddPlace = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnDelPlace = New System.Windows.Forms.Button
        Me.TextBoxNamesPlaceOBGroup = New System.Windows.Forms.TextBox
        Me.ListBoxNamesPlaceOfBirth = New System.Windows.Forms.ListBox
        Me.btnAddFamily = New System.Windows.Forms.Button
        Me.TextBoxAddFamily = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnDelFamily = New System.Windows.Forms.Button
        Me.TextBoxNamesFamilyGroup = New System.Windows.Forms.TextBox
        Me.ListBoxNamesFamily = New System.Windows.Forms.ListBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnAddGiven = New System.Windows.Forms.Button
        Me.TextBoxAddGiven = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnDelGiven = New System.Windows.Forms.Button
        Me.TextBoxNamesGivenGroup = New System.Windows.Forms.TextBox
        Me.ListBoxNamesGiven = New System.Windows.Forms.ListBox
        Me.btnOtherNotRelated = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAscendants = New System.Windows.Forms.Button
        Me.btnOther = New System.Windows.Forms.Button
        Me.btnSpouse = New System.Windows.Forms.Button
        Me.btnChild = New System.Windows.Forms.Button
        Me.btnMother = New System.Windows.Forms.Button
        Me.btnFather = New System.Windows.Forms.Button
        Me.btnSibling = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnUndo = New System.Windows.Forms.Button
        Me.Mother11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Father10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DOB9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Name6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.row4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mother12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Father8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DOB7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Name3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.row1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TextBoxOtherSurname = New System.Windows.Forms.TextBox
        Me.TextBoxWhereBorn = New System.Windows.Forms.TextBox
        Me.TextBoxWhereDied = New System.Windows.Forms.TextBox
        Me.TextBoxFatherID = New System.Windows.Forms.TextBox
        Me.TextBoxMotherID = New System.Windows.Forms.TextBox
        Me.TextBoxForename = New System.Windows.Forms.TextBox
        Me.TextBoxSurname = New System.Windows.Forms.TextBox
        Me.TextBoxDOB = New System.Windows.Forms.TextBox
        Me.TextBoxID = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBoxSex = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxFind = New System.Windows.Forms.TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.lblHasNotes = New System.Windows.Forms.Label
        Me.btnChangeFather = New System.Windows.Forms.Button
        Me.btnChangeMother = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnHome = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.ComboBoxHide = New System.Windows.Forms.ComboBox
        Me.btnFindID = New System.Windows.Forms.Button
        Me.btnBuy = New System.Windows.Forms.Button
        Me.btnKinship = New System.Windows.Forms.Button
        Me.btnIDless = New System.Windows.Forms.Button
        Me.btnIDmore = New System.Windows.Forms.Button
        Me.btnSimilarSurnames = New System.Windows.Forms.Button
        Me.btnSimilarBothnames = New System.Windows.Forms.Button
        Me.btnSimilarForenames = New System.Windows.Forms.Button
        Me.btnFindSource = New System.Windows.Forms.Button
        Me.TextBoxFindID = New System.Windows.Forms.TextBox
        Me.btnFindFamilies = New System.Windows.Forms.Button
        Me.btnFindHelp = New System.Windows.Forms.Button
        Me.TextBoxFindSource = New System.Windows.Forms.TextBox
        Me.TextBoxFindFamilies = New System.Windows.Forms.TextBox
        Me.TextBoxName = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.leftraftingcontainer = New System.Windows.Forms.ContainerControl
        Me.leftRaftingContainer1 = New System.Windows.Forms.ContainerControl
        Me.bottomRaftingContainer = New System.Windows.Forms.ContainerControl
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.lblHowMany = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblLive = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItemFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.NewCompleteCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuNewCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportXYXchangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportXYXchangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemImport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemExportGedcom = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemRename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripCboNames = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripMenuItemTools = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemProjectNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemToDoList = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPrivateNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemSeePictureFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuCheckConnections = New System.Windows.Forms.ToolStripMenuItem
        Me.OutputMainTablesAsCSVFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemDateFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemWebFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemPrivacyRules = New System.Windows.Forms.ToolStripMenuItem
        Me.TopmostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemBrowser = New System.Windows.Forms.ToolStripMenuItem
        Me.StartToolStripMenuItemStart = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemContents = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.chkAltNames = New System.Windows.Forms.CheckBox
        Label9 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Label16 = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridViewOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSpouse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripChildren.SuspendLayout()
        CType(Me.DataGridViewSiblings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripSiblings.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripPicture.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridViewSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripSource.SuspendLayout()
        CType(Me.PictureBoxSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Label9.Location = New System.Drawing.Point(21, 217)
        Label9.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(85, 14)
        Label9.TabIndex = 54
        Label9.Text = "ID of Father"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Label8.Location = New System.Drawing.Point(3, 173)
        Label8.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(104, 14)
        Label8.TabIndex = 53
        Label8.Text = "Date Death/Last"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Label8, "Date of death or last recorded event.")
        '
        'Label12
        '
        Label12.Location = New System.Drawing.Point(22, 152)
        Label12.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(85, 14)
        Label12.TabIndex = 52
        Label12.Text = "Where Born"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.Location = New System.Drawing.Point(21, 242)
        Label14.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(85, 14)
        Label14.TabIndex = 50
        Label14.Text = "ID of Mother"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Label15.Location = New System.Drawing.Point(6, 131)
        Label15.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(101, 14)
        Label15.TabIndex = 47
        Label15.Text = "Date Birth/Earliest"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Label15, "Date of birth or earliest recorded event.")
        '
        'Label16
        '
        Label16.Location = New System.Drawing.Point(22, 110)
        Label16.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(85, 14)
        Label16.TabIndex = 46
        Label16.Text = "Family Name"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Label17.Location = New System.Drawing.Point(22, 89)
        Label17.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(85, 14)
        Label17.TabIndex = 45
        Label17.Text = "Given Names"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDOD
        '
        Me.TextBoxDOD.Location = New System.Drawing.Point(109, 170)
        Me.TextBoxDOD.Margin = New System.Windows.Forms.Padding(1, 1, 3, 3)
        Me.TextBoxDOD.Name = "TextBoxDOD"
        Me.TextBoxDOD.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxDOD.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TextBoxDOD, "Date of death or last recorded event.")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(254, 60)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(534, 606)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.lblNoPicture)
        Me.TabPage1.Controls.Add(Me.btnSeeOther)
        Me.TabPage1.Controls.Add(Me.btnSeeMarriage)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.DataGridViewOther)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.DataGridViewSpouse)
        Me.TabPage1.Controls.Add(Me.TextBoxMotherRow)
        Me.TabPage1.Controls.Add(Me.TextBoxFatherRow)
        Me.TabPage1.Controls.Add(Me.TextBoxMother)
        Me.TabPage1.Controls.Add(Me.TextBoxFather)
        Me.TabPage1.Controls.Add(Me.DataGridViewChildren)
        Me.TabPage1.Controls.Add(Me.DataGridViewSiblings)
        Me.TabPage1.Controls.Add(Me.TextBoxCurrentRow)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(526, 580)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Family"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblNoPicture
        '
        Me.lblNoPicture.Location = New System.Drawing.Point(279, 342)
        Me.lblNoPicture.Name = "lblNoPicture"
        Me.lblNoPicture.Size = New System.Drawing.Size(223, 130)
        Me.lblNoPicture.TabIndex = 32
        Me.lblNoPicture.Text = "To display a picture here " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "double-click this text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "go to the Links tab and click Add." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Then find a picture" & _
            " to use as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the default picture." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblNoPicture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSeeOther
        '
        Me.btnSeeOther.BackColor = System.Drawing.SystemColors.Control
        Me.btnSeeOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeeOther.Location = New System.Drawing.Point(371, 184)
        Me.btnSeeOther.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.btnSeeOther.Name = "btnSeeOther"
        Me.btnSeeOther.Size = New System.Drawing.Size(147, 20)
        Me.btnSeeOther.TabIndex = 31
        Me.btnSeeOther.Text = "See / Change Sequence"
        Me.ToolTip1.SetToolTip(Me.btnSeeOther, "See or edit details of an association or rearrange" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the sequential order of associations." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Don't use this for relationships that are" & _
                " connected " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by a shared ancestor.")
        Me.btnSeeOther.UseVisualStyleBackColor = True
        '
        'btnSeeMarriage
        '
        Me.btnSeeMarriage.BackColor = System.Drawing.SystemColors.Control
        Me.btnSeeMarriage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeeMarriage.Location = New System.Drawing.Point(371, 56)
        Me.btnSeeMarriage.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.btnSeeMarriage.Name = "btnSeeMarriage"
        Me.btnSeeMarriage.Size = New System.Drawing.Size(147, 20)
        Me.btnSeeMarriage.TabIndex = 30
        Me.btnSeeMarriage.Text = "See / Change Sequence"
        Me.ToolTip1.SetToolTip(Me.btnSeeMarriage, "See or edit details of the marriage" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or rearrange the sequential order of marriages.")
        Me.btnSeeMarriage.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(266, 184)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 17)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Associates"
        '
        'DataGridViewOther
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewOther.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewOther.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column36, Me.Column44})
        Me.DataGridViewOther.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewOther.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewOther.Location = New System.Drawing.Point(266, 205)
        Me.DataGridViewOther.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.DataGridViewOther.MultiSelect = False
        Me.DataGridViewOther.Name = "DataGridViewOther"
        Me.DataGridViewOther.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewOther.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewOther.RowHeadersWidth = 8
        Me.DataGridViewOther.RowTemplate.Height = 24
        Me.DataGridViewOther.Size = New System.Drawing.Size(252, 104)
        Me.DataGridViewOther.TabIndex = 28
        '
        'Column1
        '
        Me.Column1.HeaderText = "row"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Visible = False
        '
        'Column32
        '
        Me.Column32.HeaderText = "PersonID"
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        Me.Column32.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column32.Visible = False
        '
        'Column33
        '
        Me.Column33.HeaderText = "Name"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        Me.Column33.Width = 175
        '
        'Column34
        '
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column34.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column34.HeaderText = "Years"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Width = 67
        '
        'Column35
        '
        Me.Column35.HeaderText = "Father"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column35.Visible = False
        '
        'Column36
        '
        Me.Column36.HeaderText = "Mother"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column36.Visible = False
        '
        'Column44
        '
        Me.Column44.HeaderText = "OtherID"
        Me.Column44.Name = "Column44"
        Me.Column44.ReadOnly = True
        Me.Column44.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 313)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 17)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Children"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(266, 56)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Spouses"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 56)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Siblings"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 7)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Father"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Father"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(266, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Mother"
        '
        'DataGridViewSpouse
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSpouse.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewSpouse.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column47})
        Me.DataGridViewSpouse.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewSpouse.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewSpouse.Location = New System.Drawing.Point(266, 77)
        Me.DataGridViewSpouse.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.DataGridViewSpouse.MultiSelect = False
        Me.DataGridViewSpouse.Name = "DataGridViewSpouse"
        Me.DataGridViewSpouse.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSpouse.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewSpouse.RowHeadersWidth = 8
        Me.DataGridViewSpouse.RowTemplate.Height = 24
        Me.DataGridViewSpouse.Size = New System.Drawing.Size(252, 104)
        Me.DataGridViewSpouse.TabIndex = 17
        '
        'Column13
        '
        Me.Column13.HeaderText = "row"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.Visible = False
        '
        'Column14
        '
        Me.Column14.HeaderText = "PersonID"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.Visible = False
        '
        'Column15
        '
        Me.Column15.HeaderText = "Name"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 175
        '
        'Column16
        '
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column16.HeaderText = "Years"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 67
        '
        'Column17
        '
        Me.Column17.HeaderText = "Father"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column17.Visible = False
        '
        'Column18
        '
        Me.Column18.HeaderText = "Mother"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.Visible = False
        '
        'Column47
        '
        Me.Column47.HeaderText = "MarriageID"
        Me.Column47.Name = "Column47"
        Me.Column47.ReadOnly = True
        Me.Column47.Visible = False
        '
        'TextBoxMotherRow
        '
        Me.TextBoxMotherRow.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxMotherRow.Location = New System.Drawing.Point(453, 316)
        Me.TextBoxMotherRow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 1)
        Me.TextBoxMotherRow.Multiline = True
        Me.TextBoxMotherRow.Name = "TextBoxMotherRow"
        Me.TextBoxMotherRow.Size = New System.Drawing.Size(21, 10)
        Me.TextBoxMotherRow.TabIndex = 13
        Me.TextBoxMotherRow.Visible = False
        '
        'TextBoxFatherRow
        '
        Me.TextBoxFatherRow.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxFatherRow.Location = New System.Drawing.Point(424, 316)
        Me.TextBoxFatherRow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFatherRow.Multiline = True
        Me.TextBoxFatherRow.Name = "TextBoxFatherRow"
        Me.TextBoxFatherRow.Size = New System.Drawing.Size(22, 12)
        Me.TextBoxFatherRow.TabIndex = 12
        Me.TextBoxFatherRow.Visible = False
        '
        'TextBoxMother
        '
        Me.TextBoxMother.BackColor = System.Drawing.Color.LightPink
        Me.TextBoxMother.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBoxMother.Location = New System.Drawing.Point(266, 26)
        Me.TextBoxMother.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.TextBoxMother.Name = "TextBoxMother"
        Me.TextBoxMother.ReadOnly = True
        Me.TextBoxMother.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxMother.TabIndex = 11
        Me.TextBoxMother.TabStop = False
        '
        'TextBoxFather
        '
        Me.TextBoxFather.BackColor = System.Drawing.Color.LightBlue
        Me.TextBoxFather.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBoxFather.Location = New System.Drawing.Point(7, 26)
        Me.TextBoxFather.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.TextBoxFather.Name = "TextBoxFather"
        Me.TextBoxFather.ReadOnly = True
        Me.TextBoxFather.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxFather.TabIndex = 4
        Me.TextBoxFather.TabStop = False
        '
        'DataGridViewChildren
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewChildren.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewChildren.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30})
        Me.DataGridViewChildren.ContextMenuStrip = Me.ContextMenuStripChildren
        Me.DataGridViewChildren.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewChildren.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewChildren.Location = New System.Drawing.Point(7, 333)
        Me.DataGridViewChildren.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.DataGridViewChildren.MultiSelect = False
        Me.DataGridViewChildren.Name = "DataGridViewChildren"
        Me.DataGridViewChildren.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewChildren.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewChildren.RowHeadersWidth = 8
        Me.DataGridViewChildren.RowTemplate.Height = 24
        Me.DataGridViewChildren.Size = New System.Drawing.Size(252, 227)
        Me.DataGridViewChildren.TabIndex = 9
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
        'Column28
        '
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column28.HeaderText = "Years"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Width = 67
        '
        'Column29
        '
        Me.Column29.HeaderText = "Father"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.Visible = False
        '
        'Column30
        '
        Me.Column30.HeaderText = "Mother"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.Visible = False
        '
        'ContextMenuStripChildren
        '
        Me.ContextMenuStripChildren.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveUpToolStripMenuItem1})
        Me.ContextMenuStripChildren.Name = "ContextMenuStripChildren"
        Me.ContextMenuStripChildren.Size = New System.Drawing.Size(232, 26)
        '
        'MoveUpToolStripMenuItem1
        '
        Me.MoveUpToolStripMenuItem1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MoveUpToolStripMenuItem1.Name = "MoveUpToolStripMenuItem1"
        Me.MoveUpToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.MoveUpToolStripMenuItem1.Text = "No option here, use siblings view"
        '
        'DataGridViewSiblings
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSiblings.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewSiblings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column46})
        Me.DataGridViewSiblings.ContextMenuStrip = Me.ContextMenuStripSiblings
        Me.DataGridViewSiblings.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewSiblings.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewSiblings.Location = New System.Drawing.Point(7, 77)
        Me.DataGridViewSiblings.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.DataGridViewSiblings.MultiSelect = False
        Me.DataGridViewSiblings.Name = "DataGridViewSiblings"
        Me.DataGridViewSiblings.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSiblings.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewSiblings.RowHeadersWidth = 8
        Me.DataGridViewSiblings.RowTemplate.Height = 24
        Me.DataGridViewSiblings.Size = New System.Drawing.Size(252, 232)
        Me.DataGridViewSiblings.TabIndex = 8
        '
        'Column39
        '
        Me.Column39.HeaderText = "row"
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        Me.Column39.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column39.Visible = False
        '
        'Column40
        '
        Me.Column40.HeaderText = "ID"
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        Me.Column40.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column40.Visible = False
        '
        'Column41
        '
        Me.Column41.HeaderText = "Name"
        Me.Column41.Name = "Column41"
        Me.Column41.ReadOnly = True
        Me.Column41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column41.Width = 175
        '
        'Column42
        '
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column42.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column42.HeaderText = "Years"
        Me.Column42.Name = "Column42"
        Me.Column42.ReadOnly = True
        Me.Column42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column42.Width = 67
        '
        'Column43
        '
        Me.Column43.HeaderText = "Father"
        Me.Column43.Name = "Column43"
        Me.Column43.ReadOnly = True
        Me.Column43.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column43.Visible = False
        '
        'Column46
        '
        Me.Column46.HeaderText = "Mother"
        Me.Column46.Name = "Column46"
        Me.Column46.ReadOnly = True
        Me.Column46.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column46.Visible = False
        '
        'ContextMenuStripSiblings
        '
        Me.ContextMenuStripSiblings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStripSiblings.Name = "ContextMenuStrip1"
        Me.ContextMenuStripSiblings.Size = New System.Drawing.Size(130, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem1.Text = "Move up"
        Me.ToolStripMenuItem1.ToolTipText = "Move this person up the list"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripMenuItem2.Text = "Move down"
        Me.ToolStripMenuItem2.ToolTipText = "Move this person down the list"
        '
        'TextBoxCurrentRow
        '
        Me.TextBoxCurrentRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBoxCurrentRow.Location = New System.Drawing.Point(481, 316)
        Me.TextBoxCurrentRow.Margin = New System.Windows.Forms.Padding(3, 2, 1, 3)
        Me.TextBoxCurrentRow.Multiline = True
        Me.TextBoxCurrentRow.Name = "TextBoxCurrentRow"
        Me.TextBoxCurrentRow.ReadOnly = True
        Me.TextBoxCurrentRow.Size = New System.Drawing.Size(21, 10)
        Me.TextBoxCurrentRow.TabIndex = 14
        Me.TextBoxCurrentRow.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStripPicture
        Me.PictureBox1.Location = New System.Drawing.Point(269, 333)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(249, 227)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStripPicture
        '
        Me.ContextMenuStripPicture.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.ContextMenuStripPicture.Name = "ContextMenuStrip2"
        Me.ContextMenuStripPicture.Size = New System.Drawing.Size(170, 26)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem3.Text = "Remove this picture"
        Me.ToolStripMenuItem3.ToolTipText = "Detach the connection to this picture. The picture will not be deleted, just rena" & _
            "med."
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.btnEditUUID)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.TextBoxUUID)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.TextBoxLastModified)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.TextBoxBriefNote)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TextBoxPrivateNotes)
        Me.TabPage2.Controls.Add(Me.TextBoxNotes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(526, 580)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Notes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnEditUUID
        '
        Me.btnEditUUID.Location = New System.Drawing.Point(275, 552)
        Me.btnEditUUID.Name = "btnEditUUID"
        Me.btnEditUUID.Size = New System.Drawing.Size(36, 20)
        Me.btnEditUUID.TabIndex = 10
        Me.btnEditUUID.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.btnEditUUID, "Allows UUID to be edited")
        Me.btnEditUUID.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 555)
        Me.Label22.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "UUID:"
        '
        'TextBoxUUID
        '
        Me.TextBoxUUID.Location = New System.Drawing.Point(44, 552)
        Me.TextBoxUUID.MaxLength = 36
        Me.TextBoxUUID.Name = "TextBoxUUID"
        Me.TextBoxUUID.ReadOnly = True
        Me.TextBoxUUID.Size = New System.Drawing.Size(229, 20)
        Me.TextBoxUUID.TabIndex = 8
        Me.TextBoxUUID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxUUID, "The UUID is a Universally Unique ID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Each person in XY is assigned a UUID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Thi" & _
                "s helps when exporting, sharing and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "swapping data with other researchers.")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(327, 555)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Last Modified:"
        Me.ToolTip1.SetToolTip(Me.Label21, "Helps you keep track")
        '
        'TextBoxLastModified
        '
        Me.TextBoxLastModified.Enabled = False
        Me.TextBoxLastModified.Location = New System.Drawing.Point(404, 552)
        Me.TextBoxLastModified.Name = "TextBoxLastModified"
        Me.TextBoxLastModified.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxLastModified.TabIndex = 6
        Me.TextBoxLastModified.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(370, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Brief Note (single line note - only used in certain views if published to website" & _
            ")" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TextBoxBriefNote
        '
        Me.TextBoxBriefNote.Location = New System.Drawing.Point(8, 29)
        Me.TextBoxBriefNote.Multiline = True
        Me.TextBoxBriefNote.Name = "TextBoxBriefNote"
        Me.TextBoxBriefNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxBriefNote.Size = New System.Drawing.Size(511, 23)
        Me.TextBoxBriefNote.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 311)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(427, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Private Notes (These notes are not secret but are not printed nor exported to the" & _
            " website)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Notes (These notes appear in many views)"
        '
        'TextBoxPrivateNotes
        '
        Me.TextBoxPrivateNotes.AcceptsReturn = True
        Me.TextBoxPrivateNotes.AcceptsTab = True
        Me.TextBoxPrivateNotes.Location = New System.Drawing.Point(8, 327)
        Me.TextBoxPrivateNotes.Multiline = True
        Me.TextBoxPrivateNotes.Name = "TextBoxPrivateNotes"
        Me.TextBoxPrivateNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxPrivateNotes.Size = New System.Drawing.Size(511, 219)
        Me.TextBoxPrivateNotes.TabIndex = 1
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.AcceptsReturn = True
        Me.TextBoxNotes.AcceptsTab = True
        Me.TextBoxNotes.Location = New System.Drawing.Point(8, 70)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxNotes.Size = New System.Drawing.Size(511, 228)
        Me.TextBoxNotes.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.lblNoImage)
        Me.TabPage3.Controls.Add(Me.TextBoxDataGridViewSourceRow)
        Me.TabPage3.Controls.Add(Me.btnSeeOthersLinkedToSource)
        Me.TabPage3.Controls.Add(Me.TextBoxLinkPersonSourceRow)
        Me.TabPage3.Controls.Add(Me.btnSeeFile)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.TextBoxLinkPersonSource)
        Me.TabPage3.Controls.Add(Me.btnDeleteSource)
        Me.TabPage3.Controls.Add(Me.btnSaveSource)
        Me.TabPage3.Controls.Add(Me.btnUndoSource)
        Me.TabPage3.Controls.Add(Me.TextBoxSourceRow)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.TextBoxSourceCaption)
        Me.TabPage3.Controls.Add(Me.TextBoxSourceFile)
        Me.TabPage3.Controls.Add(Me.btnAddSource)
        Me.TabPage3.Controls.Add(Me.DataGridViewSource)
        Me.TabPage3.Controls.Add(Me.PictureBoxSource)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(526, 580)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "Sources"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblNoImage
        '
        Me.lblNoImage.AutoSize = True
        Me.lblNoImage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblNoImage.Location = New System.Drawing.Point(149, 407)
        Me.lblNoImage.Name = "lblNoImage"
        Me.lblNoImage.Size = New System.Drawing.Size(250, 52)
        Me.lblNoImage.TabIndex = 27
        Me.lblNoImage.Text = "If no image is displayed here you may be able " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to click a" & _
            " button above to see or play the linked file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "There might be a short delay" & _
            " before it starts."
        '
        'TextBoxDataGridViewSourceRow
        '
        Me.TextBoxDataGridViewSourceRow.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxDataGridViewSourceRow.Location = New System.Drawing.Point(244, 5)
        Me.TextBoxDataGridViewSourceRow.Name = "TextBoxDataGridViewSourceRow"
        Me.TextBoxDataGridViewSourceRow.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxDataGridViewSourceRow.TabIndex = 26
        Me.TextBoxDataGridViewSourceRow.Text = "0"
        Me.TextBoxDataGridViewSourceRow.Visible = False
        '
        'btnSeeOthersLinkedToSource
        '
        Me.btnSeeOthersLinkedToSource.Location = New System.Drawing.Point(393, 277)
        Me.btnSeeOthersLinkedToSource.Name = "btnSeeOthersLinkedToSource"
        Me.btnSeeOthersLinkedToSource.Size = New System.Drawing.Size(127, 35)
        Me.btnSeeOthersLinkedToSource.TabIndex = 25
        Me.btnSeeOthersLinkedToSource.Text = "See Others Linked"
        Me.ToolTip1.SetToolTip(Me.btnSeeOthersLinkedToSource, "See other people linked to the same link.")
        Me.btnSeeOthersLinkedToSource.UseVisualStyleBackColor = True
        '
        'TextBoxLinkPersonSourceRow
        '
        Me.TextBoxLinkPersonSourceRow.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxLinkPersonSourceRow.Location = New System.Drawing.Point(313, 3)
        Me.TextBoxLinkPersonSourceRow.Name = "TextBoxLinkPersonSourceRow"
        Me.TextBoxLinkPersonSourceRow.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxLinkPersonSourceRow.TabIndex = 24
        Me.TextBoxLinkPersonSourceRow.Text = "0"
        Me.TextBoxLinkPersonSourceRow.Visible = False
        '
        'btnSeeFile
        '
        Me.btnSeeFile.Location = New System.Drawing.Point(393, 213)
        Me.btnSeeFile.Name = "btnSeeFile"
        Me.btnSeeFile.Size = New System.Drawing.Size(127, 35)
        Me.btnSeeFile.TabIndex = 23
        Me.btnSeeFile.Text = "See or Hear File"
        Me.ToolTip1.SetToolTip(Me.btnSeeFile, "See the file currently highlighted" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "using your default viewer. There " & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "may be a short delay as it starts.")
        Me.btnSeeFile.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 251)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 13)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "About the Link to the File:"
        '
        'TextBoxLinkPersonSource
        '
        Me.TextBoxLinkPersonSource.AcceptsReturn = True
        Me.TextBoxLinkPersonSource.AcceptsTab = True
        Me.TextBoxLinkPersonSource.Location = New System.Drawing.Point(50, 267)
        Me.TextBoxLinkPersonSource.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.TextBoxLinkPersonSource.Multiline = True
        Me.TextBoxLinkPersonSource.Name = "TextBoxLinkPersonSource"
        Me.TextBoxLinkPersonSource.Size = New System.Drawing.Size(337, 45)
        Me.TextBoxLinkPersonSource.TabIndex = 21
        '
        'btnDeleteSource
        '
        Me.btnDeleteSource.Location = New System.Drawing.Point(451, 187)
        Me.btnDeleteSource.Margin = New System.Windows.Forms.Padding(1, 0, 3, 3)
        Me.btnDeleteSource.Name = "btnDeleteSource"
        Me.btnDeleteSource.Size = New System.Drawing.Size(69, 20)
        Me.btnDeleteSource.TabIndex = 19
        Me.btnDeleteSource.Text = "Remove"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSource, "Remove the link between the person and the currently displayed file.")
        '
        'btnSaveSource
        '
        Me.btnSaveSource.Enabled = False
        Me.btnSaveSource.Location = New System.Drawing.Point(393, 187)
        Me.btnSaveSource.Margin = New System.Windows.Forms.Padding(3, 1, 2, 3)
        Me.btnSaveSource.Name = "btnSaveSource"
        Me.btnSaveSource.Size = New System.Drawing.Size(57, 20)
        Me.btnSaveSource.TabIndex = 18
        Me.btnSaveSource.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSaveSource, "Save the changes you have just made to the captions.")
        '
        'btnUndoSource
        '
        Me.btnUndoSource.Enabled = False
        Me.btnUndoSource.Location = New System.Drawing.Point(393, 165)
        Me.btnUndoSource.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.btnUndoSource.Name = "btnUndoSource"
        Me.btnUndoSource.Size = New System.Drawing.Size(57, 20)
        Me.btnUndoSource.TabIndex = 17
        Me.btnUndoSource.Text = "Cancel changes"
        Me.ToolTip1.SetToolTip(Me.btnUndoSource, "Cancel the changes you have just made to the captions.")
        '
        'TextBoxSourceRow
        '
        Me.TextBoxSourceRow.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxSourceRow.Location = New System.Drawing.Point(382, 6)
        Me.TextBoxSourceRow.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.TextBoxSourceRow.Multiline = True
        Me.TextBoxSourceRow.Name = "TextBoxSourceRow"
        Me.TextBoxSourceRow.Size = New System.Drawing.Size(54, 17)
        Me.TextBoxSourceRow.TabIndex = 16
        Me.TextBoxSourceRow.Text = "0"
        Me.TextBoxSourceRow.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 165)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(26, 13)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "File:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 186)
        Me.Label27.MaximumSize = New System.Drawing.Size(0, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(112, 13)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "About the Source File:"
        '
        'TextBoxSourceCaption
        '
        Me.TextBoxSourceCaption.AcceptsReturn = True
        Me.TextBoxSourceCaption.AcceptsTab = True
        Me.TextBoxSourceCaption.Location = New System.Drawing.Point(50, 203)
        Me.TextBoxSourceCaption.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.TextBoxSourceCaption.Multiline = True
        Me.TextBoxSourceCaption.Name = "TextBoxSourceCaption"
        Me.TextBoxSourceCaption.Size = New System.Drawing.Size(337, 45)
        Me.TextBoxSourceCaption.TabIndex = 13
        '
        'TextBoxSourceFile
        '
        Me.TextBoxSourceFile.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxSourceFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxSourceFile.Enabled = False
        Me.TextBoxSourceFile.Location = New System.Drawing.Point(50, 164)
        Me.TextBoxSourceFile.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.TextBoxSourceFile.Name = "TextBoxSourceFile"
        Me.TextBoxSourceFile.ReadOnly = True
        Me.TextBoxSourceFile.Size = New System.Drawing.Size(337, 13)
        Me.TextBoxSourceFile.TabIndex = 12
        '
        'btnAddSource
        '
        Me.btnAddSource.Location = New System.Drawing.Point(451, 165)
        Me.btnAddSource.Name = "btnAddSource"
        Me.btnAddSource.Size = New System.Drawing.Size(69, 20)
        Me.btnAddSource.TabIndex = 2
        Me.btnAddSource.Text = "Add Source"
        Me.ToolTip1.SetToolTip(Me.btnAddSource, "Link a picture, file or hyperlink to this person.")
        '
        'DataGridViewSource
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewSource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SourceRow, Me.Column38, Me.FileExtension, Me.Column37, Me.LocalCaption, Me.LinkPersonSourceRow, Me.colCountOthers})
        Me.DataGridViewSource.ContextMenuStrip = Me.ContextMenuStripSource
        Me.DataGridViewSource.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewSource.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewSource.Location = New System.Drawing.Point(6, 26)
        Me.DataGridViewSource.MultiSelect = False
        Me.DataGridViewSource.Name = "DataGridViewSource"
        Me.DataGridViewSource.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSource.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewSource.RowHeadersWidth = 8
        Me.DataGridViewSource.RowTemplate.Height = 24
        Me.DataGridViewSource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSource.Size = New System.Drawing.Size(514, 130)
        Me.DataGridViewSource.TabIndex = 1
        '
        'SourceRow
        '
        Me.SourceRow.HeaderText = "SourceRow"
        Me.SourceRow.Name = "SourceRow"
        Me.SourceRow.ReadOnly = True
        Me.SourceRow.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SourceRow.Visible = False
        '
        'Column38
        '
        Me.Column38.HeaderText = "FilePath"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        '
        'FileExtension
        '
        Me.FileExtension.HeaderText = "Extension"
        Me.FileExtension.Name = "FileExtension"
        Me.FileExtension.ReadOnly = True
        Me.FileExtension.Width = 60
        '
        'Column37
        '
        Me.Column37.HeaderText = "About the File"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        Me.Column37.Width = 200
        '
        'LocalCaption
        '
        Me.LocalCaption.HeaderText = "About the Link"
        Me.LocalCaption.Name = "LocalCaption"
        Me.LocalCaption.ReadOnly = True
        Me.LocalCaption.Width = 200
        '
        'LinkPersonSourceRow
        '
        Me.LinkPersonSourceRow.HeaderText = "LinkPersonSourceRow"
        Me.LinkPersonSourceRow.Name = "LinkPersonSourceRow"
        Me.LinkPersonSourceRow.ReadOnly = True
        Me.LinkPersonSourceRow.Visible = False
        '
        'colCountOthers
        '
        Me.colCountOthers.HeaderText = "CountOthers"
        Me.colCountOthers.Name = "colCountOthers"
        Me.colCountOthers.ReadOnly = True
        Me.colCountOthers.Visible = False
        '
        'ContextMenuStripSource
        '
        Me.ContextMenuStripSource.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5})
        Me.ContextMenuStripSource.Name = "ContextMenuStripSource"
        Me.ContextMenuStripSource.Size = New System.Drawing.Size(131, 48)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem4.Text = "Move Up"
        Me.ToolStripMenuItem4.ToolTipText = "Move selected item upwards"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem5.Text = "Move Down"
        Me.ToolStripMenuItem5.ToolTipText = "Move selected item downwards"
        '
        'PictureBoxSource
        '
        Me.PictureBoxSource.InitialImage = My.Resources.Resources.Grid16B_small
        Me.PictureBoxSource.Location = New System.Drawing.Point(13, 321)
        Me.PictureBoxSource.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.PictureBoxSource.Name = "PictureBoxSource"
        Me.PictureBoxSource.Size = New System.Drawing.Size(510, 240)
        Me.PictureBoxSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSource.TabIndex = 20
        Me.PictureBoxSource.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxSource, "Double click this image to see in default viewer")
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.WebBrowser1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(526, 580)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Map"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(520, 574)
        Me.WebBrowser1.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LinkLabel4)
        Me.TabPage5.Controls.Add(Me.LinkLabel3)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.LinkLabel2)
        Me.TabPage5.Controls.Add(Me.btnUploadFiles)
        Me.TabPage5.Controls.Add(Me.btnUploadMedia)
        Me.TabPage5.Controls.Add(Me.btnSeeWebFolder)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(526, 580)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Online"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkArea = New System.Windows.Forms.LinkArea(66, 49)
        Me.LinkLabel4.Location = New System.Drawing.Point(137, 460)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(374, 69)
        Me.LinkLabel4.TabIndex = 20
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Using the Online features of XY Family Tree requires a Key Code." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can get a Key Code for a reasonable donat" & _
            "ion."
        Me.LinkLabel4.UseCompatibleTextRendering = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkArea = New System.Windows.Forms.LinkArea(86, 37)
        Me.LinkLabel3.Location = New System.Drawing.Point(137, 368)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(374, 59)
        Me.LinkLabel3.TabIndex = 19
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "For more information about using the online facilities of XY Family Tree please vi" & _
            "sit http://pedigree.example/help/website/"
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(137, 309)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(379, 56)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "See My Online is a link to your folder on XY Family Tree. This needs to set up bef" & _
            "ore you can use it."
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(137, 250)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(374, 48)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Upload Media lets you upload pictures, videos and sound files for linking to a pa" & _
            "rticular person."
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(137, 125)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(374, 102)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkArea = New System.Windows.Forms.LinkArea(152, 37)
        Me.LinkLabel2.Location = New System.Drawing.Point(21, 26)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(499, 61)
        Me.LinkLabel2.TabIndex = 15
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = resources.GetString("LinkLabel2.Text")
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'btnUploadFiles
        '
        Me.btnUploadFiles.BackColor = System.Drawing.SystemColors.Control
        Me.btnUploadFiles.Location = New System.Drawing.Point(21, 132)
        Me.btnUploadFiles.Name = "btnUploadFiles"
        Me.btnUploadFiles.Size = New System.Drawing.Size(100, 21)
        Me.btnUploadFiles.TabIndex = 10
        Me.btnUploadFiles.Text = "Upload Data"
        Me.ToolTip1.SetToolTip(Me.btnUploadFiles, "Upload details of people, marriages and associations to the website" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A file - 'upload.me' -" & _
                " will be created ready to upload")
        Me.btnUploadFiles.UseVisualStyleBackColor = True
        '
        'btnUploadMedia
        '
        Me.btnUploadMedia.BackColor = System.Drawing.SystemColors.Control
        Me.btnUploadMedia.Location = New System.Drawing.Point(21, 256)
        Me.btnUploadMedia.Name = "btnUploadMedia"
        Me.btnUploadMedia.Size = New System.Drawing.Size(100, 21)
        Me.btnUploadMedia.TabIndex = 11
        Me.btnUploadMedia.Text = "Upload Media"
        Me.ToolTip1.SetToolTip(Me.btnUploadMedia, "Upload picture or sound files to the website" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Also use this button to upload a '" & _
                "home page'")
        Me.btnUploadMedia.UseVisualStyleBackColor = True
        '
        'btnSeeWebFolder
        '
        Me.btnSeeWebFolder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSeeWebFolder.Location = New System.Drawing.Point(21, 317)
        Me.btnSeeWebFolder.Name = "btnSeeWebFolder"
        Me.btnSeeWebFolder.Size = New System.Drawing.Size(100, 21)
        Me.btnSeeWebFolder.TabIndex = 12
        Me.btnSeeWebFolder.Text = "See My Online"
        Me.ToolTip1.SetToolTip(Me.btnSeeWebFolder, "Visit my web folder at pedigree.example")
        Me.btnSeeWebFolder.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LinkLabel1)
        Me.TabPage6.Controls.Add(Me.Label34)
        Me.TabPage6.Controls.Add(Me.Label33)
        Me.TabPage6.Controls.Add(Me.PictureBox2)
        Me.TabPage6.Controls.Add(Me.Label31)
        Me.TabPage6.Controls.Add(Me.btnPrint)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(526, 580)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "Print"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(86, 110)
        Me.LinkLabel1.Location = New System.Drawing.Point(181, 146)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(300, 68)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "You can also use the HTML files to make your own web pages. You can see an exampl" & _
            "e at pedigree.example/anysite"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(182, 233)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(308, 59)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "It is possible to make PDF like the one below, up to A0 size, and get it printed p" & _
            "rofessionally."
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(24, 50)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(103, 58)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "This button opens a new form where you can choose your layout for printing."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(184, 287)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(299, 227)
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(182, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(299, 94)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "All printing starts by generating an HTML file on your PC and uses your chosen bro" & _
            "wser to display this on your screen. You can then use the browser to print this " & _
            "to your printer or to a PDF file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.Location = New System.Drawing.Point(27, 25)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 21)
        Me.btnPrint.TabIndex = 13
        Me.btnPrint.Text = "Print"
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Export this record for viewing and printing")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.chkAltNames)
        Me.TabPage7.Controls.Add(Me.Label41)
        Me.TabPage7.Controls.Add(Me.TextBoxNamesPlaceODGroup)
        Me.TabPage7.Controls.Add(Me.btnAddPlace2)
        Me.TabPage7.Controls.Add(Me.TextBoxAddPlace2)
        Me.TabPage7.Controls.Add(Me.Label40)
        Me.TabPage7.Controls.Add(Me.btnDelPlace2)
        Me.TabPage7.Controls.Add(Me.ListBoxNamesPlaceOfDeath)
        Me.TabPage7.Controls.Add(Me.Label39)
        Me.TabPage7.Controls.Add(Me.Label38)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.btnAddPlace)
        Me.TabPage7.Controls.Add(Me.TextBoxAddPlace)
        Me.TabPage7.Controls.Add(Me.Label29)
        Me.TabPage7.Controls.Add(Me.btnDelPlace)
        Me.TabPage7.Controls.Add(Me.TextBoxNamesPlaceOBGroup)
        Me.TabPage7.Controls.Add(Me.ListBoxNamesPlaceOfBirth)
        Me.TabPage7.Controls.Add(Me.btnAddFamily)
        Me.TabPage7.Controls.Add(Me.TextBoxAddFamily)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.btnDelFamily)
        Me.TabPage7.Controls.Add(Me.TextBoxNamesFamilyGroup)
        Me.TabPage7.Controls.Add(Me.ListBoxNamesFamily)
        Me.TabPage7.Controls.Add(Me.Label24)
        Me.TabPage7.Controls.Add(Me.btnAddGiven)
        Me.TabPage7.Controls.Add(Me.TextBoxAddGiven)
        Me.TabPage7.Controls.Add(Me.Label13)
        Me.TabPage7.Controls.Add(Me.btnDelGiven)
        Me.TabPage7.Controls.Add(Me.TextBoxNamesGivenGroup)
        Me.TabPage7.Controls.Add(Me.ListBoxNamesGiven)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(526, 580)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "AltNames"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Enabled = False
        Me.Label41.Location = New System.Drawing.Point(432, 528)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(39, 13)
        Me.Label41.TabIndex = 29
        Me.Label41.Text = "Group:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxNamesPlaceODGroup
        '
        Me.TextBoxNamesPlaceODGroup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxNamesPlaceODGroup.Enabled = False
        Me.TextBoxNamesPlaceODGroup.Location = New System.Drawing.Point(473, 525)
        Me.TextBoxNamesPlaceODGroup.Name = "TextBoxNamesPlaceODGroup"
        Me.TextBoxNamesPlaceODGroup.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNamesPlaceODGroup.TabIndex = 28
        Me.TextBoxNamesPlaceODGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAddPlace2
        '
        Me.btnAddPlace2.Location = New System.Drawing.Point(396, 481)
        Me.btnAddPlace2.Name = "btnAddPlace2"
        Me.btnAddPlace2.Size = New System.Drawing.Size(117, 25)
        Me.btnAddPlace2.TabIndex = 27
        Me.btnAddPlace2.Text = "Add to list"
        Me.btnAddPlace2.UseVisualStyleBackColor = True
        '
        'TextBoxAddPlace2
        '
        Me.TextBoxAddPlace2.Location = New System.Drawing.Point(396, 456)
        Me.TextBoxAddPlace2.Name = "TextBoxAddPlace2"
        Me.TextBoxAddPlace2.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxAddPlace2.TabIndex = 26
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(396, 155)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(83, 13)
        Me.Label40.TabIndex = 25
        Me.Label40.Text = "Places of Death"
        '
        'btnDelPlace2
        '
        Me.btnDelPlace2.Location = New System.Drawing.Point(396, 410)
        Me.btnDelPlace2.Name = "btnDelPlace2"
        Me.btnDelPlace2.Size = New System.Drawing.Size(117, 34)
        Me.btnDelPlace2.TabIndex = 24
        Me.btnDelPlace2.Text = "Remove selected Place Name"
        Me.btnDelPlace2.UseVisualStyleBackColor = True
        '
        'ListBoxNamesPlaceOfDeath
        '
        Me.ListBoxNamesPlaceOfDeath.FormattingEnabled = True
        Me.ListBoxNamesPlaceOfDeath.Location = New System.Drawing.Point(396, 173)
        Me.ListBoxNamesPlaceOfDeath.Name = "ListBoxNamesPlaceOfDeath"
        Me.ListBoxNamesPlaceOfDeath.Size = New System.Drawing.Size(117, 225)
        Me.ListBoxNamesPlaceOfDeath.TabIndex = 23
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Enabled = False
        Me.Label39.Location = New System.Drawing.Point(308, 528)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(39, 13)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Group:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.Location = New System.Drawing.Point(171, 528)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 13)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "Group:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Enabled = False
        Me.Label37.Location = New System.Drawing.Point(46, 528)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 13)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "Group:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Location = New System.Drawing.Point(272, 28)
        Me.Label30.Name = "Label30"
        Me.Label30.Padding = New System.Windows.Forms.Padding(4)
        Me.Label30.Size = New System.Drawing.Size(240, 121)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'btnAddPlace
        '
        Me.btnAddPlace.Location = New System.Drawing.Point(272, 481)
        Me.btnAddPlace.Name = "btnAddPlace"
        Me.btnAddPlace.Size = New System.Drawing.Size(117, 25)
        Me.btnAddPlace.TabIndex = 18
        Me.btnAddPlace.Text = "Add to list"
        Me.btnAddPlace.UseVisualStyleBackColor = True
        '
        'TextBoxAddPlace
        '
        Me.TextBoxAddPlace.Location = New System.Drawing.Point(272, 456)
        Me.TextBoxAddPlace.Name = "TextBoxAddPlace"
        Me.TextBoxAddPlace.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxAddPlace.TabIndex = 17
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(272, 155)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Places of Birth"
        '
        'btnDelPlace
        '
        Me.btnDelPlace.Location = New System.Drawing.Point(272, 410)
        Me.btnDelPlace.Name = "btnDelPlace"
        Me.btnDelPlace.Size = New System.Drawing.Size(117, 34)
        Me.btnDelPlace.TabIndex = 15
        Me.btnDelPlace.Text = "Remove selected Place Name"
        Me.btnDelPlace.UseVisualStyleBackColor = True
        '
        'TextBoxNamesPlaceOBGroup
        '
        Me.TextBoxNamesPlaceOBGroup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxNamesPlaceOBGroup.Enabled = False
        Me.TextBoxNamesPlaceOBGroup.Location = New System.Drawing.Point(349, 525)
        Me.TextBoxNamesPlaceOBGroup.Name = "TextBoxNamesPlaceOBGroup"
        Me.TextBoxNamesPlaceOBGroup.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNamesPlaceOBGroup.TabIndex = 14
        Me.TextBoxNamesPlaceOBGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ListBoxNamesPlaceOfBirth
        '
        Me.ListBoxNamesPlaceOfBirth.FormattingEnabled = True
        Me.ListBoxNamesPlaceOfBirth.Location = New System.Drawing.Point(272, 173)
        Me.ListBoxNamesPlaceOfBirth.Name = "ListBoxNamesPlaceOfBirth"
        Me.ListBoxNamesPlaceOfBirth.Size = New System.Drawing.Size(117, 225)
        Me.ListBoxNamesPlaceOfBirth.TabIndex = 13
        '
        'btnAddFamily
        '
        Me.btnAddFamily.Location = New System.Drawing.Point(135, 481)
        Me.btnAddFamily.Name = "btnAddFamily"
        Me.btnAddFamily.Size = New System.Drawing.Size(117, 25)
        Me.btnAddFamily.TabIndex = 12
        Me.btnAddFamily.Text = "Add to list"
        Me.btnAddFamily.UseVisualStyleBackColor = True
        '
        'TextBoxAddFamily
        '
        Me.TextBoxAddFamily.Location = New System.Drawing.Point(135, 456)
        Me.TextBoxAddFamily.Name = "TextBoxAddFamily"
        Me.TextBoxAddFamily.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxAddFamily.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(135, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Family Names"
        '
        'btnDelFamily
        '
        Me.btnDelFamily.Location = New System.Drawing.Point(135, 410)
        Me.btnDelFamily.Name = "btnDelFamily"
        Me.btnDelFamily.Size = New System.Drawing.Size(117, 34)
        Me.btnDelFamily.TabIndex = 9
        Me.btnDelFamily.Text = "Remove selected Family Name"
        Me.btnDelFamily.UseVisualStyleBackColor = True
        '
        'TextBoxNamesFamilyGroup
        '
        Me.TextBoxNamesFamilyGroup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxNamesFamilyGroup.Enabled = False
        Me.TextBoxNamesFamilyGroup.Location = New System.Drawing.Point(212, 525)
        Me.TextBoxNamesFamilyGroup.Name = "TextBoxNamesFamilyGroup"
        Me.TextBoxNamesFamilyGroup.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNamesFamilyGroup.TabIndex = 8
        Me.TextBoxNamesFamilyGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ListBoxNamesFamily
        '
        Me.ListBoxNamesFamily.FormattingEnabled = True
        Me.ListBoxNamesFamily.Location = New System.Drawing.Point(135, 173)
        Me.ListBoxNamesFamily.Name = "ListBoxNamesFamily"
        Me.ListBoxNamesFamily.Size = New System.Drawing.Size(117, 225)
        Me.ListBoxNamesFamily.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(11, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Padding = New System.Windows.Forms.Padding(6)
        Me.Label24.Size = New System.Drawing.Size(239, 121)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'btnAddGiven
        '
        Me.btnAddGiven.Location = New System.Drawing.Point(11, 481)
        Me.btnAddGiven.Name = "btnAddGiven"
        Me.btnAddGiven.Size = New System.Drawing.Size(117, 25)
        Me.btnAddGiven.TabIndex = 5
        Me.btnAddGiven.Text = "Add to list"
        Me.btnAddGiven.UseVisualStyleBackColor = True
        '
        'TextBoxAddGiven
        '
        Me.TextBoxAddGiven.Location = New System.Drawing.Point(11, 456)
        Me.TextBoxAddGiven.Name = "TextBoxAddGiven"
        Me.TextBoxAddGiven.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxAddGiven.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Given Names"
        '
        'btnDelGiven
        '
        Me.btnDelGiven.Location = New System.Drawing.Point(11, 410)
        Me.btnDelGiven.Name = "btnDelGiven"
        Me.btnDelGiven.Size = New System.Drawing.Size(117, 34)
        Me.btnDelGiven.TabIndex = 2
        Me.btnDelGiven.Text = "Remove selected Given Name"
        Me.btnDelGiven.UseVisualStyleBackColor = True
        '
        'TextBoxNamesGivenGroup
        '
        Me.TextBoxNamesGivenGroup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxNamesGivenGroup.Enabled = False
        Me.TextBoxNamesGivenGroup.Location = New System.Drawing.Point(88, 525)
        Me.TextBoxNamesGivenGroup.Name = "TextBoxNamesGivenGroup"
        Me.TextBoxNamesGivenGroup.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNamesGivenGroup.TabIndex = 1
        Me.TextBoxNamesGivenGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ListBoxNamesGiven
        '
        Me.ListBoxNamesGiven.FormattingEnabled = True
        Me.ListBoxNamesGiven.Location = New System.Drawing.Point(11, 173)
        Me.ListBoxNamesGiven.Name = "ListBoxNamesGiven"
        Me.ListBoxNamesGiven.Size = New System.Drawing.Size(117, 225)
        Me.ListBoxNamesGiven.TabIndex = 0
        '
        'btnOtherNotRelated
        '
        Me.btnOtherNotRelated.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnOtherNotRelated.Location = New System.Drawing.Point(14, 84)
        Me.btnOtherNotRelated.Name = "btnOtherNotRelated"
        Me.btnOtherNotRelated.Size = New System.Drawing.Size(100, 21)
        Me.btnOtherNotRelated.TabIndex = 9
        Me.btnOtherNotRelated.Text = "Add Other"
        Me.ToolTip1.SetToolTip(Me.btnOtherNotRelated, "Add a person not closely related to the focal person" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only use for people you wil" & _
                "l connect later")
        Me.btnOtherNotRelated.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnDelete.Location = New System.Drawing.Point(136, 84)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 21)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "Delete Person"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete this person from the database")
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnAscendants
        '
        Me.btnAscendants.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnAscendants.Location = New System.Drawing.Point(14, 106)
        Me.btnAscendants.Name = "btnAscendants"
        Me.btnAscendants.Size = New System.Drawing.Size(100, 21)
        Me.btnAscendants.TabIndex = 0
        Me.btnAscendants.Text = "See Ancestors"
        Me.ToolTip1.SetToolTip(Me.btnAscendants, "See the ascendants of this person for 4 generations" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "together with 2 gene" & _
                "rations of children")
        Me.btnAscendants.UseVisualStyleBackColor = False
        '
        'btnOther
        '
        Me.btnOther.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnOther.Location = New System.Drawing.Point(136, 62)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(100, 21)
        Me.btnOther.TabIndex = 7
        Me.btnOther.Text = "Add Associate"
        Me.ToolTip1.SetToolTip(Me.btnOther, "Add and/or connect to another person not related." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This person has an associa" & _
                "tion that is not formal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "More like a friendship than a marriage.")
        Me.btnOther.UseVisualStyleBackColor = False
        '
        'btnSpouse
        '
        Me.btnSpouse.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnSpouse.Location = New System.Drawing.Point(136, 40)
        Me.btnSpouse.Name = "btnSpouse"
        Me.btnSpouse.Size = New System.Drawing.Size(100, 21)
        Me.btnSpouse.TabIndex = 5
        Me.btnSpouse.Text = "Add Spouse"
        Me.ToolTip1.SetToolTip(Me.btnSpouse, "Add or connect to a person as a spouse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A person may have more than one spou" & _
                "se")
        Me.btnSpouse.UseVisualStyleBackColor = False
        '
        'btnChild
        '
        Me.btnChild.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnChild.Location = New System.Drawing.Point(14, 62)
        Me.btnChild.Name = "btnChild"
        Me.btnChild.Size = New System.Drawing.Size(100, 21)
        Me.btnChild.TabIndex = 6
        Me.btnChild.Text = "Add a Child"
        Me.ToolTip1.SetToolTip(Me.btnChild, "Add a child of this person")
        Me.btnChild.UseVisualStyleBackColor = False
        '
        'btnMother
        '
        Me.btnMother.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnMother.Location = New System.Drawing.Point(136, 18)
        Me.btnMother.Name = "btnMother"
        Me.btnMother.Size = New System.Drawing.Size(100, 21)
        Me.btnMother.TabIndex = 3
        Me.btnMother.Text = "Add Mother"
        Me.ToolTip1.SetToolTip(Me.btnMother, "Add the Mother of this person - the biological Mother")
        Me.btnMother.UseVisualStyleBackColor = False
        '
        'btnFather
        '
        Me.btnFather.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFather.Location = New System.Drawing.Point(14, 18)
        Me.btnFather.Name = "btnFather"
        Me.btnFather.Size = New System.Drawing.Size(100, 21)
        Me.btnFather.TabIndex = 2
        Me.btnFather.Text = "Add Father"
        Me.ToolTip1.SetToolTip(Me.btnFather, "Add the Father of this person - the recorded Father")
        Me.btnFather.UseVisualStyleBackColor = False
        '
        'btnSibling
        '
        Me.btnSibling.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnSibling.Location = New System.Drawing.Point(14, 40)
        Me.btnSibling.Name = "btnSibling"
        Me.btnSibling.Size = New System.Drawing.Size(100, 21)
        Me.btnSibling.TabIndex = 4
        Me.btnSibling.Text = "Add a Sibling"
        Me.ToolTip1.SetToolTip(Me.btnSibling, "Add a sibling of this person, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sharing one or both parents")
        Me.btnSibling.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(108, 312)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(138, 22)
        Me.btnStart.TabIndex = 13
        Me.btnStart.Text = "Make Default"
        Me.ToolTip1.SetToolTip(Me.btnStart, "Every time you start the program, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start with the person curr" & _
                "ently on the screen")
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(108, 288)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(138, 22)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save the changes you have made to the details of this person")
        '
        'btnUndo
        '
        Me.btnUndo.Location = New System.Drawing.Point(108, 264)
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(138, 22)
        Me.btnUndo.TabIndex = 11
        Me.btnUndo.Text = "Cancel Changes"
        Me.ToolTip1.SetToolTip(Me.btnUndo, "Cancel the changes you have made since the last save - you cannot cancel or undo " & _
                "saved changes")
        '
        'Mother11
        '
        Me.Mother11.HeaderText = "Mother"
        Me.Mother11.Name = "Mother11"
        Me.Mother11.Visible = False
        '
        'Father10
        '
        Me.Father10.HeaderText = "Father"
        Me.Father10.Name = "Father10"
        Me.Father10.Visible = False
        '
        'DOB9
        '
        Me.DOB9.HeaderText = "DOB"
        Me.DOB9.Name = "DOB9"
        '
        'Name6
        '
        Me.Name6.HeaderText = "Name"
        Me.Name6.Name = "Name6"
        Me.Name6.Width = 300
        '
        'ID5
        '
        Me.ID5.HeaderText = "ID"
        Me.ID5.MinimumWidth = 2
        Me.ID5.Name = "ID5"
        Me.ID5.Visible = False
        Me.ID5.Width = 2
        '
        'row4
        '
        Me.row4.HeaderText = "row"
        Me.row4.Name = "row4"
        Me.row4.Visible = False
        '
        'Mother12
        '
        Me.Mother12.HeaderText = "Mother"
        Me.Mother12.Name = "Mother12"
        Me.Mother12.Visible = False
        '
        'Father8
        '
        Me.Father8.HeaderText = "Father"
        Me.Father8.Name = "Father8"
        Me.Father8.Visible = False
        '
        'DOB7
        '
        Me.DOB7.HeaderText = "DOB"
        Me.DOB7.Name = "DOB7"
        '
        'Name3
        '
        Me.Name3.HeaderText = "Name"
        Me.Name3.Name = "Name3"
        Me.Name3.Width = 300
        '
        'ID2
        '
        Me.ID2.HeaderText = "ID"
        Me.ID2.MinimumWidth = 2
        Me.ID2.Name = "ID2"
        Me.ID2.Visible = False
        Me.ID2.Width = 2
        '
        'row1
        '
        Me.row1.HeaderText = "row"
        Me.row1.Name = "row1"
        Me.row1.Visible = False
        '
        'TextBoxOtherSurname
        '
        Me.TextBoxOtherSurname.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxOtherSurname.Location = New System.Drawing.Point(10, 86)
        Me.TextBoxOtherSurname.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.TextBoxOtherSurname.Multiline = True
        Me.TextBoxOtherSurname.Name = "TextBoxOtherSurname"
        Me.TextBoxOtherSurname.Size = New System.Drawing.Size(11, 20)
        Me.TextBoxOtherSurname.TabIndex = 4
        Me.TextBoxOtherSurname.Visible = False
        '
        'TextBoxWhereBorn
        '
        Me.TextBoxWhereBorn.Location = New System.Drawing.Point(109, 149)
        Me.TextBoxWhereBorn.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.TextBoxWhereBorn.Name = "TextBoxWhereBorn"
        Me.TextBoxWhereBorn.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxWhereBorn.TabIndex = 6
        '
        'TextBoxWhereDied
        '
        Me.TextBoxWhereDied.Location = New System.Drawing.Point(109, 191)
        Me.TextBoxWhereDied.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.TextBoxWhereDied.Name = "TextBoxWhereDied"
        Me.TextBoxWhereDied.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxWhereDied.TabIndex = 8
        '
        'TextBoxFatherID
        '
        Me.TextBoxFatherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxFatherID.Enabled = False
        Me.TextBoxFatherID.Location = New System.Drawing.Point(108, 215)
        Me.TextBoxFatherID.Margin = New System.Windows.Forms.Padding(1, 3, 3, 2)
        Me.TextBoxFatherID.Name = "TextBoxFatherID"
        Me.TextBoxFatherID.ReadOnly = True
        Me.TextBoxFatherID.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxFatherID.TabIndex = 58
        Me.TextBoxFatherID.TabStop = False
        '
        'TextBoxMotherID
        '
        Me.TextBoxMotherID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxMotherID.Enabled = False
        Me.TextBoxMotherID.Location = New System.Drawing.Point(108, 240)
        Me.TextBoxMotherID.Margin = New System.Windows.Forms.Padding(1, 3, 3, 2)
        Me.TextBoxMotherID.Name = "TextBoxMotherID"
        Me.TextBoxMotherID.ReadOnly = True
        Me.TextBoxMotherID.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxMotherID.TabIndex = 57
        Me.TextBoxMotherID.TabStop = False
        '
        'TextBoxForename
        '
        Me.TextBoxForename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxForename.Location = New System.Drawing.Point(109, 86)
        Me.TextBoxForename.Margin = New System.Windows.Forms.Padding(1, 2, 3, 1)
        Me.TextBoxForename.Name = "TextBoxForename"
        Me.TextBoxForename.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxForename.TabIndex = 2
        '
        'TextBoxSurname
        '
        Me.TextBoxSurname.Location = New System.Drawing.Point(109, 107)
        Me.TextBoxSurname.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.TextBoxSurname.Name = "TextBoxSurname"
        Me.TextBoxSurname.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxSurname.TabIndex = 3
        '
        'TextBoxDOB
        '
        Me.TextBoxDOB.Location = New System.Drawing.Point(109, 128)
        Me.TextBoxDOB.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.TextBoxDOB.Name = "TextBoxDOB"
        Me.TextBoxDOB.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxDOB.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBoxDOB, "Date of birth or earliest recorded event.")
        '
        'TextBoxID
        '
        Me.TextBoxID.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxID.Enabled = False
        Me.TextBoxID.Location = New System.Drawing.Point(109, 62)
        Me.TextBoxID.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.TextBoxID.Name = "TextBoxID"
        Me.TextBoxID.ReadOnly = True
        Me.TextBoxID.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxID.TabIndex = 63
        Me.TextBoxID.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(90, 65)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(18, 13)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "ID"
        '
        'ComboBoxSex
        '
        Me.ComboBoxSex.FormattingEnabled = True
        Me.ComboBoxSex.Items.AddRange(New Object() {"M", "F", "U"})
        Me.ComboBoxSex.Location = New System.Drawing.Point(208, 62)
        Me.ComboBoxSex.Margin = New System.Windows.Forms.Padding(1, 3, 3, 1)
        Me.ComboBoxSex.Name = "ComboBoxSex"
        Me.ComboBoxSex.Size = New System.Drawing.Size(38, 21)
        Me.ComboBoxSex.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(181, 65)
        Me.Label10.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Sex"
        '
        'TextBoxFind
        '
        Me.TextBoxFind.Location = New System.Drawing.Point(14, 38)
        Me.TextBoxFind.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFind.Name = "TextBoxFind"
        Me.TextBoxFind.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxFind.TabIndex = 14
        '
        'btnFind
        '
        Me.btnFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFind.Location = New System.Drawing.Point(154, 39)
        Me.btnFind.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(82, 20)
        Me.btnFind.TabIndex = 15
        Me.btnFind.Text = "in this Family"
        Me.ToolTip1.SetToolTip(Me.btnFind, resources.GetString("btnFind.ToolTip"))
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'lblHasNotes
        '
        Me.lblHasNotes.AutoSize = True
        Me.lblHasNotes.BackColor = System.Drawing.SystemColors.Info
        Me.lblHasNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHasNotes.Location = New System.Drawing.Point(5, 268)
        Me.lblHasNotes.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.lblHasNotes.MaximumSize = New System.Drawing.Size(100, 60)
        Me.lblHasNotes.MinimumSize = New System.Drawing.Size(98, 60)
        Me.lblHasNotes.Name = "lblHasNotes"
        Me.lblHasNotes.Size = New System.Drawing.Size(98, 60)
        Me.lblHasNotes.TabIndex = 72
        Me.lblHasNotes.Text = "Notes"
        Me.ToolTip1.SetToolTip(Me.lblHasNotes, "Click here to see or edit the notes.")
        '
        'btnChangeFather
        '
        Me.btnChangeFather.Location = New System.Drawing.Point(157, 214)
        Me.btnChangeFather.Name = "btnChangeFather"
        Me.btnChangeFather.Size = New System.Drawing.Size(89, 22)
        Me.btnChangeFather.TabIndex = 9
        Me.btnChangeFather.Text = "Change Father"
        Me.ToolTip1.SetToolTip(Me.btnChangeFather, "Change this person's Father to another ID")
        Me.btnChangeFather.UseVisualStyleBackColor = True
        '
        'btnChangeMother
        '
        Me.btnChangeMother.Location = New System.Drawing.Point(157, 239)
        Me.btnChangeMother.Name = "btnChangeMother"
        Me.btnChangeMother.Size = New System.Drawing.Size(89, 22)
        Me.btnChangeMother.TabIndex = 10
        Me.btnChangeMother.Text = "Change Mother"
        Me.ToolTip1.SetToolTip(Me.btnChangeMother, "Change this person's Mother to another ID")
        Me.btnChangeMother.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'btnHome
        '
        Me.btnHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.Location = New System.Drawing.Point(109, 338)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(43, 22)
        Me.btnHome.TabIndex = 88
        Me.btnHome.Text = "Home"
        Me.ToolTip1.SetToolTip(Me.btnHome, "Get back to the start person")
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(158, 338)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(43, 22)
        Me.btnBack.TabIndex = 90
        Me.btnBack.Text = "<  1"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Back one person")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForward.Location = New System.Drawing.Point(204, 338)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(42, 22)
        Me.btnForward.TabIndex = 89
        Me.btnForward.Text = "1  >"
        Me.ToolTip1.SetToolTip(Me.btnForward, "Forward one person")
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'ComboBoxHide
        '
        Me.ComboBoxHide.FormattingEnabled = True
        Me.ComboBoxHide.Items.AddRange(New Object() {"Show", "Not Print", "Not Web", "Hide"})
        Me.ComboBoxHide.Location = New System.Drawing.Point(9, 62)
        Me.ComboBoxHide.Name = "ComboBoxHide"
        Me.ComboBoxHide.Size = New System.Drawing.Size(75, 21)
        Me.ComboBoxHide.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.ComboBoxHide, "Show - in all views" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not Print - not shown in print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not Web - not shown o" & _
                "n web" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hide = Not Print + Not Web" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not shown, all dependent" & _
                " ancestors and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all descendants will not show.")
        '
        'btnFindID
        '
        Me.btnFindID.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindID.Location = New System.Drawing.Point(64, 15)
        Me.btnFindID.Name = "btnFindID"
        Me.btnFindID.Size = New System.Drawing.Size(35, 20)
        Me.btnFindID.TabIndex = 96
        Me.btnFindID.Text = "ID"
        Me.ToolTip1.SetToolTip(Me.btnFindID, "Find the person with this ID")
        Me.btnFindID.UseVisualStyleBackColor = True
        '
        'btnBuy
        '
        Me.btnBuy.FlatAppearance.BorderColor = System.Drawing.Color.Lime
        Me.btnBuy.FlatAppearance.BorderSize = 2
        Me.btnBuy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gold
        Me.btnBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuy.Location = New System.Drawing.Point(14, 274)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(80, 48)
        Me.btnBuy.TabIndex = 98
        Me.btnBuy.Text = "Contribute"
        Me.ToolTip1.SetToolTip(Me.btnBuy, "I can contribute to the development of this program.")
        Me.btnBuy.UseVisualStyleBackColor = False
        '
        'btnKinship
        '
        Me.btnKinship.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnKinship.Location = New System.Drawing.Point(136, 106)
        Me.btnKinship.Name = "btnKinship"
        Me.btnKinship.Size = New System.Drawing.Size(100, 21)
        Me.btnKinship.TabIndex = 15
        Me.btnKinship.Text = "See Kinship"
        Me.ToolTip1.SetToolTip(Me.btnKinship, "See Kinship Diagram for this person, showing parents," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "children, aunts, uncl" & _
                "es, nieces, nephews and cousins.")
        Me.btnKinship.UseVisualStyleBackColor = False
        '
        'btnIDless
        '
        Me.btnIDless.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIDless.Location = New System.Drawing.Point(25, 338)
        Me.btnIDless.Name = "btnIDless"
        Me.btnIDless.Size = New System.Drawing.Size(36, 22)
        Me.btnIDless.TabIndex = 99
        Me.btnIDless.Text = "< ID"
        Me.ToolTip1.SetToolTip(Me.btnIDless, "Go to previous ID")
        Me.btnIDless.UseVisualStyleBackColor = True
        '
        'btnIDmore
        '
        Me.btnIDmore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIDmore.Location = New System.Drawing.Point(67, 338)
        Me.btnIDmore.Name = "btnIDmore"
        Me.btnIDmore.Size = New System.Drawing.Size(36, 22)
        Me.btnIDmore.TabIndex = 100
        Me.btnIDmore.Text = "ID >"
        Me.ToolTip1.SetToolTip(Me.btnIDmore, "Go to next ID")
        Me.btnIDmore.UseVisualStyleBackColor = True
        '
        'btnSimilarSurnames
        '
        Me.btnSimilarSurnames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimilarSurnames.Location = New System.Drawing.Point(127, 110)
        Me.btnSimilarSurnames.Name = "btnSimilarSurnames"
        Me.btnSimilarSurnames.Size = New System.Drawing.Size(109, 20)
        Me.btnSimilarSurnames.TabIndex = 102
        Me.btnSimilarSurnames.Text = "Family like focus"
        Me.ToolTip1.SetToolTip(Me.btnSimilarSurnames, "Find people with similar family names")
        Me.btnSimilarSurnames.UseVisualStyleBackColor = True
        '
        'btnSimilarBothnames
        '
        Me.btnSimilarBothnames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimilarBothnames.Location = New System.Drawing.Point(14, 134)
        Me.btnSimilarBothnames.Name = "btnSimilarBothnames"
        Me.btnSimilarBothnames.Size = New System.Drawing.Size(222, 20)
        Me.btnSimilarBothnames.TabIndex = 103
        Me.btnSimilarBothnames.Text = "Both names like focus"
        Me.ToolTip1.SetToolTip(Me.btnSimilarBothnames, "Find people with both similar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "given names and family names")
        Me.btnSimilarBothnames.UseVisualStyleBackColor = True
        '
        'btnSimilarForenames
        '
        Me.btnSimilarForenames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimilarForenames.Location = New System.Drawing.Point(14, 110)
        Me.btnSimilarForenames.Name = "btnSimilarForenames"
        Me.btnSimilarForenames.Size = New System.Drawing.Size(105, 20)
        Me.btnSimilarForenames.TabIndex = 104
        Me.btnSimilarForenames.Text = "Given like focus"
        Me.ToolTip1.SetToolTip(Me.btnSimilarForenames, "Find people with similar given names")
        Me.btnSimilarForenames.UseVisualStyleBackColor = True
        '
        'btnFindSource
        '
        Me.btnFindSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindSource.Location = New System.Drawing.Point(154, 62)
        Me.btnFindSource.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.btnFindSource.Name = "btnFindSource"
        Me.btnFindSource.Size = New System.Drawing.Size(82, 20)
        Me.btnFindSource.TabIndex = 105
        Me.btnFindSource.Text = "in a Source"
        Me.ToolTip1.SetToolTip(Me.btnFindSource, resources.GetString("btnFindSource.ToolTip"))
        Me.btnFindSource.UseVisualStyleBackColor = True
        '
        'TextBoxFindID
        '
        Me.TextBoxFindID.Location = New System.Drawing.Point(14, 15)
        Me.TextBoxFindID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFindID.Name = "TextBoxFindID"
        Me.TextBoxFindID.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxFindID.TabIndex = 97
        Me.TextBoxFindID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxFindID, "Put the ID in here")
        '
        'btnFindFamilies
        '
        Me.btnFindFamilies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindFamilies.Location = New System.Drawing.Point(154, 85)
        Me.btnFindFamilies.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.btnFindFamilies.Name = "btnFindFamilies"
        Me.btnFindFamilies.Size = New System.Drawing.Size(82, 20)
        Me.btnFindFamilies.TabIndex = 109
        Me.btnFindFamilies.Text = "in all Families"
        Me.ToolTip1.SetToolTip(Me.btnFindFamilies, "Find text anywhere in all your family files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Don't use wildcards here, just simple " & _
                "text." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For instance lucrez or veendam or hannah.")
        Me.btnFindFamilies.UseVisualStyleBackColor = True
        '
        'btnFindHelp
        '
        Me.btnFindHelp.Location = New System.Drawing.Point(136, 10)
        Me.btnFindHelp.Name = "btnFindHelp"
        Me.btnFindHelp.Size = New System.Drawing.Size(100, 24)
        Me.btnFindHelp.TabIndex = 110
        Me.btnFindHelp.Text = "Help on finding"
        Me.ToolTip1.SetToolTip(Me.btnFindHelp, "Display a page explaining how to find.")
        Me.btnFindHelp.UseVisualStyleBackColor = True
        '
        'TextBoxFindSource
        '
        Me.TextBoxFindSource.Location = New System.Drawing.Point(14, 61)
        Me.TextBoxFindSource.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFindSource.Name = "TextBoxFindSource"
        Me.TextBoxFindSource.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxFindSource.TabIndex = 107
        '
        'TextBoxFindFamilies
        '
        Me.TextBoxFindFamilies.Location = New System.Drawing.Point(14, 84)
        Me.TextBoxFindFamilies.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBoxFindFamilies.Name = "TextBoxFindFamilies"
        Me.TextBoxFindFamilies.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxFindFamilies.TabIndex = 108
        '
        'TextBoxName
        '
        Me.TextBoxName.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxName.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxName.Location = New System.Drawing.Point(9, 27)
        Me.TextBoxName.Margin = New System.Windows.Forms.Padding(1, 3, 3, 1)
        Me.TextBoxName.MinimumSize = New System.Drawing.Size(0, 27)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.ReadOnly = True
        Me.TextBoxName.Size = New System.Drawing.Size(777, 32)
        Me.TextBoxName.TabIndex = 79
        Me.TextBoxName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(22, 194)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 13)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "Where Died"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'leftraftingcontainer
        '
        Me.leftraftingcontainer.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftraftingcontainer.Location = New System.Drawing.Point(0, 0)
        Me.leftraftingcontainer.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.leftraftingcontainer.Name = "leftraftingcontainer"
        Me.leftraftingcontainer.Size = New System.Drawing.Size(0, 666)
        Me.leftraftingcontainer.TabIndex = 82
        '
        'leftRaftingContainer1
        '
        Me.leftRaftingContainer1.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftRaftingContainer1.Location = New System.Drawing.Point(0, 0)
        Me.leftRaftingContainer1.Name = "leftRaftingContainer1"
        Me.leftRaftingContainer1.Size = New System.Drawing.Size(0, 666)
        Me.leftRaftingContainer1.TabIndex = 83
        '
        'bottomRaftingContainer
        '
        Me.bottomRaftingContainer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomRaftingContainer.Location = New System.Drawing.Point(0, 666)
        Me.bottomRaftingContainer.Name = "bottomRaftingContainer"
        Me.bottomRaftingContainer.Size = New System.Drawing.Size(788, 0)
        Me.bottomRaftingContainer.TabIndex = 84
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.Filter = "picture files|*.jpg|All files|*.*"
        Me.OpenFileDialog1.InitialDirectory = "pictures"
        Me.OpenFileDialog1.ShowReadOnly = True
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnIDmore)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnIDless)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnBuy)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ComboBoxHide)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblHowMany)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnStop)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ProgressBar1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnBack)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnForward)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnHome)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblLive)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxName)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label23)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxDOD)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnChangeMother)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnChangeFather)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnStart)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblHasNotes)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label10)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ComboBoxSex)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label18)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxID)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxOtherSurname)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxWhereBorn)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxWhereDied)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxFatherID)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxMotherID)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label9)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label8)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label12)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label14)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label15)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label16)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Label17)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxForename)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxSurname)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBoxDOB)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnSave)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnUndo)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.leftraftingcontainer)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.leftRaftingContainer1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.bottomRaftingContainer)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.GroupBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.GroupBox2)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(795, 649)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(795, 674)
        Me.ToolStripContainer1.TabIndex = 86
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.ControlLight
        '
        'lblHowMany
        '
        Me.lblHowMany.Location = New System.Drawing.Point(559, 6)
        Me.lblHowMany.Name = "lblHowMany"
        Me.lblHowMany.Size = New System.Drawing.Size(215, 15)
        Me.lblHowMany.TabIndex = 93
        Me.lblHowMany.Text = "please wait ..."
        Me.lblHowMany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(739, 30)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(45, 27)
        Me.btnStop.TabIndex = 92
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 28)
        Me.ProgressBar1.MinimumSize = New System.Drawing.Size(0, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(732, 32)
        Me.ProgressBar1.TabIndex = 91
        Me.ProgressBar1.Visible = False
        '
        'lblLive
        '
        Me.lblLive.AutoSize = True
        Me.lblLive.BackColor = System.Drawing.Color.Yellow
        Me.lblLive.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLive.Location = New System.Drawing.Point(326, 4)
        Me.lblLive.Name = "lblLive"
        Me.lblLive.Size = New System.Drawing.Size(127, 19)
        Me.lblLive.TabIndex = 86
        Me.lblLive.Text = "Cherished Data"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFile, Me.ToolStripCboNames, Me.ToolStripMenuItemTools, Me.ToolStripMenuItemHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(251, 25)
        Me.MenuStrip1.TabIndex = 85
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItemFile
        '
        Me.ToolStripMenuItemFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripMenuNew, Me.NewCompleteCopyToolStripMenuItem, Me.ToolStripMenuNewCopy, Me.ImportXYXchangeToolStripMenuItem, Me.ExportXYXchangeToolStripMenuItem, Me.ToolStripMenuItemImport, Me.ToolStripMenuItemExportGedcom, Me.ToolStripMenuItemRename, Me.ToolStripMenuItemDelete, Me.toolStripSeparator2, Me.ToolStripMenuItemExit})
        Me.ToolStripMenuItemFile.Name = "ToolStripMenuItemFile"
        Me.ToolStripMenuItemFile.Size = New System.Drawing.Size(35, 21)
        Me.ToolStripMenuItemFile.Text = "&File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuNew
        '
        Me.ToolStripMenuNew.Name = "ToolStripMenuNew"
        Me.ToolStripMenuNew.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuNew.Text = "&New empty file..."
        Me.ToolStripMenuNew.ToolTipText = "Create a file for a new family name"
        '
        'NewCompleteCopyToolStripMenuItem
        '
        Me.NewCompleteCopyToolStripMenuItem.Name = "NewCompleteCopyToolStripMenuItem"
        Me.NewCompleteCopyToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.NewCompleteCopyToolStripMenuItem.Text = "New complete &copy..."
        Me.NewCompleteCopyToolStripMenuItem.ToolTipText = "Make a copy of the family currently on display"
        '
        'ToolStripMenuNewCopy
        '
        Me.ToolStripMenuNewCopy.Name = "ToolStripMenuNewCopy"
        Me.ToolStripMenuNewCopy.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuNewCopy.Text = "New extracted c&opy..."
        Me.ToolStripMenuNewCopy.ToolTipText = "Create a new file based on the person " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "currently in focus. All connected p" & _
            "eople" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be in the new file. "
        '
        'ImportXYXchangeToolStripMenuItem
        '
        Me.ImportXYXchangeToolStripMenuItem.Name = "ImportXYXchangeToolStripMenuItem"
        Me.ImportXYXchangeToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ImportXYXchangeToolStripMenuItem.Text = "Import &XYXchange..."
        Me.ImportXYXchangeToolStripMenuItem.ToolTipText = "Import an XYXchange file"
        '
        'ExportXYXchangeToolStripMenuItem
        '
        Me.ExportXYXchangeToolStripMenuItem.Name = "ExportXYXchangeToolStripMenuItem"
        Me.ExportXYXchangeToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ExportXYXchangeToolStripMenuItem.Text = "Export X&YXchange..."
        Me.ExportXYXchangeToolStripMenuItem.ToolTipText = "Export the current family as an XYXchange file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is an easy way to ship" & _
            " data and media files " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in a single entity to other XY users. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Also useful f" & _
            "or backing up your work."
        '
        'ToolStripMenuItemImport
        '
        Me.ToolStripMenuItemImport.Name = "ToolStripMenuItemImport"
        Me.ToolStripMenuItemImport.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItemImport.Text = "&Import Gedcom..."
        Me.ToolStripMenuItemImport.ToolTipText = "Import a Gedcom file"
        '
        'ToolStripMenuItemExportGedcom
        '
        Me.ToolStripMenuItemExportGedcom.Name = "ToolStripMenuItemExportGedcom"
        Me.ToolStripMenuItemExportGedcom.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItemExportGedcom.Text = "Export &Gedcom..."
        Me.ToolStripMenuItemExportGedcom.ToolTipText = "Export the current family as a Gedcom file"
        '
        'ToolStripMenuItemRename
        '
        Me.ToolStripMenuItemRename.Name = "ToolStripMenuItemRename"
        Me.ToolStripMenuItemRename.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItemRename.Text = "R&ename..."
        Me.ToolStripMenuItemRename.ToolTipText = "Change the name of the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "current family on view."
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItemDelete.Text = "&Delete..."
        Me.ToolStripMenuItemDelete.ToolTipText = "Delete the current " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "family on view."
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItemExit
        '
        Me.ToolStripMenuItemExit.Name = "ToolStripMenuItemExit"
        Me.ToolStripMenuItemExit.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItemExit.Text = "E&xit"
        '
        'ToolStripCboNames
        '
        Me.ToolStripCboNames.DropDownHeight = 300
        Me.ToolStripCboNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripCboNames.DropDownWidth = 121
        Me.ToolStripCboNames.IntegralHeight = False
        Me.ToolStripCboNames.Name = "ToolStripCboNames"
        Me.ToolStripCboNames.Size = New System.Drawing.Size(122, 21)
        Me.ToolStripCboNames.Sorted = True
        Me.ToolStripCboNames.ToolTipText = "Select family group"
        '
        'ToolStripMenuItemTools
        '
        Me.ToolStripMenuItemTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemProjectNotes, Me.ToolStripMenuItemToDoList, Me.PrintPrivateNotesToolStripMenuItem, Me.ToolStripMenuItemSeePictureFiles, Me.ToolStripMenuCheckConnections, Me.OutputMainTablesAsCSVFilesToolStripMenuItem, Me.ToolStripMenuItemOptions})
        Me.ToolStripMenuItemTools.Name = "ToolStripMenuItemTools"
        Me.ToolStripMenuItemTools.Size = New System.Drawing.Size(44, 21)
        Me.ToolStripMenuItemTools.Text = "&Tools"
        '
        'ToolStripMenuItemProjectNotes
        '
        Me.ToolStripMenuItemProjectNotes.Name = "ToolStripMenuItemProjectNotes"
        Me.ToolStripMenuItemProjectNotes.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItemProjectNotes.Text = "Open Project &Notes"
        Me.ToolStripMenuItemProjectNotes.ToolTipText = "Your project notes can be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "any document anywhere on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your PC."
        '
        'ToolStripMenuItemToDoList
        '
        Me.ToolStripMenuItemToDoList.Name = "ToolStripMenuItemToDoList"
        Me.ToolStripMenuItemToDoList.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItemToDoList.Text = "Open &To-Do List"
        Me.ToolStripMenuItemToDoList.ToolTipText = "Your To-Do List can be kept in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "any document on your PC."
        '
        'PrintPrivateNotesToolStripMenuItem
        '
        Me.PrintPrivateNotesToolStripMenuItem.Name = "PrintPrivateNotesToolStripMenuItem"
        Me.PrintPrivateNotesToolStripMenuItem.RightToLeftAutoMirrorImage = True
        Me.PrintPrivateNotesToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PrintPrivateNotesToolStripMenuItem.Text = "&Copy all Private Notes to clipboard"
        Me.PrintPrivateNotesToolStripMenuItem.ToolTipText = "Copy all private notes to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the clipboard for pasting" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in to any document."
        '
        'ToolStripMenuItemSeePictureFiles
        '
        Me.ToolStripMenuItemSeePictureFiles.Name = "ToolStripMenuItemSeePictureFiles"
        Me.ToolStripMenuItemSeePictureFiles.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItemSeePictureFiles.Text = "See &Pictures and Source Files"
        Me.ToolStripMenuItemSeePictureFiles.ToolTipText = "A chance to see the files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in your links folder."
        '
        'ToolStripMenuCheckConnections
        '
        Me.ToolStripMenuCheckConnections.Name = "ToolStripMenuCheckConnections"
        Me.ToolStripMenuCheckConnections.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuCheckConnections.Text = "Ch&eck Connections"
        Me.ToolStripMenuCheckConnections.ToolTipText = "Check if any people are" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "not connected correctly" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or have no connections."
        '
        'OutputMainTablesAsCSVFilesToolStripMenuItem
        '
        Me.OutputMainTablesAsCSVFilesToolStripMenuItem.Name = "OutputMainTablesAsCSVFilesToolStripMenuItem"
        Me.OutputMainTablesAsCSVFilesToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.OutputMainTablesAsCSVFilesToolStripMenuItem.Text = "Output &main tables as CSV files"
        Me.OutputMainTablesAsCSVFilesToolStripMenuItem.ToolTipText = "This creates 3 files: people," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "marriages and associations." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These files c" & _
            "an be opened as" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "spreadsheets and examined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for any obvious mistakes."
        '
        'ToolStripMenuItemOptions
        '
        Me.ToolStripMenuItemOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDateFormat, Me.ToolStripMenuItemWebFolder, Me.ToolStripMenuItemPrivacyRules, Me.TopmostToolStripMenuItem, Me.ToolStripMenuItemBrowser, Me.StartToolStripMenuItemStart})
        Me.ToolStripMenuItemOptions.Name = "ToolStripMenuItemOptions"
        Me.ToolStripMenuItemOptions.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItemOptions.Text = "&Options"
        '
        'ToolStripMenuItemDateFormat
        '
        Me.ToolStripMenuItemDateFormat.Name = "ToolStripMenuItemDateFormat"
        Me.ToolStripMenuItemDateFormat.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItemDateFormat.Text = "&Date Format..."
        '
        'ToolStripMenuItemWebFolder
        '
        Me.ToolStripMenuItemWebFolder.Name = "ToolStripMenuItemWebFolder"
        Me.ToolStripMenuItemWebFolder.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItemWebFolder.Text = "&Web Folder..."
        '
        'ToolStripMenuItemPrivacyRules
        '
        Me.ToolStripMenuItemPrivacyRules.Name = "ToolStripMenuItemPrivacyRules"
        Me.ToolStripMenuItemPrivacyRules.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItemPrivacyRules.Text = "&Privacy..."
        '
        'TopmostToolStripMenuItem
        '
        Me.TopmostToolStripMenuItem.Name = "TopmostToolStripMenuItem"
        Me.TopmostToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.TopmostToolStripMenuItem.Text = "&Topmost..."
        '
        'ToolStripMenuItemBrowser
        '
        Me.ToolStripMenuItemBrowser.Name = "ToolStripMenuItemBrowser"
        Me.ToolStripMenuItemBrowser.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItemBrowser.Text = "&Browser..."
        '
        'StartToolStripMenuItemStart
        '
        Me.StartToolStripMenuItemStart.Name = "StartToolStripMenuItemStart"
        Me.StartToolStripMenuItemStart.Size = New System.Drawing.Size(146, 22)
        Me.StartToolStripMenuItemStart.Text = "&Start..."
        '
        'ToolStripMenuItemHelp
        '
        Me.ToolStripMenuItemHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemContents, Me.OnlineHelpToolStripMenuItem, Me.toolStripSeparator5, Me.ToolStripMenuItemAbout, Me.DonateToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.CheckForMessagesToolStripMenuItem})
        Me.ToolStripMenuItemHelp.Name = "ToolStripMenuItemHelp"
        Me.ToolStripMenuItemHelp.Size = New System.Drawing.Size(40, 21)
        Me.ToolStripMenuItemHelp.Text = "&Help"
        '
        'ToolStripMenuItemContents
        '
        Me.ToolStripMenuItemContents.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItemContents.Name = "ToolStripMenuItemContents"
        Me.ToolStripMenuItemContents.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItemContents.Text = "&Local help"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "&Online help"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(197, 6)
        '
        'ToolStripMenuItemAbout
        '
        Me.ToolStripMenuItemAbout.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItemAbout.Name = "ToolStripMenuItemAbout"
        Me.ToolStripMenuItemAbout.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItemAbout.Text = "&About XY Family Tree"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DonateToolStripMenuItem.Text = "Donate..."
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for &Updates"
        '
        'CheckForMessagesToolStripMenuItem
        '
        Me.CheckForMessagesToolStripMenuItem.Name = "CheckForMessagesToolStripMenuItem"
        Me.CheckForMessagesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CheckForMessagesToolStripMenuItem.Text = "Check last Admin &Message"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.btnKinship)
        Me.GroupBox1.Controls.Add(Me.btnOtherNotRelated)
        Me.GroupBox1.Controls.Add(Me.btnSibling)
        Me.GroupBox1.Controls.Add(Me.btnFather)
        Me.GroupBox1.Controls.Add(Me.btnMother)
        Me.GroupBox1.Controls.Add(Me.btnChild)
        Me.GroupBox1.Controls.Add(Me.btnSpouse)
        Me.GroupBox1.Controls.Add(Me.btnOther)
        Me.GroupBox1.Controls.Add(Me.btnAscendants)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(6, 528)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 137)
        Me.GroupBox1.TabIndex = 87
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox2.Controls.Add(Me.btnFindHelp)
        Me.GroupBox2.Controls.Add(Me.btnSimilarBothnames)
        Me.GroupBox2.Controls.Add(Me.btnSimilarForenames)
        Me.GroupBox2.Controls.Add(Me.btnSimilarSurnames)
        Me.GroupBox2.Controls.Add(Me.TextBoxFindID)
        Me.GroupBox2.Controls.Add(Me.btnFindFamilies)
        Me.GroupBox2.Controls.Add(Me.btnFindID)
        Me.GroupBox2.Controls.Add(Me.btnFindSource)
        Me.GroupBox2.Controls.Add(Me.TextBoxFindFamilies)
        Me.GroupBox2.Controls.Add(Me.TextBoxFindSource)
        Me.GroupBox2.Controls.Add(Me.btnFind)
        Me.GroupBox2.Controls.Add(Me.TextBoxFind)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 366)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(245, 162)
        Me.GroupBox2.TabIndex = 106
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'chkAltNames
        '
        Me.chkAltNames.AutoSize = True
        Me.chkAltNames.Checked = True
        Me.chkAltNames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAltNames.Location = New System.Drawing.Point(11, 7)
        Me.chkAltNames.Name = "chkAltNames"
        Me.chkAltNames.Size = New System.Drawing.Size(191, 17)
        Me.chkAltNames.TabIndex = 30
        Me.chkAltNames.Text = "Use Alternative Names in searches"
        Me.chkAltNames.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(795, 674)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(803, 700)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XY Family Tree"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DataGridViewOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSpouse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewChildren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripChildren.ResumeLayout(False)
        CType(Me.DataGridViewSiblings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripSiblings.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripPicture.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridViewSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripSource.ResumeLayout(False)
        CType(Me.PictureBoxSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
