<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFrmDateRange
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
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.CmdAddDateRange = New Nevron.UI.WinForm.Controls.NButton()
        Me.CmdClose = New Nevron.UI.WinForm.Controls.NButton()
        Me.LblDateRange = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.MonthCalendar1.CalendarDimensions = New System.Drawing.Size(2, 1)
        Me.MonthCalendar1.FirstDayOfWeek = System.Windows.Forms.Day.Monday
        Me.MonthCalendar1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar1.Location = New System.Drawing.Point(6, 32)
        Me.MonthCalendar1.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.MonthCalendar1.MaxSelectionCount = 365
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.RightToLeftLayout = True
        Me.MonthCalendar1.ScrollChange = 1
        Me.MonthCalendar1.ShowToday = False
        Me.MonthCalendar1.ShowTodayCircle = False
        Me.MonthCalendar1.ShowWeekNumbers = True
        Me.MonthCalendar1.TabIndex = 0
        Me.MonthCalendar1.TitleBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.MonthCalendar1.TitleForeColor = System.Drawing.SystemColors.ButtonFace
        '
        'CmdAddDateRange
        '
        Me.CmdAddDateRange.Image = My.Resources.Resources.add
        Me.CmdAddDateRange.Location = New System.Drawing.Point(435, 1)
        Me.CmdAddDateRange.Name = "CmdAddDateRange"
        Me.CmdAddDateRange.Size = New System.Drawing.Size(31, 25)
        Me.CmdAddDateRange.TabIndex = 1
        Me.CmdAddDateRange.UseVisualStyleBackColor = False
        '
        'CmdClose
        '
        Me.CmdClose.Image = My.Resources.Resources.cross
        Me.CmdClose.Location = New System.Drawing.Point(469, 1)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(31, 25)
        Me.CmdClose.TabIndex = 2
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'LblDateRange
        '
        Me.LblDateRange.AutoSize = True
        Me.LblDateRange.Location = New System.Drawing.Point(12, 10)
        Me.LblDateRange.Name = "LblDateRange"
        Me.LblDateRange.Size = New System.Drawing.Size(0, 13)
        Me.LblDateRange.TabIndex = 3
        '
        'CFrmDateRange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(503, 197)
        Me.Controls.Add(Me.LblDateRange)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdAddDateRange)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CFrmDateRange"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CFrmDateRange"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MonthCalendar1 As MonthCalendar
    Friend WithEvents CmdAddDateRange As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdClose As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents LblDateRange As Label
End Class
