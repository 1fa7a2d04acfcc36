' Handles the screen events and runs the file-processing routines for this form. InitControls
' reads per-user directories from _DrUserInfo, fills the process dropdown from FILEPROC rows in
' _DtPrgDet, and loads the file list. Choosing a process stores its row in DrCurProc and may
' propose a timestamped export name. ConcatenateFiles and Source_PassLead read the files in
' ClstSelectedFiles into DataTables with ReadFileToTable and write one output file.
' UpdateRespdetIdDetail reads a post-back file and writes posttime details onto respdet rows
' through QueryDatabaseData. Every long loop reports through UpdateStatus, which also pumps the
' message loop.
Imports System.IO
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO
Imports Nevron.UI

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' Runs when the dropdown loses focus, so typed text is handled as well as a picked item. Empty
    ''' text returns before DrCurProc or the export name is touched.
    ''' </summary>
    Private Sub CboProcType_LostFocus(sender As Object, e As EventArgs) Handles CboProcType.LostFocus
        Dim StrFilePrefix As String

        If CboProcType.Text = "" Then Return

        ' The selected text must match a FILEPROC row's disptext, and the first such row is used.
        ' A text with no matching row leaves the process as it was.
        Dim ADrProc() As DataRow = _DtPrgDet.Select("type = 'FILEPROC' AND disptext = '" & Replace(CboProcType.Text, "'", "''") & "'")
        If ADrProc.Length = 0 Then Return
        DrCurProc = ADrProc(0)

        StrFilePrefix = DrCurProc.Item("prgcnst").ToString

        ' Only the CONCAT and ASLD prefixes propose a name, and any other prefix leaves the
        ' current export filename unchanged. The stamp has 12 digits (year, month, day, hour,
        ' minute), so both names end in 12 digits and ".csv".
        Select Case StrFilePrefix
            Case "CONCAT"
                TxtExportFilename.Text = "Concatenated_File_" & Format(Now, "yyyyMMddHHmm") & ".csv"
            Case "ASLD"
                TxtExportFilename.Text = "ActiveStyle_PassLead_" & Format(Now, "yyyyMMddHHmm") & ".csv"

        End Select 'StrFilePrefix

    End Sub

    Private Sub CmdShowDir_Click(sender As Object, e As EventArgs) Handles CmdShowDir.Click

        SetDirectory(Me, TxtSaveDirectory, "_open")

    End Sub

    Private Sub CmdProcess_Click(sender As Object, e As EventArgs) Handles CmdProcess.Click

        RunProcess()

    End Sub

    Private Sub CmdShowDateDlg_Click(sender As Object, e As EventArgs) Handles CmdShowDateDlg.Click

        CFrmDateRange.ShowAsDialog(Me, NuiPanel7, CboOptDateRange)

    End Sub

    Private Sub CmdClearDates_Click(sender As Object, e As EventArgs) Handles CmdClearDates.Click

        CboOptDateRange.Items.Clear()

    End Sub

    Private Sub TsbRefresh_Click(sender As Object, e As EventArgs) Handles TsbRefresh.Click

        GetFileList()

    End Sub

    ''' <summary>
    ''' Unchecks every file in the list, whether or not it is highlighted.
    ''' </summary>
    Private Sub TsmUnSelectAll_Click(sender As Object, e As EventArgs) Handles TsmUnSelectAll.Click

        For RwIdx As Integer = 0 To ClstFiles.Items.Count - 1
            ClstFiles.Items.Item(RwIdx).Checked = False
        Next 'RwIdx

    End Sub

    Private Sub TsmSelectAll_Click(sender As Object, e As EventArgs) Handles TsmSelectAll.Click

        For RwIdx As Integer = 0 To ClstFiles.Items.Count - 1
            ClstFiles.Items.Item(RwIdx).Checked = True
        Next 'RwIdx

    End Sub

    ''' <summary>
    ''' Only highlighted rows are affected, and each one's check state is flipped, so checked
    ''' highlighted files become unchecked and unchecked ones become checked.
    ''' </summary>
    Private Sub TsmToggleSelected_Click(sender As Object, e As EventArgs) Handles TsmToggleSelected.Click

        For RwIdx As Integer = 0 To ClstFiles.Items.Count - 1
            If ClstFiles.GetSelected(RwIdx) = True Then
                ClstFiles.Items.Item(RwIdx).Checked = Not ClstFiles.Items.Item(RwIdx).Checked
            End If
        Next 'RwIdx

    End Sub

    ''' <summary>
    ''' Appends every selected file that exists into the one table DtFileData, then writes that
    ''' table as a single CSV. Files that no longer exist are skipped with no message. The output
    ''' path is StrSaveDir joined directly to the filename, so StrSaveDir must already end in a path
    ''' separator.
    ''' </summary>
    Private Sub ConcatenateFiles()
        Dim DtConcat As New DataTable With {.TableName = "CONCAT"}
        Dim IntFile As Integer = FreeFile()
        Dim StrOutFile As String = StrSaveDir & TxtExportFilename.Text
        Dim DtFileData As New DataTable With {.TableName = "concatdata"}


        For FileIdx As Integer = 0 To ClstSelectedFiles.length - 1

            ' With three selected files the status reads "Concatinate file#1 Out Of 3" through
            ' "file#3 Out Of 3".
            UpdateStatus("Concatinate file#" & Trim(FileIdx + 1) & " Out Of " & Trim(ClstSelectedFiles.length))
            If FileIO.FileSystem.FileExists(ClstSelectedFiles(FileIdx).ToString) = True Then
                ' The header row index comes from NudHeadIndx and the last flag from ChkDisRecs,
                ' so both controls shape how every file is read.
                ReadFileToTable(ClstSelectedFiles(FileIdx).ToString, DtFileData, NudHeadIndx.Value, ",", ChkDisRecs.Checked)

            End If
        Next 'FileIdx 

        SaveDataTableToCsv(DtFileData, StrOutFile)

        UpdateStatus("")

    End Sub

    ''' <summary>
    ''' Refills ClstFiles from the open directory. BolAddFiles stays True while the list is being
    ''' rebuilt and is reset on both the success and the error path. An error, such as a missing
    ''' directory, is swallowed, and the list is left as far as it got.
    ''' </summary>
    Private Sub GetFileList()

        Try

            BolAddFiles = True
            Dim FilesFound As ReadOnlyCollection(Of String)

            FilesFound = FileIO.FileSystem.GetFiles(TslOpenDir.Text)

            ClstFiles.Items.Clear()

            For IntFileIdx As Integer = 0 To FilesFound.Count - 1
                If TsCboFileTypes.Text = "All" Or
                   TsCboFileTypes.Text = "" Then
                    ClstFiles.Items.Add(FilesFound(IntFileIdx).ToString)
                Else
                    ' The full path is upper-cased before the Contains test, so the filter text
                    ' matches only if it is upper case. It can match anywhere in the path, not
                    ' just the extension. For example, "CSV" matches C:\IN\A.csv.
                    If UCase(FilesFound(IntFileIdx)).Contains(TsCboFileTypes.Text) Then
                        ClstFiles.Items.Add(FilesFound(IntFileIdx).ToString)
                    End If
                End If
            Next 'IntFileIdx
            BolAddFiles = False
        Catch ex As Exception
            BolAddFiles = False
        End Try

    End Sub

    ''' <summary>
    ''' Column names in _DrUserInfo are this form's Name followed by "_open", "_save" or "_perm".
    ''' The open directory is set on TslOpenDir before GetFileList runs, because GetFileList reads
    ''' its path from that label.
    ''' </summary>
    Private Sub InitControls()
        Dim DrFileProc As DataRow()
        Dim IntProcIdx As Integer
        'Initializes the main controls.

        'Initialize watchers
        FswFileList.Path = _DrUserInfo.Item(Name & "_open")
        StrUserPerm = _DrUserInfo.Item(Name & "_perm")

        TslOpenDir.Text = _DrUserInfo.Item(Name & "_open")
        TslSaveDir.Text = _DrUserInfo.Item(Name & "_save")

        TxtSaveDirectory.Text = _DrUserInfo.Item(Name & "_save")

        TslStatus.Visible = True
        Call ChkDirExist(TslOpenDir.Text)
        Call ChkDirExist(TslSaveDir.Text)

        'Get the list of file processes and populate the dropdown
        DrFileProc = _DtPrgDet.Select("type = 'FILEPROC'")

        ' Dropdown items keep the row order of the FILEPROC select, and CboProcType_LostFocus
        ' later finds the row again by this same disptext.
        For IntProcIdx = 0 To DrFileProc.Length - 1
            CboProcType.Items.Add(DrFileProc(IntProcIdx).Item("disptext").ToString)
        Next 'IntProcIdx
        ' The parameter types of the preview's parameter map.
        DtFileParam = QueryDatabaseData("SELECT * FROM dataproc", _StrDADSQLCon, "SELECT", Nothing)

        'Initialize Controls 
        TsCboFileTypes.SelectedIndex = 0   'Default filter to all
        ' Called after the filter is set to its first entry, so the first listing uses that
        ' default.
        GetFileList()

    End Sub

    ''' <summary>
    ''' Builds a fixed-width text export from the selected files. Files whose path contains
    ''' "AdExport" go to DtAdExport and all others go to DtBookend, both read with header index 1.
    ''' Rows are written only when both tables received data; otherwise no file is created.
    ''' </summary>
    Private Sub Source_PassLead()

        Dim DtBookend As New DataTable
        Dim DtAdExport As New DataTable
        Dim StrDateRange(1, 0) As String
        Dim StrLine As String

        StrDateRange = GetDateRange(CboOptDateRange)

        ' With no range chosen, the range runs from GetWeekOf of the date 84 days ago (twelve
        ' weeks) to the day before GetWeekOf of today.
        If IsNothing(StrDateRange) = True Then
            ReDim StrDateRange(1, 0)
            StrDateRange(0, 0) = Format(GetWeekOf(Now.AddDays(-84)), "yyyy-MM-dd")
            StrDateRange(1, 0) = Format(GetWeekOf(Now).AddDays(-1), "yyyy-MM-dd")
        End If

        DtBookend.TableName = "Phone"
        DtAdExport.TableName = "AdExport"

        UpdateStatus("Importing Files")

        For IntFileIdx As Integer = 0 To ClstSelectedFiles.Length - 1
            If FileIO.FileSystem.FileExists(ClstSelectedFiles(IntFileIdx).ToString) = True Then
                If InStr(ClstSelectedFiles(IntFileIdx).ToString, "AdExport") Then
                    ReadFileToTable(ClstSelectedFiles(IntFileIdx).ToString, DtAdExport, 1, ",", True)
                Else
                    ReadFileToTable(ClstSelectedFiles(IntFileIdx).ToString, DtBookend, 1, ",", False)
                End If
            End If
        Next 'IntFileIdx

        If DtAdExport.Rows.Count <> 0 And DtBookend.Rows.Count <> 0 Then

            Dim IntFileNum As Integer = FreeFile()
            Dim StrOutFile As String = TxtExportFilename.Text

            ' SetFilenameStamp builds the final path from the export name and StrSaveDir. FileOpen
            ' in Output mode replaces any existing file at that path.
            StrOutFile = SetFilenameStamp(StrOutFile, StrSaveDir)
            FileOpen(IntFileNum, StrOutFile, OpenMode.Output)

            With DtAdExport.Rows
                For RwIdx As Integer = 0 To .Count - 1

                    ' Rows need a non-blank cid and a stamp whose first 16 characters parse as a
                    ' date inside the range. The end bound is a date with no time, so the stamp
                    ' must come before the midnight that ends that day. A stamp shorter than 16
                    ' characters throws.
                    UpdateStatus("Exporting records" & Trim(RwIdx + 1) & " Out Of " & Trim(.Count))
                    'columns in the exports are (from left to right)
                    '       - cid
                    '       - client stamp

                    If Trim(.Item(RwIdx)(0).ToString) <> "" And
                       CDate(.Item(RwIdx)(1).ToString.Substring(0, 16)) >= CDate(StrDateRange(0, 0)) And
                       CDate(.Item(RwIdx)(1).ToString.Substring(0, 16)) < CDate(StrDateRange(1, 0)).AddDays(1) Then
                        ' The cid is matched against DtBookend, and only the first matching phone
                        ' row is used. An AdExport row with no match writes nothing.
                        Dim DrCid() As DataRow = DtBookend.Select("cid = '" & .Item(RwIdx)(0).ToString & "'")

                        If DrCid.Count <> 0 Then
                            ' Fields are concatenated with no separators: "TELE", phone, a
                            ' 12-digit call-center time, the upper-cased description, a fixed
                            ' filler, the zip, a second filler, then the cid. A zip of "801" is
                            ' padded to "00801"; a zip longer than five characters is kept whole,
                            ' which shifts every later field.
                            StrLine = "TELE" & DrCid(0).Item("phone").ToString _
                            & Format(CDate(.Item(RwIdx)("CallCenterTime").ToString.Substring(0, 16)), "yyyyMMddHHmm") _
                            & UCase(.Item(RwIdx)("Lead_Description").ToString) _
                            & "000001000000" _
                            & Format(.Item(RwIdx)("ZipCode").ToString, "").PadLeft(5, "0") _
                            & "0000000000" _
                            & .Item(RwIdx)(0).ToString
                            ' Each record ends in CRLF. FileClose is reached only if no row throws
                            ' first.
                            Print(IntFileNum, StrLine & vbCrLf)

                        End If

                    End If

                Next 'RwIdx
            End With

            FileClose(IntFileNum)

        End If

        UpdateStatus("")
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSqlText(ByVal StrValue As String) As String

        Return Replace(StrValue, "'", "''")

    End Function

    ''' <summary>
    ''' The post-back file columns are read by position: 9 is the ntimeid, 2 the response code, 10
    ''' the response count and 11 the response time.
    ''' </summary>
    Private Sub UpdateRespdetIdDetail(ByVal strFilename As String)

        Dim DtResponse As DataTable
        Dim DtRespdetId As DataTable
        Dim DtPostTime As DataTable
        Dim DrRespdetId As DataRowCollection
        Dim DrPostTime As DataRowCollection
        Dim DteEarlDate, DteLastDate As Date
        Dim StrClients As String = ""
        Dim StrProducts As String = ""
        Dim StrAccess As String = ""
        Dim StrStations As String = ""

        Try

            'Step one is to read the post back file into a data table and build a list of 
            'clients, products, stations, access codes, earliest date and latest date from 
            'the post back file.
            'Next read all the rows in the posttime table that correspond to the clients, 
            'products, stations and access codes during the date range.
            'We then loop through the response rows and try to add the details onto the
            'response rows that do not have station specific response information.

            DtResponse = New DataTable
            ReadFileToTable(strFilename, DtResponse, 1, ",", False)
            DrRespdetId = DtResponse.Rows
            If DrRespdetId.Count = 0 Then Return

            ' Starts far in the future so the first posttime date replaces it. DteLastDate starts
            ' at the Date default, so the first date replaces that too.
            DteEarlDate = CDate("2999-01-01")

            For IntRowIdx As Integer = 0 To DrRespdetId.Count - 1
                UpdateStatus("Updating Response Ids", IntRowIdx, DrRespdetId.Count - 1)
                ' Each file row costs one posttime query, and only the first posttime row returned
                ' is used for it.
                DtPostTime = QueryDatabaseData("Select * FROM posttime WHERE ntimeid = '" & EscapeSqlText(Trim(DrRespdetId(IntRowIdx)(9).ToString)) & "'",
                                               _StrCORESQLCon)

                DrPostTime = DtPostTime.Rows
                If DrPostTime.Count <> 0 Then
                    'Check this row's date. Use this date to guide the process as it is the station based response date.
                    'Reduce the processing range by keeping the latest and earliest date.

                    If DteEarlDate >= DrPostTime(0)("date") Then DteEarlDate = DrPostTime(0)("date")

                    If DteLastDate <= DrPostTime(0)("date") Then DteLastDate = DrPostTime(0)("date")

                    ' A value is added only when the list does not already hold it, quoted. Each
                    ' entry is quoted and ends in a comma, e.g. 'A','B',
                    If InStr(StrClients, "'" & EscapeSqlText(Trim(DrPostTime(0)("cclient").ToString)) & "'") = 0 Then StrClients = StrClients & "'" & EscapeSqlText(Trim(DrPostTime(0)("cclient").ToString)) & "',"
                    If InStr(StrAccess, "'" & EscapeSqlText(Trim(DrPostTime(0)("caccess").ToString)) & "'") = 0 Then StrAccess = StrAccess & "'" & EscapeSqlText(Trim(DrPostTime(0)("caccess").ToString)) & "',"
                    If InStr(StrProducts, "'" & EscapeSqlText(Trim(DrPostTime(0)("cproduct").ToString)) & "'") = 0 Then StrProducts = StrProducts & "'" & EscapeSqlText(Trim(DrPostTime(0)("cproduct").ToString)) & "',"
                    If InStr(StrStations, "'" & EscapeSqlText(Trim(DrPostTime(0)("cstation").ToString)) & "'") = 0 Then StrStations = StrStations & "'" & EscapeSqlText(Trim(DrPostTime(0)("cstation").ToString)) & "',"
                    ' The response time from the file gets ":000" appended, so it must then equal
                    ' the stored dtresponse text exactly. The response count is rounded to two
                    ' places; for example, "3.456" becomes 3.46.
                    Dim StrSQLselect As String = "SELECT * FROM respdet WHERE " _
                                               & "cclient = '" & EscapeSqlText(Trim(DrPostTime(0)("cclient").ToString)) & "' AND " _
                                               & "cproduct = '" & EscapeSqlText(Trim(DrPostTime(0)("cproduct").ToString)) & "' AND " _
                                               & "caccess = '" & EscapeSqlText(Trim(DrPostTime(0)("caccess").ToString)) & "' AND " _
                                               & "cstation = '" & EscapeSqlText(Trim(DrPostTime(0)("cstation").ToString)) & "' AND " _
                                               & "dtresponse = '" & EscapeSqlText(Trim(DrRespdetId(IntRowIdx)(11).ToString)) & ":000' AND " _
                                               & "respcd = '" & EscapeSqlText(Trim(DrRespdetId(IntRowIdx)(2).ToString)) & "' AND " _
                                               & "responses = " & Trim(Math.Round(Val(DrRespdetId(IntRowIdx)(10)), 2).ToString) & ""

                    DtRespdetId = QueryDatabaseData(StrSQLselect, _StrCORESQLCon)

                    If DtRespdetId.Rows.Count <> 0 Then

                        With DtRespdetId.Rows
                            ' A row is updated only when exactly one respdet row matches, because
                            ' with several matches there is no single row to attach the station
                            ' details to.
                            If .Count = 1 Then

                                StrSQLselect = "UPDATE respdet SET " _
                                             & "nbuydetid = " & Trim(DrPostTime(0)("nbuydetid").ToString) & "," _
                                             & "ntimeid = " & Trim(DrPostTime(0)("ntimeid").ToString) & "," _
                                             & "cmedia2 = '" & EscapeSqlText(Trim(DrPostTime(0)("cmedia2").ToString)) & "'," _
                                             & "cmarket2 = '" & EscapeSqlText(Trim(DrPostTime(0)("cmarket2").ToString)) & "'," _
                                             & "cstation2 = '" & EscapeSqlText(Trim(DrPostTime(0)("cstation2").ToString)) & "' " _
                                             & "WHERE nrespid = " & Trim(.Item(0)("nrespid").ToString)

                                QueryDatabaseData(StrSQLselect, _StrCORESQLCon)

                            ElseIf .Count > 1 Then

                                'We have multiple rows for this prospect with the same day and product. In this case we can not guide solely by
                                'these parameters the process of matching the response with the correct access code / station. 

                            End If
                        End With
                    End If

                Else

                    'We did not find this particular ntimeid in our posttime table. This is an oddity that we can not resolve. 

                End If

            Next 'IntRowIdx

            ' Drops the trailing comma from each list, so 'A','B', becomes 'A','B'. If no posttime
            ' row was found, the lists are empty, Substring gets a negative length and throws, and
            ' control passes to the Catch.
            StrClients = StrClients.Substring(0, Len(StrClients) - 1)
            StrAccess = StrAccess.Substring(0, Len(StrAccess) - 1)
            StrProducts = StrProducts.Substring(0, Len(StrProducts) - 1)
            StrStations = StrStations.Substring(0, Len(StrStations) - 1)

            Dim DrRespdet As DataRowCollection

            ' The second pass picks respdet rows inside the collected date span that still have an
            ' empty cstation2 and fall within all four lists. The dates are turned into text by
            ' string concatenation, so their form follows the current culture.
            DrRespdet = QueryDatabaseData(
                "SELECT * FROM respdet WHERE " &
                "date >= '" & DteEarlDate & "' AND " &
                "date <= '" & DteLastDate & "' AND " &
                "cstation2 = '' AND " &
                "cclient IN (" & StrClients & ") AND " &
                "cproduct IN (" & StrProducts & ") AND " &
                "caccess IN (" & StrAccess & ") AND " &
                "cstation IN (" & StrStations & ")", _StrCORESQLCon).Rows

            If DrRespdet.Count <> 0 Then
                For RwIdx As Integer = 0 To DrRespdet.Count - 1

                    ' A posttime row is matched by its dtspot equal to the response time within
                    ' the same lists, and the first row found supplies the details.
                    DrPosttime = QueryDatabaseData("SELECT * FROM posttime WHERE dtspot = '" & EscapeSqlText(DrRespdet(RwIdx)("dtresponse").ToString) & "' AND " &
                        "cclient IN (" & StrClients & ") AND " &
                        "cproduct IN (" & StrProducts & ") AND " &
                        "caccess IN (" & StrAccess & ") AND " &
                        "cstation IN (" & StrStations & ")", _StrCORESQLCon).Rows
                    If DrPosttime.Count <> 0 Then
                        Dim StrSQLselect As String = "UPDATE respdet SET " _
                                             & "nbuydetid = " & Trim(DrPosttime(0)("nbuydetid").ToString) & "," _
                                             & "ntimeid = " & Trim(DrPosttime(0)("ntimeid").ToString) & "," _
                                             & "cmedia2 = '" & EscapeSqlText(Trim(DrPosttime(0)("cmedia2").ToString)) & "'," _
                                             & "cmarket2 = '" & EscapeSqlText(Trim(DrPosttime(0)("cmarket2").ToString)) & "'," _
                                             & "cstation2 = '" & EscapeSqlText(Trim(DrPosttime(0)("cstation2").ToString)) & "' " _
                                             & "WHERE nrespid = " & Trim(DrRespdet(RwIdx)("nrespid").ToString)

                        QueryDatabaseData(StrSQLselect, _StrCORESQLCon)
                    Else

                        DrPosttime = QueryDatabaseData("SELECT * FROM posttime WHERE dtspot = '" & EscapeSqlText(DrRespdet(RwIdx)("dtresponse").ToString) & "' AND " &
                        "cclient IN (" & StrClients & ") AND " &
                        "cproduct IN (" & StrProducts & ") AND " &
                        "caccess IN (" & StrAccess & ") AND " &
                        "cstation IN (" & StrStations & ")", _StrCORESQLCon).Rows

                    End If

                Next 'RwIdx
            End If


            ' The completion message appears only when both passes finish without an exception.
            MsgBox("Process Complete", vbInformation)
            UpdateStatus("")
        Catch ex As Exception
            ' Any exception in either pass is mailed with its message and leaves "Process Failed"
            ' showing, because the status is not cleared on this path.
            MailAdministator("Error in GARDEZO File Processor (ProcessWebLocation) procedure. " & vbCrLf & ex.Message)
            UpdateStatus("Process Failed")
        End Try


    End Sub

    ''' <summary>
    ''' An empty message hides the label and progress bar and resets the bar to 0. A maximum of 0
    ''' leaves the bar untouched, so a call with only a message changes just the text.
    ''' </summary>
    Private Sub UpdateStatus(ByVal StrMsg As String, Optional ByVal IntCurIndex As Integer = 0, Optional ByVal IntMaxIndex As Integer = 0)

        If StrMsg <> "" Then
            If Not TslStatus.Visible Then TslStatus.Visible = True

            TslStatus.Text = StrMsg

            If IntMaxIndex <> 0 Then
                ' The maximum and visibility change only when the maximum changes.
                ' UpdateRespdetIdDetail passes index 0 to Count-1 against a maximum of Count-1, so
                ' with ten rows the bar runs 0 to 9; with one row the maximum is 0 and the bar
                ' stays unchanged.
                If TspStatus.Maximum <> IntMaxIndex Then
                    TspStatus.Maximum = IntMaxIndex
                    TspStatus.Visible = True
                End If
                TspStatus.Value = IntCurIndex
            End If
        Else
            TslStatus.Text = ""
            TslStatus.Visible = False
            TspStatus.Visible = False
            TspStatus.Maximum = 0
            TspStatus.Value = 0
        End If

        SsStatus.Refresh()
        ' Lets the form repaint and handle input between steps, since every caller runs its long
        ' loop on the UI thread.
        Application.DoEvents()
    End Sub

End Class
