<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatabase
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatabase))
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.DgvTblData = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.TsTblOpts = New System.Windows.Forms.ToolStrip()
        Me.TsCboTbls = New System.Windows.Forms.ToolStripComboBox()
        Me.TsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbAddRec = New System.Windows.Forms.ToolStripButton()
        Me.TsbDeleteRecord = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSaveTbl = New System.Windows.Forms.ToolStripButton()
        Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.TcDataDisplay = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.CmsGridOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmExportGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TscStationList = New System.Windows.Forms.ToolStripComboBox()
        Me.TpLogs = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.DgvLogs = New Nevron.UI.WinForm.Controls.NDataGridView()
        Me.TpResp = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.DgvResp = New Nevron.UI.WinForm.Controls.NDataGridView()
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
        Me.TsbRunQuery = New System.Windows.Forms.ToolStripButton()
        Me.TsbReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSave = New System.Windows.Forms.ToolStripButton()
        Me.TsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.NuiPanel1 = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.ChkLogs = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.ChkResp = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.CmdExecute = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdClearDates = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdShowDateDlg = New Nevron.UI.WinForm.Controls.NButton()
        Me.CboOptDateRange = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SsStatus.SuspendLayout()
        Me.NTabControl1.SuspendLayout()
        Me.NTabPage2.SuspendLayout()
        CType(Me.DgvTblData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TsTblOpts.SuspendLayout()
        Me.NTabPage1.SuspendLayout()
        Me.TcDataDisplay.SuspendLayout()
        Me.CmsGridOptions.SuspendLayout()
        Me.TpLogs.SuspendLayout()
        CType(Me.DgvLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TpResp.SuspendLayout()
        CType(Me.DgvResp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TsQuery.SuspendLayout()
        Me.NuiPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SsStatus
        '
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 621)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1169, 22)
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
        'NTabControl1
        '
        Me.NTabControl1.Controls.Add(Me.NTabPage2)
        Me.NTabControl1.Controls.Add(Me.NTabPage1)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.NTabControl1.Name = "NTabControl1"
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(28, 4, 4, 4)
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.Size = New System.Drawing.Size(1169, 621)
        Me.NTabControl1.TabAlign = Nevron.UI.WinForm.Controls.TabAlign.Left
        Me.NTabControl1.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.EvenlySpaced
        Me.NTabControl1.TabIndex = 6
        Me.NTabControl1.TabStyle = Nevron.UI.WinForm.Controls.TabStyle.Office2007
        Me.NTabControl1.TextOrientation = Nevron.UI.TextOrientation.Rotate90Degrees
        '
        'NTabPage2
        '
        Me.NTabPage2.Controls.Add(Me.DgvTblData)
        Me.NTabPage2.Controls.Add(Me.TsTblOpts)
        Me.NTabPage2.Location = New System.Drawing.Point(28, 4)
        Me.NTabPage2.Name = "NTabPage2"
        Me.NTabPage2.Size = New System.Drawing.Size(1137, 613)
        Me.NTabPage2.TabIndex = 2
        Me.NTabPage2.Text = "Tables"
        '
        'DgvTblData
        '
        Me.DgvTblData.AllowUserToAddRows = False
        Me.DgvTblData.AllowUserToDeleteRows = False
        Me.DgvTblData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvTblData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvTblData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvTblData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvTblData.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvTblData.Location = New System.Drawing.Point(0, 39)
        Me.DgvTblData.Name = "DgvTblData"
        Me.DgvTblData.Size = New System.Drawing.Size(1137, 574)
        Me.DgvTblData.TabIndex = 1
        '
        'TsTblOpts
        '
        Me.TsTblOpts.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TsTblOpts.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsTblOpts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboTbls, Me.TsbRefresh, Me.ToolStripSeparator2, Me.TsbAddRec, Me.TsbDeleteRecord, Me.ToolStripSeparator4, Me.TsbSaveTbl})
        Me.TsTblOpts.Location = New System.Drawing.Point(0, 0)
        Me.TsTblOpts.Name = "TsTblOpts"
        Me.TsTblOpts.Size = New System.Drawing.Size(1137, 39)
        Me.TsTblOpts.TabIndex = 0
        Me.TsTblOpts.Text = "ToolStrip1"
        '
        'TsCboTbls
        '
        Me.TsCboTbls.AutoCompleteCustomSource.AddRange(New String() {"Model Definition", "Users", "DMA"})
        Me.TsCboTbls.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TsCboTbls.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TsCboTbls.AutoSize = False
        Me.TsCboTbls.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsCboTbls.Items.AddRange(New Object() {"Model Definition", "User"})
        Me.TsCboTbls.Name = "TsCboTbls"
        Me.TsCboTbls.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.TsCboTbls.Size = New System.Drawing.Size(175, 39)
        Me.TsCboTbls.Sorted = True
        '
        'TsbRefresh
        '
        Me.TsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbRefresh.Image = My.Resources.Resources.arrow_refresh
        Me.TsbRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbRefresh.Name = "TsbRefresh"
        Me.TsbRefresh.Size = New System.Drawing.Size(36, 36)
        Me.TsbRefresh.Text = "Refresh"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TsbAddRec
        '
        Me.TsbAddRec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbAddRec.Image = My.Resources.Resources.add
        Me.TsbAddRec.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsbAddRec.ImageTransparentColor = System.Drawing.Color.MediumAquamarine
        Me.TsbAddRec.Name = "TsbAddRec"
        Me.TsbAddRec.Size = New System.Drawing.Size(36, 36)
        Me.TsbAddRec.Text = "Add Record"
        '
        'TsbDeleteRecord
        '
        Me.TsbDeleteRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDeleteRecord.Image = My.Resources.Resources.delete
        Me.TsbDeleteRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsbDeleteRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDeleteRecord.Name = "TsbDeleteRecord"
        Me.TsbDeleteRecord.Size = New System.Drawing.Size(36, 36)
        Me.TsbDeleteRecord.Text = "Delete Record"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'TsbSaveTbl
        '
        Me.TsbSaveTbl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbSaveTbl.Image = My.Resources.Resources.database_save
        Me.TsbSaveTbl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsbSaveTbl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSaveTbl.Margin = New System.Windows.Forms.Padding(0)
        Me.TsbSaveTbl.Name = "TsbSaveTbl"
        Me.TsbSaveTbl.Size = New System.Drawing.Size(36, 39)
        Me.TsbSaveTbl.Text = "Save Table"
        '
        'NTabPage1
        '
        Me.NTabPage1.Controls.Add(Me.TcDataDisplay)
        Me.NTabPage1.Controls.Add(Me.DgvQryFltrs)
        Me.NTabPage1.Controls.Add(Me.TsQuery)
        Me.NTabPage1.Controls.Add(Me.NuiPanel1)
        Me.NTabPage1.Location = New System.Drawing.Point(28, 4)
        Me.NTabPage1.Name = "NTabPage1"
        Me.NTabPage1.Size = New System.Drawing.Size(1137, 613)
        Me.NTabPage1.TabIndex = 1
        Me.NTabPage1.Text = "Purge Utility"
        '
        'TcDataDisplay
        '
        Me.TcDataDisplay.ContextMenuStrip = Me.CmsGridOptions
        Me.TcDataDisplay.Controls.Add(Me.TpLogs)
        Me.TcDataDisplay.Controls.Add(Me.TpResp)
        Me.TcDataDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TcDataDisplay.Location = New System.Drawing.Point(0, 255)
        Me.TcDataDisplay.Name = "TcDataDisplay"
        Me.TcDataDisplay.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.TcDataDisplay.Selectable = True
        Me.TcDataDisplay.SelectedIndex = 0
        Me.TcDataDisplay.Size = New System.Drawing.Size(1137, 358)
        Me.TcDataDisplay.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.EvenlySpaced
        Me.TcDataDisplay.TabIndex = 15
        Me.TcDataDisplay.TabStyle = Nevron.UI.WinForm.Controls.TabStyle.VS2005
        '
        'CmsGridOptions
        '
        Me.CmsGridOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmExportGrid, Me.ToolStripSeparator1, Me.TscStationList})
        Me.CmsGridOptions.Name = "CmsGridOptions"
        Me.CmsGridOptions.Size = New System.Drawing.Size(185, 58)
        '
        'TsmExportGrid
        '
        Me.TsmExportGrid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmExportGrid.Name = "TsmExportGrid"
        Me.TsmExportGrid.Size = New System.Drawing.Size(184, 22)
        Me.TsmExportGrid.Text = "Export Grid Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(181, 6)
        '
        'TscStationList
        '
        Me.TscStationList.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TscStationList.Name = "TscStationList"
        Me.TscStationList.Size = New System.Drawing.Size(121, 22)
        Me.TscStationList.Sorted = True
        '
        'TpLogs
        '
        Me.TpLogs.Controls.Add(Me.DgvLogs)
        Me.TpLogs.Location = New System.Drawing.Point(4, 29)
        Me.TpLogs.Name = "TpLogs"
        Me.TpLogs.Size = New System.Drawing.Size(1129, 325)
        Me.TpLogs.TabIndex = 1
        Me.TpLogs.Text = "Logs"
        '
        'DgvLogs
        '
        Me.DgvLogs.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvLogs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLogs.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvLogs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvLogs.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvLogs.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvLogs.Location = New System.Drawing.Point(0, 0)
        Me.DgvLogs.Name = "DgvLogs"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLogs.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvLogs.Size = New System.Drawing.Size(1129, 325)
        Me.DgvLogs.TabIndex = 0
        '
        'TpResp
        '
        Me.TpResp.Controls.Add(Me.DgvResp)
        Me.TpResp.Location = New System.Drawing.Point(4, 29)
        Me.TpResp.Name = "TpResp"
        Me.TpResp.Size = New System.Drawing.Size(1129, 325)
        Me.TpResp.TabIndex = 2
        Me.TpResp.Text = "Responses"
        '
        'DgvResp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvResp.AllowUserToAddRows = False
        Me.DgvResp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvResp.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvResp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvResp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvResp.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvResp.Location = New System.Drawing.Point(0, 0)
        Me.DgvResp.Name = "DgvResp"
        Me.DgvResp.Size = New System.Drawing.Size(1129, 325)
        Me.DgvResp.TabIndex = 2
        '
        'DgvQryFltrs
        '
        Me.DgvQryFltrs.AllowUserToAddRows = False
        Me.DgvQryFltrs.AllowUserToOrderColumns = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvQryFltrs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvQryFltrs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvQryFltrs.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DgvQryFltrs.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DgvQryFltrs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvQryFltrs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column29, Me.Column30, Me.ColValue})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.DefaultCellStyle = DataGridViewCellStyle6
        Me.DgvQryFltrs.Dock = System.Windows.Forms.DockStyle.Top
        Me.DgvQryFltrs.GridColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DgvQryFltrs.Location = New System.Drawing.Point(0, 62)
        Me.DgvQryFltrs.Name = "DgvQryFltrs"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgvQryFltrs.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvQryFltrs.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvQryFltrs.Size = New System.Drawing.Size(1137, 193)
        Me.DgvQryFltrs.TabIndex = 14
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
        Me.TsQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboFilter, Me.TsCboParameters, Me.TsCboExpression, Me.TsTxtValue, Me.TsCboSelections, Me.TsbAddFilter, Me.TsbImport, Me.ToolStripSeparator5, Me.TsbRunQuery, Me.TsbReset, Me.ToolStripSeparator3, Me.TsbSave, Me.TsbDelete})
        Me.TsQuery.Location = New System.Drawing.Point(0, 31)
        Me.TsQuery.Name = "TsQuery"
        Me.TsQuery.Size = New System.Drawing.Size(1137, 31)
        Me.TsQuery.TabIndex = 13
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
        Me.TsCboParameters.Items.AddRange(New Object() {"Access", "Client", "Estimate", "File", "Market", "Product", "Source", "Spot Type", "Station", "Tape Code", "Tape Name"})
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
        Me.TsbAddFilter.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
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
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'TsbRunQuery
        '
        Me.TsbRunQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbRunQuery.Image = My.Resources.Resources.icons8_running_32
        Me.TsbRunQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbRunQuery.Name = "TsbRunQuery"
        Me.TsbRunQuery.Size = New System.Drawing.Size(28, 28)
        Me.TsbRunQuery.Text = "Run Query"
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
        'NuiPanel1
        '
        Me.NuiPanel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.NuiPanel1.Controls.Add(Me.ChkLogs)
        Me.NuiPanel1.Controls.Add(Me.ChkResp)
        Me.NuiPanel1.Controls.Add(Me.CmdExecute)
        Me.NuiPanel1.Controls.Add(Me.CmdClearDates)
        Me.NuiPanel1.Controls.Add(Me.CmdShowDateDlg)
        Me.NuiPanel1.Controls.Add(Me.CboOptDateRange)
        Me.NuiPanel1.Controls.Add(Me.Label15)
        Me.NuiPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NuiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.NuiPanel1.Name = "NuiPanel1"
        Me.NuiPanel1.Size = New System.Drawing.Size(1137, 31)
        Me.NuiPanel1.TabIndex = 11
        Me.NuiPanel1.Text = "NuiPanel1"
        Me.NuiPanel1.UseCustomScrollBars = True
        '
        'ChkLogs
        '
        Me.ChkLogs.AutoSize = True
        Me.ChkLogs.ButtonProperties.BorderOffset = 2
        Me.ChkLogs.Checked = True
        Me.ChkLogs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLogs.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkLogs.Location = New System.Drawing.Point(883, 0)
        Me.ChkLogs.Name = "ChkLogs"
        Me.ChkLogs.Size = New System.Drawing.Size(56, 29)
        Me.ChkLogs.TabIndex = 47
        Me.ChkLogs.Text = "Logs"
        '
        'ChkResp
        '
        Me.ChkResp.AutoSize = True
        Me.ChkResp.ButtonProperties.BorderOffset = 2
        Me.ChkResp.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkResp.Location = New System.Drawing.Point(939, 0)
        Me.ChkResp.Name = "ChkResp"
        Me.ChkResp.Size = New System.Drawing.Size(95, 29)
        Me.ChkResp.TabIndex = 46
        Me.ChkResp.Text = "Responses"
        '
        'CmdExecute
        '
        Me.CmdExecute.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdExecute.Location = New System.Drawing.Point(1034, 0)
        Me.CmdExecute.Name = "CmdExecute"
        Me.CmdExecute.Size = New System.Drawing.Size(101, 29)
        Me.CmdExecute.TabIndex = 44
        Me.CmdExecute.Text = "Execute"
        Me.CmdExecute.UseVisualStyleBackColor = False
        '
        'CmdClearDates
        '
        Me.CmdClearDates.Image = My.Resources.Resources.calendar__minus
        Me.CmdClearDates.Location = New System.Drawing.Point(400, 3)
        Me.CmdClearDates.Name = "CmdClearDates"
        Me.CmdClearDates.Size = New System.Drawing.Size(29, 22)
        Me.CmdClearDates.TabIndex = 43
        Me.CmdClearDates.UseVisualStyleBackColor = False
        '
        'CmdShowDateDlg
        '
        Me.CmdShowDateDlg.Image = My.Resources.Resources.calendar
        Me.CmdShowDateDlg.Location = New System.Drawing.Point(367, 3)
        Me.CmdShowDateDlg.Name = "CmdShowDateDlg"
        Me.CmdShowDateDlg.Size = New System.Drawing.Size(29, 22)
        Me.CmdShowDateDlg.TabIndex = 26
        Me.CmdShowDateDlg.UseVisualStyleBackColor = False
        '
        'CboOptDateRange
        '
        Me.CboOptDateRange.ListProperties.CheckBoxDataMember = ""
        Me.CboOptDateRange.ListProperties.DataSource = Nothing
        Me.CboOptDateRange.ListProperties.DisplayMember = ""
        Me.CboOptDateRange.ListProperties.Sorted = True
        Me.CboOptDateRange.Location = New System.Drawing.Point(100, 3)
        Me.CboOptDateRange.Name = "CboOptDateRange"
        Me.CboOptDateRange.Size = New System.Drawing.Size(265, 23)
        Me.CboOptDateRange.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(7, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Date Range"
        '
        'FrmDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1169, 643)
        Me.Controls.Add(Me.NTabControl1)
        Me.Controls.Add(Me.SsStatus)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmDatabase"
        Me.ShowInTaskbar = False
        Me.Text = "ZenbeTor Database Interface"
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.NTabControl1.ResumeLayout(False)
        Me.NTabPage2.ResumeLayout(False)
        Me.NTabPage2.PerformLayout()
        CType(Me.DgvTblData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TsTblOpts.ResumeLayout(False)
        Me.TsTblOpts.PerformLayout()
        Me.NTabPage1.ResumeLayout(False)
        Me.NTabPage1.PerformLayout()
        Me.TcDataDisplay.ResumeLayout(False)
        Me.CmsGridOptions.ResumeLayout(False)
        Me.TpLogs.ResumeLayout(False)
        CType(Me.DgvLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TpResp.ResumeLayout(False)
        CType(Me.DgvResp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvQryFltrs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TsQuery.ResumeLayout(False)
        Me.TsQuery.PerformLayout()
        Me.NuiPanel1.ResumeLayout(False)
        Me.NuiPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SsStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents TslOpenDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TslSaveDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TspStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents NTabControl1 As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents NTabPage2 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents NTabPage1 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents TcDataDisplay As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents TpLogs As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents DgvLogs As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents TpResp As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents DgvResp As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents DgvQryFltrs As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TsQuery As System.Windows.Forms.ToolStrip
    Friend WithEvents TsCboFilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsCboParameters As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsCboExpression As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsTxtValue As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TsCboSelections As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsbAddFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbRunQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents NuiPanel1 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents CmdShowDateDlg As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CboOptDateRange As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TsTblOpts As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdClearDates As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ChkLogs As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents ChkResp As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents CmdExecute As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmsGridOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsmExportGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TscStationList As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsCboTbls As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsbSaveTbl As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbDeleteRecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbAddRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents DgvTblData As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
