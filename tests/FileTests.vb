' The file screen's jobs F1-F3 on files made in the account's open folder.

Public Module FileTests
    Private Function OpenScreen() As FrmFile
        Started()
        Dim Open = _DrUserInfo("frmfile_open").ToString
        Directory.CreateDirectory(Open)
        For Each Old In Directory.GetFiles(Open)
            File.Delete(Old)
        Next
        File.WriteAllText(Path.Combine(Open, "calls.csv"), "Station,Date,Time" & vbCrLf & "WABC,12/08/2026,08:15" & vbCrLf)
        File.WriteAllText(Path.Combine(Open, "notes.txt"), "free text" & vbCrLf)
        Dim Frm = My.MyProject.Forms.FrmFile
        Frm.Show()
        Pump()
        Return Frm
    End Function

    Private Function Listed(frm As FrmFile) As String
        Return String.Join(",", frm.ClstFiles.Items.Cast(Of Object).Select(Function(i) Path.GetFileName(i.ToString)).OrderBy(Function(n) n))
    End Function

    ''' <summary>F1: the screen opens with the processes, the open folder's files, and a watcher that keeps the list after a Refresh.</summary>
    Public Sub OpensWithProcessesAndFiles()
        Dim Frm = OpenScreen()
        Same(15, Frm.CboProcType.Items.Count, "processes")
        Same(_DrUserInfo("frmfile_open").ToString, Frm.FswFileList.Path, "the watched folder")
        Same("calls.csv,notes.txt", Listed(Frm), "files of the open folder")
        Frm.TsbRefresh.PerformClick()
        File.WriteAllText(Path.Combine(Frm.TslOpenDir.Text, "late.csv"), "x" & vbCrLf)
        Pump(1500)
        Same("calls.csv,late.csv,notes.txt", Listed(Frm), "the list after a file arrives")
        Frm.Close()
    End Sub

    ''' <summary>F2: the file list is checked, unchecked, toggled and filtered; a file's preview maps its header to parameters.</summary>
    Public Sub FileListAndPreview()
        Dim Frm = OpenScreen()
        Frm.TsmSelectAll.PerformClick()
        Same(2, Frm.ClstFiles.CheckedItems.Length, "checked after Select All")
        Frm.TsmUnSelectAll.PerformClick()
        Same(0, Frm.ClstFiles.CheckedItems.Length, "checked after Select None")
        Frm.ClstFiles.SelectedIndex = Frm.ClstFiles.Items.Cast(Of Object).ToList().FindIndex(Function(i) i.ToString.EndsWith("calls.csv"))
        Frm.TsmToggleSelected.PerformClick()
        Same("calls.csv", Path.GetFileName(Frm.ClstFiles.CheckedItems.Single().ToString), "the toggled file")
        Same("Raw_Data_Rows", Frm.DgvRawData.Columns(1).Name, "the preview")
        Same(2, Frm.DgvRawData.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), "preview lines")
        Frm.DgvRawData.Rows(0).Cells(0).Value = "Header"
        Same(3, Frm.DgvParamMap.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), "parameters of the header")
        Same("Station|WABC", Frm.DgvParamMap.Rows(0).Cells(1).Value & "|" & Frm.DgvParamMap.Rows(0).Cells(2).Value, "first parameter and its sample")
        Frm.DgvParamMap.Rows(0).Cells(4).Value = "Station"
        Frm.TsCboFileTypes.Text = "CSV"
        Frm.TsbRefresh.PerformClick()
        Same("calls.csv", Listed(Frm), "files of type CSV")
        Frm.Close()
    End Sub

    ''' <summary>F3: the process's date ranges are added through the date-range popup and cleared.</summary>
    Public Sub DateRangesForAProcess()
        Dim Frm = OpenScreen()
        Frm.CmdShowDateDlg.PerformClick()
        Pump()
        Dim Popup = My.MyProject.Forms.CFrmDateRange
        Popup.CmdAddDateRange.PerformClick()
        Dim Week = GetWeekOf(Now, "")
        Same(Week & "-" & Week.AddDays(6), Frm.CboOptDateRange.Items(0).Text, "the range added")
        Dim Range = GetDateRange(Frm.CboOptDateRange)
        Same(Format(Week, "yyyy-MM-dd"), Range(0, 0), "the range's start as the processes read it")
        Popup.Close()
        Frm.CmdDeleteAccount.PerformClick()
        Same(0, Frm.CboOptDateRange.Items.Count, "ranges after clearing")
        Frm.Close()
    End Sub

    ''' <summary>F4, CONCAT: the checked files are joined into one CSV in the save folder.</summary>
    Public Sub ConcatJoinsCheckedFiles()
        Dim Frm = OpenScreen()
        File.WriteAllText(Path.Combine(Frm.TslOpenDir.Text, "more.csv"), "Station,Date,Time" & vbCrLf & "KTLA,12/10/2026,13:05" & vbCrLf)
        Frm.TsbRefresh.PerformClick()
        Frm.CboProcType.SelectedIndex = Frm.CboProcType.Items.IndexOf("Concatenate Files")
        Leave(Frm.CboProcType)
        Check(Frm.TxtExportFilename.Text.StartsWith("Concatenated_File_"), "the output name: " & Frm.TxtExportFilename.Text)
        For i = 0 To Frm.ClstFiles.Items.Count - 1
            Frm.ClstFiles.Items(i).Checked = Frm.ClstFiles.Items(i).Text.EndsWith(".csv")
        Next
        Frm.CmdProcess.PerformClick()
        Dim Output = Path.Combine(Frm.TslSaveDir.Text, Frm.TxtExportFilename.Text)
        Dim Lines = File.ReadAllLines(Output)
        Same("station,date,time", Lines(0), "the header")
        Same(3, Lines.Length, "header and one line of each file")
        Check(Lines.Any(Function(l) l.StartsWith("KTLA")) AndAlso Lines.Any(Function(l) l.StartsWith("WABC")), "both files' lines: " & String.Join("|", Lines))
        Frm.Close()
    End Sub
End Module
