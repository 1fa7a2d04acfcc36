' Reads this form's permission and directory settings from _DrUserInfo, restores and saves its
' position, opens either directory label in Explorer, and drives the status text and progress bar
' through UpdateStatus.
Imports System.ComponentModel

Public Class FrmViewer
    Dim StrUserPerm As String
    Private Sub FrmViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitControls()
        SetFormLoc(Me)
        ' The save label reuses the open label's handler, which Handles wires only to TslOpenDir.
        AddHandler TslSaveDir.Click, AddressOf TslDir_Click

    End Sub

    Private Sub FrmViewer_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        SaveFormLoc(Me)

    End Sub

    Private Sub InitControls()
        ' Each column key is the form Name plus a suffix, such as FrmViewer_perm.
        StrUserPerm = CStr(_DrUserInfo(Name & "_perm"))
        TslOpenDir.Text = CStr(_DrUserInfo(Name & "_open"))
        TslSaveDir.Text = CStr(_DrUserInfo(Name & "_save"))
        TslStatus.Visible = True
    End Sub

    Private Sub UpdateStatus(StrMsg As String, Optional IntCurIndex As Integer = 0, Optional IntMaxIndex As Integer = 0)
        If StrMsg <> "" Then
            If TslStatus.Visible = False Then
                TslStatus.Visible = True
            End If
            TslStatus.Text = StrMsg
            If IntMaxIndex <> 0 Then
                ' The maximum is set only when the index is 1, so a run must start at 1; (msg, 1,
                ' 10) sets maximum 10, then (msg, 5, 10) just moves the value to 5.
                If IntCurIndex = 1 Then
                    TspStatus.Maximum = IntMaxIndex
                    TspStatus.Visible = True
                End If
                TspStatus.Value = IntCurIndex
            End If
        Else
            ' An empty message hides and resets both the label and the bar.
            TslStatus.Text = ""
            TslStatus.Visible = False
            TspStatus.Visible = False
            TspStatus.Maximum = 0
            TspStatus.Value = 0
        End If
        SsStatus.Refresh()
        ' This lets the bar repaint while a caller loops on the UI thread.
        Application.DoEvents()
    End Sub

    Private Sub TslDir_Click(sender As Object, e As EventArgs) Handles TslOpenDir.Click
        System.Diagnostics.Process.Start("explorer.exe", CStr(sender.Text))

    End Sub

End Class
