Partial Class FrmReport
	Inherits Nevron.UI.WinForm.Controls.NForm

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReport))
		Me.SsStatus = New System.Windows.Forms.StatusStrip()
		Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
		Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
		Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
		Me.CboTimeZone = New System.Windows.Forms.ComboBox()
		Me.NuiPanel7 = New Nevron.UI.WinForm.Controls.NUIPanel()
		Me.CmdDeleteDates = New Nevron.UI.WinForm.Controls.NButton()
		Me.Label8 = New System.Windows.Forms.Label()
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
		Me.NuiPanel1 = New Nevron.UI.WinForm.Controls.NUIPanel()
		Me.CboFileType = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.CboMapName = New System.Windows.Forms.ComboBox()
		Me.CboRepName = New System.Windows.Forms.ComboBox()
		Me.TxtExportFilename = New System.Windows.Forms.TextBox()
		Me.CmsFileOpts = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.TsmDate = New System.Windows.Forms.ToolStripMenuItem()
		Me.TsCboDateFrmt = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsmDateTime = New System.Windows.Forms.ToolStripMenuItem()
		Me.TsCboDatetimeFrmt = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsmDateRange = New System.Windows.Forms.ToolStripMenuItem()
		Me.TsCboDateRangeFrmt = New System.Windows.Forms.ToolStripComboBox()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsmClient = New System.Windows.Forms.ToolStripMenuItem()
		Me.TsmProduct = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.NTabPage3 = New Nevron.UI.WinForm.Controls.NTabPage()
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
		Me.TsbImport = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsbReset = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsbSave = New System.Windows.Forms.ToolStripButton()
		Me.TsbDelete = New System.Windows.Forms.ToolStripButton()
		Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
		Me.DgvSchedule = New Nevron.UI.WinForm.Controls.NDataGridView()
		Me.ColExec = New System.Windows.Forms.DataGridViewButtonColumn()
		Me.ColActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
		Me.ColMaxResults = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColInterval = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColLastRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColProcess = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColDays = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.ColDateRange = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.ColPrevDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColDayCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColPrevWeeks = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColWeekCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColStartTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColDirectory = New System.Windows.Forms.DataGridViewLinkColumn()
		Me.ColFilter = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColSendType = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.ColSendTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.TsbRefReport = New System.Windows.Forms.ToolStripButton()
		Me.TsbUp = New System.Windows.Forms.ToolStripButton()
		Me.TsbAdd = New System.Windows.Forms.ToolStripButton()
		Me.TsbRemove = New System.Windows.Forms.ToolStripButton()
		Me.TsbDown = New System.Windows.Forms.ToolStripButton()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TvParams = New Nevron.UI.WinForm.Controls.NTreeViewEx()
		Me.CmsSelClrMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.TsmUnSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.TsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.NuiPanel2 = New Nevron.UI.WinForm.Controls.NUIPanel()
		Me.EbSelectParams = New Nevron.UI.WinForm.Controls.NExplorerBar()
		Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
		Me.TsbExpand = New System.Windows.Forms.ToolStripButton()
		Me.TsbColapse = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsbCheck = New System.Windows.Forms.ToolStripButton()
		Me.TsbUnCheck = New System.Windows.Forms.ToolStripButton()
		Me.TmrAutoProcess = New System.Windows.Forms.Timer(Me.components)
		Me.SsStatus.SuspendLayout()
		Me.NTabControl1.SuspendLayout()
		Me.NTabPage1.SuspendLayout()
		Me.NuiPanel7.SuspendLayout()
		CType(Me.NudCountOptWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NudOptCountDays, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NudOptMaxRecs, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NudOptPrevWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NudOptPrevDays, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.NuiPanel1.SuspendLayout()
		Me.CmsFileOpts.SuspendLayout()
		Me.NTabPage3.SuspendLayout()
		CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TsQuery.SuspendLayout()
		Me.NTabPage2.SuspendLayout()
		CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.NuiPanel3.SuspendLayout()
		CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStrip1.SuspendLayout()
		Me.CmsSelClrMenu.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.NuiPanel2.SuspendLayout()
		CType(Me.EbSelectParams, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStrip2.SuspendLayout()
		Me.SuspendLayout()
		'
		'SsStatus
		'
		Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
		Me.SsStatus.Location = New System.Drawing.Point(0, 502)
		Me.SsStatus.Name = "SsStatus"
		Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
		Me.SsStatus.Size = New System.Drawing.Size(1106, 22)
		Me.SsStatus.TabIndex = 4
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
		Me.TslStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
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
		Me.TspStatus.Size = New System.Drawing.Size(100, 16)
		Me.TspStatus.Visible = False
		'
		'NTabControl1
		'
		Me.NTabControl1.Controls.Add(Me.NTabPage1)
		Me.NTabControl1.Controls.Add(Me.NTabPage3)
		Me.NTabControl1.Controls.Add(Me.NTabPage2)
		Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Top
		Me.NTabControl1.Location = New System.Drawing.Point(0, 0)
		Me.NTabControl1.Name = "NTabControl1"
		Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
		Me.NTabControl1.Selectable = True
		Me.NTabControl1.SelectedIndex = 0
		Me.NTabControl1.Size = New System.Drawing.Size(1106, 215)
		Me.NTabControl1.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.[Shrink]
		Me.NTabControl1.TabIndex = 6
		'
		'NTabPage1
		'
		Me.NTabPage1.Controls.Add(Me.CboTimeZone)
		Me.NTabPage1.Controls.Add(Me.NuiPanel7)
		Me.NTabPage1.Controls.Add(Me.NuiPanel1)
		Me.NTabPage1.Location = New System.Drawing.Point(4, 29)
		Me.NTabPage1.Name = "NTabPage1"
		Me.NTabPage1.Size = New System.Drawing.Size(1098, 182)
		Me.NTabPage1.TabIndex = 1
		Me.NTabPage1.Text = "Options"
		'
		'CboTimeZone
		'
		Me.CboTimeZone.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.CboTimeZone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CboTimeZone.FormattingEnabled = True
		Me.CboTimeZone.Location = New System.Drawing.Point(569, 113)
		Me.CboTimeZone.Name = "CboTimeZone"
		Me.CboTimeZone.Size = New System.Drawing.Size(113, 21)
		Me.CboTimeZone.Sorted = True
		Me.CboTimeZone.TabIndex = 50
		'
		'NuiPanel7
		'
		Me.NuiPanel7.Controls.Add(Me.CmdDeleteDates)
		Me.NuiPanel7.Controls.Add(Me.Label8)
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
		Me.NuiPanel7.Location = New System.Drawing.Point(267, 0)
		Me.NuiPanel7.Name = "NuiPanel7"
		Me.NuiPanel7.Size = New System.Drawing.Size(430, 182)
		Me.NuiPanel7.TabIndex = 36
		Me.NuiPanel7.Text = "NuiPanel7"
		Me.NuiPanel7.UseCustomScrollBars = True
		'
		'CmdDeleteDates
		'
		Me.CmdDeleteDates.Image = My.Resources.Resources.calendar__minus
		Me.CmdDeleteDates.Location = New System.Drawing.Point(385, 14)
		Me.CmdDeleteDates.Name = "CmdDeleteDates"
		Me.CmdDeleteDates.Size = New System.Drawing.Size(29, 22)
		Me.CmdDeleteDates.TabIndex = 49
		Me.CmdDeleteDates.UseVisualStyleBackColor = False
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Location = New System.Drawing.Point(220, 115)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(75, 13)
		Me.Label8.TabIndex = 43
		Me.Label8.Text = "Time Zone"
		'
		'CmdSaveProc
		'
		Me.CmdSaveProc.Image = My.Resources.Resources.cd
		Me.CmdSaveProc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.CmdSaveProc.Location = New System.Drawing.Point(101, 146)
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
		Me.CmdProcess.Location = New System.Drawing.Point(219, 146)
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
		Me.NudOptPrevWeeks.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NudOptPrevWeeks.Minimum = New Decimal(New Integer() {365, 0, 0, -2147483648})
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
		Me.NudOptPrevDays.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
		Me.NudOptPrevDays.Minimum = New Decimal(New Integer() {365, 0, 0, -2147483648})
		Me.NudOptPrevDays.Name = "NudOptPrevDays"
		Me.NudOptPrevDays.Size = New System.Drawing.Size(60, 20)
		Me.NudOptPrevDays.TabIndex = 24
		'
		'CmdShowDateDlg
		'
		Me.CmdShowDateDlg.Image = My.Resources.Resources.calendar
		Me.CmdShowDateDlg.Location = New System.Drawing.Point(350, 14)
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
		Me.Label15.Location = New System.Drawing.Point(9, 19)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(81, 13)
		Me.Label15.TabIndex = 22
		Me.Label15.Text = "Date Range"
		'
		'NuiPanel1
		'
		Me.NuiPanel1.Controls.Add(Me.CboFileType)
		Me.NuiPanel1.Controls.Add(Me.Label9)
		Me.NuiPanel1.Controls.Add(Me.CboMapName)
		Me.NuiPanel1.Controls.Add(Me.CboRepName)
		Me.NuiPanel1.Controls.Add(Me.TxtExportFilename)
		Me.NuiPanel1.Controls.Add(Me.Label14)
		Me.NuiPanel1.Controls.Add(Me.Label1)
		Me.NuiPanel1.Controls.Add(Me.Label2)
		Me.NuiPanel1.Dock = System.Windows.Forms.DockStyle.Left
		Me.NuiPanel1.Location = New System.Drawing.Point(0, 0)
		Me.NuiPanel1.Name = "NuiPanel1"
		Me.NuiPanel1.Size = New System.Drawing.Size(267, 182)
		Me.NuiPanel1.TabIndex = 35
		Me.NuiPanel1.Text = "NuiPanel1"
		Me.NuiPanel1.UseCustomScrollBars = True
		'
		'CboFileType
		'
		Me.CboFileType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.CboFileType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CboFileType.FormattingEnabled = True
		Me.CboFileType.Items.AddRange(New Object() {"Adobe PDF Raw(pdf)", "Excel 97-2003 (xls)", "Excel Flat FIle (csv)", "Excel Workbook (xlsx)", "Excel Workbook w\Pivot (xlsx)", "Excel Workbook w\Pivot Chart (xlsx)"})
		Me.CboFileType.Location = New System.Drawing.Point(82, 145)
		Me.CboFileType.Name = "CboFileType"
		Me.CboFileType.Size = New System.Drawing.Size(172, 21)
		Me.CboFileType.Sorted = True
		Me.CboFileType.TabIndex = 30
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Location = New System.Drawing.Point(9, 148)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(67, 13)
		Me.Label9.TabIndex = 29
		Me.Label9.Text = "File Type"
		'
		'CboMapName
		'
		Me.CboMapName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.CboMapName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CboMapName.FormattingEnabled = True
		Me.CboMapName.Location = New System.Drawing.Point(8, 65)
		Me.CboMapName.Name = "CboMapName"
		Me.CboMapName.Size = New System.Drawing.Size(246, 21)
		Me.CboMapName.Sorted = True
		Me.CboMapName.TabIndex = 28
		'
		'CboRepName
		'
		Me.CboRepName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.CboRepName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CboRepName.FormattingEnabled = True
		Me.CboRepName.Location = New System.Drawing.Point(8, 19)
		Me.CboRepName.Name = "CboRepName"
		Me.CboRepName.Size = New System.Drawing.Size(246, 21)
		Me.CboRepName.Sorted = True
		Me.CboRepName.TabIndex = 28
		'
		'TxtExportFilename
		'
		Me.TxtExportFilename.ContextMenuStrip = Me.CmsFileOpts
		Me.TxtExportFilename.Location = New System.Drawing.Point(8, 111)
		Me.TxtExportFilename.Name = "TxtExportFilename"
		Me.TxtExportFilename.Size = New System.Drawing.Size(247, 21)
		Me.TxtExportFilename.TabIndex = 10
		'
		'CmsFileOpts
		'
		Me.CmsFileOpts.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmsFileOpts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmDate, Me.ToolStripSeparator1, Me.TsmDateTime, Me.ToolStripSeparator2, Me.TsmDateRange, Me.ToolStripSeparator4, Me.TsmClient, Me.TsmProduct})
		Me.CmsFileOpts.Name = "CmsFileOpts"
		Me.CmsFileOpts.Size = New System.Drawing.Size(151, 132)
		'
		'TsmDate
		'
		Me.TsmDate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboDateFrmt})
		Me.TsmDate.Name = "TsmDate"
		Me.TsmDate.Size = New System.Drawing.Size(150, 22)
		Me.TsmDate.Tag = "{date}"
		Me.TsmDate.Text = "Date"
		'
		'TsCboDateFrmt
		'
		Me.TsCboDateFrmt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboDateFrmt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboDateFrmt.AutoSize = False
		Me.TsCboDateFrmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
		Me.TsCboDateFrmt.Name = "TsCboDateFrmt"
		Me.TsCboDateFrmt.Size = New System.Drawing.Size(250, 22)
		Me.TsCboDateFrmt.Sorted = True
		Me.TsCboDateFrmt.Tag = "DFRMT"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
		'
		'TsmDateTime
		'
		Me.TsmDateTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboDatetimeFrmt})
		Me.TsmDateTime.Name = "TsmDateTime"
		Me.TsmDateTime.Size = New System.Drawing.Size(150, 22)
		Me.TsmDateTime.Tag = "{dt}"
		Me.TsmDateTime.Text = "Date Time"
		'
		'TsCboDatetimeFrmt
		'
		Me.TsCboDatetimeFrmt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboDatetimeFrmt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboDatetimeFrmt.AutoSize = False
		Me.TsCboDatetimeFrmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
		Me.TsCboDatetimeFrmt.Name = "TsCboDatetimeFrmt"
		Me.TsCboDatetimeFrmt.Size = New System.Drawing.Size(250, 22)
		Me.TsCboDatetimeFrmt.Sorted = True
		Me.TsCboDatetimeFrmt.Tag = "DTFRMT"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(147, 6)
		'
		'TsmDateRange
		'
		Me.TsmDateRange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboDateRangeFrmt})
		Me.TsmDateRange.Name = "TsmDateRange"
		Me.TsmDateRange.Size = New System.Drawing.Size(150, 22)
		Me.TsmDateRange.Tag = "{dr}"
		Me.TsmDateRange.Text = "Date Range"
		'
		'TsCboDateRangeFrmt
		'
		Me.TsCboDateRangeFrmt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboDateRangeFrmt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboDateRangeFrmt.AutoSize = False
		Me.TsCboDateRangeFrmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
		Me.TsCboDateRangeFrmt.Name = "TsCboDateRangeFrmt"
		Me.TsCboDateRangeFrmt.Size = New System.Drawing.Size(250, 22)
		Me.TsCboDateRangeFrmt.Sorted = True
		Me.TsCboDateRangeFrmt.Tag = "DFRMT"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(147, 6)
		'
		'TsmClient
		'
		Me.TsmClient.Name = "TsmClient"
		Me.TsmClient.Size = New System.Drawing.Size(150, 22)
		Me.TsmClient.Tag = "[SENDER]"
		Me.TsmClient.Text = "Client"
		'
		'TsmProduct
		'
		Me.TsmProduct.Name = "TsmProduct"
		Me.TsmProduct.Size = New System.Drawing.Size(150, 22)
		Me.TsmProduct.Tag = "[FOLDER]"
		Me.TsmProduct.Text = "Product"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Location = New System.Drawing.Point(8, 95)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(119, 13)
		Me.Label14.TabIndex = 9
		Me.Label14.Text = "Export File Name"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Location = New System.Drawing.Point(8, 3)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(91, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Report Name"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Location = New System.Drawing.Point(8, 49)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(74, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Map Name"
		'
		'NTabPage3
		'
		Me.NTabPage3.Controls.Add(Me.DgvQryFltrs)
		Me.NTabPage3.Controls.Add(Me.TsQuery)
		Me.NTabPage3.Location = New System.Drawing.Point(4, 29)
		Me.NTabPage3.Name = "NTabPage3"
		Me.NTabPage3.Size = New System.Drawing.Size(1098, 182)
		Me.NTabPage3.TabIndex = 3
		Me.NTabPage3.Text = "Filters"
		'
		'DgvQryFltrs
		'
		Me.DgvQryFltrs.AllowUserToAddRows = False
		Me.DgvQryFltrs.AllowUserToOrderColumns = True
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DgvQryFltrs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.DgvQryFltrs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.DgvQryFltrs.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.DgvQryFltrs.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
		Me.DgvQryFltrs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DgvQryFltrs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column29, Me.Column30, Me.ColValue})
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DgvQryFltrs.DefaultCellStyle = DataGridViewCellStyle4
		Me.DgvQryFltrs.Dock = System.Windows.Forms.DockStyle.Top
		Me.DgvQryFltrs.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
		Me.DgvQryFltrs.Location = New System.Drawing.Point(0, 31)
		Me.DgvQryFltrs.Name = "DgvQryFltrs"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DgvQryFltrs.RowsDefaultCellStyle = DataGridViewCellStyle5
		Me.DgvQryFltrs.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DgvQryFltrs.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DgvQryFltrs.Size = New System.Drawing.Size(1098, 148)
		Me.DgvQryFltrs.TabIndex = 16
		'
		'Column29
		'
		Me.Column29.HeaderText = "Parameter"
		Me.Column29.Name = "Column29"
		Me.Column29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.Column29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.Column29.Width = 82
		'
		'Column30
		'
		Me.Column30.HeaderText = "Expression"
		Me.Column30.Name = "Column30"
		Me.Column30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.Column30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.Column30.Width = 85
		'
		'ColValue
		'
		Me.ColValue.HeaderText = "Value"
		Me.ColValue.Name = "ColValue"
		Me.ColValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.ColValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.ColValue.Width = 49
		'
		'TsQuery
		'
		Me.TsQuery.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.TsQuery.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TsQuery.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.TsQuery.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.TsQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboFilter, Me.TsCboParameters, Me.TsCboExpression, Me.TsTxtValue, Me.TsCboSelections, Me.TsbAddFilter, Me.TsbImport, Me.ToolStripSeparator5, Me.TsbReset, Me.ToolStripSeparator3, Me.TsbSave, Me.TsbDelete})
		Me.TsQuery.Location = New System.Drawing.Point(0, 0)
		Me.TsQuery.Name = "TsQuery"
		Me.TsQuery.Size = New System.Drawing.Size(1098, 31)
		Me.TsQuery.TabIndex = 15
		'
		'TsCboFilter
		'
		Me.TsCboFilter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboFilter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboFilter.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TsCboFilter.Name = "TsCboFilter"
		Me.TsCboFilter.Size = New System.Drawing.Size(200, 31)
		Me.TsCboFilter.Sorted = True
		Me.TsCboFilter.ToolTipText = "Filters"
		'
		'TsCboParameters
		'
		Me.TsCboParameters.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboParameters.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboParameters.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TsCboParameters.Items.AddRange(New Object() {"Access", "Client", "Estimate", "File", "Market", "Product", "Source ", "Spot Type", "Station", "Tape Code", "Tape Name"})
		Me.TsCboParameters.Name = "TsCboParameters"
		Me.TsCboParameters.Size = New System.Drawing.Size(225, 31)
		Me.TsCboParameters.Sorted = True
		Me.TsCboParameters.ToolTipText = "Parameter"
		'
		'TsCboExpression
		'
		Me.TsCboExpression.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboExpression.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboExpression.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TsCboExpression.Items.AddRange(New Object() {"(<) Less Than", "(<=) Less Than Equal To", "(<>) Not Equal", "(=) Equal To", "(>) Greater Than", "(>=) Greater Than Equal To", "Contains"})
		Me.TsCboExpression.Name = "TsCboExpression"
		Me.TsCboExpression.Size = New System.Drawing.Size(200, 31)
		Me.TsCboExpression.Sorted = True
		Me.TsCboExpression.ToolTipText = "Operator"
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
		Me.TsCboSelections.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.TsCboSelections.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.TsCboSelections.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TsCboSelections.Name = "TsCboSelections"
		Me.TsCboSelections.Size = New System.Drawing.Size(225, 22)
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
		Me.TsbAddFilter.Name = "TsbAddFilter"
		Me.TsbAddFilter.Size = New System.Drawing.Size(28, 28)
		Me.TsbAddFilter.Text = "Add Filter Row"
		'
		'TsbImport
		'
		Me.TsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbImport.Image = My.Resources.Resources.file_extension_xls
		Me.TsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbImport.Name = "TsbImport"
		Me.TsbImport.Size = New System.Drawing.Size(28, 28)
		Me.TsbImport.ToolTipText = "Import List"
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
		'
		'TsbReset
		'
		Me.TsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbReset.Image = My.Resources.Resources.arrow_refresh
		Me.TsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbReset.Name = "TsbReset"
		Me.TsbReset.Size = New System.Drawing.Size(28, 28)
		Me.TsbReset.Text = "Reset Grid"
		'
		'ToolStripSeparator3
		'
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
		'NTabPage2
		'
		Me.NTabPage2.Controls.Add(Me.DgvSchedule)
		Me.NTabPage2.Controls.Add(Me.NuiPanel3)
		Me.NTabPage2.Location = New System.Drawing.Point(4, 29)
		Me.NTabPage2.Name = "NTabPage2"
		Me.NTabPage2.Size = New System.Drawing.Size(1098, 182)
		Me.NTabPage2.TabIndex = 2
		Me.NTabPage2.Text = "Schedule"
		'
		'DgvSchedule
		'
		Me.DgvSchedule.AllowUserToAddRows = False
		DataGridViewCellStyle7.BackColor = System.Drawing.Color.Silver
		Me.DgvSchedule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
		Me.DgvSchedule.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.DgvSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DgvSchedule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColExec, Me.ColActive, Me.ColMaxResults, Me.ColInterval, Me.ColLastRun, Me.ColStatus, Me.ColProcess, Me.ColDays, Me.ColDateRange, Me.ColPrevDays, Me.ColDayCount, Me.ColPrevWeeks, Me.ColWeekCount, Me.ColStartTime, Me.ColEndTime, Me.ColDirectory, Me.ColFilter, Me.ColSendType, Me.ColSendTo})
		Me.DgvSchedule.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DgvSchedule.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
		Me.DgvSchedule.Location = New System.Drawing.Point(482, 0)
		Me.DgvSchedule.Name = "DgvSchedule"
		Me.DgvSchedule.Size = New System.Drawing.Size(616, 182)
		Me.DgvSchedule.TabIndex = 10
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
		'ColDirectory
		'
		Me.ColDirectory.HeaderText = "Directory"
		Me.ColDirectory.Name = "ColDirectory"
		Me.ColDirectory.ReadOnly = True
		Me.ColDirectory.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.ColDirectory.Width = 500
		'
		'ColFilter
		'
		Me.ColFilter.HeaderText = "Filter Name"
		Me.ColFilter.Name = "ColFilter"
		'
		'ColSendType
		'
		Me.ColSendType.HeaderText = "Send Type"
		Me.ColSendType.Items.AddRange(New Object() {"E-Mail", "FTP\SFTP", "AWS S3"})
		Me.ColSendType.Name = "ColSendType"
		'
		'ColSendTo
		'
		Me.ColSendTo.HeaderText = "Send To"
		Me.ColSendTo.Name = "ColSendTo"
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
		Me.NuiPanel3.TabIndex = 11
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
		'ToolStrip1
		'
		Me.ToolStrip1.AutoSize = False
		Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
		Me.ToolStrip1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbRefReport, Me.TsbUp, Me.TsbAdd, Me.TsbRemove, Me.TsbDown})
		Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.ToolStrip1.Location = New System.Drawing.Point(315, 215)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(34, 287)
		Me.ToolStrip1.TabIndex = 11
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'TsbRefReport
		'
		Me.TsbRefReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbRefReport.Image = My.Resources.Resources.arrow_refresh
		Me.TsbRefReport.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbRefReport.Name = "TsbRefReport"
		Me.TsbRefReport.Size = New System.Drawing.Size(28, 28)
		Me.TsbRefReport.Text = "Refresh"
		'
		'TsbUp
		'
		Me.TsbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbUp.Image = My.Resources.Resources.arrow_090
		Me.TsbUp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.TsbUp.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbUp.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
		Me.TsbUp.Name = "TsbUp"
		Me.TsbUp.Size = New System.Drawing.Size(28, 28)
		Me.TsbUp.Text = "Move Up"
		'
		'TsbAdd
		'
		Me.TsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbAdd.Image = My.Resources.Resources.arrow1
		Me.TsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbAdd.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
		Me.TsbAdd.Name = "TsbAdd"
		Me.TsbAdd.Size = New System.Drawing.Size(28, 28)
		Me.TsbAdd.Text = "Add Selected"
		'
		'TsbRemove
		'
		Me.TsbRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbRemove.Image = My.Resources.Resources.arrow_180
		Me.TsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbRemove.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
		Me.TsbRemove.Name = "TsbRemove"
		Me.TsbRemove.Size = New System.Drawing.Size(28, 28)
		Me.TsbRemove.Text = "Add Selected"
		'
		'TsbDown
		'
		Me.TsbDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.TsbDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbDown.Image = My.Resources.Resources.arrow_270
		Me.TsbDown.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbDown.Margin = New System.Windows.Forms.Padding(0)
		Me.TsbDown.Name = "TsbDown"
		Me.TsbDown.Size = New System.Drawing.Size(28, 28)
		Me.TsbDown.Text = "Move Down"
		'
		'TvParams
		'
		Me.TvParams.ContextMenuStrip = Me.CmsSelClrMenu
		Me.TvParams.Dock = System.Windows.Forms.DockStyle.Left
		Me.TvParams.ItemCheckStyle = CType(2, Nevron.UI.WinForm.Controls.ItemCheckStyle)
		Me.TvParams.Location = New System.Drawing.Point(0, 215)
		Me.TvParams.Name = "TvParams"
		Me.TvParams.Size = New System.Drawing.Size(315, 287)
		Me.TvParams.TabIndex = 9
		Me.TvParams.TrackPressedState = True
		'
		'CmsSelClrMenu
		'
		Me.CmsSelClrMenu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmsSelClrMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmUnSelectAll, Me.TsmSelectAll})
		Me.CmsSelClrMenu.Name = "CmsSelClrMenu"
		Me.CmsSelClrMenu.Size = New System.Drawing.Size(161, 48)
		'
		'TsmUnSelectAll
		'
		Me.TsmUnSelectAll.Name = "TsmUnSelectAll"
		Me.TsmUnSelectAll.Size = New System.Drawing.Size(160, 22)
		Me.TsmUnSelectAll.Text = "Un-Select All"
		'
		'TsmSelectAll
		'
		Me.TsmSelectAll.Name = "TsmSelectAll"
		Me.TsmSelectAll.Size = New System.Drawing.Size(160, 22)
		Me.TsmSelectAll.Text = "Select All"
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
		Me.ContextMenuStrip1.Name = "CmsSelClrMenu"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 48)
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
		Me.ToolStripMenuItem1.Text = "Un-Select All"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(160, 22)
		Me.ToolStripMenuItem2.Text = "Select All"
		'
		'NuiPanel2
		'
		Me.NuiPanel2.Controls.Add(Me.EbSelectParams)
		Me.NuiPanel2.Controls.Add(Me.ToolStrip2)
		Me.NuiPanel2.Dock = System.Windows.Forms.DockStyle.Left
		Me.NuiPanel2.Location = New System.Drawing.Point(349, 215)
		Me.NuiPanel2.Name = "NuiPanel2"
		Me.NuiPanel2.Size = New System.Drawing.Size(409, 287)
		Me.NuiPanel2.TabIndex = 13
		Me.NuiPanel2.Text = "NuiPanel2"
		Me.NuiPanel2.UseCustomScrollBars = True
		'
		'EbSelectParams
		'
		Me.EbSelectParams.ClientPadding = New Nevron.UI.NPadding(8)
		Me.EbSelectParams.Dock = System.Windows.Forms.DockStyle.Fill
		Me.EbSelectParams.Location = New System.Drawing.Point(0, 31)
		Me.EbSelectParams.Name = "EbSelectParams"
		Me.EbSelectParams.Size = New System.Drawing.Size(407, 254)
		Me.EbSelectParams.TabIndex = 13
		Me.EbSelectParams.Text = "NExplorerBar1"
		'
		'ToolStrip2
		'
		Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbExpand, Me.TsbColapse, Me.ToolStripSeparator6, Me.TsbCheck, Me.TsbUnCheck})
		Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip2.Name = "ToolStrip2"
		Me.ToolStrip2.Size = New System.Drawing.Size(407, 31)
		Me.ToolStrip2.TabIndex = 0
		Me.ToolStrip2.Text = "ToolStrip2"
		'
		'TsbExpand
		'
		Me.TsbExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbExpand.Image = My.Resources.Resources.icons8_double_down_32
		Me.TsbExpand.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbExpand.Name = "TsbExpand"
		Me.TsbExpand.Size = New System.Drawing.Size(28, 28)
		Me.TsbExpand.Text = "Expand"
		'
		'TsbColapse
		'
		Me.TsbColapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbColapse.Image = My.Resources.Resources.icons8_double_up_32
		Me.TsbColapse.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbColapse.Name = "TsbColapse"
		Me.TsbColapse.Size = New System.Drawing.Size(28, 28)
		Me.TsbColapse.Text = "Colapse"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
		'
		'TsbCheck
		'
		Me.TsbCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbCheck.Image = My.Resources.Resources.Apply
		Me.TsbCheck.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbCheck.Name = "TsbCheck"
		Me.TsbCheck.Size = New System.Drawing.Size(28, 28)
		Me.TsbCheck.Text = "Check"
		'
		'TsbUnCheck
		'
		Me.TsbUnCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsbUnCheck.Image = My.Resources.Resources.Red_mark
		Me.TsbUnCheck.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsbUnCheck.Name = "TsbUnCheck"
		Me.TsbUnCheck.Size = New System.Drawing.Size(28, 28)
		Me.TsbUnCheck.Text = "Un-Check"
		'
		'FrmReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1106, 524)
		Me.Controls.Add(Me.NuiPanel2)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.TvParams)
		Me.Controls.Add(Me.NTabControl1)
		Me.Controls.Add(Me.SsStatus)
		Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Name = "FrmReport"
		Me.Text = "ZenbeTor Report Interface"
		Me.SsStatus.ResumeLayout(False)
		Me.SsStatus.PerformLayout()
		Me.NTabControl1.ResumeLayout(False)
		Me.NTabPage1.ResumeLayout(False)
		Me.NuiPanel7.ResumeLayout(False)
		Me.NuiPanel7.PerformLayout()
		CType(Me.NudCountOptWeeks, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NudOptCountDays, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NudOptMaxRecs, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NudOptPrevWeeks, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NudOptPrevDays, System.ComponentModel.ISupportInitialize).EndInit()
		Me.NuiPanel1.ResumeLayout(False)
		Me.NuiPanel1.PerformLayout()
		Me.CmsFileOpts.ResumeLayout(False)
		Me.NTabPage3.ResumeLayout(False)
		Me.NTabPage3.PerformLayout()
		CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TsQuery.ResumeLayout(False)
		Me.TsQuery.PerformLayout()
		Me.NTabPage2.ResumeLayout(False)
		CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).EndInit()
		Me.NuiPanel3.ResumeLayout(False)
		Me.NuiPanel3.PerformLayout()
		CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.CmsSelClrMenu.ResumeLayout(False)
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.NuiPanel2.ResumeLayout(False)
		Me.NuiPanel2.PerformLayout()
		CType(Me.EbSelectParams, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStrip2.ResumeLayout(False)
		Me.ToolStrip2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
