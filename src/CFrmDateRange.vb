''' <summary>
''' Pop-up form that lets the user pick a calendar range and send it to the caller's combo box.
''' ShowAsDialog opens it under that combo and binds it, so call it before adding ranges. On load
''' the calendar preselects seven days starting at GetWeekOf(Now, "").
''' </summary>
Public Class CFrmDateRange
    Inherits Nevron.UI.WinForm.Controls.NForm


    Dim CboFillDateRange As New Nevron.UI.WinForm.Controls.NComboBox
    Private Sub CmdAddDateRange_Click(sender As Object, e As EventArgs) Handles CmdAddDateRange.Click
        ' Both dates are turned into text by concatenation and joined by a hyphen, with no spaces.
        Dim sdateToAdd As String = MonthCalendar1.SelectionRange.Start & "-" & MonthCalendar1.SelectionRange.End
        CheckDupComboValue(CboFillDateRange, sdateToAdd)


    End Sub

    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        Close()
    End Sub

    Private Sub CFrmDateRange_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim SelRange As System.Windows.Forms.SelectionRange = New System.Windows.Forms.SelectionRange()
        SelRange.Start = GetWeekOf(Now, "")
        ' Adding six days to the start gives seven days, counting both ends.
        SelRange.End = GetWeekOf(Now, "").AddDays(6)
        MonthCalendar1.SelectionRange = SelRange
        MonthCalendar1.Refresh()
        LblDateRange.Text = MonthCalendar1.SelectionRange.Start & " To " & MonthCalendar1.SelectionRange.End
    End Sub


    Public Sub ShowAsDialog(ByVal FrmCalling As Nevron.UI.WinForm.Controls.NForm, ByVal PnlDateSelect As Nevron.UI.WinForm.Controls.NUIPanel, ByVal CboDateRanges As Nevron.UI.WinForm.Controls.NComboBox)
        Me.Show(FrmCalling)

        Me.CboFillDateRange = CboDateRanges
        ' The form's offset plus the panel's and combo's offsets give the combo's position; the
        ' extra 25 puts the form just below the combo's top edge.
        Me.Top = FrmCalling.Top + PnlDateSelect.Top + CboDateRanges.Top + 25
        Me.Left = FrmCalling.Left + PnlDateSelect.Left + CboDateRanges.Left

    End Sub
End Class
