' The file screen's jobs F1-F3, and its processes, on files made in the account's open folder.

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
        Check(Frm.NTabPage1.RectangleToScreen(Frm.NTabPage1.ClientRectangle).Contains(Frm.CmdProcess.RectangleToScreen(Frm.CmdProcess.ClientRectangle)), "the Process button inside its tab page")
        Same(_DrUserInfo("frmfile_open").ToString, Frm.FswFileList.Path, "the watched folder")
        Same("calls.csv,notes.txt", Listed(Frm), "files of the open folder")
        Frm.TsbRefresh.PerformClick()
        File.WriteAllText(Path.Combine(Frm.TslOpenDir.Text, "late.csv"), "x" & vbCrLf)
        Pump(1500)
        Same("calls.csv,late.csv,notes.txt", Listed(Frm), "the list after a file arrives")
        ' A name that no process has, an apostrophe in it, leaves the process as it was.
        Frm.CboProcType.Text = "Bob's process"
        Leave(Frm.CboProcType)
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
        ' Clicking the type cell before a type is picked changes nothing.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Frm.DgvParamMap, {New DataGridViewCellEventArgs(4, 0)})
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
        Frm.CmdClearDates.PerformClick()
        Same(0, Frm.CboOptDateRange.Items.Count, "ranges after clearing")
        Frm.Close()
    End Sub

    ' Writes a file into the open folder, as the files a process reads arrive there.
    Private Function Put(frm As FrmFile, name As String, ParamArray lines As String()) As String
        Dim Target = Path.Combine(frm.TslOpenDir.Text, name)
        File.WriteAllLines(Target, lines)
        Return Target
    End Function

    ' Picks the process, checks the named files of the open folder and presses Process.
    Private Sub RunProcess(frm As FrmFile, process As String, ParamArray names As String())
        frm.TsbRefresh.PerformClick()
        frm.CboProcType.SelectedIndex = frm.CboProcType.Items.IndexOf(process)
        Leave(frm.CboProcType)
        For i = 0 To frm.ClstFiles.Items.Count - 1
            frm.ClstFiles.Items(i).Checked = names.Contains(Path.GetFileName(frm.ClstFiles.Items(i).Text))
        Next
        frm.CmdProcess.PerformClick()
    End Sub

    ' Adds the week of 12/07/2026 through the date-range popup.
    Private Sub AddWeekOfDecember7(frm As FrmFile)
        frm.CmdShowDateDlg.PerformClick()
        Pump()
        Dim Popup = My.MyProject.Forms.CFrmDateRange
        Popup.MonthCalendar1.SelectionRange = New SelectionRange(#12/7/2026#, #12/13/2026#)
        Popup.CmdAddDateRange.PerformClick()
        Popup.Close()
    End Sub

    Private Function Core(sql As String) As String
        Return String.Join("|", QueryDatabaseData(sql, _StrCORESQLCon).Rows(0).ItemArray)
    End Function

    ''' <summary>F4, CONCAT: the checked files are joined into one CSV in the save folder.</summary>
    Public Sub ConcatJoinsCheckedFiles()
        Dim Frm = OpenScreen()
        Put(Frm, "more.csv", "Station,Date,Time", "KTLA,12/10/2026,13:05")
        RunProcess(Frm, "Concatenate Files", "calls.csv", "more.csv")
        Check(Frm.TxtExportFilename.Text.StartsWith("Concatenated_File_"), "the output name: " & Frm.TxtExportFilename.Text)
        Dim Output = Path.Combine(Frm.TslSaveDir.Text, Frm.TxtExportFilename.Text)
        Dim Lines = File.ReadAllLines(Output)
        Same("station,date,time", Lines(0), "the header")
        Same(3, Lines.Length, "header and one line of each file")
        Check(Lines.Any(Function(l) l.StartsWith("KTLA")) AndAlso Lines.Any(Function(l) l.StartsWith("WABC")), "both files' lines: " & String.Join("|", Lines))
        ' A file that cannot be written is told, not taken for done.
        Dim Taken = Path.Combine(Frm.TslSaveDir.Text, "taken.csv")
        Directory.CreateDirectory(Taken)
        Frm.TxtExportFilename.Text = "taken.csv"
        Frm.TsmSelectAll.PerformClick()
        Dim Failed As New MessageAnswer(DialogResult.OK)
        Frm.CmdProcess.PerformClick()
        Directory.Delete(Taken)
        Check(Failed.Seen AndAlso Failed.Text.Contains("could not be saved"), "the message of the failed save")
        Frm.Close()
    End Sub

    ''' <summary>CONCAT with Distinct Records: a line that two files share is written once.</summary>
    Public Sub ConcatDistinctRecords()
        Dim Frm = OpenScreen()
        Put(Frm, "more.csv", "Station,Date,Time", "WABC,12/08/2026,08:15", "KTLA,12/10/2026,13:05")
        Frm.ChkDisRecs.Checked = True
        RunProcess(Frm, "Concatenate Files", "calls.csv", "more.csv")
        Same(3, File.ReadAllLines(Path.Combine(Frm.TslSaveDir.Text, Frm.TxtExportFilename.Text)).Length, "header and the two distinct lines")
        Frm.Close()
    End Sub

    ''' <summary>F5, UPDRD: a post back file's response gets the station detail of its log.</summary>
    Public Sub UpdateResponseDetail()
        Dim Frm = OpenScreen()
        ' A second log, of a station whose code lies inside the first's (TLA in KTLA), and a response of it that the file does not name.
        QueryDatabaseData("INSERT INTO posttime (nbuydetid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, date, bcdate, dtspot, milltime, source, cmedia2, cmarket2, cstation2) VALUES (2, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'TLA', '2026-12-10', '2026-12-10', '2026-12-10 14:00:00', '1400', 'CORE', 'TV', 'LA', 'TLA-DT')", _StrCORESQLCon)
        QueryDatabaseData("INSERT INTO respdet (ntimeid, nbuydetid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, date, dtresponse, milltime, respcd, responses) VALUES (0, 2, 'TV', 'LA', 'BETA', 'GAD', '02', 'B1', 'TLA', '2026-12-10', '2026-12-10 14:00:00', 1400, 'LEAD', 1)", _StrCORESQLCon)
        Put(Frm, "postback.csv", "Client,Product,Response Code,Access,Station,Date,Time,Market,Media,Time Id,Responses,Response Time",
            "BETA,GAD,UCLK,B1,KTLA,12/10/2026,13:10,LA,TV,3,7,2026-12-10 13:10:00", "BETA,GAD,NONE,B1,TLA,12/10/2026,14:00,LA,TV," & Core("SELECT MAX(ntimeid) FROM posttime") & ",1,2026-12-10 14:00:00")
        Dim Done As New MessageAnswer(DialogResult.OK)
        Try
            RunProcess(Frm, "Update Response Detail", "postback.csv")
            Same("Process Complete", Done.Text, "the message")
            Same("3|TV|LA|KTLA-DT", Core("SELECT ntimeid, cmedia2, cmarket2, cstation2 FROM respdet WHERE respcd = 'UCLK'"), "the response's log detail")
            Same("TLA-DT", Core("SELECT cstation2 FROM respdet WHERE cstation = 'TLA'"), "the detail of the second log's response")
        Finally
            QueryDatabaseData("DELETE FROM respdet WHERE cstation = 'TLA'", _StrCORESQLCon)
            QueryDatabaseData("DELETE FROM posttime WHERE cstation = 'TLA'", _StrCORESQLCon)
        End Try
        Frm.Close()
    End Sub

    ''' <summary>F6, ASLD: exported leads with a phone row become TELE records.</summary>
    Public Sub PassLeadRecords()
        Dim Frm = OpenScreen()
        Dim Stamp = Format(Now.AddDays(-10), "yyyy-MM-dd HH:mm:ss")
        ' The default range ends with the day before this week; a lead of that afternoon is in it.
        Dim LastDay = Format(GetWeekOf(Now).AddDays(-1), "yyyy-MM-dd") & " 15:00:00"
        Put(Frm, "AdExport_leads.csv", "cid,client stamp,CallCenterTime,Lead_Description,ZipCode",
            "C100," & Stamp & "," & Stamp & ",Pass,9001", "C200," & Stamp & "," & Stamp & ",Lead,10001", "C300," & LastDay & "," & LastDay & ",Pass,9001")
        Put(Frm, "phones.csv", "cid,phone", "C100,8005550101", "C300,8005550303")
        RunProcess(Frm, "ActiveStyle Pass Lead", "AdExport_leads.csv", "phones.csv")
        Dim Lines = File.ReadAllLines(Path.Combine(Frm.TslSaveDir.Text, Frm.TxtExportFilename.Text))
        Same("TELE8005550101" & Format(CDate(Stamp), "yyyyMMddHHmm") & "PASS000001000000090010000000000C100|TELE8005550303" & Format(CDate(LastDay), "yyyyMMddHHmm") & "PASS000001000000090010000000000C300", String.Join("|", Lines), "the records")
        Frm.Close()
    End Sub

    ''' <summary>F7, ULP: a log without a program takes the name of the program that aired around it.</summary>
    Public Sub UpdateLogsProgramming()
        Dim Frm = OpenScreen()
        Put(Frm, "programs.csv", "CLIENT,CLIENT NAME,PRODUCT,RELEASE NAME,ISCI/AD-ID,DURATION,CNTRY,RANK,DMA,DMA CODE,STATION,STATION NAME,AFFILIATION,DATE AIRED,DAY OF WEEK,DAYPART,AIR START TIME,AIR END TIME,PROGRAM NAME,ENCODE DATE,ENCODE TIME,REL TYPE,IDENTIFIER 1,IDENTIFIER 2,IDENTIFIER 3,SID,DISCID,AUD SOURCE,HH IMP,HH RATING,P2+ IMP,P2+ RATING,WORKING WOM IMP,WORKING WOM RATING,C 2-11 IMP,C 2-11 RATING,C 6-11 IMP,C 6-11 RATING,TEEN IMP,TEEN RATING,M TEEN IMP,M TEEN RATING,F TEEN IMP,F TEEN RATING,W 18+ IMP,W 18+ RATING,W 18-34 IMP,W 18-34 RATING,W 18-49 IMP,W 18-49 RATING,W 25-54 IMP,W 25-54 RATING,W 35+ IMP,W 35+ RATING,W 55+ IMP,W 55+ RATING,M 18+ IMP,M 18+ RATING,M 18-34 IMP,M 18-34 RATING,M 18-49 IMP,M 18-49 RATING,M 25-54 IMP,M 25-54 RATING,M 35+ IMP,M 35+ RATING,M 55+ IMP,M 55+ RATING,A 18+ IMP,A 18+ RATING,A 18-34 IMP,A 18-34 RATING,A 18-49 IMP,A 18-49 RATING,A 25-54 IMP,A 25-54 RATING,A 35+ IMP,A 35+ RATING,A 55+ IMP,A 55+ RATING,$$$,AIR EVENT ID,W18-54 IMP,W18-54 RATING,M 18-54 IMP,M 18-54 RATING,A 18-54 IMP,A 18-54 RATING,W 25-49 IMP,W 25-49 RATING,M 25-49 IMP,M 25-49 RATING,A 25-49 IMP,A 25-49 RATING,W 50+ IMP,W 50+ RATING,M 50+ IMP,M 50+ RATING,A 50+ IMP,A 50+ RATING,W 35-64 IMP,W 35-64 RATING,M 35-64 IMP,M 35-64 RATING,A 35-64 IMP,A 35-64 RATING,W 35-54 IMP,W 35-54 RATING,M 35-54 IMP,M 35-54 RATING,A 35-54 IMP,A 35-54 RATING,W 25+ IMP,W 25+ RATING,M 25+ IMP,M 25+ RATING,A 25+ IMP,A 25+ RATING",
            "BETA,Beta Inc,GAD,Launch,T200,60,US,2,LA,803,KTLA,KTLA Los Angeles,IND,2026-12-11,FRI,DAY,13:55,14:30,Afternoon Movie",
            "BETA,Beta Inc,GAD,Launch,T200,60,US,2,LA,803,KTLA,KTLA Los Angeles,IND,2026-12-11,FRI,DAY,9:02,9:40,Morning Show")
        AddWeekOfDecember7(Frm)
        QueryDatabaseData("INSERT INTO posttime (cclient, cstation, cprgname, date, milltime) VALUES ('BETA', 'KTLA', '', '2026-12-11', 1400), ('BETA', 'KTLA', '', '2026-12-11', 858)", _StrCORESQLCon)
        Try
            RunProcess(Frm, "Update Logs Programming", "programs.csv")
            Same("Afternoon Movie", Core("SELECT cprgname FROM posttime WHERE milltime = 1400"), "the log's program")
            ' A one-digit hour, and five minutes before 9:02 across the hour.
            Same("Morning Show", Core("SELECT cprgname FROM posttime WHERE milltime = 858"), "the log four minutes before a program")
            Same("Total Records Updated #2", Frm.TslStatus.Text, "the status")
        Finally
            QueryDatabaseData("DELETE FROM posttime WHERE milltime IN (1400, 858)", _StrCORESQLCon)
        End Try
        Frm.Close()
    End Sub

    ''' <summary>F8, URI: a ratings file's lines become rtgimp rows, with a column added for each new demographic.</summary>
    Public Sub ImportRatings()
        Dim Frm = OpenScreen()
        Put(Frm, "ratings.csv", "Date,Day,Time,Station,HH Rtg,HH Imp,Demo Rtg,Demo Imp,Demo2 Rtg,Demo2 Imp", "Ratings report,,,,,,,,,", "Market: Los Angeles,,,,,,,,,",
            ",,,,HH,HH,W18-49,W18-49,Adults 25-54,Adults 25-54", ",,,,Rtg,Imp,Rtg,Imp,Rtg,Imp", ",,,,,,,,,", "12/10/2026,Thu,01:00 PM-01:30 PM,KTLA-TV,2.5,12500,1.2,6000,0.8,4000",
            "12/10/2026,Thu,12:00 AM-12:30 AM,KCAL's 9,0.5,2500,0.2,1000,0.1,500", "12/10/2026,Thu,02:00 PM-02:30 PM,KXYZ-TV,1.5,7500,0.6,3000,0.4,2000")
        ' KCAL's 9 has no mapping, and KXYZ-TV's station is not in CORE.
        QueryDatabaseData("INSERT INTO progdemo_stations (compstn, cstation) VALUES ('KXYZ-TV', 'KXYZ')", _CONSTR_PROD)
        Try
            RunProcess(Frm, "Update Ratings and Impressions", "ratings.csv")
        Finally
            QueryDatabaseData("DELETE FROM progdemo_stations WHERE compstn = 'KXYZ-TV'", _CONSTR_PROD)
        End Try
        Dim Rows = QueryDatabaseData("SELECT cmedia, cmarket, cstation, starttime, endtime, hh_rat, hh_imp, w1849_rat, w1849_imp, [adults 2554_rat], stnname FROM rtgimp WHERE bcdate = '2026-12-10' ORDER BY starttime", _StrDADSQLCon).Rows
        Same("TV|LA|KTLA|1300.00|1330.00|2.50|12500.00|1.20|6000|0.80|KTLA-TV", String.Join("|", Rows(1).ItemArray), "the ratings row")
        Same("TV|N\A|N\A|0.00|30.00|KCAL's 9", String.Join("|", {0, 1, 2, 3, 4, 10}.Select(Function(c) Rows(0)(c))), "the unmapped station's row, from midnight")
        Same("TV|N\A|N\A|1400.00", String.Join("|", {0, 1, 2, 3}.Select(Function(c) Rows(2)(c))), "the row of a station CORE does not hold")
        Frm.Close()
    End Sub

    ''' <summary>F9, TVSIF: a spot file's spots become fixed-width TVSR/TVSS records; spots without a log go to the error file.</summary>
    Public Sub TvsCoreImport()
        Dim Frm = OpenScreen()
        Dim Lines = Enumerable.Repeat("Spot report,,,", 11).ToList()
        Lines.Add("Network,Creative,Type,C3,C4,C5,C6,C7,C8,Length,C10,C11,Air Date,C13,C14,C15,Air Time,C17,C18,C19,Orders,Calls,C22,C23")
        Lines.Add("WABC,SODA FIZZ,TV,,,,,,,30,,,11/16/2026,,,,11/16/2026 12:10,,,,1234567,12,,")
        Lines.Add("KXYZ,SODA FIZZ 2,TV,,,,,,,30,,,11/17/2026,,,,11/17/2026 15:00,,,,1234567,3,,")
        ' WNBC has two logs of other access codes and no length; a station name with an apostrophe; orders shorter than six digits.
        Lines.Add("WNBC,OTHER SPOT,TV,,,,,,,30,,,11/16/2026,,,,11/16/2026 13:00,,,,0,1,,")
        Lines.Add("KID'S TV,NO SUCH SPOT,TV,,,,,,,30,,,11/16/2026,,,,11/16/2026 14:00,,,,0,1,,")
        Lines.Add("WABC,SODA FIZZ,TV,,,,,,,30,,,11/16/2026,,,,11/16/2026 12:20,,,,1234,5,,")
        Put(Frm, "tvs.csv", Lines.ToArray())
        QueryDatabaseData("INSERT INTO tapedetl (cmedia, cclient, cproduct, tapecd, name, clength) VALUES ('TV', 'BBDY', 'SOD', 'T300-H', 'Soda Fizz', '30')", _StrCORESQLCon)
        QueryDatabaseData("INSERT INTO posttime (cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, tape, clength, date, source) VALUES ('TV', 'NY', 'BBDY', 'SOD', '03', 'C1', 'WABC', 'T300', '30', '2026-11-16', 'CORE'), ('TV', 'NY', 'BBDY', 'SOD', '03', 'C7', 'WNBC', 'T900', '', '2026-11-16', 'CORE'), ('TV', 'NY', 'BBDY', 'SOD', '03', 'C8', 'WNBC', 'T900', '', '2026-11-16', 'CORE')", _StrCORESQLCon)
        Try
            RunProcess(Frm, "TVS CORE Import", "tvs.csv")
            Dim Output = Path.Combine(Frm.TslSaveDir.Text, "TVS_OrgTeleEst_20261116_20261117")
            Dim Prefix = "INHSOBBDYSOD DAVETVBBDYSOD 03  C1  WABC        20261116"
            Same(Prefix & "1210TVSR123456" & Space(40) & "|" & Prefix & "1210TVSS000012" & Space(40) & "|" & Prefix & "1220TVSR001234" & Space(40) & "|" & Prefix & "1220TVSS000005" & Space(40), String.Join("|", File.ReadAllLines(Output & ".new")), "the records")
            Dim Errors = File.ReadAllLines(Output & "_Error.csv")
            Check(Errors(1).EndsWith(",Unknown") AndAlso Errors(2).StartsWith("WNBC,") AndAlso Errors(2).EndsWith(",Exists") AndAlso Errors(3).StartsWith("KID'S TV,") AndAlso Errors(3).EndsWith(",Unknown"), "the lines of the spots without a log: " & String.Join("|", Errors))
        Finally
            QueryDatabaseData("DELETE FROM posttime WHERE cclient = 'BBDY'", _StrCORESQLCon)
            QueryDatabaseData("DELETE FROM tapedetl WHERE cclient = 'BBDY'", _StrCORESQLCon)
        End Try
        Frm.Close()
    End Sub

    ''' <summary>F10, ASM: each pair of rows becomes one record a date column, dated by the column's header.</summary>
    Public Sub ActiveStyleReport()
        Dim Frm = OpenScreen()
        Dim Report = Put(Frm, "activestyle.csv", "Customer,1/5/2026,4/6/2026", "Lead new,3,4", "Lead old,2,1")
        RunProcess(Frm, "ActiveStyle Report", "activestyle.csv")
        Same("INHSOASMANUALDAVETVADPTACTVQ126ACTUUNATR       202601050600LEAD000005" & Space(40) & "|INHSOASMANUALDAVETVADPTACTVQ226ACTUUNATR       202604060600LEAD000005" & Space(40),
             String.Join("|", File.ReadAllLines(Path.ChangeExtension(Report, "new"))), "the records")
        Frm.Close()
    End Sub

    ' The only file of a folder whose name fits the pattern, after the process ran.
    Private Function OnlyFile(folder As String, pattern As String) As String()
        Return File.ReadAllLines(Directory.GetFiles(folder, pattern).Single())
    End Function

    Private Sub Empty(folder As String)
        Directory.CreateDirectory(folder)
        For Each Old In Directory.GetFiles(folder)
            File.Delete(Old)
        Next
    End Sub

    ''' <summary>F11, SOF: a shop export is copied to its brand's client folder; a marketplace export is made a CSV and copied to its brand's folder.</summary>
    Public Sub SaveOrderFiles()
        Dim Frm = OpenScreen()
        Dim Clients = "/fileserver.example/D/Production/analytics/clients/"
        Empty(Clients & "alpha/input_data/response/shopify")
        Empty(Clients & "quebec/input_data/response/Amazon")
        Put(Frm, "orders_export_1.csv", "Name,Vendor,Total", "#1001,Scoop,25.00")
        Dim Marketplace = Put(Frm, "marketplace.txt", "order-id" & vbTab & "product-name", "111-1" & vbTab & "RESPeRATE, device")
        RunProcess(Frm, "Save Order Files", "orders_export_1.csv", "marketplace.txt")
        Same("Name,Vendor,Total|#1001,Scoop,25.00", String.Join("|", OnlyFile(Clients & "alpha/input_data/response/shopify", Format(Now, "yyMMdd") & "_alpha_Shopify_*.csv")), "the shop export")
        Same("order-id,product-name|111-1,RESPeRATE device", String.Join("|", OnlyFile(Clients & "quebec/input_data/response/Amazon", "*_quebec_amazon_order.csv")), "the marketplace export")
        Check(Not File.Exists(Marketplace) AndAlso File.Exists(Marketplace & ".csv"), "the marketplace export is replaced by its CSV")
        Frm.Close()
    End Sub

    ''' <summary>F12, CF: the SF contacts that the MC file does not hold are written to the compare file.</summary>
    Public Sub CompareFiles()
        Dim Frm = OpenScreen()
        File.WriteAllText(_StrNetworkShareDirectory & "sfaccounts.csv", "id,name" & vbCrLf)
        File.WriteAllText(_StrNetworkShareDirectory & "sfcontacts.csv", "id,email" & vbCrLf)
        Put(Frm, "sf_leads.csv", "First Name,Last Name,Email,Account Name,Title,Industry", "Ann,Lee,ann@one.example,Acme,CEO,Retail", "Bo,Ray,bo@two.example,Beta,CFO,Media")
        Put(Frm, "mc_list.csv", "First Name,Last Name,Email Address,Company,Phone,Zip", "Ann,Lee,ann@one.example,Acme,5550101,10001")
        RunProcess(Frm, "Compare Files", "sf_leads.csv", "mc_list.csv")
        Same("First Name,Last Name,Email,Account Name,Title,Industry|""Bo"",""Ray"",""bo@two.example"",""Beta"",""CFO"",""Media""",
             String.Join("|", File.ReadAllLines(Frm.TslSaveDir.Text & "SF_Compare_MC_" & Format(Now, "yyyyMMdd") & ".csv")), "the unmatched contact")
        Frm.Close()
    End Sub

    ''' <summary>F13, LIU: a log's overnight impressions are updated from the file; N/A rows are left.</summary>
    Public Sub LogImpressionUpdate()
        Dim Frm = OpenScreen()
        Put(Frm, "impressions.csv", "id,Impression_final", "3,1520.5", "4,N/A")
        RunProcess(Frm, "Log Impression Update", "impressions.csv")
        Same("1520.50|", Core("SELECT a.novernightimp1, b.novernightimp1 FROM posttime a, posttime b WHERE a.ntimeid = 3 AND b.ntimeid = 4"), "the impressions of logs 3 and 4")
        Frm.Close()
    End Sub

    ''' <summary>F14, FRAF: the marked lines of a web access log with a US query become rows of the formatted CSV.</summary>
    Public Sub ReadWebRawAccess()
        Dim Frm = OpenScreen()
        Dim Query = "app_id=42&app_name=Demo&city=Austin&ip_address=203.0.113.7&event=install HTTP/1.1"" 200 512"
        Put(Frm, "access.log", "203.0.113.7 - - [05/Mar/2026:13:45:10 +0000] ""GET /sydenia/track?country=us&" & Query,
            "198.51.100.20 - - [05/Mar/2026:13:50:00 +0000] ""GET /sydenia/track?country=ca&" & Query,
            "198.51.100.20 - - [05/Mar/2026:13:55:00 +0000] ""GET /other/track?country=us&" & Query)
        RunProcess(Frm, "Read Web Raw Access", "access.log")
        Dim Lines = File.ReadAllLines(Path.Combine(Frm.TslOpenDir.Text, "access_Formatted.CSV"))
        Same(2, Lines.Length, "the header and the one US line")
        Dim Fields = Lines(1).Split(","c)
        Same(33, Fields.Length, "fields")
        Same(CStr(#3/5/2026 3:45:10 PM#) & "|""42""|""Demo""|""203.0.113.7""|""us""|""Austin""", String.Join("|", Fields(0), Fields(1), Fields(2), Fields(7), Fields(9), Fields(11)), "the line's fields")
        Frm.Close()
    End Sub

    ''' <summary>F15, DATGM: tag rows get the location of their address, from the ip lookup API or from isplocmap.</summary>
    Public Sub TagGeoMapping()
        Dim Frm = OpenScreen()
        QueryDatabaseData("INSERT INTO isplocmap (ispip, continant, country, state, city, postalcode, lat, [long]) VALUES ('198.51.100.20', 'North America', 'United States', 'Ohio', 'Dayton', '45402', '39.7', '-84.2')", _StrDADSQLCon)
        Dim Header = "event,timestamp,advertiserid,clientuuid,sessionid,ip,useragent,referrerurl,hostname,pagepath,visittype,utm_campaign,utm_term,utm_medium,utm_source,productsku,transactionid,transactionrevenue,transactions,ordercouponcode,conversionid,conversionname,isbot"
        Dim Row = "pageview,2026-12-08T14:30:00Z,ADV1,u1,s1,{0},Mozilla,https://ref.example,shop.example,/,new,winter,,cpc,search,,,,,,,,FALSE"
        Put(Frm, "tags.csv", Header, String.Format(Row, "203.0.113.7"), String.Format(Row, "198.51.100.20"), String.Format(Row, "99.1.2.3"), String.Format(Row, "198.51.100.21"), String.Format(Row, "203.0.113.8"), String.Format(Row, "8.8.8.8"))
        ' A file of bots alone, processed first, leaves no file and stops nothing.
        Put(Frm, "bots.csv", Header, String.Format(Row, "203.0.113.9").Replace(",FALSE", ",TRUE"))
        Empty(Frm.TslSaveDir.Text)
        RunProcess(Frm, "DA Tag Geo Mapping", "bots.csv", "tags.csv")
        Dim Lines = OnlyFile(Frm.TslSaveDir.Text, Format(Now, "yyMMdd") & "_DATagData_261208_261208.csv")
        Same(7, Lines.Length, "the header and the six rows")
        Check(Lines.All(Function(l) l.Split(","c).Length = 27), "27 fields on every line: " & String.Join("|", Lines))
        Check(Lines(1).Contains("""198.51.100.20""") AndAlso Lines(1).EndsWith(",North America,United States,Ohio,Dayton,45402"), "the cached address: " & Lines(1))
        Check(Lines(3).Contains("""203.0.113.7""") AndAlso Lines(3).EndsWith(",North America,United States,Texas,Austin,78701"), "the looked up address: " & Lines(3))
        ' Each lookup lets its connection go, so a third one is answered too.
        Check(Lines(2).EndsWith(",Los Angeles,90012") AndAlso Lines(4).Contains("""203.0.113.8""") AndAlso Lines(4).EndsWith(",Austin,78701"), "the next new addresses: " & Lines(2) & "|" & Lines(4))
        Check(Lines(6).Contains("""99.1.2.3""") AndAlso Lines(6).EndsWith(""",,,,,"), "the unknown address: " & Lines(6))
        ' 8.8.8.8 is too short to be looked up, and it sorts right after 203.0.113.8.
        Check(Lines(5).Contains("""8.8.8.8""") AndAlso Lines(5).EndsWith(""",,,,,"), "the skipped address: " & Lines(5))
        Same("Austin|", String.Join("|", QueryDatabaseData("SELECT city, [long] FROM isplocmap WHERE ispip = '203.0.113.7'", _StrDADSQLCon).Rows(0).ItemArray), "the looked up address is kept")
        Frm.Close()
    End Sub

    ''' <summary>F16, CSF: a call file becomes CORE call records on the call files share.</summary>
    Public Sub CoreStandardFeed()
        Dim Frm = OpenScreen()
        Dim Share = "/fileserver01.example/D/Processing/Processing/call_files"
        Empty(Share)
        Put(Frm, "feed.csv", "dnis,date,time,aniareacode,callid", "5550101,12/08/2026,08:15:30,212,C0001")
        RunProcess(Frm, "CORE Standard Feed", "feed.csv")
        Same("INHS5550101202612081015CALL1           00000212C0001", String.Join("|", OnlyFile(Share, "SampleClientCalls_*.NEW")), "the call record")
        Frm.Close()
    End Sub

    ''' <summary>F17, QBIF: the checked order file becomes a QuickBooks import file through the chosen client and station maps.</summary>
    Public Sub QuickBooksImportFile()
        Dim Frm = OpenScreen()
        Put(Frm, "clients_map.csv", "Core,QB", "BETA,Beta Incorporated")
        Put(Frm, "stations_map.csv", "CoreStationCode,QuickBooksVendorName", "KTLA,KTLA Television")
        Put(Frm, "orders.csv", "Invoice,Client,Station,Month,Net$,Memo", "INV1,BETA,KTLA,MAR/26,1500.00,Spring flight", "INV2,""Acme, Inc"",KTLA,MAR/26,200.00,Promo")
        Pump(1500) ' the folder's watcher rebuilds the list (and its checks) for the new files before Process
        ' A map file's dialog cancelled: nothing is made.
        Dim Cancelled As New FileAnswer(Nothing, Nothing)
        RunProcess(Frm, "QuickBooks Import File", "orders.csv")
        Cancelled.Cancel()
        Check(Directory.GetFiles(Frm.TslOpenDir.Text, "orders_*_Import.csv").Length = 0, "no import file after a cancelled map")
        Dim Maps As New FileAnswer("clients_map.csv", "stations_map.csv")
        Dim Mapping As New InputAnswer("Acme Incorporated") ' the client that the map lacks, asked for once
        RunProcess(Frm, "QuickBooks Import File", "orders.csv")
        Dim Output = Directory.GetFiles(Frm.TslOpenDir.Text, "orders_*_Import.csv").Single()
        Check(Text.RegularExpressions.Regex.IsMatch(Path.GetFileName(Output), "^orders_\d{12}_Import\.csv$"), "the stamp: " & Output)
        Same("Ref No,mVendor,Date,Account,Amount,Customer,Memo|INV1,""KTLA Television"",03/01/2026,Media Purchased For Clients,1500.00,""Beta Incorporated"",Spring flight|INV2,""KTLA Television"",03/01/2026,Media Purchased For Clients,200.00,""Acme Incorporated"",Promo",
             String.Join("|", File.ReadAllLines(Output)), "the import file")
        Frm.Close()
    End Sub

    ''' <summary>F18, CBE: with no Python on this machine the export ends in its own message.</summary>
    Public Sub CoreBuyExportNeedsPython()
        Dim Frm = OpenScreen()
        Dim Message As New MessageAnswer(DialogResult.OK)
        RunProcess(Frm, "CORE Buy Export")
        Same("Cannot Find Python", Message.Text, "the message")
        Frm.Close()
    End Sub
End Module
