Partial Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStations))
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel2 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CboStnLogo = New System.Windows.Forms.ComboBox()
        Me.CmdOpenImage = New Nevron.UI.WinForm.Controls.NButton()
        Me.PicStnLogo = New System.Windows.Forms.PictureBox()
        Me.CmsLogoOpt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PnlDigital = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.NudReach = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NudPGF = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NudPG = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NudMinSpend = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NudPMP = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtLength = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.NudDirIO = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PnlLinear = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CboAffilate = New System.Windows.Forms.ComboBox()
        Me.CboState = New System.Windows.Forms.ComboBox()
        Me.CboDMA = New System.Windows.Forms.ComboBox()
        Me.CboLanguage = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txtfemale = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtMale = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtSubscribers = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtAge = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtIncome = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.NudDMARank = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NuiPanel1 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CmdAddStation = New Nevron.UI.WinForm.Controls.NButton()
        Me.CboBuyer = New System.Windows.Forms.ComboBox()
        Me.CboStations = New System.Windows.Forms.ComboBox()
        Me.CboRep = New System.Windows.Forms.ComboBox()
        Me.CboStnNetdesc = New System.Windows.Forms.ComboBox()
        Me.CboMarkets = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel4 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.DgvQryFltrs = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TsQuery = New System.Windows.Forms.ToolStrip()
        Me.TsCboFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.TsCboParameters = New System.Windows.Forms.ToolStripComboBox()
        Me.TsCboExpression = New System.Windows.Forms.ToolStripComboBox()
        Me.TsTxtValue = New System.Windows.Forms.ToolStripTextBox()
        Me.TsCboSelections = New System.Windows.Forms.ToolStripComboBox()
        Me.TsbAddFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbRunQuery = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSave = New System.Windows.Forms.ToolStripButton()
        Me.TsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbReset = New System.Windows.Forms.ToolStripButton()
        Me.MsMain = New System.Windows.Forms.MenuStrip()
        Me.TsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmExpImpFrmt = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmExpStnDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsRecords = New System.Windows.Forms.ToolStrip()
        Me.TsbAddRecord = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbComments = New System.Windows.Forms.ToolStripButton()
        Me.TsbClearSelection = New System.Windows.Forms.ToolStripButton()
        Me.TslLastUsed = New System.Windows.Forms.ToolStripLabel()
        Me.DgvStations = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.tblid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stationlogo = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.bltype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.localflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.station = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stanetprg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subscribers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.avgage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.avgincome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.male = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.female = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.buyer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stationdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.simulcast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Representative = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dmarank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.affilate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.directio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pgng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.reach = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pmp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pgf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.length = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.moddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtCmntNote = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.SsStatus.SuspendLayout()
        Me.NTabControl1.SuspendLayout()
        Me.NTabPage1.SuspendLayout()
        Me.NuiPanel2.SuspendLayout()
        CType(Me.PicStnLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsLogoOpt.SuspendLayout()
        Me.PnlDigital.SuspendLayout()
        CType(Me.NudReach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudPGF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudPG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMinSpend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudDirIO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlLinear.SuspendLayout()
        CType(Me.NudDMARank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NuiPanel1.SuspendLayout()
        Me.NTabPage2.SuspendLayout()
        Me.NuiPanel4.SuspendLayout()
        CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TsQuery.SuspendLayout()
        Me.MsMain.SuspendLayout()
        Me.TsRecords.SuspendLayout()
        CType(Me.DgvStations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SsStatus
        '
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 621)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 25, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1532, 22)
        Me.SsStatus.TabIndex = 5
        Me.SsStatus.Text = "StatusStrip1"
        '
        'TslOpenDir
        '
        Me.TslOpenDir.Image = My.Resources.Resources.folder
        Me.TslOpenDir.IsLink = True
        Me.TslOpenDir.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.TslOpenDir.Name = "TslOpenDir"
        Me.TslOpenDir.Size = New System.Drawing.Size(166, 17)
        Me.TslOpenDir.Text = "ToolStripStatusLabel1"
        '
        'TslSaveDir
        '
        Me.TslSaveDir.Image = My.Resources.Resources.disc
        Me.TslSaveDir.IsLink = True
        Me.TslSaveDir.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.TslSaveDir.Name = "TslSaveDir"
        Me.TslSaveDir.Size = New System.Drawing.Size(166, 17)
        Me.TslSaveDir.Text = "ToolStripStatusLabel2"
        '
        'TslStatus
        '
        Me.TslStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TslStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.TslStatus.IsLink = True
        Me.TslStatus.Margin = New System.Windows.Forms.Padding(15, 3, 0, 2)
        Me.TslStatus.Name = "TslStatus"
        Me.TslStatus.Size = New System.Drawing.Size(52, 17)
        Me.TslStatus.Text = "Status"
        Me.TslStatus.Visible = False
        '
        'TspStatus
        '
        Me.TspStatus.Margin = New System.Windows.Forms.Padding(15, 3, 1, 3)
        Me.TspStatus.Name = "TspStatus"
        Me.TspStatus.Size = New System.Drawing.Size(133, 16)
        Me.TspStatus.Step = 1
        Me.TspStatus.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TspStatus.Visible = False
        '
        'NTabControl1
        '
        Me.NTabControl1.Controls.Add(Me.NTabPage1)
        Me.NTabControl1.Controls.Add(Me.NTabPage2)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NTabControl1.Location = New System.Drawing.Point(0, 40)
        Me.NTabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.NTabControl1.Name = "NTabControl1"
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.Size = New System.Drawing.Size(1532, 223)
        Me.NTabControl1.TabFitMode = CType(0, Nevron.UI.WinForm.Controls.TabFitMode)
        Me.NTabControl1.TabIndex = 6
        '
        'NTabPage1
        '
        Me.NTabPage1.Controls.Add(Me.NuiPanel2)
        Me.NTabPage1.Controls.Add(Me.PnlDigital)
        Me.NTabPage1.Controls.Add(Me.PnlLinear)
        Me.NTabPage1.Controls.Add(Me.NuiPanel1)
        Me.NTabPage1.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage1.Name = "NTabPage1"
        Me.NTabPage1.Size = New System.Drawing.Size(1524, 190)
        Me.NTabPage1.TabIndex = 1
        Me.NTabPage1.Text = "Options"
        '
        'NuiPanel2
        '
        Me.NuiPanel2.Controls.Add(Me.CboStnLogo)
        Me.NuiPanel2.Controls.Add(Me.CmdOpenImage)
        Me.NuiPanel2.Controls.Add(Me.PicStnLogo)
        Me.NuiPanel2.Controls.Add(Me.Label23)
        Me.NuiPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NuiPanel2.Location = New System.Drawing.Point(1051, 0)
        Me.NuiPanel2.Name = "NuiPanel2"
        Me.NuiPanel2.Size = New System.Drawing.Size(473, 190)
        Me.NuiPanel2.TabIndex = 3
        Me.NuiPanel2.Text = "NuiPanel2"
        Me.NuiPanel2.UseCustomScrollBars = True
        '
        'CboStnLogo
        '
        Me.CboStnLogo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboStnLogo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboStnLogo.FormattingEnabled = True
        Me.CboStnLogo.Location = New System.Drawing.Point(49, 7)
        Me.CboStnLogo.Name = "CboStnLogo"
        Me.CboStnLogo.Size = New System.Drawing.Size(369, 21)
        Me.CboStnLogo.Sorted = True
        Me.CboStnLogo.TabIndex = 23
        Me.CboStnLogo.Tag = "stationlogo"
        '
        'CmdOpenImage
        '
        Me.CmdOpenImage.Image = My.Resources.Resources.image_link
        Me.CmdOpenImage.Location = New System.Drawing.Point(424, 7)
        Me.CmdOpenImage.Name = "CmdOpenImage"
        Me.CmdOpenImage.Size = New System.Drawing.Size(27, 22)
        Me.CmdOpenImage.TabIndex = 42
        Me.CmdOpenImage.UseVisualStyleBackColor = False
        '
        'PicStnLogo
        '
        Me.PicStnLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicStnLogo.ContextMenuStrip = Me.CmsLogoOpt
        Me.PicStnLogo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PicStnLogo.Location = New System.Drawing.Point(163, 31)
        Me.PicStnLogo.Name = "PicStnLogo"
        Me.PicStnLogo.Size = New System.Drawing.Size(150, 150)
        Me.PicStnLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicStnLogo.TabIndex = 41
        Me.PicStnLogo.TabStop = False
        '
        'CmsLogoOpt
        '
        Me.CmsLogoOpt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmsLogoOpt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmCopy})
        Me.CmsLogoOpt.Name = "CmsLogoOpt"
        Me.CmsLogoOpt.Size = New System.Drawing.Size(108, 26)
        '
        'TsmCopy
        '
        Me.TsmCopy.Name = "TsmCopy"
        Me.TsmCopy.Size = New System.Drawing.Size(107, 22)
        Me.TsmCopy.Text = "Copy"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(5, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "Logo"
        '
        'PnlDigital
        '
        Me.PnlDigital.Controls.Add(Me.NudReach)
        Me.PnlDigital.Controls.Add(Me.Label22)
        Me.PnlDigital.Controls.Add(Me.NudPGF)
        Me.PnlDigital.Controls.Add(Me.Label21)
        Me.PnlDigital.Controls.Add(Me.NudPG)
        Me.PnlDigital.Controls.Add(Me.Label20)
        Me.PnlDigital.Controls.Add(Me.NudMinSpend)
        Me.PnlDigital.Controls.Add(Me.Label19)
        Me.PnlDigital.Controls.Add(Me.NudPMP)
        Me.PnlDigital.Controls.Add(Me.Label18)
        Me.PnlDigital.Controls.Add(Me.Label17)
        Me.PnlDigital.Controls.Add(Me.TxtLength)
        Me.PnlDigital.Controls.Add(Me.NudDirIO)
        Me.PnlDigital.Controls.Add(Me.Label16)
        Me.PnlDigital.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlDigital.Location = New System.Drawing.Point(793, 0)
        Me.PnlDigital.Name = "PnlDigital"
        Me.PnlDigital.Size = New System.Drawing.Size(258, 190)
        Me.PnlDigital.TabIndex = 2
        Me.PnlDigital.Text = "NuiPanel4"
        Me.PnlDigital.UseCustomScrollBars = True
        Me.PnlDigital.Visible = False
        '
        'NudReach
        '
        Me.NudReach.DecimalPlaces = 3
        Me.NudReach.Location = New System.Drawing.Point(135, 119)
        Me.NudReach.Name = "NudReach"
        Me.NudReach.Size = New System.Drawing.Size(105, 20)
        Me.NudReach.TabIndex = 21
        Me.NudReach.Tag = "reach"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(135, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "Reach"
        '
        'NudPGF
        '
        Me.NudPGF.DecimalPlaces = 3
        Me.NudPGF.Location = New System.Drawing.Point(135, 76)
        Me.NudPGF.Name = "NudPGF"
        Me.NudPGF.Size = New System.Drawing.Size(105, 20)
        Me.NudPGF.TabIndex = 19
        Me.NudPGF.Tag = "pgf"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(135, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 13)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "PG (Fixed)"
        '
        'NudPG
        '
        Me.NudPG.DecimalPlaces = 3
        Me.NudPG.Location = New System.Drawing.Point(135, 30)
        Me.NudPG.Name = "NudPG"
        Me.NudPG.Size = New System.Drawing.Size(105, 20)
        Me.NudPG.TabIndex = 17
        Me.NudPG.Tag = "pgng"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(135, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 13)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "PG (NG)"
        '
        'NudMinSpend
        '
        Me.NudMinSpend.DecimalPlaces = 3
        Me.NudMinSpend.Location = New System.Drawing.Point(13, 119)
        Me.NudMinSpend.Name = "NudMinSpend"
        Me.NudMinSpend.Size = New System.Drawing.Size(105, 20)
        Me.NudMinSpend.TabIndex = 20
        Me.NudMinSpend.Tag = "spend"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(13, 103)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Min Spend"
        '
        'NudPMP
        '
        Me.NudPMP.DecimalPlaces = 3
        Me.NudPMP.Location = New System.Drawing.Point(13, 76)
        Me.NudPMP.Name = "NudPMP"
        Me.NudPMP.Size = New System.Drawing.Size(105, 20)
        Me.NudPMP.TabIndex = 18
        Me.NudPMP.Tag = "pmp"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(13, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "PMP"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(13, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Max Length"
        '
        'TxtLength
        '
        Me.TxtLength.Location = New System.Drawing.Point(13, 169)
        Me.TxtLength.Name = "TxtLength"
        Me.TxtLength.Size = New System.Drawing.Size(91, 19)
        Me.TxtLength.TabIndex = 22
        Me.TxtLength.Tag = "length"
        '
        'NudDirIO
        '
        Me.NudDirIO.DecimalPlaces = 3
        Me.NudDirIO.Location = New System.Drawing.Point(13, 30)
        Me.NudDirIO.Name = "NudDirIO"
        Me.NudDirIO.Size = New System.Drawing.Size(105, 20)
        Me.NudDirIO.TabIndex = 16
        Me.NudDirIO.Tag = "directio"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(13, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "Direct I/O"
        '
        'PnlLinear
        '
        Me.PnlLinear.Controls.Add(Me.CboAffilate)
        Me.PnlLinear.Controls.Add(Me.CboState)
        Me.PnlLinear.Controls.Add(Me.CboDMA)
        Me.PnlLinear.Controls.Add(Me.CboLanguage)
        Me.PnlLinear.Controls.Add(Me.Label15)
        Me.PnlLinear.Controls.Add(Me.Txtfemale)
        Me.PnlLinear.Controls.Add(Me.Label14)
        Me.PnlLinear.Controls.Add(Me.TxtMale)
        Me.PnlLinear.Controls.Add(Me.Label13)
        Me.PnlLinear.Controls.Add(Me.TxtSubscribers)
        Me.PnlLinear.Controls.Add(Me.Label12)
        Me.PnlLinear.Controls.Add(Me.TxtAge)
        Me.PnlLinear.Controls.Add(Me.Label11)
        Me.PnlLinear.Controls.Add(Me.TxtIncome)
        Me.PnlLinear.Controls.Add(Me.NudDMARank)
        Me.PnlLinear.Controls.Add(Me.Label10)
        Me.PnlLinear.Controls.Add(Me.Label9)
        Me.PnlLinear.Controls.Add(Me.Label8)
        Me.PnlLinear.Controls.Add(Me.Label7)
        Me.PnlLinear.Controls.Add(Me.Label2)
        Me.PnlLinear.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlLinear.Location = New System.Drawing.Point(345, 0)
        Me.PnlLinear.Name = "PnlLinear"
        Me.PnlLinear.Size = New System.Drawing.Size(448, 190)
        Me.PnlLinear.TabIndex = 1
        Me.PnlLinear.Text = "NuiPanel2"
        Me.PnlLinear.UseCustomScrollBars = True
        '
        'CboAffilate
        '
        Me.CboAffilate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboAffilate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboAffilate.FormattingEnabled = True
        Me.CboAffilate.Location = New System.Drawing.Point(105, 118)
        Me.CboAffilate.Name = "CboAffilate"
        Me.CboAffilate.Size = New System.Drawing.Size(332, 21)
        Me.CboAffilate.Sorted = True
        Me.CboAffilate.TabIndex = 10
        Me.CboAffilate.Tag = "affilate"
        '
        'CboState
        '
        Me.CboState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboState.FormattingEnabled = True
        Me.CboState.Location = New System.Drawing.Point(17, 119)
        Me.CboState.Name = "CboState"
        Me.CboState.Size = New System.Drawing.Size(78, 21)
        Me.CboState.Sorted = True
        Me.CboState.TabIndex = 9
        Me.CboState.Tag = "state"
        '
        'CboDMA
        '
        Me.CboDMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboDMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboDMA.FormattingEnabled = True
        Me.CboDMA.Location = New System.Drawing.Point(17, 75)
        Me.CboDMA.Name = "CboDMA"
        Me.CboDMA.Size = New System.Drawing.Size(337, 21)
        Me.CboDMA.Sorted = True
        Me.CboDMA.TabIndex = 7
        Me.CboDMA.Tag = "dma"
        '
        'CboLanguage
        '
        Me.CboLanguage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboLanguage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboLanguage.FormattingEnabled = True
        Me.CboLanguage.Location = New System.Drawing.Point(17, 26)
        Me.CboLanguage.Name = "CboLanguage"
        Me.CboLanguage.Size = New System.Drawing.Size(419, 21)
        Me.CboLanguage.Sorted = True
        Me.CboLanguage.TabIndex = 6
        Me.CboLanguage.Tag = "simulcast"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(381, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "Female"
        '
        'Txtfemale
        '
        Me.Txtfemale.Location = New System.Drawing.Point(380, 166)
        Me.Txtfemale.Name = "Txtfemale"
        Me.Txtfemale.Size = New System.Drawing.Size(54, 19)
        Me.Txtfemale.TabIndex = 15
        Me.Txtfemale.Tag = "female"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(321, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Male"
        '
        'TxtMale
        '
        Me.TxtMale.Location = New System.Drawing.Point(320, 166)
        Me.TxtMale.Name = "TxtMale"
        Me.TxtMale.Size = New System.Drawing.Size(54, 19)
        Me.TxtMale.TabIndex = 14
        Me.TxtMale.Tag = "male"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(224, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Subscribers"
        '
        'TxtSubscribers
        '
        Me.TxtSubscribers.Location = New System.Drawing.Point(223, 166)
        Me.TxtSubscribers.Name = "TxtSubscribers"
        Me.TxtSubscribers.Size = New System.Drawing.Size(91, 19)
        Me.TxtSubscribers.TabIndex = 13
        Me.TxtSubscribers.Tag = "subscribers"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(164, 149)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Age"
        '
        'TxtAge
        '
        Me.TxtAge.Location = New System.Drawing.Point(163, 166)
        Me.TxtAge.Name = "TxtAge"
        Me.TxtAge.Size = New System.Drawing.Size(54, 19)
        Me.TxtAge.TabIndex = 12
        Me.TxtAge.Tag = "avgage"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(18, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Income"
        '
        'TxtIncome
        '
        Me.TxtIncome.Location = New System.Drawing.Point(17, 166)
        Me.TxtIncome.Name = "TxtIncome"
        Me.TxtIncome.Size = New System.Drawing.Size(140, 19)
        Me.TxtIncome.TabIndex = 11
        Me.TxtIncome.Tag = "avgincome"
        '
        'NudDMARank
        '
        Me.NudDMARank.Location = New System.Drawing.Point(360, 76)
        Me.NudDMARank.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NudDMARank.Name = "NudDMARank"
        Me.NudDMARank.Size = New System.Drawing.Size(77, 20)
        Me.NudDMARank.TabIndex = 8
        Me.NudDMARank.Tag = "dmarank"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(357, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "DMA Rank"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(102, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Affilate"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(14, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "DMA"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(14, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "State"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(14, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Language"
        '
        'NuiPanel1
        '
        Me.NuiPanel1.Controls.Add(Me.CmdAddStation)
        Me.NuiPanel1.Controls.Add(Me.CboBuyer)
        Me.NuiPanel1.Controls.Add(Me.CboStations)
        Me.NuiPanel1.Controls.Add(Me.CboRep)
        Me.NuiPanel1.Controls.Add(Me.CboStnNetdesc)
        Me.NuiPanel1.Controls.Add(Me.CboMarkets)
        Me.NuiPanel1.Controls.Add(Me.Label5)
        Me.NuiPanel1.Controls.Add(Me.Label6)
        Me.NuiPanel1.Controls.Add(Me.Label4)
        Me.NuiPanel1.Controls.Add(Me.Label3)
        Me.NuiPanel1.Controls.Add(Me.Label1)
        Me.NuiPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel1.Name = "NuiPanel1"
        Me.NuiPanel1.Size = New System.Drawing.Size(345, 190)
        Me.NuiPanel1.TabIndex = 0
        Me.NuiPanel1.Text = "NuiPanel1"
        Me.NuiPanel1.UseCustomScrollBars = True
        '
        'CmdAddStation
        '
        Me.CmdAddStation.Image = My.Resources.Resources.add
        Me.CmdAddStation.Location = New System.Drawing.Point(317, 2)
        Me.CmdAddStation.Name = "CmdAddStation"
        Me.CmdAddStation.Size = New System.Drawing.Size(23, 21)
        Me.CmdAddStation.TabIndex = 46
        Me.CmdAddStation.UseVisualStyleBackColor = False
        '
        'CboBuyer
        '
        Me.CboBuyer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboBuyer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboBuyer.FormattingEnabled = True
        Me.CboBuyer.Location = New System.Drawing.Point(159, 70)
        Me.CboBuyer.Name = "CboBuyer"
        Me.CboBuyer.Size = New System.Drawing.Size(170, 21)
        Me.CboBuyer.Sorted = True
        Me.CboBuyer.TabIndex = 3
        Me.CboBuyer.Tag = "buyer"
        '
        'CboStations
        '
        Me.CboStations.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboStations.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboStations.FormattingEnabled = True
        Me.CboStations.Location = New System.Drawing.Point(9, 71)
        Me.CboStations.Name = "CboStations"
        Me.CboStations.Size = New System.Drawing.Size(139, 21)
        Me.CboStations.Sorted = True
        Me.CboStations.TabIndex = 2
        Me.CboStations.Tag = "station"
        '
        'CboRep
        '
        Me.CboRep.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboRep.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboRep.FormattingEnabled = True
        Me.CboRep.Location = New System.Drawing.Point(10, 163)
        Me.CboRep.Name = "CboRep"
        Me.CboRep.Size = New System.Drawing.Size(321, 21)
        Me.CboRep.Sorted = True
        Me.CboRep.TabIndex = 5
        Me.CboRep.Tag = "Representative"
        '
        'CboStnNetdesc
        '
        Me.CboStnNetdesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboStnNetdesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboStnNetdesc.FormattingEnabled = True
        Me.CboStnNetdesc.Location = New System.Drawing.Point(9, 119)
        Me.CboStnNetdesc.Name = "CboStnNetdesc"
        Me.CboStnNetdesc.Size = New System.Drawing.Size(321, 21)
        Me.CboStnNetdesc.Sorted = True
        Me.CboStnNetdesc.TabIndex = 4
        Me.CboStnNetdesc.Tag = "stanetprg"
        '
        'CboMarkets
        '
        Me.CboMarkets.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboMarkets.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMarkets.Location = New System.Drawing.Point(8, 27)
        Me.CboMarkets.Name = "CboMarkets"
        Me.CboMarkets.Size = New System.Drawing.Size(321, 21)
        Me.CboMarkets.Sorted = True
        Me.CboMarkets.TabIndex = 1
        Me.CboMarkets.Tag = "bltype"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(156, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Buyer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(5, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Markets"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Stations"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Representative"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Station\Network Description"
        '
        'NTabPage2
        '
        Me.NTabPage2.Controls.Add(Me.NuiPanel4)
        Me.NTabPage2.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage2.Name = "NTabPage2"
        Me.NTabPage2.Size = New System.Drawing.Size(1524, 190)
        Me.NTabPage2.TabIndex = 2
        Me.NTabPage2.Text = "Query"
        '
        'NuiPanel4
        '
        Me.NuiPanel4.Controls.Add(Me.DgvQryFltrs)
        Me.NuiPanel4.Controls.Add(Me.TsQuery)
        Me.NuiPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NuiPanel4.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel4.Name = "NuiPanel4"
        Me.NuiPanel4.Size = New System.Drawing.Size(1524, 190)
        Me.NuiPanel4.TabIndex = 2
        Me.NuiPanel4.Text = "NuiPanel4"
        Me.NuiPanel4.UseCustomScrollBars = True
        '
        'DgvQryFltrs
        '
        Me.DgvQryFltrs.AllowUserToAddRows = False
        Me.DgvQryFltrs.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        Me.DgvQryFltrs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvQryFltrs.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvQryFltrs.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DgvQryFltrs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvQryFltrs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column29, Me.Column30, Me.ColValue})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.DefaultCellStyle = DataGridViewCellStyle9
        Me.DgvQryFltrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvQryFltrs.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvQryFltrs.Location = New System.Drawing.Point(0, 31)
        Me.DgvQryFltrs.Name = "DgvQryFltrs"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgvQryFltrs.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DgvQryFltrs.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.Size = New System.Drawing.Size(1522, 157)
        Me.DgvQryFltrs.TabIndex = 8
        '
        'Column29
        '
        Me.Column29.HeaderText = "Parameter"
        Me.Column29.Name = "Column29"
        Me.Column29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column29.Width = 200
        '
        'Column30
        '
        Me.Column30.HeaderText = "Expression"
        Me.Column30.Name = "Column30"
        Me.Column30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column30.Width = 200
        '
        'ColValue
        '
        Me.ColValue.HeaderText = "Value"
        Me.ColValue.Name = "ColValue"
        Me.ColValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColValue.Width = 500
        '
        'TsQuery
        '
        Me.TsQuery.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TsQuery.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsQuery.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboFilter, Me.TsCboParameters, Me.TsCboExpression, Me.TsTxtValue, Me.TsCboSelections, Me.TsbAddFilter, Me.ToolStripSeparator4, Me.TsbRunQuery, Me.ToolStripSeparator3, Me.TsbSave, Me.TsbDelete, Me.ToolStripSeparator5, Me.TsbReset})
        Me.TsQuery.Location = New System.Drawing.Point(0, 0)
        Me.TsQuery.Name = "TsQuery"
        Me.TsQuery.Size = New System.Drawing.Size(1522, 31)
        Me.TsQuery.TabIndex = 0
        '
        'TsCboFilter
        '
        Me.TsCboFilter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TsCboFilter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboFilter.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboFilter.Name = "TsCboFilter"
        Me.TsCboFilter.Size = New System.Drawing.Size(200, 31)
        Me.TsCboFilter.Sorted = True
        Me.TsCboFilter.ToolTipText = "Filters"
        '
        'TsCboParameters
        '
        Me.TsCboParameters.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TsCboParameters.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboParameters.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboParameters.Name = "TsCboParameters"
        Me.TsCboParameters.Size = New System.Drawing.Size(225, 31)
        Me.TsCboParameters.Sorted = True
        Me.TsCboParameters.ToolTipText = "Parameter"
        '
        'TsCboExpression
        '
        Me.TsCboExpression.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TsCboExpression.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboExpression.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboExpression.Items.AddRange(New Object() {"(<) Less Than", "(<=) Less Than Equal To", "(<>) Not Equal", "(=) Equal To", "(>) Greater Than", "(>=) Greater Than Equal To", "Contains"})
        Me.TsCboExpression.Name = "TsCboExpression"
        Me.TsCboExpression.Size = New System.Drawing.Size(200, 31)
        Me.TsCboExpression.Sorted = True
        Me.TsCboExpression.ToolTipText = "Expression"
        '
        'TsTxtValue
        '
        Me.TsTxtValue.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsTxtValue.Name = "TsTxtValue"
        Me.TsTxtValue.Size = New System.Drawing.Size(225, 31)
        Me.TsTxtValue.ToolTipText = "Compare value"
        Me.TsTxtValue.Visible = False
        '
        'TsCboSelections
        '
        Me.TsCboSelections.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TsCboSelections.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboSelections.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboSelections.Name = "TsCboSelections"
        Me.TsCboSelections.Size = New System.Drawing.Size(225, 31)
        Me.TsCboSelections.Sorted = True
        Me.TsCboSelections.ToolTipText = "Select Values"
        Me.TsCboSelections.Visible = False
        '
        'TsbAddFilter
        '
        Me.TsbAddFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbAddFilter.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsbAddFilter.Image = My.Resources.Resources.add
        Me.TsbAddFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbAddFilter.Margin = New System.Windows.Forms.Padding(8, 1, 0, 2)
        Me.TsbAddFilter.Name = "TsbAddFilter"
        Me.TsbAddFilter.Size = New System.Drawing.Size(28, 28)
        Me.TsbAddFilter.Text = "Add Filter Row"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'TsbRunQuery
        '
        Me.TsbRunQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbRunQuery.Image = My.Resources.Resources.icons8_running_32
        Me.TsbRunQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbRunQuery.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TsbRunQuery.Name = "TsbRunQuery"
        Me.TsbRunQuery.Size = New System.Drawing.Size(28, 28)
        Me.TsbRunQuery.Text = "Run Query"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'TsbSave
        '
        Me.TsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbSave.Image = My.Resources.Resources.cd
        Me.TsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSave.Name = "TsbSave"
        Me.TsbSave.Size = New System.Drawing.Size(28, 28)
        Me.TsbSave.Text = "Save Filter"
        '
        'TsbDelete
        '
        Me.TsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDelete.Image = My.Resources.Resources.cross
        Me.TsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDelete.Name = "TsbDelete"
        Me.TsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.TsbDelete.Text = "TsbDelete"
        Me.TsbDelete.ToolTipText = "Delete Filter"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'TsbReset
        '
        Me.TsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbReset.Image = My.Resources.Resources.arrow_refresh
        Me.TsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbReset.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TsbReset.Name = "TsbReset"
        Me.TsbReset.Size = New System.Drawing.Size(28, 28)
        Me.TsbReset.Text = "Reset Grid"
        '
        'MsMain
        '
        Me.MsMain.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.MsMain.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmOptions})
        Me.MsMain.Location = New System.Drawing.Point(0, 0)
        Me.MsMain.Name = "MsMain"
        Me.MsMain.Size = New System.Drawing.Size(1532, 40)
        Me.MsMain.TabIndex = 8
        Me.MsMain.Text = "MenuStrip1"
        '
        'TsmOptions
        '
        Me.TsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmSave, Me.TsmDelete, Me.ToolStripSeparator1, Me.TsmExport, Me.TsmImport})
        Me.TsmOptions.Image = My.Resources.Resources.gear_in
        Me.TsmOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmOptions.Name = "TsmOptions"
        Me.TsmOptions.Size = New System.Drawing.Size(102, 36)
        Me.TsmOptions.Text = "Options"
        '
        'TsmSave
        '
        Me.TsmSave.Image = My.Resources.Resources.database_save
        Me.TsmSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmSave.Name = "TsmSave"
        Me.TsmSave.Size = New System.Drawing.Size(135, 38)
        Me.TsmSave.Text = "Save"
        '
        'TsmDelete
        '
        Me.TsmDelete.Image = My.Resources.Resources.database_delete
        Me.TsmDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmDelete.Name = "TsmDelete"
        Me.TsmDelete.Size = New System.Drawing.Size(135, 38)
        Me.TsmDelete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(132, 6)
        '
        'TsmExport
        '
        Me.TsmExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmExpImpFrmt, Me.TsmExpStnDesc})
        Me.TsmExport.Image = My.Resources.Resources.folder_go
        Me.TsmExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmExport.Name = "TsmExport"
        Me.TsmExport.Size = New System.Drawing.Size(135, 38)
        Me.TsmExport.Text = "Export"
        '
        'TsmExpImpFrmt
        '
        Me.TsmExpImpFrmt.Name = "TsmExpImpFrmt"
        Me.TsmExpImpFrmt.Size = New System.Drawing.Size(200, 22)
        Me.TsmExpImpFrmt.Text = "Import Format"
        '
        'TsmExpStnDesc
        '
        Me.TsmExpStnDesc.Name = "TsmExpStnDesc"
        Me.TsmExpStnDesc.Size = New System.Drawing.Size(200, 22)
        Me.TsmExpStnDesc.Text = "Station Description"
        '
        'TsmImport
        '
        Me.TsmImport.Image = My.Resources.Resources.folder_table
        Me.TsmImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmImport.Name = "TsmImport"
        Me.TsmImport.Size = New System.Drawing.Size(135, 38)
        Me.TsmImport.Text = "Import"
        '
        'TsRecords
        '
        Me.TsRecords.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TsRecords.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsRecords.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsRecords.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbAddRecord, Me.ToolStripSeparator2, Me.TsbComments, Me.TsbClearSelection, Me.TslLastUsed})
        Me.TsRecords.Location = New System.Drawing.Point(0, 263)
        Me.TsRecords.Name = "TsRecords"
        Me.TsRecords.Size = New System.Drawing.Size(1532, 31)
        Me.TsRecords.TabIndex = 24
        Me.TsRecords.Text = "ToolStrip1"
        '
        'TsbAddRecord
        '
        Me.TsbAddRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbAddRecord.Image = My.Resources.Resources.add
        Me.TsbAddRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbAddRecord.Name = "TsbAddRecord"
        Me.TsbAddRecord.Size = New System.Drawing.Size(28, 28)
        Me.TsbAddRecord.Text = "Add Record"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'TsbComments
        '
        Me.TsbComments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbComments.Image = My.Resources.Resources.comments
        Me.TsbComments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbComments.Name = "TsbComments"
        Me.TsbComments.Size = New System.Drawing.Size(28, 28)
        Me.TsbComments.Text = "Station Description"
        Me.TsbComments.ToolTipText = "Show Comments"
        '
        'TsbClearSelection
        '
        Me.TsbClearSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbClearSelection.Image = My.Resources.Resources.table_select_row
        Me.TsbClearSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbClearSelection.Name = "TsbClearSelection"
        Me.TsbClearSelection.Size = New System.Drawing.Size(28, 28)
        Me.TsbClearSelection.Text = "Clear Selection"
        Me.TsbClearSelection.ToolTipText = "Clear Selection"
        '
        'TslLastUsed
        '
        Me.TslLastUsed.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TslLastUsed.Name = "TslLastUsed"
        Me.TslLastUsed.Size = New System.Drawing.Size(81, 28)
        Me.TslLastUsed.Text = "Last Used: "
        '
        'DgvStations
        '
        Me.DgvStations.AllowUserToAddRows = False
        Me.DgvStations.AllowUserToDeleteRows = False
        Me.DgvStations.AllowUserToOrderColumns = True
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Silver
        Me.DgvStations.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvStations.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvStations.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvStations.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DgvStations.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvStations.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tblid, Me.stationlogo, Me.bltype, Me.dma, Me.localflag, Me.station, Me.stanetprg, Me.subscribers, Me.avgage, Me.avgincome, Me.male, Me.female, Me.buyer, Me.stationdesc, Me.notes, Me.simulcast, Me.Representative, Me.dmarank, Me.state, Me.affilate, Me.directio, Me.pgng, Me.spend, Me.reach, Me.pmp, Me.pgf, Me.length, Me.moddate})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvStations.DefaultCellStyle = DataGridViewCellStyle14
        Me.DgvStations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvStations.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvStations.Location = New System.Drawing.Point(0, 294)
        Me.DgvStations.Name = "DgvStations"
        Me.DgvStations.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgvStations.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvStations.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvStations.RowTemplate.Height = 25
        Me.DgvStations.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvStations.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvStations.Size = New System.Drawing.Size(1532, 327)
        Me.DgvStations.TabIndex = 10
        '
        'tblid
        '
        Me.tblid.HeaderText = "Record ID"
        Me.tblid.Name = "tblid"
        Me.tblid.ReadOnly = True
        Me.tblid.Width = 88
        '
        'stationlogo
        '
        Me.stationlogo.HeaderText = "Station Logo"
        Me.stationlogo.Name = "stationlogo"
        Me.stationlogo.ReadOnly = True
        Me.stationlogo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.stationlogo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.stationlogo.Width = 104
        '
        'bltype
        '
        Me.bltype.HeaderText = "Market"
        Me.bltype.Name = "bltype"
        Me.bltype.ReadOnly = True
        Me.bltype.Width = 77
        '
        'dma
        '
        Me.dma.HeaderText = "DMA"
        Me.dma.Name = "dma"
        Me.dma.ReadOnly = True
        Me.dma.Width = 60
        '
        'localflag
        '
        Me.localflag.HeaderText = "Local Flag"
        Me.localflag.Name = "localflag"
        Me.localflag.ReadOnly = True
        Me.localflag.Visible = False
        Me.localflag.Width = 90
        '
        'station
        '
        Me.station.HeaderText = "Station"
        Me.station.Name = "station"
        Me.station.ReadOnly = True
        Me.station.Width = 78
        '
        'stanetprg
        '
        Me.stanetprg.HeaderText = "Station\Network Description"
        Me.stanetprg.Name = "stanetprg"
        Me.stanetprg.ReadOnly = True
        Me.stanetprg.Width = 198
        '
        'subscribers
        '
        Me.subscribers.HeaderText = "Subscribers"
        Me.subscribers.Name = "subscribers"
        Me.subscribers.ReadOnly = True
        Me.subscribers.Width = 109
        '
        'avgage
        '
        Me.avgage.HeaderText = "Average Age"
        Me.avgage.Name = "avgage"
        Me.avgage.ReadOnly = True
        Me.avgage.Width = 106
        '
        'avgincome
        '
        Me.avgincome.HeaderText = "Average Income"
        Me.avgincome.Name = "avgincome"
        Me.avgincome.ReadOnly = True
        Me.avgincome.Width = 128
        '
        'male
        '
        Me.male.HeaderText = "Male"
        Me.male.Name = "male"
        Me.male.ReadOnly = True
        Me.male.Width = 62
        '
        'female
        '
        Me.female.HeaderText = "Female"
        Me.female.Name = "female"
        Me.female.ReadOnly = True
        Me.female.Width = 80
        '
        'buyer
        '
        Me.buyer.HeaderText = "Buyer"
        Me.buyer.Name = "buyer"
        Me.buyer.ReadOnly = True
        Me.buyer.Width = 70
        '
        'stationdesc
        '
        Me.stationdesc.HeaderText = "Station Description"
        Me.stationdesc.Name = "stationdesc"
        Me.stationdesc.ReadOnly = True
        Me.stationdesc.Visible = False
        Me.stationdesc.Width = 142
        '
        'notes
        '
        Me.notes.HeaderText = "Notes"
        Me.notes.Name = "notes"
        Me.notes.ReadOnly = True
        Me.notes.Visible = False
        Me.notes.Width = 69
        '
        'simulcast
        '
        Me.simulcast.HeaderText = "Language"
        Me.simulcast.Name = "simulcast"
        Me.simulcast.ReadOnly = True
        Me.simulcast.Width = 95
        '
        'Representative
        '
        Me.Representative.HeaderText = "Representive"
        Me.Representative.Name = "Representative"
        Me.Representative.ReadOnly = True
        Me.Representative.Width = 118
        '
        'dmarank
        '
        Me.dmarank.HeaderText = "DMA Rank"
        Me.dmarank.Name = "dmarank"
        Me.dmarank.ReadOnly = True
        Me.dmarank.Width = 88
        '
        'state
        '
        Me.state.HeaderText = "State"
        Me.state.Name = "state"
        Me.state.ReadOnly = True
        Me.state.Width = 66
        '
        'affilate
        '
        Me.affilate.HeaderText = "Affilate"
        Me.affilate.Name = "affilate"
        Me.affilate.ReadOnly = True
        Me.affilate.Width = 80
        '
        'directio
        '
        Me.directio.HeaderText = "Direct I\O"
        Me.directio.Name = "directio"
        Me.directio.ReadOnly = True
        Me.directio.Width = 90
        '
        'pgng
        '
        Me.pgng.HeaderText = "PG"
        Me.pgng.Name = "pgng"
        Me.pgng.ReadOnly = True
        Me.pgng.Width = 49
        '
        'spend
        '
        Me.spend.HeaderText = "Spend"
        Me.spend.Name = "spend"
        Me.spend.ReadOnly = True
        Me.spend.Width = 72
        '
        'reach
        '
        Me.reach.HeaderText = "Reach"
        Me.reach.Name = "reach"
        Me.reach.ReadOnly = True
        Me.reach.Width = 71
        '
        'pmp
        '
        Me.pmp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.pmp.HeaderText = "PMP"
        Me.pmp.Name = "pmp"
        Me.pmp.ReadOnly = True
        Me.pmp.Width = 58
        '
        'pgf
        '
        Me.pgf.HeaderText = "PG (Fixed)"
        Me.pgf.Name = "pgf"
        Me.pgf.ReadOnly = True
        Me.pgf.Width = 93
        '
        'length
        '
        Me.length.HeaderText = "Flight Max Length"
        Me.length.Name = "length"
        Me.length.ReadOnly = True
        Me.length.Width = 134
        '
        'moddate
        '
        Me.moddate.HeaderText = "Modified Date"
        Me.moddate.Name = "moddate"
        Me.moddate.ReadOnly = True
        Me.moddate.Width = 111
        '
        'TxtCmntNote
        '
        Me.TxtCmntNote.AcceptsReturn = True
        Me.TxtCmntNote.AcceptsTab = True
        Me.TxtCmntNote.AllowDrop = True
        Me.TxtCmntNote.Location = New System.Drawing.Point(15, 295)
        Me.TxtCmntNote.Multiline = True
        Me.TxtCmntNote.Name = "TxtCmntNote"
        Me.TxtCmntNote.Size = New System.Drawing.Size(452, 292)
        Me.TxtCmntNote.TabIndex = 11
        Me.TxtCmntNote.Visible = False
        '
        'FrmStations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1532, 643)
        Me.Controls.Add(Me.TxtCmntNote)
        Me.Controls.Add(Me.DgvStations)
        Me.Controls.Add(Me.TsRecords)
        Me.Controls.Add(Me.NTabControl1)
        Me.Controls.Add(Me.SsStatus)
        Me.Controls.Add(Me.MsMain)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MsMain
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmStations"
        Me.ShowInTaskbar = False
        Me.Text = "ZenbeTor Stations Interface"
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.NTabControl1.ResumeLayout(False)
        Me.NTabPage1.ResumeLayout(False)
        Me.NuiPanel2.ResumeLayout(False)
        Me.NuiPanel2.PerformLayout()
        CType(Me.PicStnLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsLogoOpt.ResumeLayout(False)
        Me.PnlDigital.ResumeLayout(False)
        Me.PnlDigital.PerformLayout()
        CType(Me.NudReach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudPGF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudPG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMinSpend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudDirIO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlLinear.ResumeLayout(False)
        Me.PnlLinear.PerformLayout()
        CType(Me.NudDMARank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NuiPanel1.ResumeLayout(False)
        Me.NuiPanel1.PerformLayout()
        Me.NTabPage2.ResumeLayout(False)
        Me.NuiPanel4.ResumeLayout(False)
        Me.NuiPanel4.PerformLayout()
        CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TsQuery.ResumeLayout(False)
        Me.TsQuery.PerformLayout()
        Me.MsMain.ResumeLayout(False)
        Me.MsMain.PerformLayout()
        Me.TsRecords.ResumeLayout(False)
        Me.TsRecords.PerformLayout()
        CType(Me.DgvStations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
