<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMailer
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMailer))
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.CmsSelClrMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmUnSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmSelectFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsCboMailType = New System.Windows.Forms.ToolStripComboBox()
        Me.TsmSelectActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsCboMailType1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmAddCollection = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDeleteSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.TvEMailAddr = New Nevron.UI.WinForm.Controls.NTreeViewEx()
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NuiPanel2 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CmdClearDates = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdProcSave = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdProcess = New Nevron.UI.WinForm.Controls.NButton()
        Me.ChkHTMLFrmt = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.ChkAutoSend = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.ChkBulkSend = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.CmdAddAttc = New Nevron.UI.WinForm.Controls.NButton()
        Me.CboAttachments = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label = New System.Windows.Forms.Label()
        Me.CmdShowDateDlg = New Nevron.UI.WinForm.Controls.NButton()
        Me.CboOptDateRange = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NuiPanel1 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CboProcName = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBCC = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCC = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFrom = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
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
        Me.NuiPanel4 = New Nevron.UI.WinForm.Controls.NUIPanel()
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TsTxtOptions = New System.Windows.Forms.ToolStrip()
        Me.TsbBold = New System.Windows.Forms.ToolStripButton()
        Me.TsbItalic = New System.Windows.Forms.ToolStripButton()
        Me.TsbUnderline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsdbInsertText = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsmStationName = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStationCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmWeekOf = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmLogType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbBullet = New System.Windows.Forms.ToolStripButton()
        Me.NuiPanel3 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.TxtSubject = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RtbBody = New Nevron.UI.WinForm.Controls.NRichTextBox()
        Me.SsStatus.SuspendLayout()
        Me.CmsSelClrMenu.SuspendLayout()
        Me.NTabControl1.SuspendLayout()
        Me.NTabPage1.SuspendLayout()
        Me.NuiPanel2.SuspendLayout()
        Me.NuiPanel1.SuspendLayout()
        Me.NTabPage2.SuspendLayout()
        CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NuiPanel4.SuspendLayout()
        CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TsTxtOptions.SuspendLayout()
        Me.NuiPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SsStatus
        '
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 616)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1067, 22)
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
        Me.TspStatus.Size = New System.Drawing.Size(100, 16)
        Me.TspStatus.Visible = False
        '
        'CmsSelClrMenu
        '
        Me.CmsSelClrMenu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmsSelClrMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmSelectAll, Me.TsmUnSelectAll, Me.ToolStripSeparator3, Me.TsmSelectFile, Me.TsmSelectActive, Me.ToolStripSeparator6, Me.TsmAddCollection, Me.TsmDeleteSelected})
        Me.CmsSelClrMenu.Name = "CmsSelClrMenu"
        Me.CmsSelClrMenu.Size = New System.Drawing.Size(212, 148)
        '
        'TsmSelectAll
        '
        Me.TsmSelectAll.Name = "TsmSelectAll"
        Me.TsmSelectAll.Size = New System.Drawing.Size(211, 22)
        Me.TsmSelectAll.Text = "Select All"
        '
        'TsmUnSelectAll
        '
        Me.TsmUnSelectAll.Name = "TsmUnSelectAll"
        Me.TsmUnSelectAll.Size = New System.Drawing.Size(211, 22)
        Me.TsmUnSelectAll.Text = "Un-Select All"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'TsmSelectFile
        '
        Me.TsmSelectFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboMailType})
        Me.TsmSelectFile.Name = "TsmSelectFile"
        Me.TsmSelectFile.Size = New System.Drawing.Size(211, 22)
        Me.TsmSelectFile.Text = "Select From File"
        '
        'TsCboMailType
        '
        Me.TsCboMailType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TsCboMailType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboMailType.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboMailType.Items.AddRange(New Object() {"Exact Time (ET)", "LF Station Pmt Address (SL)", "Longform Air Tape (LA)", "Longform Instructions (LI)", "Longform View Tape (LV)", "Main (MN)", "Main Longform (ML)", "Main PI (MP)", "PI Air Tape (PA)", "PI Instructions (PI)", "PI View Tape (PV)", "SF Station Pmt Address (SP)", "Shortform Air Tape (TA)", "Shortform Instructions (TI)", "Shortform View Tape (TV)"})
        Me.TsCboMailType.Name = "TsCboMailType"
        Me.TsCboMailType.Size = New System.Drawing.Size(200, 22)
        Me.TsCboMailType.Sorted = True
        '
        'TsmSelectActive
        '
        Me.TsmSelectActive.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboMailType1})
        Me.TsmSelectActive.Name = "TsmSelectActive"
        Me.TsmSelectActive.Size = New System.Drawing.Size(211, 22)
        Me.TsmSelectActive.Text = "Select Active"
        '
        'TsCboMailType1
        '
        Me.TsCboMailType1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboMailType1.Items.AddRange(New Object() {"Exact Time (ET)", "LF Station Pmt Address (SL)", "Longform Air Tape (LA)", "Longform Instructions (LI)", "Longform View Tape (LV)", "Main (MN)", "Main Longform (ML)", "Main PI (MP)", "PI Air Tape (PA)", "PI Instructions (PI)", "PI View Tape (PV)", "SF Station Pmt Address (SP)", "Shortform Air Tape (TA)", "Shortform Instructions (TI)", "Shortform View Tape (TV)"})
        Me.TsCboMailType1.Name = "TsCboMailType1"
        Me.TsCboMailType1.Size = New System.Drawing.Size(200, 22)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(208, 6)
        '
        'TsmAddCollection
        '
        Me.TsmAddCollection.Name = "TsmAddCollection"
        Me.TsmAddCollection.Size = New System.Drawing.Size(211, 22)
        Me.TsmAddCollection.Text = "Add To My Collection"
        '
        'TsmDeleteSelected
        '
        Me.TsmDeleteSelected.Name = "TsmDeleteSelected"
        Me.TsmDeleteSelected.Size = New System.Drawing.Size(211, 22)
        Me.TsmDeleteSelected.Text = "Delete Selected"
        '
        'TvEMailAddr
        '
        Me.TvEMailAddr.ContextMenuStrip = Me.CmsSelClrMenu
        Me.TvEMailAddr.Dock = System.Windows.Forms.DockStyle.Left
        Me.TvEMailAddr.Location = New System.Drawing.Point(0, 206)
        Me.TvEMailAddr.Name = "TvEMailAddr"
        Me.TvEMailAddr.Nodes.AddRange(New Nevron.UI.WinForm.Controls.NTreeNode() {CType(resources.GetObject("TvEMailAddr.Nodes"), Nevron.UI.WinForm.Controls.NTreeNode), CType(resources.GetObject("TvEMailAddr.Nodes1"), Nevron.UI.WinForm.Controls.NTreeNode), CType(resources.GetObject("TvEMailAddr.Nodes2"), Nevron.UI.WinForm.Controls.NTreeNode), CType(resources.GetObject("TvEMailAddr.Nodes3"), Nevron.UI.WinForm.Controls.NTreeNode)})
        Me.TvEMailAddr.Size = New System.Drawing.Size(400, 410)
        Me.TvEMailAddr.TabIndex = 11
        Me.TvEMailAddr.Text = "NTreeViewEx1"
        '
        'NTabControl1
        '
        Me.NTabControl1.Controls.Add(Me.NTabPage1)
        Me.NTabControl1.Controls.Add(Me.NTabPage2)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.NTabControl1.Name = "NTabControl1"
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.Size = New System.Drawing.Size(1067, 206)
        Me.NTabControl1.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.Fit
        Me.NTabControl1.TabIndex = 10
        '
        'NTabPage1
        '
        Me.NTabPage1.Controls.Add(Me.NuiPanel2)
        Me.NTabPage1.Controls.Add(Me.NuiPanel1)
        Me.NTabPage1.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage1.Name = "NTabPage1"
        Me.NTabPage1.Size = New System.Drawing.Size(1059, 173)
        Me.NTabPage1.TabIndex = 1
        Me.NTabPage1.Text = "Detail"
        '
        'NuiPanel2
        '
        Me.NuiPanel2.Controls.Add(Me.CmdClearDates)
        Me.NuiPanel2.Controls.Add(Me.CmdProcSave)
        Me.NuiPanel2.Controls.Add(Me.CmdProcess)
        Me.NuiPanel2.Controls.Add(Me.ChkHTMLFrmt)
        Me.NuiPanel2.Controls.Add(Me.ChkAutoSend)
        Me.NuiPanel2.Controls.Add(Me.ChkBulkSend)
        Me.NuiPanel2.Controls.Add(Me.CmdAddAttc)
        Me.NuiPanel2.Controls.Add(Me.CboAttachments)
        Me.NuiPanel2.Controls.Add(Me.Label)
        Me.NuiPanel2.Controls.Add(Me.CmdShowDateDlg)
        Me.NuiPanel2.Controls.Add(Me.CboOptDateRange)
        Me.NuiPanel2.Controls.Add(Me.Label15)
        Me.NuiPanel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel2.Location = New System.Drawing.Point(396, 0)
        Me.NuiPanel2.Name = "NuiPanel2"
        Me.NuiPanel2.Size = New System.Drawing.Size(398, 173)
        Me.NuiPanel2.TabIndex = 3
        Me.NuiPanel2.Text = "NuiPanel2"
        Me.NuiPanel2.UseCustomScrollBars = True
        '
        'CmdClearDates
        '
        Me.CmdClearDates.Image = My.Resources.Resources.calendar_delete
        Me.CmdClearDates.Location = New System.Drawing.Point(344, 60)
        Me.CmdClearDates.Name = "CmdClearDates"
        Me.CmdClearDates.Size = New System.Drawing.Size(29, 22)
        Me.CmdClearDates.TabIndex = 49
        Me.CmdClearDates.UseVisualStyleBackColor = False
        '
        'CmdProcSave
        '
        Me.CmdProcSave.Image = My.Resources.Resources.cd
        Me.CmdProcSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdProcSave.Location = New System.Drawing.Point(90, 137)
        Me.CmdProcSave.Name = "CmdProcSave"
        Me.CmdProcSave.Size = New System.Drawing.Size(94, 22)
        Me.CmdProcSave.TabIndex = 43
        Me.CmdProcSave.Text = "Save"
        Me.CmdProcSave.UseVisualStyleBackColor = False
        '
        'CmdProcess
        '
        Me.CmdProcess.Image = My.Resources.Resources.progressbar
        Me.CmdProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdProcess.Location = New System.Drawing.Point(209, 137)
        Me.CmdProcess.Name = "CmdProcess"
        Me.CmdProcess.Size = New System.Drawing.Size(94, 22)
        Me.CmdProcess.TabIndex = 42
        Me.CmdProcess.Text = "Process"
        Me.CmdProcess.UseVisualStyleBackColor = False
        '
        'ChkHTMLFrmt
        '
        Me.ChkHTMLFrmt.AutoSize = True
        Me.ChkHTMLFrmt.ButtonProperties.BorderOffset = 2
        Me.ChkHTMLFrmt.Checked = True
        Me.ChkHTMLFrmt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHTMLFrmt.Location = New System.Drawing.Point(227, 99)
        Me.ChkHTMLFrmt.Name = "ChkHTMLFrmt"
        Me.ChkHTMLFrmt.Size = New System.Drawing.Size(111, 17)
        Me.ChkHTMLFrmt.TabIndex = 33
        Me.ChkHTMLFrmt.Text = "HTML Format"
        '
        'ChkAutoSend
        '
        Me.ChkAutoSend.AutoSize = True
        Me.ChkAutoSend.ButtonProperties.BorderOffset = 2
        Me.ChkAutoSend.Checked = True
        Me.ChkAutoSend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAutoSend.Location = New System.Drawing.Point(119, 99)
        Me.ChkAutoSend.Name = "ChkAutoSend"
        Me.ChkAutoSend.Size = New System.Drawing.Size(92, 17)
        Me.ChkAutoSend.TabIndex = 32
        Me.ChkAutoSend.Text = "Auto Send"
        '
        'ChkBulkSend
        '
        Me.ChkBulkSend.AutoSize = True
        Me.ChkBulkSend.ButtonProperties.BorderOffset = 2
        Me.ChkBulkSend.Checked = True
        Me.ChkBulkSend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBulkSend.Location = New System.Drawing.Point(13, 99)
        Me.ChkBulkSend.Name = "ChkBulkSend"
        Me.ChkBulkSend.Size = New System.Drawing.Size(90, 17)
        Me.ChkBulkSend.TabIndex = 30
        Me.ChkBulkSend.Text = "Bulk Send"
        '
        'CmdAddAttc
        '
        Me.CmdAddAttc.Image = My.Resources.Resources.attach
        Me.CmdAddAttc.Location = New System.Drawing.Point(344, 27)
        Me.CmdAddAttc.Name = "CmdAddAttc"
        Me.CmdAddAttc.Size = New System.Drawing.Size(29, 22)
        Me.CmdAddAttc.TabIndex = 29
        Me.CmdAddAttc.UseVisualStyleBackColor = False
        '
        'CboAttachments
        '
        '
        '
        '
        Me.CboAttachments.ListProperties.CheckBoxDataMember = ""
        Me.CboAttachments.ListProperties.DataSource = Nothing
        Me.CboAttachments.ListProperties.DisplayMember = ""
        Me.CboAttachments.ListProperties.Sorted = True
        Me.CboAttachments.Location = New System.Drawing.Point(16, 26)
        Me.CboAttachments.Name = "CboAttachments"
        Me.CboAttachments.Size = New System.Drawing.Size(322, 23)
        Me.CboAttachments.TabIndex = 27
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.Location = New System.Drawing.Point(13, 7)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(89, 13)
        Me.Label.TabIndex = 28
        Me.Label.Text = "Attachments"
        '
        'CmdShowDateDlg
        '
        Me.CmdShowDateDlg.Image = My.Resources.Resources.calendar
        Me.CmdShowDateDlg.Location = New System.Drawing.Point(309, 59)
        Me.CmdShowDateDlg.Name = "CmdShowDateDlg"
        Me.CmdShowDateDlg.Size = New System.Drawing.Size(29, 22)
        Me.CmdShowDateDlg.TabIndex = 26
        Me.CmdShowDateDlg.UseVisualStyleBackColor = False
        '
        'CboOptDateRange
        '
        '
        '
        '
        Me.CboOptDateRange.ListProperties.CheckBoxDataMember = ""
        Me.CboOptDateRange.ListProperties.DataSource = Nothing
        Me.CboOptDateRange.ListProperties.DisplayMember = ""
        Me.CboOptDateRange.ListProperties.Sorted = True
        Me.CboOptDateRange.Location = New System.Drawing.Point(113, 58)
        Me.CboOptDateRange.Name = "CboOptDateRange"
        Me.CboOptDateRange.Size = New System.Drawing.Size(190, 23)
        Me.CboOptDateRange.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(20, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Date Range"
        '
        'NuiPanel1
        '
        Me.NuiPanel1.Controls.Add(Me.CboProcName)
        Me.NuiPanel1.Controls.Add(Me.Label6)
        Me.NuiPanel1.Controls.Add(Me.Label3)
        Me.NuiPanel1.Controls.Add(Me.TxtBCC)
        Me.NuiPanel1.Controls.Add(Me.Label2)
        Me.NuiPanel1.Controls.Add(Me.TxtCC)
        Me.NuiPanel1.Controls.Add(Me.Label1)
        Me.NuiPanel1.Controls.Add(Me.TxtFrom)
        Me.NuiPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel1.Name = "NuiPanel1"
        Me.NuiPanel1.Size = New System.Drawing.Size(396, 173)
        Me.NuiPanel1.TabIndex = 2
        Me.NuiPanel1.Text = "NuiPanel1"
        Me.NuiPanel1.UseCustomScrollBars = True
        '
        'CboProcName
        '
        Me.CboProcName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboProcName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboProcName.FormattingEnabled = True
        Me.CboProcName.Location = New System.Drawing.Point(7, 20)
        Me.CboProcName.Name = "CboProcName"
        Me.CboProcName.Size = New System.Drawing.Size(372, 21)
        Me.CboProcName.Sorted = True
        Me.CboProcName.TabIndex = 43
        Me.CboProcName.Tag = "bltype"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(4, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Process Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "BCC"
        '
        'TxtBCC
        '
        Me.TxtBCC.Location = New System.Drawing.Point(7, 137)
        Me.TxtBCC.Name = "TxtBCC"
        Me.TxtBCC.Size = New System.Drawing.Size(372, 19)
        Me.TxtBCC.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(7, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "CC"
        '
        'TxtCC
        '
        Me.TxtCC.Location = New System.Drawing.Point(7, 99)
        Me.TxtCC.Name = "TxtCC"
        Me.TxtCC.Size = New System.Drawing.Size(372, 19)
        Me.TxtCC.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "From"
        '
        'TxtFrom
        '
        Me.TxtFrom.Location = New System.Drawing.Point(7, 60)
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(372, 19)
        Me.TxtFrom.TabIndex = 0
        '
        'NTabPage2
        '
        Me.NTabPage2.Controls.Add(Me.DgvSchedule)
        Me.NTabPage2.Controls.Add(Me.NuiPanel4)
        Me.NTabPage2.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage2.Name = "NTabPage2"
        Me.NTabPage2.Size = New System.Drawing.Size(1059, 173)
        Me.NTabPage2.TabIndex = 2
        Me.NTabPage2.Text = "Schedule"
        '
        'DgvSchedule
        '
        Me.DgvSchedule.AllowUserToAddRows = False
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.Silver
        Me.DgvSchedule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        Me.DgvSchedule.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSchedule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColExec, Me.ColActive, Me.ColMaxResults, Me.ColInterval, Me.ColLastRun, Me.ColStatus, Me.ColProcess, Me.ColAccountFolders, Me.ColDays, Me.ColDateRange, Me.ColPrevDays, Me.ColDayCount, Me.ColPrevWeeks, Me.ColWeekCount, Me.ColStartTime, Me.ColEndTime, Me.ColOpt, Me.ColDirectory})
        Me.DgvSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvSchedule.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvSchedule.Location = New System.Drawing.Point(482, 0)
        Me.DgvSchedule.Name = "DgvSchedule"
        Me.DgvSchedule.Size = New System.Drawing.Size(577, 173)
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
        'NuiPanel4
        '
        Me.NuiPanel4.Controls.Add(Me.ChkRunActive)
        Me.NuiPanel4.Controls.Add(Me.TxtEndTime)
        Me.NuiPanel4.Controls.Add(Me.TxtStartTime)
        Me.NuiPanel4.Controls.Add(Me.Label5)
        Me.NuiPanel4.Controls.Add(Me.Label7)
        Me.NuiPanel4.Controls.Add(Me.Label19)
        Me.NuiPanel4.Controls.Add(Me.NudTimer)
        Me.NuiPanel4.Controls.Add(Me.CmdAddSchd)
        Me.NuiPanel4.Controls.Add(Me.CmdShowDir)
        Me.NuiPanel4.Controls.Add(Me.TxtSaveDirectory)
        Me.NuiPanel4.Controls.Add(Me.Label12)
        Me.NuiPanel4.Controls.Add(Me.ClstDays)
        Me.NuiPanel4.Controls.Add(Me.Label8)
        Me.NuiPanel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.NuiPanel4.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel4.Name = "NuiPanel4"
        Me.NuiPanel4.Size = New System.Drawing.Size(482, 173)
        Me.NuiPanel4.TabIndex = 11
        Me.NuiPanel4.Text = "NuiPanel4"
        Me.NuiPanel4.UseCustomScrollBars = True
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
        Me.CmdAddSchd.Size = New System.Drawing.Size(29, 171)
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(5, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Days"
        '
        'TsTxtOptions
        '
        Me.TsTxtOptions.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TsTxtOptions.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsTxtOptions.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsTxtOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbBold, Me.TsbItalic, Me.TsbUnderline, Me.ToolStripSeparator4, Me.TsdbInsertText, Me.ToolStripSeparator5, Me.TsbBullet})
        Me.TsTxtOptions.Location = New System.Drawing.Point(400, 206)
        Me.TsTxtOptions.Name = "TsTxtOptions"
        Me.TsTxtOptions.Size = New System.Drawing.Size(667, 31)
        Me.TsTxtOptions.TabIndex = 13
        '
        'TsbBold
        '
        Me.TsbBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbBold.Image = My.Resources.Resources.text_bold
        Me.TsbBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbBold.Name = "TsbBold"
        Me.TsbBold.Size = New System.Drawing.Size(28, 28)
        Me.TsbBold.Text = "Bold Text"
        '
        'TsbItalic
        '
        Me.TsbItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbItalic.Image = My.Resources.Resources.text_italic
        Me.TsbItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbItalic.Name = "TsbItalic"
        Me.TsbItalic.Size = New System.Drawing.Size(28, 28)
        Me.TsbItalic.Text = "Italics Text"
        '
        'TsbUnderline
        '
        Me.TsbUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbUnderline.Image = My.Resources.Resources.text_underline
        Me.TsbUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbUnderline.Name = "TsbUnderline"
        Me.TsbUnderline.Size = New System.Drawing.Size(28, 28)
        Me.TsbUnderline.Text = "Underline Text"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'TsdbInsertText
        '
        Me.TsdbInsertText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsdbInsertText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmStationName, Me.TsmStationCode, Me.ToolStripSeparator2, Me.TsmWeekOf, Me.TsmLogType, Me.ToolStripSeparator1, Me.tsmTable})
        Me.TsdbInsertText.Image = My.Resources.Resources.textfield_add
        Me.TsdbInsertText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsdbInsertText.Name = "TsdbInsertText"
        Me.TsdbInsertText.Size = New System.Drawing.Size(37, 28)
        Me.TsdbInsertText.Text = "Insert Value"
        '
        'TsmStationName
        '
        Me.TsmStationName.Name = "TsmStationName"
        Me.TsmStationName.Size = New System.Drawing.Size(163, 22)
        Me.TsmStationName.Text = "Station Name"
        '
        'TsmStationCode
        '
        Me.TsmStationCode.Name = "TsmStationCode"
        Me.TsmStationCode.Size = New System.Drawing.Size(163, 22)
        Me.TsmStationCode.Text = "Station Code"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'TsmWeekOf
        '
        Me.TsmWeekOf.Name = "TsmWeekOf"
        Me.TsmWeekOf.Size = New System.Drawing.Size(163, 22)
        Me.TsmWeekOf.Text = "Week Of"
        '
        'TsmLogType
        '
        Me.TsmLogType.Name = "TsmLogType"
        Me.TsmLogType.Size = New System.Drawing.Size(163, 22)
        Me.TsmLogType.Text = "Log Type"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'tsmTable
        '
        Me.tsmTable.Name = "tsmTable"
        Me.tsmTable.Size = New System.Drawing.Size(163, 22)
        Me.tsmTable.Text = "Table"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'TsbBullet
        '
        Me.TsbBullet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbBullet.Image = My.Resources.Resources.text_list_bullets
        Me.TsbBullet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbBullet.Name = "TsbBullet"
        Me.TsbBullet.Size = New System.Drawing.Size(28, 28)
        Me.TsbBullet.Text = "Bullet"
        '
        'NuiPanel3
        '
        Me.NuiPanel3.Controls.Add(Me.TxtSubject)
        Me.NuiPanel3.Controls.Add(Me.Label4)
        Me.NuiPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.NuiPanel3.Location = New System.Drawing.Point(400, 237)
        Me.NuiPanel3.Name = "NuiPanel3"
        Me.NuiPanel3.Size = New System.Drawing.Size(667, 25)
        Me.NuiPanel3.TabIndex = 15
        Me.NuiPanel3.Text = "NuiPanel3"
        Me.NuiPanel3.UseCustomScrollBars = True
        '
        'TxtSubject
        '
        Me.TxtSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSubject.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSubject.Location = New System.Drawing.Point(64, 0)
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(601, 23)
        Me.TxtSubject.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Subject"
        '
        'RtbBody
        '
        Me.RtbBody.AcceptsTab = True
        Me.RtbBody.AutoWordSelection = True
        Me.RtbBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RtbBody.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RtbBody.Location = New System.Drawing.Point(400, 262)
        Me.RtbBody.Name = "RtbBody"
        Me.RtbBody.Size = New System.Drawing.Size(667, 354)
        Me.RtbBody.TabIndex = 16
        '
        'FrmMailer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 638)
        Me.Controls.Add(Me.RtbBody)
        Me.Controls.Add(Me.NuiPanel3)
        Me.Controls.Add(Me.TsTxtOptions)
        Me.Controls.Add(Me.TvEMailAddr)
        Me.Controls.Add(Me.NTabControl1)
        Me.Controls.Add(Me.SsStatus)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmMailer"
        Me.ShowInTaskbar = False
        Me.Tag = "8"
        Me.Text = "ZenbeTor Mailer Interface"
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.CmsSelClrMenu.ResumeLayout(False)
        Me.NTabControl1.ResumeLayout(False)
        Me.NTabPage1.ResumeLayout(False)
        Me.NuiPanel2.ResumeLayout(False)
        Me.NuiPanel2.PerformLayout()
        Me.NuiPanel1.ResumeLayout(False)
        Me.NuiPanel1.PerformLayout()
        Me.NTabPage2.ResumeLayout(False)
        CType(Me.DgvSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NuiPanel4.ResumeLayout(False)
        Me.NuiPanel4.PerformLayout()
        CType(Me.NudTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TsTxtOptions.ResumeLayout(False)
        Me.TsTxtOptions.PerformLayout()
        Me.NuiPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SsStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents TslOpenDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TslSaveDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TspStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CmsSelClrMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsmUnSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmSelectFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TvEMailAddr As Nevron.UI.WinForm.Controls.NTreeViewEx
    Friend WithEvents NTabControl1 As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents NTabPage1 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents NuiPanel2 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents ChkAutoSend As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents ChkBulkSend As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents CmdAddAttc As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CboAttachments As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents CmdShowDateDlg As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CboOptDateRange As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NuiPanel1 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtBCC As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCC As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents ChkHTMLFrmt As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents CmdProcSave As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdProcess As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CboProcName As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NTabPage2 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents DgvSchedule As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents ColExec As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColMaxResults As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInterval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLastRun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProcess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAccountFolders As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColDays As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColDateRange As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColPrevDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDayCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrevWeeks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWeekCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStartTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEndTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpt As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColDirectory As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents NuiPanel4 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents ChkRunActive As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents TxtEndTime As Nevron.UI.WinForm.Controls.NMaskedTextBox
    Friend WithEvents TxtStartTime As Nevron.UI.WinForm.Controls.NMaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NudTimer As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents CmdAddSchd As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdShowDir As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents TxtSaveDirectory As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ClstDays As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TsTxtOptions As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsdbInsertText As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsmStationName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmStationCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmWeekOf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmLogType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuiPanel3 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents TxtSubject As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RtbBody As Nevron.UI.WinForm.Controls.NRichTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbBullet As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmAddCollection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsCboMailType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsmSelectActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsCboMailType1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsmDeleteSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdClearDates As Nevron.UI.WinForm.Controls.NButton
End Class
