' Main window: on load it sets up the frame, theme and title, compares the version stored in
' prgdet with the running build, and wires the interface menu items to one handler that opens the
' matching child form. A settings panel lets the user pick an interface in CboInterfaces and edit
' its open folder, save folder and window position. These values live in the shared _DrUserInfo
' row as columns named frm<interface>_open, _save and _loc. The folder buttons change them in
' memory only, and CmdSave writes them back to the _user table. The "All" entry applies one set of
' values to every listed interface.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports Nevron.Presentation
Imports Nevron.UI
Imports Nevron.UI.WinForm
Imports Nevron.UI.WinForm.Controls
Public Class FrmMain
    ''' <summary>
    ''' Main runs first because InitControls and the status line read _DrUserInfo and _DtPrgDet,
    ''' which must be populated by then. The nine interface menu items below all share
    ''' MsItemClicked_Click, which tells them apart by their Tag.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Main()
        InitControls()
        SetFormLoc(Me)


        'Menu handlers
        AddHandler TsmBuyline.Click, AddressOf MsItemClicked_Click
        AddHandler TsmCampaign.Click, AddressOf MsItemClicked_Click
        AddHandler TsmData.Click, AddressOf MsItemClicked_Click
        AddHandler TsmDatabases.Click, AddressOf MsItemClicked_Click
        AddHandler TsmFile.Click, AddressOf MsItemClicked_Click
        AddHandler TsmReport.Click, AddressOf MsItemClicked_Click
        AddHandler TsmViewer.Click, AddressOf MsItemClicked_Click
        AddHandler TsmStations.Click, AddressOf MsItemClicked_Click
        AddHandler TsmMailer.Click, AddressOf MsItemClicked_Click

        ' Requires a fullname column in the user row; the same value identifies the row in
        ' CmdSave's UPDATE.
        TslStatus.Text = "Welcome Back " & _DrUserInfo.Item("fullname").ToString()

    End Sub
    Private Sub FrmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Stores this window's position on close, pairing with SetFormLoc at load.
        SaveFormLoc(Me)
    End Sub

