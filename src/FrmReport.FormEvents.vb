' Handles the report form's load and closing: load sets up controls, position and extra handlers,
' and closing saves the position and writes the schedule grid to a shared text file, or deletes
' that file if the grid is empty.
Imports System.ComponentModel
Imports System.IO
Imports Nevron.UI.WinForm.Controls

Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub FrmReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitControls()
        ModSubs.SetFormLoc(Me)

        AddHandler TslSaveDir.Click, AddressOf TslDir_Click
        AddHandler TxtExportFilename.MouseHover, AddressOf TextBoxMouseHover

    End Sub

    Private Sub FrmReport_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        ModSubs.SaveFormLoc(Me)
        If DgvSchedule.RowCount <> 0 Then
            ModSubs.SaveDataGridRows(DgvSchedule, ModSubMain._StrProgShareDirectory & "Report_Scheduler.txt", False, True)
        Else
            ' Without this, rows cleared from the grid would stay in the file.
            If File.Exists(ModSubMain._StrProgShareDirectory & "Report_Scheduler.txt") Then File.Delete(ModSubMain._StrProgShareDirectory & "Report_Scheduler.txt")
        End If
    End Sub

End Class
