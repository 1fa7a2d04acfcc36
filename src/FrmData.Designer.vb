<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmData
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
        Me.SsStatus = New System.Windows.Forms.StatusStrip()
        Me.TslOpenDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslSaveDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.SsStatus.SuspendLayout()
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
        'FrmData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 450)
        Me.Controls.Add(Me.SsStatus)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmData"
        Me.Text = "ZenbeTor Data Interface"
        Me.SsStatus.ResumeLayout(False)
        Me.SsStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SsStatus As StatusStrip
    Friend WithEvents TslOpenDir As ToolStripStatusLabel
    Friend WithEvents TslSaveDir As ToolStripStatusLabel
    Friend WithEvents TslStatus As ToolStripStatusLabel
    Friend WithEvents TspStatus As ToolStripProgressBar
End Class