#Region "Program Option"
    Private Sub CboInterfaces_LostFocus(sender As Object, e As EventArgs) Handles CboInterfaces.LostFocus
        ' Loads the fields only when the typed text names an interface whose columns exist. For
        ' example, "Report" reads frmreport_open, frmreport_save and frmreport_loc.
        If Trim(CboInterfaces.Text) <> "" And Trim(CboInterfaces.Text) <> "All" AndAlso _DrUserInfo.Table.Columns.Contains("frm" & LCase(Trim(CboInterfaces.Text)) & "_open") Then
            TxtOpenDirectory.Text = _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_open").ToString
            TxtSaveDirectory.Text = _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_save").ToString
            ' The _loc value is a comma list whose first two parts are top and left; a third part
            ' is kept by CmdSave but not shown here.
            Dim StrLoc = Split(_DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_loc").ToString, ",")
            NudTopLoc.Text = StrLoc(0)
            NudLeftLoc.Text = StrLoc(1)

        ElseIf Trim(CboInterfaces.Text) <> "All" Then


        End If
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        ' All three fields must be filled in before anything is written, otherwise only the
        ' message at the end is shown.
        If Trim(CboInterfaces.Text) <> "" And TxtOpenDirectory.Text <> "" And TxtSaveDirectory.Text <> "" Then
            ' The row is matched by fullname, with single quotes doubled so the name stays inside
            ' the SQL literal; {UPDPARAM} is replaced once the SET list is built.
            Dim StrUpdobject As String = "UPDATE _user SET {UPDPARAM} WHERE fullname = '" & Replace(_DrUserInfo.Item("fullname").ToString, "'", "''") & "'"
            Dim StrUpdParam As String = ""
            Dim StrFrm As String = ""
            Dim FcolOpenForms = My.Application.OpenForms

            If Trim(CboInterfaces.Text) <> "" And Trim(CboInterfaces.Text) <> "All" Then
                StrFrm = "frm" & LCase(Trim(CboInterfaces.Text))

                ' If the chosen interface is open, the user must close it before its settings
                ' change. Answering No abandons the save with nothing written.
                For FrmIndex = 0 To FcolOpenForms.Count - 1
                    If LCase(FcolOpenForms(FrmIndex).Name) = StrFrm Then
                        If MsgBox(Trim(CboInterfaces.Text) & " Interface is open Close the interface?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = MsgBoxResult.Yes Then
                            FcolOpenForms(FrmIndex).Close()
                            Exit For
                        Else
                            Exit Sub
                        End If
                    End If
                Next

                _DrUserInfo.Item(StrFrm & "_open") = TxtOpenDirectory.Text
                _DrUserInfo.Item(StrFrm & "_save") = TxtSaveDirectory.Text

                ' Only top and left are replaced and the third part is carried over. For example,
                ' "120,40,1" with top 300 and left 50 becomes "300,50,1". A stored value with
                ' fewer than three parts has no StrLoc(2).
                Dim StrLoc = Split(_DrUserInfo.Item(StrFrm & "_loc").ToString, ",")
                _DrUserInfo.Item(StrFrm & "_loc") = NudTopLoc.Text & "," & NudLeftLoc.Text & "," & StrLoc(2)

                ' Each column assignment ends in a comma, because the theme assignment is always
                ' appended last to complete the SET list.
                StrUpdParam = StrFrm & "_open = '" & Replace(_DrUserInfo.Item(StrFrm & "_open").ToString, "'", "''") & "'," & StrFrm & "_save = '" & Replace(_DrUserInfo.Item(StrFrm & "_save").ToString, "'", "''") & "'," & StrFrm & "_loc = '" & Replace(_DrUserInfo.Item(StrFrm & "_loc").ToString, "'", "''") & "',"
            ElseIf Trim(CboInterfaces.Text) = "All" Then
                ' Starts at 1 to skip "All", which InitControls adds at index 0; every other item
                ' gets the same folders and position.
                For counter = 1 To (CboInterfaces.Items.Count - 1)

                    StrFrm = "frm" & LCase(Trim(CboInterfaces.Items(counter).Text))

                    For FrmIndex = 0 To FcolOpenForms.Count - 1
                        If LCase(FcolOpenForms(FrmIndex).Name) = StrFrm Then
                            If MsgBox(Trim(CboInterfaces.Text) & " Interface is open is open Close the interface", MsgBoxStyle.YesNo, "GARDEZO Information Message") = MsgBoxResult.Yes Then
                                FcolOpenForms(FrmIndex).Close()
                                Exit For
                            Else
                                ' Answering No here stops the whole save. Rows for interfaces
                                ' handled in earlier passes keep their new in-memory values, but
                                ' no UPDATE is sent.
                                Exit Sub
                            End If
                        End If
                    Next

                    _DrUserInfo.Item(StrFrm & "_open") = TxtOpenDirectory.Text
                    _DrUserInfo.Item(StrFrm & "_save") = TxtSaveDirectory.Text

                    Dim StrLoc = Split(_DrUserInfo.Item(StrFrm & "_loc").ToString, ",")
                    _DrUserInfo.Item(StrFrm & "_loc") = NudTopLoc.Text & "," & NudLeftLoc.Text & "," & StrLoc(2)

                    StrUpdParam = StrUpdParam & StrFrm & "_open = '" & Replace(_DrUserInfo.Item(StrFrm & "_open").ToString, "'", "''") & "'," & StrFrm & "_save = '" & Replace(_DrUserInfo.Item(StrFrm & "_save").ToString, "'", "''") & "'," & StrFrm & "_loc = '" & Replace(_DrUserInfo.Item(StrFrm & "_loc").ToString, "'", "''") & "',"

                Next
            End If

            ' The theme is stored as the combo index, which InitControls reads back with Val.
            StrUpdobject = Replace(StrUpdobject, "{UPDPARAM}", StrUpdParam & "theme = '" & CboTheme.SelectedIndex & "'")
            QueryDatabaseData(StrUpdobject, _StrDADSQLCon)
            ' Saved values are not applied to forms already created, hence the restart notice.
            MsgBox("Changes will take effect after program restart.", MsgBoxStyle.Information, "ZenbeTor Interface Information")

        Else
            MsgBox("All fields must be populated before saving.", MsgBoxStyle.Information, "GARDEZO Information Message")
        End If
    End Sub

    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        PnlUser.Visible = False
    End Sub

#End Region

#Region "Menu Option"
    Private Sub TsmCalulator_Click(sender As Object, e As EventArgs) Handles TsmCalulator.Click
        Calc.Visible = Not Calc.Visible
    End Sub

    Private Sub TsmUser_Click(sender As Object, e As EventArgs) Handles TsmUser.Click
        PnlUser.Visible = Not PnlUser.Visible
    End Sub

    Private Sub TsmGARDEZOUpdater_Click(sender As Object, e As EventArgs) Handles TsmGARDEZOUpdater.Click
        Process.Start(Application.StartupPath & "\GARDEZOUpdater.exe")
    End Sub

    Private Sub TsmNetworkMapping_Click(sender As Object, e As EventArgs) Handles TsmNetworkMapping.Click
        Process.Start(Application.StartupPath & "\NetworkMapping.exe")
    End Sub

#End Region

    Private Sub CmdSaveFolder_Click(sender As Object, e As EventArgs) Handles CmdSaveFolder.Click
        Dim tfolderDlg As New FolderBrowserDialog
        tfolderDlg.SelectedPath = TxtSaveDirectory.Text
        tfolderDlg.ShowDialog(Me)
        ' A backslash is appended to the chosen folder. If the dialog is cancelled, SelectedPath
        ' keeps the preset text from the box.
        TxtSaveDirectory.Text = tfolderDlg.SelectedPath & "\"

        ' Only updates the in-memory user row; CmdSave is what sends the values to the database.
        If Trim(CboInterfaces.Text) <> "" And Trim(CboInterfaces.Text) <> "All" AndAlso _DrUserInfo.Table.Columns.Contains("frm" & LCase(Trim(CboInterfaces.Text)) & "_open") Then

            _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_save") = TxtSaveDirectory.Text
        ElseIf Trim(CboInterfaces.Text) = "All" Then
            For counter = 1 To (CboInterfaces.Items.Count - 1)
                _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Items(counter).Text)) & "_save") = TxtSaveDirectory.Text
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CmdSaveFolder_Click for the open directory and the _open columns.
    ''' </summary>
    Private Sub CmdOpenFolder_Click(sender As Object, e As EventArgs) Handles CmdOpenFolder.Click
        Dim tfolderDlg As New FolderBrowserDialog
        tfolderDlg.SelectedPath = TxtOpenDirectory.Text
        tfolderDlg.ShowDialog(Me)
        TxtOpenDirectory.Text = tfolderDlg.SelectedPath & "\"

        If Trim(CboInterfaces.Text) <> "" And Trim(CboInterfaces.Text) <> "All" AndAlso _DrUserInfo.Table.Columns.Contains("frm" & LCase(Trim(CboInterfaces.Text)) & "_open") Then
            _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_open") = TxtOpenDirectory.Text
        ElseIf Trim(CboInterfaces.Text) = "All" Then
            For counter = 1 To (CboInterfaces.Items.Count - 1)
                _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Items(counter).Text)) & "_open") = TxtOpenDirectory.Text
            Next
        End If

    End Sub

    Private Sub InitControls()
        Dim FntCaption As Font = New Font("Verdana", 9, FontStyle.Bold)
        Dim NfaCaption As New NFrameAppearance
        NfaCaption.CaptionFont = FntCaption
        NfaCaption.CaptionHeight = 15
        Me.FrameAppearance = NfaCaption

        ' Val yields 0 for an empty or non-numeric theme value, so such a row selects the first
        ' theme.
        CboTheme.SelectedIndex = CInt(Val(_DrUserInfo.Item("theme").ToString)) 'Theme

        Me.Text = "ZenbeTor Interface Version(" & Application.ProductVersion & ")"

        ' Item order matters: index 0 is "All", which the save and folder loops skip by starting
        ' at 1.
        CboInterfaces.Items.AddRange(Split("All,Buyer,Campaign,Data,Database,File,Report,Viewer,Mailer,Stations", ","))
        ' Takes the first prgdet row of type VERSION; with no such row, indexing (0) throws.
        Dim StrInVersion = _DtPrgDet.Select("type = 'VERSION'")(0).Item("disptext").ToString

        ' Only the devadmin account publishes. It copies the executables to the share, then writes
        ' its own version into prgdet. After that, clients running another version are prompted
        ' to update.
        If StrInVersion <> Application.ProductVersion And _DrUserInfo.Item("usrname").ToString = "devadmin" Then

            ' If the share folder is not reachable, a script is started to connect it. The code
            ' then waits a fixed 15 seconds before copying.
            If FileIO.FileSystem.DirectoryExists("\\files.example@SSL@2078\DavWWWRoot\public_html\daapi\") = False Then
                Process.Start("D:\files.example Secure WebDisk.vbs")
                Thread.Sleep(15000)
            End If

            FileSystem.FileCopy(Application.StartupPath & "\ZenbeTor Interface.exe", "\\files.example@SSL@2078\DavWWWRoot\public_html\daapi\ZenbeTor Interface.exe")
            FileSystem.FileCopy("D:\Projects\GARDEZOUpdater\bin\Debug\GARDEZOUpdater.exe", "\\files.example@SSL@2078\DavWWWRoot\public_html\daapi\GARDEZOUpdater.exe")
            FileSystem.FileCopy("D:\Projects\NetworkMapping\bin\Debug\NetworkMapping.exe", "\\files.example@SSL@2078\DavWWWRoot\public_html\daapi\NetworkMapping.exe")

            ' Recording the running version makes both values equal, so this branch does not run
            ' again until the build changes.
            QueryDatabaseData("UPDATE prgdet SET disptext = '" & Application.ProductVersion & "' WHERE type = 'VERSION'", _StrDADSQLCon)

        ElseIf StrInVersion <> Application.ProductVersion Then
            ' The title flags the mismatch whether or not the user accepts the update.
            Me.Text = "ZenbeTor Interface Version(Update Available!!!)"
            If MsgBox("A new version is ready, would you like to update?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = MsgBoxResult.Yes Then
                Process.Start("C:\Program Files (x86)\ZenbeTor Interface\GARDEZOUpdater.exe")
            End If

        End If

    End Sub

    Private Sub MsItemClicked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Starts as a new blank form and is replaced by the form matched in the Select Case; a Tag
        ' outside "0" to "8" leaves the blank form to be shown.
        Dim FrmnForm As New Nevron.UI.WinForm.Controls.NForm
        Dim TsmItemClicked As ToolStripMenuItem

        TsmItemClicked = DirectCast(sender, ToolStripMenuItem)
        ' Each Tag is a string index into the interfaces. For example, Tag "3" opens FrmDatabase.
        Select Case TsmItemClicked.Tag
            Case "0"
                FrmnForm = FrmBuyline
            Case "1"
                FrmnForm = FrmCampaign
            Case "2"
                FrmnForm = FrmData
            Case "3"
                FrmnForm = FrmDatabase
            Case "4"
                FrmnForm = FrmFile
            Case "5"
                FrmnForm = FrmReport
            Case "6"
                FrmnForm = FrmViewer
            Case "7"
                FrmnForm = FrmMailer
            Case "8"
                FrmnForm = FrmStations
        End Select

        Try
            TslStatus.Text = "Opening " & FrmnForm.Text
            ' The refresh repaints the status strip at once, so the "Opening" text is visible
            ' while the child form loads.
            SsStatus.Refresh()

            ' Passing Me makes this window the owner of the child form.
            FrmnForm.Show(Me)

            TslStatus.Text = ""
        Catch ex As Exception
            ' Any exception from showing the form is reduced to this status text, and the refresh
            ' below repaints it.
            TslStatus.Text = "Failed Opening " & FrmnForm.Text
        End Try
        SsStatus.Refresh()
    End Sub

    ''' <summary>
    ''' Same lookup as the LostFocus handler but without the column-existence check; it runs
    ''' whenever the selection changes.
    ''' </summary>
    Private Sub CboInterfaces_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboInterfaces.SelectedIndexChanged
        If Trim(CboInterfaces.Text) <> "" And Trim(CboInterfaces.Text) <> "All" Then
            TxtOpenDirectory.Text = _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_open").ToString
            TxtSaveDirectory.Text = _DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_save").ToString
            Dim StrLoc = Split(_DrUserInfo.Item("frm" & LCase(Trim(CboInterfaces.Text)) & "_loc").ToString, ",")
            NudTopLoc.Text = StrLoc(0)
            NudLeftLoc.Text = StrLoc(1)

        ElseIf Trim(CboInterfaces.Text) <> "All" Then


        End If

    End Sub
End Class
