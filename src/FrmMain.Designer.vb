<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MsMain = New System.Windows.Forms.MenuStrip()
        Me.TsmInterfaces = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmAirstream = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmBuyline = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmCampaign = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmKnowledgebase = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStations = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmData = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmDatabases = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmMailer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmCalulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmGARDEZOUpdater = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmNetworkMapping = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Calc = New Nevron.UI.WinForm.Controls.NCalculator()
        Me.GiUser = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GiCalc = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GiHelp = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PnlUser = New Nevron.UI.WinForm.Controls.NUIPanel()
        Me.CmdOpenFolder = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdSaveFolder = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdClose = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdSave = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboTheme = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtOpenDirectory = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NudLeftLoc = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NudTopLoc = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSaveDirectory = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboInterfaces = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.ServiceController1 = New System.ServiceProcess.ServiceController()
        Me.MsMain.SuspendLayout()
        Me.SsStatus.SuspendLayout()
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlUser.SuspendLayout()
        CType(Me.NudLeftLoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudTopLoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MsMain
        '
        Me.MsMain.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.MsMain.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmInterfaces, Me.TsmCalulator, Me.TsmOptions})
        Me.MsMain.Location = New System.Drawing.Point(0, 0)
        Me.MsMain.Name = "MsMain"
        Me.MsMain.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MsMain.Size = New System.Drawing.Size(1067, 40)
        Me.MsMain.TabIndex = 1
        Me.MsMain.Text = "MenuStrip1"
        '
        'TsmInterfaces
        '
        Me.TsmInterfaces.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmAirstream, Me.TsmKnowledgebase, Me.ToolStripSeparator5, Me.TsmData, Me.TsmFile, Me.ToolStripSeparator1, Me.TsmReport, Me.TsmViewer, Me.ToolStripSeparator3, Me.TsmDatabases, Me.ToolStripSeparator4, Me.TsmMailer})
        Me.TsmInterfaces.Image = My.Resources.Resources.application_from_storage
        Me.TsmInterfaces.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmInterfaces.Name = "TsmInterfaces"
        Me.TsmInterfaces.Size = New System.Drawing.Size(119, 36)
        Me.TsmInterfaces.Text = "Interfaces"
        '
        'TsmAirstream
        '
        Me.TsmAirstream.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmBuyline, Me.TsmCampaign})
        Me.TsmAirstream.Enabled = False
        Me.TsmAirstream.Image = My.Resources.Resources.breeze
        Me.TsmAirstream.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmAirstream.Name = "TsmAirstream"
        Me.TsmAirstream.Size = New System.Drawing.Size(191, 38)
        Me.TsmAirstream.Text = "Airstream"
        '
        'TsmBuyline
        '
        Me.TsmBuyline.Image = My.Resources.Resources.small_business
        Me.TsmBuyline.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmBuyline.Name = "TsmBuyline"
        Me.TsmBuyline.Size = New System.Drawing.Size(154, 38)
        Me.TsmBuyline.Tag = "0"
        Me.TsmBuyline.Text = "Buyline"
        '
        'TsmCampaign
        '
        Me.TsmCampaign.Image = My.Resources.Resources.cross_promotion_selling
        Me.TsmCampaign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmCampaign.Name = "TsmCampaign"
        Me.TsmCampaign.Size = New System.Drawing.Size(154, 38)
        Me.TsmCampaign.Tag = "1"
        Me.TsmCampaign.Text = "Campaign"
        '
        'TsmKnowledgebase
        '
        Me.TsmKnowledgebase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmStations})
        Me.TsmKnowledgebase.Image = My.Resources.Resources.brain
        Me.TsmKnowledgebase.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmKnowledgebase.Name = "TsmKnowledgebase"
        Me.TsmKnowledgebase.Size = New System.Drawing.Size(191, 38)
        Me.TsmKnowledgebase.Tag = ""
        Me.TsmKnowledgebase.Text = "Knowledgebase"
        '
        'TsmStations
        '
        Me.TsmStations.Image = My.Resources.Resources.videodisplay
        Me.TsmStations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmStations.Name = "TsmStations"
        Me.TsmStations.Size = New System.Drawing.Size(143, 38)
        Me.TsmStations.Tag = "8"
        Me.TsmStations.Text = "Stations"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(188, 6)
        '
        'TsmData
        '
        Me.TsmData.Image = My.Resources.Resources.database_table
        Me.TsmData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmData.Name = "TsmData"
        Me.TsmData.Size = New System.Drawing.Size(191, 38)
        Me.TsmData.Tag = "2"
        Me.TsmData.Text = "Data"
        '
        'TsmFile
        '
        Me.TsmFile.Image = My.Resources.Resources.file_manager
        Me.TsmFile.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmFile.Name = "TsmFile"
        Me.TsmFile.Size = New System.Drawing.Size(191, 38)
        Me.TsmFile.Tag = "4"
        Me.TsmFile.Text = "File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'TsmReport
        '
        Me.TsmReport.Image = My.Resources.Resources.report
        Me.TsmReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmReport.Name = "TsmReport"
        Me.TsmReport.Size = New System.Drawing.Size(191, 38)
        Me.TsmReport.Tag = "5"
        Me.TsmReport.Text = "Report"
        '
        'TsmViewer
        '
        Me.TsmViewer.Enabled = False
        Me.TsmViewer.Image = My.Resources.Resources.widescreen
        Me.TsmViewer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmViewer.Name = "TsmViewer"
        Me.TsmViewer.Size = New System.Drawing.Size(191, 38)
        Me.TsmViewer.Tag = "6"
        Me.TsmViewer.Text = "Viewer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(188, 6)
        '
        'TsmDatabases
        '
        Me.TsmDatabases.Image = My.Resources.Resources.server_database
        Me.TsmDatabases.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmDatabases.Name = "TsmDatabases"
        Me.TsmDatabases.Size = New System.Drawing.Size(191, 38)
        Me.TsmDatabases.Tag = "3"
        Me.TsmDatabases.Text = "Database"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(188, 6)
        '
        'TsmMailer
        '
        Me.TsmMailer.Image = My.Resources.Resources.mail_box
        Me.TsmMailer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmMailer.Name = "TsmMailer"
        Me.TsmMailer.Size = New System.Drawing.Size(191, 38)
        Me.TsmMailer.Tag = "7"
        Me.TsmMailer.Text = "Mailer"
        '
        'TsmCalulator
        '
        Me.TsmCalulator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsmCalulator.Image = My.Resources.Resources.calculator_black1
        Me.TsmCalulator.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmCalulator.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TsmCalulator.Name = "TsmCalulator"
        Me.TsmCalulator.Size = New System.Drawing.Size(44, 36)
        Me.TsmCalulator.Tag = ""
        '
        'TsmOptions
        '
        Me.TsmOptions.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmUser, Me.ToolStripSeparator2, Me.TsmGARDEZOUpdater, Me.TsmNetworkMapping, Me.ToolStripSeparator6, Me.TsmHelp})
        Me.TsmOptions.Image = My.Resources.Resources.setting_tools
        Me.TsmOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmOptions.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TsmOptions.Name = "TsmOptions"
        Me.TsmOptions.Size = New System.Drawing.Size(44, 36)
        Me.TsmOptions.Tag = ""
        '
        'TsmUser
        '
        Me.TsmUser.Image = My.Resources.Resources.group1
        Me.TsmUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmUser.Name = "TsmUser"
        Me.TsmUser.Size = New System.Drawing.Size(202, 38)
        Me.TsmUser.Text = "User"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'TsmGARDEZOUpdater
        '
        Me.TsmGARDEZOUpdater.Image = My.Resources.Resources.file_extension_exe
        Me.TsmGARDEZOUpdater.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TsmGARDEZOUpdater.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmGARDEZOUpdater.Name = "TsmGARDEZOUpdater"
        Me.TsmGARDEZOUpdater.Size = New System.Drawing.Size(202, 38)
        Me.TsmGARDEZOUpdater.Text = "GARDEZO Updater"
        '
        'TsmNetworkMapping
        '
        Me.TsmNetworkMapping.Image = My.Resources.Resources.folder_table
        Me.TsmNetworkMapping.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmNetworkMapping.Name = "TsmNetworkMapping"
        Me.TsmNetworkMapping.Size = New System.Drawing.Size(202, 38)
        Me.TsmNetworkMapping.Text = "Network Mapping"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(199, 6)
        '
        'TsmHelp
        '
        Me.TsmHelp.CheckOnClick = True
        Me.TsmHelp.Image = My.Resources.Resources.question1
        Me.TsmHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsmHelp.Name = "TsmHelp"
        Me.TsmHelp.Size = New System.Drawing.Size(202, 38)
        Me.TsmHelp.Text = "Help"
        '
        'SsStatus
        '
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 428)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1067, 22)
        Me.SsStatus.TabIndex = 2
        Me.SsStatus.Text = "StatusStrip1"
        '
        'TslStatus
        '
        Me.TslStatus.Name = "TslStatus"
        Me.TslStatus.Size = New System.Drawing.Size(48, 17)
        Me.TslStatus.Text = "Status"
        '
        'Calc
        '
        Me.Calc.Location = New System.Drawing.Point(652, 66)
        Me.Calc.Name = "Calc"
        Me.Calc.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.Calc.Size = New System.Drawing.Size(245, 251)
        Me.Calc.TabIndex = 3
        Me.Calc.Text = "Calc"
        Me.Calc.Visible = False
        '
        'GiUser
        '
        '
        '
        '
        Me.GiUser.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GiCalc
        '
        '
        '
        '
        Me.GiCalc.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GiHelp
        '
        '
        '
        '
        Me.GiHelp.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'PnlUser
        '
        Me.PnlUser.Controls.Add(Me.CmdOpenFolder)
        Me.PnlUser.Controls.Add(Me.CmdSaveFolder)
        Me.PnlUser.Controls.Add(Me.CmdClose)
        Me.PnlUser.Controls.Add(Me.CmdSave)
        Me.PnlUser.Controls.Add(Me.Label3)
        Me.PnlUser.Controls.Add(Me.CboTheme)
        Me.PnlUser.Controls.Add(Me.Label2)
        Me.PnlUser.Controls.Add(Me.TxtOpenDirectory)
        Me.PnlUser.Controls.Add(Me.Label1)
        Me.PnlUser.Controls.Add(Me.NudLeftLoc)
        Me.PnlUser.Controls.Add(Me.Label4)
        Me.PnlUser.Controls.Add(Me.NudTopLoc)
        Me.PnlUser.Controls.Add(Me.Label5)
        Me.PnlUser.Controls.Add(Me.TxtSaveDirectory)
        Me.PnlUser.Controls.Add(Me.Label6)
        Me.PnlUser.Controls.Add(Me.CboInterfaces)
        Me.PnlUser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlUser.Location = New System.Drawing.Point(6, 46)
        Me.PnlUser.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PnlUser.Name = "PnlUser"
        Me.PnlUser.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.PnlUser.Size = New System.Drawing.Size(544, 183)
        Me.PnlUser.TabIndex = 7
        Me.PnlUser.Text = "NuiPanel1"
        Me.PnlUser.UseCustomScrollBars = True
        Me.PnlUser.Visible = False
        '
        'CmdOpenFolder
        '
        Me.CmdOpenFolder.Image = My.Resources.Resources.folder_go
        Me.CmdOpenFolder.Location = New System.Drawing.Point(510, 121)
        Me.CmdOpenFolder.Name = "CmdOpenFolder"
        Me.CmdOpenFolder.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CmdOpenFolder.Size = New System.Drawing.Size(22, 20)
        Me.CmdOpenFolder.TabIndex = 15
        Me.CmdOpenFolder.UseVisualStyleBackColor = False
        '
        'CmdSaveFolder
        '
        Me.CmdSaveFolder.Image = My.Resources.Resources.folder_go
        Me.CmdSaveFolder.Location = New System.Drawing.Point(509, 74)
        Me.CmdSaveFolder.Name = "CmdSaveFolder"
        Me.CmdSaveFolder.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CmdSaveFolder.Size = New System.Drawing.Size(22, 20)
        Me.CmdSaveFolder.TabIndex = 14
        Me.CmdSaveFolder.UseVisualStyleBackColor = False
        '
        'CmdClose
        '
        Me.CmdClose.Location = New System.Drawing.Point(282, 146)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CmdClose.Size = New System.Drawing.Size(101, 27)
        Me.CmdClose.TabIndex = 13
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(141, 146)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CmdSave.Size = New System.Drawing.Size(101, 27)
        Me.CmdSave.TabIndex = 12
        Me.CmdSave.Text = "Save"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(374, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Theme"
        '
        'CboTheme
        '
        Me.CboTheme.Items.AddRange(New Object() {New Nevron.UI.WinForm.Controls.NListBoxItem("Aqua", -1, False, 0, New System.Drawing.Size(0, 0)), New Nevron.UI.WinForm.Controls.NListBoxItem("TBD", -1, False, 0, New System.Drawing.Size(0, 0))})
        Me.CboTheme.ListProperties.CheckBoxDataMember = ""
        Me.CboTheme.ListProperties.DataSource = Nothing
        Me.CboTheme.ListProperties.DisplayMember = ""
        Me.CboTheme.Location = New System.Drawing.Point(377, 29)
        Me.CboTheme.Name = "CboTheme"
        Me.CboTheme.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CboTheme.Size = New System.Drawing.Size(155, 21)
        Me.CboTheme.TabIndex = 10
        Me.CboTheme.Text = "NComboBox2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Default Open Location"
        '
        'TxtOpenDirectory
        '
        Me.TxtOpenDirectory.Location = New System.Drawing.Point(16, 121)
        Me.TxtOpenDirectory.Name = "TxtOpenDirectory"
        Me.TxtOpenDirectory.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.TxtOpenDirectory.Size = New System.Drawing.Size(490, 19)
        Me.TxtOpenDirectory.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(283, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Left Position"
        '
        'NudLeftLoc
        '
        Me.NudLeftLoc.Location = New System.Drawing.Point(282, 30)
        Me.NudLeftLoc.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NudLeftLoc.Minimum = New Decimal(New Integer() {3000, 0, 0, -2147483648})
        Me.NudLeftLoc.Name = "NudLeftLoc"
        Me.NudLeftLoc.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.NudLeftLoc.Size = New System.Drawing.Size(88, 20)
        Me.NudLeftLoc.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(180, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Top Position"
        '
        'NudTopLoc
        '
        Me.NudTopLoc.Location = New System.Drawing.Point(179, 30)
        Me.NudTopLoc.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NudTopLoc.Minimum = New Decimal(New Integer() {3000, 0, 0, -2147483648})
        Me.NudTopLoc.Name = "NudTopLoc"
        Me.NudTopLoc.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.NudTopLoc.Size = New System.Drawing.Size(88, 20)
        Me.NudTopLoc.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Default Save Location"
        '
        'TxtSaveDirectory
        '
        Me.TxtSaveDirectory.Location = New System.Drawing.Point(15, 75)
        Me.TxtSaveDirectory.Name = "TxtSaveDirectory"
        Me.TxtSaveDirectory.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.TxtSaveDirectory.Size = New System.Drawing.Size(491, 19)
        Me.TxtSaveDirectory.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Interfaces"
        '
        'CboInterfaces
        '
        Me.CboInterfaces.ListProperties.CheckBoxDataMember = ""
        Me.CboInterfaces.ListProperties.DataSource = Nothing
        Me.CboInterfaces.ListProperties.DisplayMember = ""
        Me.CboInterfaces.Location = New System.Drawing.Point(15, 30)
        Me.CboInterfaces.Name = "CboInterfaces"
        Me.CboInterfaces.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.CboInterfaces.Size = New System.Drawing.Size(142, 21)
        Me.CboInterfaces.TabIndex = 0
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 450)
        Me.Controls.Add(Me.PnlUser)
        Me.Controls.Add(Me.Calc)
        Me.Controls.Add(Me.SsStatus)
        Me.Controls.Add(Me.MsMain)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MsMain
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmMain"
        Me.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2007Blue
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MsMain.ResumeLayout(False)
        Me.MsMain.PerformLayout()
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        CType(Me.Calc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlUser.ResumeLayout(False)
        Me.PnlUser.PerformLayout()
        CType(Me.NudLeftLoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudTopLoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents SsStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents Calc As Nevron.UI.WinForm.Controls.NCalculator
    Friend WithEvents GiUser As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GiCalc As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GiHelp As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents TslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsmInterfaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmAirstream As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmBuyline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmCampaign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmDatabases As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmCalulator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlUser As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents CmdSaveFolder As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdClose As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdSave As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboTheme As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtOpenDirectory As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NudLeftLoc As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NudTopLoc As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSaveDirectory As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboInterfaces As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents CmdOpenFolder As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents TsmKnowledgebase As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TsmMailer As ToolStripMenuItem
    Friend WithEvents TsmStations As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ServiceController1 As ServiceProcess.ServiceController
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TsmGARDEZOUpdater As ToolStripMenuItem
    Friend WithEvents TsmNetworkMapping As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
End Class
