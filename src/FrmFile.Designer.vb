Partial Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFile))
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel7 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CmdClearDates = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NudHeadIndx = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.CmdSaveProc = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NudCountOptWeeks = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NudOptCountDays = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NudOptMaxRecs = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.CmdProcess = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NudOptPrevWeeks = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NudOptPrevDays = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.CmdShowDateDlg = New Nevron.UI.WinForm.Controls.NButton()
        Me.CboOptDateRange = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NuiPanel5 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.NuiPanel1 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CboMapName = New System.Windows.Forms.ComboBox()
        Me.CboProcType = New System.Windows.Forms.ComboBox()
        Me.TxtFileNameStamp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtExportFilename = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NTabPage5 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel6 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.ChkDisRecs = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel4 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.DgvSchedule = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.ColExec = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColMaxResults = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInterval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLastRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProcess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccountFolders = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColDays = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColDateRange = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColPrevDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDayCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrevWeeks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWeekCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStartTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpt = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColDirectory = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.NuiPanel3 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.ChkRunActive = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.TxtEndTime = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.TxtStartTime = New Nevron.UI.WinForm.Controls.NMaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NudTimer = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.CmdAddSchd = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdShowDir = New Nevron.UI.WinForm.Controls.NButton()
        Me.TxtSaveDirectory = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ClstDays = New System.Windows.Forms.CheckedListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NTabControl2 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage3 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.DgvParamMap = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NTabPage4 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.DgvRawData = New Nevron.UI.WinForm.Controls.NDataGridView()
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
        Me.NuiPanel2 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.ClstFiles = New Nevron.UI.WinForm.Controls.NListBox()
        Me.CmsSelClrMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmUnSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmToggleSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsFileOptions = New System.Windows.Forms.ToolStrip()
        Me.TsCboFileTypes = New System.Windows.Forms.ToolStripComboBox()
        Me.TsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSearchMaps = New System.Windows.Forms.ToolStripButton()
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.CmsFileOpts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDateTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDateRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmProduct = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.FswDefDir = New System.IO.FileSystemWatcher()
        Me.NTooltip1 = New Nevron.UI.WinForm.Controls.NTooltip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FswFileList = New System.IO.FileSystemWatcher()
        Me.NTabControl1.SuspendLayout()
        Me.NTabPage1.SuspendLayout()
        Me.NuiPanel7.SuspendLayout()
        CType(Me.NudHeadIndx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudCountOptWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudOptCountDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudOptMaxRecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudOptPrevWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudOptPrevDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NuiPanel1.SuspendLayout()
        Me.NTabPage5.SuspendLayout()
        Me.NuiPanel6.SuspendLayout()
        Me.NTabPage2.SuspendLayout()
        Me.NuiPanel4.SuspendLayout()
        CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NuiPanel3.SuspendLayout()
        CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NTabControl2.SuspendLayout()
        Me.NTabPage3.SuspendLayout()
        CType(Me.DgvParamMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NTabPage4.SuspendLayout()
        CType(Me.DgvRawData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NuiPanel2.SuspendLayout()
        Me.CmsSelClrMenu.SuspendLayout()
        Me.TsFileOptions.SuspendLayout()
        Me.SsStatus.SuspendLayout()
        Me.CmsFileOpts.SuspendLayout()
        CType(Me.FswDefDir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FswFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NTabControl1
        '
        Me.NTabControl1.Controls.Add(Me.NTabPage1)
        Me.NTabControl1.Controls.Add(Me.NTabPage5)
        Me.NTabControl1.Controls.Add(Me.NTabPage2)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.NTabControl1.Name = "NTabControl1"
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.Size = New System.Drawing.Size(1239, 215)
        Me.NTabControl1.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.Wrapped
        Me.NTabControl1.TabIndex = 7
        '
        'NTabPage1
        '
        Me.NTabPage1.Controls.Add(Me.NuiPanel7)
        Me.NTabPage1.Controls.Add(Me.NuiPanel5)
        Me.NTabPage1.Controls.Add(Me.NuiPanel1)
        Me.NTabPage1.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage1.Name = "NTabPage1"
        Me.NTabPage1.Size = New System.Drawing.Size(1231, 182)
        Me.NTabPage1.TabIndex = 1
        Me.NTabPage1.Text = "Process"
        '
        'NuiPanel7
        '
        Me.NuiPanel7.Controls.Add(Me.CmdClearDates)
        Me.NuiPanel7.Controls.Add(Me.Label8)
        Me.NuiPanel7.Controls.Add(Me.NudHeadIndx)
        Me.NuiPanel7.Controls.Add(Me.CmdSaveProc)
        Me.NuiPanel7.Controls.Add(Me.Label3)
        Me.NuiPanel7.Controls.Add(Me.NudCountOptWeeks)
        Me.NuiPanel7.Controls.Add(Me.Label23)
        Me.NuiPanel7.Controls.Add(Me.NudOptCountDays)
        Me.NuiPanel7.Controls.Add(Me.Label4)
        Me.NuiPanel7.Controls.Add(Me.NudOptMaxRecs)
        Me.NuiPanel7.Controls.Add(Me.CmdProcess)
        Me.NuiPanel7.Controls.Add(Me.Label16)
        Me.NuiPanel7.Controls.Add(Me.NudOptPrevWeeks)
        Me.NuiPanel7.Controls.Add(Me.Label17)
        Me.NuiPanel7.Controls.Add(Me.NudOptPrevDays)
        Me.NuiPanel7.Controls.Add(Me.CmdShowDateDlg)
        Me.NuiPanel7.Controls.Add(Me.CboOptDateRange)
        Me.NuiPanel7.Controls.Add(Me.Label15)
        Me.NuiPanel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel7.Location = New System.Drawing.Point(416, 0)
        Me.NuiPanel7.Name = "NuiPanel7"
        Me.NuiPanel7.Size = New System.Drawing.Size(430, 182)
        Me.NuiPanel7.TabIndex = 34
        Me.NuiPanel7.Text = "NuiPanel7"
        Me.NuiPanel7.UseCustomScrollBars = True
        '
        'CmdClearDates
        '
        Me.CmdClearDates.Image = My.Resources.Resources.calendar__minus
        Me.CmdClearDates.Location = New System.Drawing.Point(385, 15)
        Me.CmdClearDates.Name = "CmdClearDates"
        Me.CmdClearDates.Size = New System.Drawing.Size(29, 22)
        Me.CmdClearDates.TabIndex = 48
        Me.CmdClearDates.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(223, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Header Index"
        '
        'NudHeadIndx
        '
        Me.NudHeadIndx.Location = New System.Drawing.Point(325, 111)
        Me.NudHeadIndx.Name = "NudHeadIndx"
        Me.NudHeadIndx.Size = New System.Drawing.Size(60, 20)
        Me.NudHeadIndx.TabIndex = 42
        Me.NudHeadIndx.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CmdSaveProc
        '
        Me.CmdSaveProc.Image = My.Resources.Resources.cd
        Me.CmdSaveProc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSaveProc.Location = New System.Drawing.Point(83, 144)
        Me.CmdSaveProc.Name = "CmdSaveProc"
        Me.CmdSaveProc.Size = New System.Drawing.Size(94, 22)
        Me.CmdSaveProc.TabIndex = 41
        Me.CmdSaveProc.Text = "Save"
        Me.CmdSaveProc.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(182, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Weeks"
        '
        'NudCountOptWeeks
        '
        Me.NudCountOptWeeks.Location = New System.Drawing.Point(235, 76)
        Me.NudCountOptWeeks.Name = "NudCountOptWeeks"
        Me.NudCountOptWeeks.Size = New System.Drawing.Size(60, 20)
        Me.NudCountOptWeeks.TabIndex = 39
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(24, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Count: Days"
        '
        'NudOptCountDays
        '
        Me.NudOptCountDays.Location = New System.Drawing.Point(116, 76)
        Me.NudOptCountDays.Name = "NudOptCountDays"
        Me.NudOptCountDays.Size = New System.Drawing.Size(60, 20)
        Me.NudOptCountDays.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(10, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Results\File"
        '
        'NudOptMaxRecs
        '
        Me.NudOptMaxRecs.Location = New System.Drawing.Point(102, 111)
        Me.NudOptMaxRecs.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NudOptMaxRecs.Name = "NudOptMaxRecs"
        Me.NudOptMaxRecs.Size = New System.Drawing.Size(106, 20)
        Me.NudOptMaxRecs.TabIndex = 35
        Me.NudOptMaxRecs.Value = New Decimal(New Integer() {100000000, 0, 0, 0})
        '
        'CmdProcess
        '
        Me.CmdProcess.Image = My.Resources.Resources.progressbar
        Me.CmdProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdProcess.Location = New System.Drawing.Point(201, 144)
        Me.CmdProcess.Name = "CmdProcess"
        Me.CmdProcess.Size = New System.Drawing.Size(94, 22)
        Me.CmdProcess.TabIndex = 34
        Me.CmdProcess.Text = "Process"
        Me.CmdProcess.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(183, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Weeks"
        '
        'NudOptPrevWeeks
        '
        Me.NudOptPrevWeeks.Location = New System.Drawing.Point(236, 48)
        Me.NudOptPrevWeeks.Name = "NudOptPrevWeeks"
        Me.NudOptPrevWeeks.Size = New System.Drawing.Size(60, 20)
        Me.NudOptPrevWeeks.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(9, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Previous: Days"
        '
        'NudOptPrevDays
        '
        Me.NudOptPrevDays.Location = New System.Drawing.Point(117, 47)
        Me.NudOptPrevDays.Name = "NudOptPrevDays"
        Me.NudOptPrevDays.Size = New System.Drawing.Size(60, 20)
        Me.NudOptPrevDays.TabIndex = 24
        '
        'CmdShowDateDlg
        '
        Me.CmdShowDateDlg.Image = My.Resources.Resources.calendar
        Me.CmdShowDateDlg.Location = New System.Drawing.Point(350, 15)
        Me.CmdShowDateDlg.Name = "CmdShowDateDlg"
        Me.CmdShowDateDlg.Size = New System.Drawing.Size(29, 22)
        Me.CmdShowDateDlg.TabIndex = 23
        Me.CmdShowDateDlg.UseVisualStyleBackColor = False
        '
        'CboOptDateRange
        '
        Me.CboOptDateRange.ListProperties.CheckBoxDataMember = ""
        Me.CboOptDateRange.ListProperties.DataSource = Nothing
        Me.CboOptDateRange.ListProperties.DisplayMember = ""
        Me.CboOptDateRange.ListProperties.Sorted = True
        Me.CboOptDateRange.Location = New System.Drawing.Point(102, 14)
        Me.CboOptDateRange.Name = "CboOptDateRange"
        Me.CboOptDateRange.Size = New System.Drawing.Size(242, 23)
        Me.CboOptDateRange.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(9, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Date Range"
        '
        'NuiPanel5
        '
        Me.NuiPanel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel5.Location = New System.Drawing.Point(272, 0)
        Me.NuiPanel5.Name = "NuiPanel5"
        Me.NuiPanel5.Size = New System.Drawing.Size(144, 182)
        Me.NuiPanel5.TabIndex = 32
        Me.NuiPanel5.Text = "NuiPanel5"
        Me.NuiPanel5.UseCustomScrollBars = True
        '
        'NuiPanel1
        '
        Me.NuiPanel1.Controls.Add(Me.CboMapName)
        Me.NuiPanel1.Controls.Add(Me.CboProcType)
        Me.NuiPanel1.Controls.Add(Me.TxtFileNameStamp)
        Me.NuiPanel1.Controls.Add(Me.Label9)
        Me.NuiPanel1.Controls.Add(Me.TxtExportFilename)
        Me.NuiPanel1.Controls.Add(Me.Label14)
        Me.NuiPanel1.Controls.Add(Me.Label1)
        Me.NuiPanel1.Controls.Add(Me.Label2)
        Me.NuiPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel1.Name = "NuiPanel1"
        Me.NuiPanel1.Size = New System.Drawing.Size(272, 182)
        Me.NuiPanel1.TabIndex = 31
        Me.NuiPanel1.Text = "NuiPanel1"
        Me.NuiPanel1.UseCustomScrollBars = True
        '
        'CboMapName
        '
        Me.CboMapName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboMapName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMapName.FormattingEnabled = True
        Me.CboMapName.Location = New System.Drawing.Point(8, 67)
        Me.CboMapName.Name = "CboMapName"
        Me.CboMapName.Size = New System.Drawing.Size(246, 21)
        Me.CboMapName.Sorted = True
        Me.CboMapName.TabIndex = 28
        '
        'CboProcType
        '
        Me.CboProcType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboProcType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboProcType.FormattingEnabled = True
        Me.CboProcType.Location = New System.Drawing.Point(8, 21)
        Me.CboProcType.MaxDropDownItems = 15
        Me.CboProcType.Name = "CboProcType"
        Me.CboProcType.Size = New System.Drawing.Size(246, 21)
        Me.CboProcType.Sorted = True
        Me.CboProcType.TabIndex = 28
        '
        'TxtFileNameStamp
        '
        Me.TxtFileNameStamp.Location = New System.Drawing.Point(10, 107)
        Me.TxtFileNameStamp.Name = "TxtFileNameStamp"
        Me.TxtFileNameStamp.Size = New System.Drawing.Size(247, 21)
        Me.TxtFileNameStamp.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(7, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "File Stamp"
        '
        'TxtExportFilename
        '
        Me.TxtExportFilename.Location = New System.Drawing.Point(8, 149)
        Me.TxtExportFilename.Name = "TxtExportFilename"
        Me.TxtExportFilename.Size = New System.Drawing.Size(247, 21)
        Me.TxtExportFilename.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(5, 133)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Export File Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Process Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Map Name"
        '
        'NTabPage5
        '
        Me.NTabPage5.Controls.Add(Me.NuiPanel6)
        Me.NTabPage5.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage5.Name = "NTabPage5"
        Me.NTabPage5.Size = New System.Drawing.Size(1231, 182)
        Me.NTabPage5.TabIndex = 3
        Me.NTabPage5.Text = "Options"
        '
        'NuiPanel6
        '
        Me.NuiPanel6.Controls.Add(Me.ChkDisRecs)
        Me.NuiPanel6.Controls.Add(Me.Label10)
        Me.NuiPanel6.Controls.Add(Me.CheckedListBox1)
        Me.NuiPanel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel6.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel6.Name = "NuiPanel6"
        Me.NuiPanel6.Size = New System.Drawing.Size(144, 182)
        Me.NuiPanel6.TabIndex = 33
        Me.NuiPanel6.Text = "NuiPanel6"
        Me.NuiPanel6.UseCustomScrollBars = True
        '
        'ChkDisRecs
        '
        Me.ChkDisRecs.AutoSize = True
        Me.ChkDisRecs.ButtonProperties.BorderOffset = 2
        Me.ChkDisRecs.Location = New System.Drawing.Point(8, 12)
        Me.ChkDisRecs.Name = "ChkDisRecs"
        Me.ChkDisRecs.Size = New System.Drawing.Size(131, 17)
        Me.ChkDisRecs.TabIndex = 29
        Me.ChkDisRecs.Text = "Distinct Records"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(4, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Fixed Responses"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(0, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(142, 116)
        Me.CheckedListBox1.Sorted = True
        Me.CheckedListBox1.TabIndex = 0
        '
        'NTabPage2
        '
        Me.NTabPage2.Controls.Add(Me.NuiPanel4)
        Me.NTabPage2.Controls.Add(Me.NuiPanel3)
        Me.NTabPage2.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage2.Name = "NTabPage2"
        Me.NTabPage2.Size = New System.Drawing.Size(1231, 182)
        Me.NTabPage2.TabIndex = 2
        Me.NTabPage2.Text = "Schedule"
        '
        'NuiPanel4
        '
        Me.NuiPanel4.Controls.Add(Me.DgvSchedule)
        Me.NuiPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NuiPanel4.Location = New System.Drawing.Point(482, 0)
        Me.NuiPanel4.Name = "NuiPanel4"
        Me.NuiPanel4.Size = New System.Drawing.Size(749, 182)
        Me.NuiPanel4.TabIndex = 10
        Me.NuiPanel4.Text = "NuiPanel4"
        Me.NuiPanel4.UseCustomScrollBars = True
        '
        'DgvSchedule
        '
        Me.DgvSchedule.AllowUserToAddRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Silver
        Me.DgvSchedule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvSchedule.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSchedule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColExec, Me.ColActive, Me.ColMaxResults, Me.ColInterval, Me.ColLastRun, Me.ColStatus, Me.ColProcess, Me.ColAccountFolders, Me.ColDays, Me.ColDateRange, Me.ColPrevDays, Me.ColDayCount, Me.ColPrevWeeks, Me.ColWeekCount, Me.ColStartTime, Me.ColEndTime, Me.ColOpt, Me.ColDirectory})
        Me.DgvSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvSchedule.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvSchedule.Location = New System.Drawing.Point(0, 0)
        Me.DgvSchedule.Name = "DgvSchedule"
        Me.DgvSchedule.Size = New System.Drawing.Size(747, 180)
        Me.DgvSchedule.TabIndex = 0
        '
        'ColExec
        '
        Me.ColExec.HeaderText = "Execute"
        Me.ColExec.Name = "ColExec"
        Me.ColExec.Text = "Execute"
        '
        'ColActive
        '
        Me.ColActive.HeaderText = "Active"
        Me.ColActive.Name = "ColActive"
        '
        'ColMaxResults
        '
        Me.ColMaxResults.HeaderText = "Max Results"
        Me.ColMaxResults.Name = "ColMaxResults"
        Me.ColMaxResults.ReadOnly = True
        '
        'ColInterval
        '
        Me.ColInterval.HeaderText = "Timer Interval"
        Me.ColInterval.Name = "ColInterval"
        Me.ColInterval.ReadOnly = True
        '
        'ColLastRun
        '
        Me.ColLastRun.HeaderText = "Last Run"
        Me.ColLastRun.Name = "ColLastRun"
        Me.ColLastRun.ReadOnly = True
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "Status"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        '
        'ColProcess
        '
        Me.ColProcess.HeaderText = "Process"
        Me.ColProcess.Name = "ColProcess"
        Me.ColProcess.ReadOnly = True
        Me.ColProcess.Width = 250
        '
        'ColAccountFolders
        '
        Me.ColAccountFolders.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ColAccountFolders.HeaderText = "Account\Folders"
        Me.ColAccountFolders.Name = "ColAccountFolders"
        Me.ColAccountFolders.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAccountFolders.Width = 250
        '
        'ColDays
        '
        Me.ColDays.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ColDays.HeaderText = "Days"
        Me.ColDays.Name = "ColDays"
        Me.ColDays.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDays.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColDateRange
        '
        Me.ColDateRange.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ColDateRange.HeaderText = "Date Ranges"
        Me.ColDateRange.Name = "ColDateRange"
        Me.ColDateRange.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDateRange.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDateRange.Width = 200
        '
        'ColPrevDays
        '
        Me.ColPrevDays.HeaderText = "Previous Days"
        Me.ColPrevDays.Name = "ColPrevDays"
        Me.ColPrevDays.ReadOnly = True
        '
        'ColDayCount
        '
        Me.ColDayCount.HeaderText = "Day Count"
        Me.ColDayCount.Name = "ColDayCount"
        Me.ColDayCount.ReadOnly = True
        '
        'ColPrevWeeks
        '
        Me.ColPrevWeeks.HeaderText = "Previous Weeks"
        Me.ColPrevWeeks.Name = "ColPrevWeeks"
        Me.ColPrevWeeks.ReadOnly = True
        '
        'ColWeekCount
        '
        Me.ColWeekCount.HeaderText = "Week Count"
        Me.ColWeekCount.Name = "ColWeekCount"
        Me.ColWeekCount.ReadOnly = True
        '
        'ColStartTime
        '
        Me.ColStartTime.HeaderText = "Start Time"
        Me.ColStartTime.Name = "ColStartTime"
        Me.ColStartTime.ReadOnly = True
        '
        'ColEndTime
        '
        Me.ColEndTime.HeaderText = "End Time"
        Me.ColEndTime.Name = "ColEndTime"
        Me.ColEndTime.ReadOnly = True
        '
        'ColOpt
        '
        Me.ColOpt.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ColOpt.HeaderText = "Folders"
        Me.ColOpt.Name = "ColOpt"
        Me.ColOpt.ReadOnly = True
        Me.ColOpt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColOpt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColOpt.Width = 200
        '
        'ColDirectory
        '
        Me.ColDirectory.HeaderText = "Directory"
        Me.ColDirectory.Name = "ColDirectory"
        Me.ColDirectory.ReadOnly = True
        Me.ColDirectory.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDirectory.Width = 500
        '
        'NuiPanel3
        '
        Me.NuiPanel3.Controls.Add(Me.ChkRunActive)
        Me.NuiPanel3.Controls.Add(Me.TxtEndTime)
        Me.NuiPanel3.Controls.Add(Me.TxtStartTime)
        Me.NuiPanel3.Controls.Add(Me.Label5)
        Me.NuiPanel3.Controls.Add(Me.Label7)
        Me.NuiPanel3.Controls.Add(Me.Label19)
        Me.NuiPanel3.Controls.Add(Me.NudTimer)
        Me.NuiPanel3.Controls.Add(Me.CmdAddSchd)
        Me.NuiPanel3.Controls.Add(Me.CmdShowDir)
        Me.NuiPanel3.Controls.Add(Me.TxtSaveDirectory)
        Me.NuiPanel3.Controls.Add(Me.Label12)
        Me.NuiPanel3.Controls.Add(Me.ClstDays)
        Me.NuiPanel3.Controls.Add(Me.Label6)
        Me.NuiPanel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel3.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel3.Name = "NuiPanel3"
        Me.NuiPanel3.Size = New System.Drawing.Size(482, 182)
        Me.NuiPanel3.TabIndex = 9
        Me.NuiPanel3.Text = "NuiPanel3"
        Me.NuiPanel3.UseCustomScrollBars = True
        '
        'ChkRunActive
        '
        Me.ChkRunActive.ButtonProperties.BorderOffset = 2
        Me.ChkRunActive.Location = New System.Drawing.Point(336, 19)
        Me.ChkRunActive.Name = "ChkRunActive"
        Me.ChkRunActive.Size = New System.Drawing.Size(96, 20)
        Me.ChkRunActive.TabIndex = 39
        Me.ChkRunActive.Text = "Run Active"
        Me.ChkRunActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkRunActive.UseVisualStyleBackColor = False
        '
        'TxtEndTime
        '
        Me.TxtEndTime.Location = New System.Drawing.Point(194, 127)
        Me.TxtEndTime.Mask = "00:00"
        Me.TxtEndTime.Name = "TxtEndTime"
        Me.TxtEndTime.Size = New System.Drawing.Size(48, 19)
        Me.TxtEndTime.TabIndex = 38
        Me.TxtEndTime.Text = "0000"
        Me.TxtEndTime.ValidatingType = GetType(Date)
        '
        'TxtStartTime
        '
        Me.TxtStartTime.Location = New System.Drawing.Point(95, 127)
        Me.TxtStartTime.Mask = "00:00"
        Me.TxtStartTime.Name = "TxtStartTime"
        Me.TxtStartTime.Size = New System.Drawing.Size(48, 19)
        Me.TxtStartTime.TabIndex = 37
        Me.TxtStartTime.Text = "0000"
        Me.TxtStartTime.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(157, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "End"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(10, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Time: Start"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(258, 130)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Timer Interval"
        '
        'NudTimer
        '
        Me.NudTimer.Location = New System.Drawing.Point(370, 126)
        Me.NudTimer.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.NudTimer.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NudTimer.Name = "NudTimer"
        Me.NudTimer.Size = New System.Drawing.Size(60, 20)
        Me.NudTimer.TabIndex = 27
        Me.NudTimer.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'CmdAddSchd
        '
        Me.CmdAddSchd.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdAddSchd.Image = My.Resources.Resources.alarm_clock__arrow
        Me.CmdAddSchd.Location = New System.Drawing.Point(451, 0)
        Me.CmdAddSchd.Name = "CmdAddSchd"
        Me.CmdAddSchd.Size = New System.Drawing.Size(29, 180)
        Me.CmdAddSchd.TabIndex = 24
        Me.CmdAddSchd.UseVisualStyleBackColor = False
        '
        'CmdShowDir
        '
        Me.CmdShowDir.Image = My.Resources.Resources.folder
        Me.CmdShowDir.Location = New System.Drawing.Point(413, 99)
        Me.CmdShowDir.Name = "CmdShowDir"
        Me.CmdShowDir.Size = New System.Drawing.Size(26, 21)
        Me.CmdShowDir.TabIndex = 21
        Me.CmdShowDir.UseVisualStyleBackColor = False
        '
        'TxtSaveDirectory
        '
        Me.TxtSaveDirectory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtSaveDirectory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystem
        Me.TxtSaveDirectory.Location = New System.Drawing.Point(127, 101)
        Me.TxtSaveDirectory.Name = "TxtSaveDirectory"
        Me.TxtSaveDirectory.Size = New System.Drawing.Size(280, 19)
        Me.TxtSaveDirectory.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Export Directory"
        '
        'ClstDays
        '
        Me.ClstDays.CheckOnClick = True
        Me.ClstDays.ColumnWidth = 100
        Me.ClstDays.IntegralHeight = False
        Me.ClstDays.Items.AddRange(New Object() {"All", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.ClstDays.Location = New System.Drawing.Point(5, 19)
        Me.ClstDays.MultiColumn = True
        Me.ClstDays.Name = "ClstDays"
        Me.ClstDays.Size = New System.Drawing.Size(325, 65)
        Me.ClstDays.TabIndex = 9
        Me.ClstDays.ThreeDCheckBoxes = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(5, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Days"
        '
        'NTabControl2
        '
        Me.NTabControl2.Controls.Add(Me.NTabPage3)
        Me.NTabControl2.Controls.Add(Me.NTabPage4)
        Me.NTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTabControl2.Location = New System.Drawing.Point(0, 468)
        Me.NTabControl2.Name = "NTabControl2"
        Me.NTabControl2.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl2.Selectable = True
        Me.NTabControl2.SelectedIndex = 0
        Me.NTabControl2.Size = New System.Drawing.Size(1239, 287)
        Me.NTabControl2.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.Wrapped
        Me.NTabControl2.TabIndex = 47
        '
        'NTabPage3
        '
        Me.NTabPage3.Controls.Add(Me.DgvParamMap)
        Me.NTabPage3.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage3.Name = "NTabPage3"
        Me.NTabPage3.Size = New System.Drawing.Size(1231, 254)
        Me.NTabPage3.TabIndex = 1
        Me.NTabPage3.Text = "Parameter Map"
        '
        'DgvParamMap
        '
        Me.DgvParamMap.AllowUserToAddRows = False
        Me.DgvParamMap.AllowUserToDeleteRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Silver
        Me.DgvParamMap.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DgvParamMap.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvParamMap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvParamMap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column20, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column1, Me.Column16, Me.Column17, Me.Column18, Me.Column19})
        Me.DgvParamMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvParamMap.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvParamMap.Location = New System.Drawing.Point(0, 0)
        Me.DgvParamMap.Name = "DgvParamMap"
        Me.DgvParamMap.RowHeadersVisible = False
        Me.DgvParamMap.Size = New System.Drawing.Size(1231, 254)
        Me.DgvParamMap.TabIndex = 1
        '
        'Column20
        '
        Me.Column20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column20.HeaderText = "Column"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 80
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column12.HeaderText = "Header"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 79
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column13.HeaderText = "Sample Data"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 105
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column14.HeaderText = "Data Type"
        Me.Column14.Items.AddRange(New Object() {"Date", "Datetime", "Double", "N/A", "Numeric", "Time", "Unknown", "Variant"})
        Me.Column14.Name = "Column14"
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column14.Sorted = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column14.Width = 90
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column15.HeaderText = "Parameter Type"
        Me.Column15.Name = "Column15"
        Me.Column15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column15.Width = 125
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.HeaderText = "Defult Value"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 83
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column16.HeaderText = "Options 1"
        Me.Column16.Name = "Column16"
        Me.Column16.Sorted = True
        Me.Column16.Width = 67
        '
        'Column17
        '
        Me.Column17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column17.HeaderText = "Options 2"
        Me.Column17.Name = "Column17"
        Me.Column17.Sorted = True
        Me.Column17.Width = 67
        '
        'Column18
        '
        Me.Column18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column18.HeaderText = "Options 3"
        Me.Column18.Name = "Column18"
        Me.Column18.Sorted = True
        Me.Column18.Width = 67
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column19.HeaderText = "Options 4"
        Me.Column19.Name = "Column19"
        Me.Column19.Sorted = True
        Me.Column19.Width = 67
        '
        'NTabPage4
        '
        Me.NTabPage4.Controls.Add(Me.DgvRawData)
        Me.NTabPage4.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage4.Name = "NTabPage4"
        Me.NTabPage4.Size = New System.Drawing.Size(1231, 254)
        Me.NTabPage4.TabIndex = 2
        Me.NTabPage4.Text = "Raw Data"
        '
        'DgvRawData
        '
        Me.DgvRawData.AllowUserToAddRows = False
        Me.DgvRawData.AllowUserToDeleteRows = False
        Me.DgvRawData.AllowUserToOrderColumns = True
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        Me.DgvRawData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvRawData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvRawData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvRawData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DgvRawData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvRawData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tblid, Me.stationlogo, Me.bltype, Me.dma, Me.localflag, Me.station, Me.stanetprg, Me.subscribers, Me.avgage, Me.avgincome, Me.male, Me.female, Me.buyer, Me.stationdesc, Me.notes, Me.simulcast, Me.Representative, Me.dmarank, Me.state, Me.affilate, Me.directio, Me.pgng, Me.spend, Me.reach, Me.pmp, Me.pgf, Me.length, Me.moddate})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRawData.DefaultCellStyle = DataGridViewCellStyle5
        Me.DgvRawData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvRawData.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvRawData.Location = New System.Drawing.Point(0, 0)
        Me.DgvRawData.Name = "DgvRawData"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgvRawData.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvRawData.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRawData.RowTemplate.Height = 25
        Me.DgvRawData.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRawData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvRawData.Size = New System.Drawing.Size(1231, 254)
        Me.DgvRawData.TabIndex = 11
        '
        'tblid
        '
        Me.tblid.HeaderText = "Record ID"
        Me.tblid.Name = "tblid"
        Me.tblid.Width = 88
        '
        'stationlogo
        '
        Me.stationlogo.HeaderText = "Station Logo"
        Me.stationlogo.Name = "stationlogo"
        Me.stationlogo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.stationlogo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.stationlogo.Width = 104
        '
        'bltype
        '
        Me.bltype.HeaderText = "Market"
        Me.bltype.Name = "bltype"
        Me.bltype.Width = 77
        '
        'dma
        '
        Me.dma.HeaderText = "DMA"
        Me.dma.Name = "dma"
        Me.dma.Width = 60
        '
        'localflag
        '
        Me.localflag.HeaderText = "Local Flag"
        Me.localflag.Name = "localflag"
        Me.localflag.Visible = False
        Me.localflag.Width = 90
        '
        'station
        '
        Me.station.HeaderText = "Station"
        Me.station.Name = "station"
        Me.station.Width = 78
        '
        'stanetprg
        '
        Me.stanetprg.HeaderText = "Station\Network Description"
        Me.stanetprg.Name = "stanetprg"
        Me.stanetprg.Width = 198
        '
        'subscribers
        '
        Me.subscribers.HeaderText = "Subscribers"
        Me.subscribers.Name = "subscribers"
        Me.subscribers.Width = 109
        '
        'avgage
        '
        Me.avgage.HeaderText = "Average Age"
        Me.avgage.Name = "avgage"
        Me.avgage.Width = 106
        '
        'avgincome
        '
        Me.avgincome.HeaderText = "Average Income"
        Me.avgincome.Name = "avgincome"
        Me.avgincome.Width = 128
        '
        'male
        '
        Me.male.HeaderText = "Male"
        Me.male.Name = "male"
        Me.male.Width = 62
        '
        'female
        '
        Me.female.HeaderText = "Female"
        Me.female.Name = "female"
        Me.female.Width = 80
        '
        'buyer
        '
        Me.buyer.HeaderText = "Buyer"
        Me.buyer.Name = "buyer"
        Me.buyer.Width = 70
        '
        'stationdesc
        '
        Me.stationdesc.HeaderText = "Station Description"
        Me.stationdesc.Name = "stationdesc"
        Me.stationdesc.Visible = False
        Me.stationdesc.Width = 142
        '
        'notes
        '
        Me.notes.HeaderText = "Notes"
        Me.notes.Name = "notes"
        Me.notes.Visible = False
        Me.notes.Width = 69
        '
        'simulcast
        '
        Me.simulcast.HeaderText = "Language"
        Me.simulcast.Name = "simulcast"
        Me.simulcast.Width = 95
        '
        'Representative
        '
        Me.Representative.HeaderText = "Representive"
        Me.Representative.Name = "Representative"
        Me.Representative.Width = 118
        '
        'dmarank
        '
        Me.dmarank.HeaderText = "DMA Rank"
        Me.dmarank.Name = "dmarank"
        Me.dmarank.Width = 88
        '
        'state
        '
        Me.state.HeaderText = "State"
        Me.state.Name = "state"
        Me.state.Width = 66
        '
        'affilate
        '
        Me.affilate.HeaderText = "Affilate"
        Me.affilate.Name = "affilate"
        Me.affilate.Width = 80
        '
        'directio
        '
        Me.directio.HeaderText = "Direct I\O"
        Me.directio.Name = "directio"
        Me.directio.Width = 90
        '
        'pgng
        '
        Me.pgng.HeaderText = "PG"
        Me.pgng.Name = "pgng"
        Me.pgng.Width = 49
        '
        'spend
        '
        Me.spend.HeaderText = "Spend"
        Me.spend.Name = "spend"
        Me.spend.Width = 72
        '
        'reach
        '
        Me.reach.HeaderText = "Reach"
        Me.reach.Name = "reach"
        Me.reach.Width = 71
        '
        'pmp
        '
        Me.pmp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.pmp.HeaderText = "PMP"
        Me.pmp.Name = "pmp"
        Me.pmp.Width = 58
        '
        'pgf
        '
        Me.pgf.HeaderText = "PG (Fixed)"
        Me.pgf.Name = "pgf"
        Me.pgf.Width = 93
        '
        'length
        '
        Me.length.HeaderText = "Flight Max Length"
        Me.length.Name = "length"
        Me.length.Width = 134
        '
        'moddate
        '
        Me.moddate.HeaderText = "Modified Date"
        Me.moddate.Name = "moddate"
        Me.moddate.Width = 111
        '
        'NuiPanel2
        '
        Me.NuiPanel2.Controls.Add(Me.ClstFiles)
        Me.NuiPanel2.Controls.Add(Me.TsFileOptions)
        Me.NuiPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.NuiPanel2.Location = New System.Drawing.Point(0, 215)
        Me.NuiPanel2.Name = "NuiPanel2"
        Me.NuiPanel2.Size = New System.Drawing.Size(1239, 253)
        Me.NuiPanel2.TabIndex = 46
        Me.NuiPanel2.Text = "NuiPanel2"
        Me.NuiPanel2.UseCustomScrollBars = True
        '
        'ClstFiles
        '
        Me.ClstFiles.CheckBoxDataMember = ""
        Me.ClstFiles.CheckBoxes = True
        Me.ClstFiles.ContextMenuStrip = Me.CmsSelClrMenu
        Me.ClstFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClstFiles.Location = New System.Drawing.Point(0, 40)
        Me.ClstFiles.Name = "ClstFiles"
        Me.ClstFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ClstFiles.Size = New System.Drawing.Size(1237, 211)
        Me.ClstFiles.TabIndex = 1
        '
        'CmsSelClrMenu
        '
        Me.CmsSelClrMenu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmsSelClrMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmUnSelectAll, Me.TsmSelectAll, Me.TsmToggleSelected})
        Me.CmsSelClrMenu.Name = "CmsSelClrMenu"
        Me.CmsSelClrMenu.Size = New System.Drawing.Size(180, 70)
        '
        'TsmUnSelectAll
        '
        Me.TsmUnSelectAll.Name = "TsmUnSelectAll"
        Me.TsmUnSelectAll.Size = New System.Drawing.Size(179, 22)
        Me.TsmUnSelectAll.Text = "Un-Select All"
        '
        'TsmSelectAll
        '
        Me.TsmSelectAll.Name = "TsmSelectAll"
        Me.TsmSelectAll.Size = New System.Drawing.Size(179, 22)
        Me.TsmSelectAll.Text = "Select All"
        '
        'TsmToggleSelected
        '
        Me.TsmToggleSelected.Name = "TsmToggleSelected"
        Me.TsmToggleSelected.Size = New System.Drawing.Size(179, 22)
        Me.TsmToggleSelected.Text = "Toggle Selected"
        '
        'TsFileOptions
        '
        Me.TsFileOptions.AutoSize = False
        Me.TsFileOptions.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TsFileOptions.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsFileOptions.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsFileOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboFileTypes, Me.TsbRefresh, Me.ToolStripSeparator1, Me.TsbSearchMaps})
        Me.TsFileOptions.Location = New System.Drawing.Point(0, 0)
        Me.TsFileOptions.Name = "TsFileOptions"
        Me.TsFileOptions.Size = New System.Drawing.Size(1237, 40)
        Me.TsFileOptions.TabIndex = 0
        Me.TsFileOptions.Text = "TsFileOptions"
        '
        'TsCboFileTypes
        '
        Me.TsCboFileTypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TsCboFileTypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboFileTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TsCboFileTypes.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboFileTypes.Items.AddRange(New Object() {"All", "CSV", "XLS", "XLSX", "TXT", "NEW", "ZIP", "TZ"})
        Me.TsCboFileTypes.Name = "TsCboFileTypes"
        Me.TsCboFileTypes.Size = New System.Drawing.Size(121, 40)
        '
        'TsbRefresh
        '
        Me.TsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbRefresh.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsbRefresh.Image = My.Resources.Resources.arrow_circle
        Me.TsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbRefresh.Name = "TsbRefresh"
        Me.TsbRefresh.Size = New System.Drawing.Size(28, 37)
        Me.TsbRefresh.Text = "Refresh Files"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'TsbSearchMaps
        '
        Me.TsbSearchMaps.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbSearchMaps.Image = My.Resources.Resources.magnifier
        Me.TsbSearchMaps.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSearchMaps.Name = "TsbSearchMaps"
        Me.TsbSearchMaps.Size = New System.Drawing.Size(28, 37)
        Me.TsbSearchMaps.Text = "Search Maps"
        '
        'SsStatus
        '
        Me.SsStatus.AutoSize = False
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 755)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1239, 25)
        Me.SsStatus.TabIndex = 45
        Me.SsStatus.Text = "StatusStrip1"
        '
        'TslOpenDir
        '
        Me.TslOpenDir.Image = My.Resources.Resources.folder
        Me.TslOpenDir.IsLink = True
        Me.TslOpenDir.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.TslOpenDir.Name = "TslOpenDir"
        Me.TslOpenDir.Size = New System.Drawing.Size(183, 20)
        Me.TslOpenDir.Text = "ToolStripStatusLabel1"
        '
        'TslSaveDir
        '
        Me.TslSaveDir.Image = My.Resources.Resources.disc
        Me.TslSaveDir.IsLink = True
        Me.TslSaveDir.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.TslSaveDir.Name = "TslSaveDir"
        Me.TslSaveDir.Size = New System.Drawing.Size(183, 20)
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
        Me.TslStatus.Size = New System.Drawing.Size(59, 20)
        Me.TslStatus.Text = "Status"
        Me.TslStatus.Visible = False
        '
        'TspStatus
        '
        Me.TspStatus.AutoToolTip = True
        Me.TspStatus.Margin = New System.Windows.Forms.Padding(15, 3, 1, 3)
        Me.TspStatus.Name = "TspStatus"
        Me.TspStatus.Size = New System.Drawing.Size(150, 19)
        Me.TspStatus.Step = 1
        Me.TspStatus.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TspStatus.Visible = False
        '
        'CmsFileOpts
        '
        Me.CmsFileOpts.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmsFileOpts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmDate, Me.TsmDateTime, Me.TsmDateRange, Me.ToolStripSeparator2, Me.TsmClient, Me.TsmProduct, Me.TsmAccess})
        Me.CmsFileOpts.Name = "CmsFileOpts"
        Me.CmsFileOpts.Size = New System.Drawing.Size(151, 142)
        '
        'TsmDate
        '
        Me.TsmDate.Name = "TsmDate"
        Me.TsmDate.Size = New System.Drawing.Size(150, 22)
        Me.TsmDate.Tag = "{date}"
        Me.TsmDate.Text = "Date"
        '
        'TsmDateTime
        '
        Me.TsmDateTime.Name = "TsmDateTime"
        Me.TsmDateTime.Size = New System.Drawing.Size(150, 22)
        Me.TsmDateTime.Tag = "{dt}"
        Me.TsmDateTime.Text = "Date Time"
        '
        'TsmDateRange
        '
        Me.TsmDateRange.Name = "TsmDateRange"
        Me.TsmDateRange.Size = New System.Drawing.Size(150, 22)
        Me.TsmDateRange.Tag = "{dr}"
        Me.TsmDateRange.Text = "Date Range"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(147, 6)
        '
        'TsmClient
        '
        Me.TsmClient.Name = "TsmClient"
        Me.TsmClient.Size = New System.Drawing.Size(150, 22)
        Me.TsmClient.Tag = "{Clnt}"
        Me.TsmClient.Text = "Client"
        '
        'TsmProduct
        '
        Me.TsmProduct.Name = "TsmProduct"
        Me.TsmProduct.Size = New System.Drawing.Size(150, 22)
        Me.TsmProduct.Tag = "{prod}"
        Me.TsmProduct.Text = "Product"
        '
        'TsmAccess
        '
        Me.TsmAccess.Name = "TsmAccess"
        Me.TsmAccess.Size = New System.Drawing.Size(150, 22)
        Me.TsmAccess.Tag = "{acc}"
        Me.TsmAccess.Text = "Access"
        '
        'FswDefDir
        '
        Me.FswDefDir.EnableRaisingEvents = True
        Me.FswDefDir.NotifyFilter = CType((((System.IO.NotifyFilters.FileName Or System.IO.NotifyFilters.DirectoryName) _
            Or System.IO.NotifyFilters.LastWrite) _
            Or System.IO.NotifyFilters.CreationTime), System.IO.NotifyFilters)
        Me.FswDefDir.SynchronizingObject = Me
        '
        'NTooltip1
        '
        Me.NTooltip1.Content.AutoSizeMask = CType((Nevron.UI.AutoSizeMask.AutoSizeWidth Or Nevron.UI.AutoSizeMask.AutoSizeHeight), Nevron.UI.AutoSizeMask)
        Me.NTooltip1.Content.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Content.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Content.TreatAsOneEntity = False
        Me.NTooltip1.Heading.AutoSizeMask = CType((Nevron.UI.AutoSizeMask.AutoSizeWidth Or Nevron.UI.AutoSizeMask.AutoSizeHeight), Nevron.UI.AutoSizeMask)
        Me.NTooltip1.Heading.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Heading.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Heading.TreatAsOneEntity = False
        Me.NTooltip1.HideDelay = 100
        Me.NTooltip1.ShowDelay = 700
        '
        'FswFileList
        '
        Me.FswFileList.EnableRaisingEvents = True
        Me.FswFileList.IncludeSubdirectories = True
        Me.FswFileList.SynchronizingObject = Me
        '
        'FrmFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1239, 780)
        Me.Controls.Add(Me.NTabControl2)
        Me.Controls.Add(Me.NuiPanel2)
        Me.Controls.Add(Me.SsStatus)
        Me.Controls.Add(Me.NTabControl1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmFile"
        Me.ShowInTaskbar = False
        Me.Text = "ZenbeTor File Interface"
        Me.NTabControl1.ResumeLayout(False)
        Me.NTabPage1.ResumeLayout(False)
        Me.NuiPanel7.ResumeLayout(False)
        Me.NuiPanel7.PerformLayout()
        CType(Me.NudHeadIndx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudCountOptWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudOptCountDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudOptMaxRecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudOptPrevWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudOptPrevDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NuiPanel1.ResumeLayout(False)
        Me.NuiPanel1.PerformLayout()
        Me.NTabPage5.ResumeLayout(False)
        Me.NuiPanel6.ResumeLayout(False)
        Me.NuiPanel6.PerformLayout()
        Me.NTabPage2.ResumeLayout(False)
        Me.NuiPanel4.ResumeLayout(False)
        CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NuiPanel3.ResumeLayout(False)
        Me.NuiPanel3.PerformLayout()
        CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NTabControl2.ResumeLayout(False)
        Me.NTabPage3.ResumeLayout(False)
        CType(Me.DgvParamMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NTabPage4.ResumeLayout(False)
        CType(Me.DgvRawData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NuiPanel2.ResumeLayout(False)
        Me.CmsSelClrMenu.ResumeLayout(False)
        Me.TsFileOptions.ResumeLayout(False)
        Me.TsFileOptions.PerformLayout()
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.CmsFileOpts.ResumeLayout(False)
        CType(Me.FswDefDir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FswFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
