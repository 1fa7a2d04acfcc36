<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBuyline
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBuyline))
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl()
        Me.NTabPage1 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.NTabPage2 = New Nevron.UI.WinForm.Controls.NTabPage()
        Me.SsStatus.SuspendLayout()
        Me.NTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SsStatus
        '
        Me.SsStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SsStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TslOpenDir, Me.TslSaveDir, Me.TslStatus, Me.TspStatus})
        Me.SsStatus.Location = New System.Drawing.Point(0, 428)
        Me.SsStatus.Name = "SsStatus"
        Me.SsStatus.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SsStatus.Size = New System.Drawing.Size(1067, 22)
        Me.SsStatus.TabIndex = 3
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
        Me.NTabControl1.Controls.Add(Me.NTabPage1)
        Me.NTabControl1.Controls.Add(Me.NTabPage2)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.NTabControl1.Name = "NTabControl1"
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.Size = New System.Drawing.Size(1067, 119)
        Me.NTabControl1.TabFitMode = Nevron.UI.WinForm.Controls.TabFitMode.Shrink
        Me.NTabControl1.TabIndex = 6
        '
        'NTabPage1
        '
        Me.NTabPage1.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage1.Name = "NTabPage1"
        Me.NTabPage1.Size = New System.Drawing.Size(1059, 86)
        Me.NTabPage1.TabIndex = 1
        Me.NTabPage1.Text = "NTabPage1"
        '
        'NTabPage2
        '
        Me.NTabPage2.Location = New System.Drawing.Point(4, 29)
        Me.NTabPage2.Name = "NTabPage2"
        Me.NTabPage2.Size = New System.Drawing.Size(1059, 86)
        Me.NTabPage2.TabIndex = 2
        Me.NTabPage2.Text = "NTabPage2"
        '
        'FrmBuyer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 450)
        Me.Controls.Add(Me.NTabControl1)
        Me.Controls.Add(Me.SsStatus)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmBuyer"
        Me.Text = "ZenbeTor Buyer  Interface"
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.NTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SsStatus As StatusStrip
    Friend WithEvents TslOpenDir As ToolStripStatusLabel
    Friend WithEvents TslSaveDir As ToolStripStatusLabel
    Friend WithEvents TslStatus As ToolStripStatusLabel
    Friend WithEvents TspStatus As ToolStripProgressBar
    Friend WithEvents NTabControl1 As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents NTabPage1 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents NTabPage2 As Nevron.UI.WinForm.Controls.NTabPage
End Class
