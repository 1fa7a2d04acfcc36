' Restores the form's saved position on load, sets up its controls, and routes the save-directory
' click and every file-watcher change to shared handlers; the position is saved again when the
' form closes.
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub FrmFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormLoc(Me)

        InitControls()
        AddHandler TslSaveDir.Click, AddressOf TslDir_Click
        AddHandler FswFileList.Changed, AddressOf FswChanged
        AddHandler FswFileList.Deleted, AddressOf FswChanged
        AddHandler FswFileList.Created, AddressOf FswChanged
        ' Renamed passes RenamedEventArgs, a subclass of FileSystemEventArgs, so one FswChanged
        ' signature serves all four watcher events.
        AddHandler FswFileList.Renamed, AddressOf FswChanged

    End Sub

    Private Sub FrmFile_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveFormLoc(Me)
    End Sub
End Class
