Imports System.ComponentModel

''' <summary>
''' The Data interface: a plain screen with its folder links, opened from Interfaces (Tag "2").
''' </summary>
Public Class FrmData
    Private Sub FrmData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TslOpenDir.Text = CStr(_DrUserInfo(Name & "_open"))
        TslSaveDir.Text = CStr(_DrUserInfo(Name & "_save"))
        SetFormLoc(Me)
    End Sub

    Private Sub FrmData_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        SaveFormLoc(Me)
    End Sub

    Private Sub TslDir_Click(sender As Object, e As EventArgs) Handles TslOpenDir.Click, TslSaveDir.Click
        Process.Start("explorer.exe", CStr(sender.Text))
    End Sub
End Class
