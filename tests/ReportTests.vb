Imports System.Reflection
Imports Nevron.UI.WinForm.Controls

' The report screen's jobs R1-R8 on the report definitions of src/Database/DAD.sql and the sample rows of stubs/data.

Public Module ReportTests
    Private Function OpenScreen() As FrmReport
        Started()
        Dim Frm = My.MyProject.Forms.FrmReport
        Frm.Show()
        Pump()
        Return Frm
    End Function

    ' The report's expanders, without the bar's fixed first child.
    Private Function Expanders(frm As FrmReport) As List(Of NExpander)
        Return frm.EbSelectParams.Controls.OfType(Of NExpander).ToList()
    End Function

    ' Clicks a parameter's check box as a user does: the press selects the node, the release ticks it.
    Private Sub Tick(frm As FrmReport, table As String, parameter As String)
        frm.TvParams.ExpandAll()
        Dim Node = frm.TvParams.Nodes.Cast(Of NTreeNode).Single(Function(n) n.Text = table).Nodes.Cast(Of NTreeNode).Single(Function(n) n.Text = parameter)
        Node.EnsureVisible()
        Dim Args As New MouseEventArgs(MouseButtons.Left, 1, Node.Bounds.Left - 8, Node.Bounds.Top + Node.Bounds.Height \ 2, 0)
        For Each Handler In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.TvParams, {Args})
        Next
    End Sub

    ' Picks a saved report, adds the week of 12/07/2026 and runs it; gives the lines of the file it wrote.
    Private Function RunReport(frm As FrmReport, report As String, fileName As String) As String()
        frm.CboRepName.SelectedIndex = frm.CboRepName.Items.IndexOf(report)
        frm.CboOptDateRange.Items.Add(#12/7/2026# & "-" & #12/13/2026#)
        Dim Output = Path.Combine(_DrUserInfo("frmreport_save").ToString, fileName)
        If File.Exists(Output) Then File.Delete(Output)
        frm.CmdProcess.PerformClick()
        Return File.ReadAllLines(Output)
    End Function

    ''' <summary>R1: the screen opens with the parameter tree, the reports, time zones, formats and the schedule file's rows; Refresh keeps one of each.</summary>
    Public Sub OpensWithDefinitions()
        Started()
        Dim Schedule = _StrProgShareDirectory & "Report_Scheduler.txt"
        File.WriteAllText(Schedule, "Run,True,100,15,Never,Pending,Weekly,Monday|Friday,,0,0,-1,0,06:00,07:00,/tmp/brilatia/files/report/save/,,," & vbCrLf)
        Try
            Dim Frm = OpenScreen()
            Same("Logs,Stations,Clients,Products,Responses,Tapes Sent,Dayparts", String.Join(",", Frm.TvParams.Nodes.Cast(Of NTreeNode).Select(Function(n) n.Text)), "the tables")
            Same("Access,Air Date,Air Time,Average Responses Per Spots,Broadcast Date,Cleared(%),Client,Cost Per-Response,Creative,Day Type,Default Calc,End Time,Fixed Value,MER,Nielsen Impressions,Nielsen Ratings,Product,Program,Projections,Rate,Response Delta,Spots,Station,Total Responses", String.Join(",", Frm.TvParams.Nodes(0).Nodes.Cast(Of NTreeNode).Select(Function(n) n.Text)), "the parameters of Logs")
            Same(3, Frm.CboRepName.Items.Count, "reports")
            Same("M/d/yyyy,MM/dd/yyyy,yyyyMMdd,yyyy-MM-dd", String.Join(",", Frm.TsCboDateFrmt.Items.Cast(Of Object)), "date formats, sorted")
            Frm.TsbRefReport.PerformClick()
            Same("Central,Eastern,Mountain,Pacific,Station", String.Join(",", Frm.CboTimeZone.Items.Cast(Of Object).Take(4).OrderBy(Function(z) z.ToString)) & "," & Frm.CboTimeZone.Items(4).ToString, "time zones after Refresh, Station last")
            Same(1, Frm.DgvSchedule.RowCount, "schedule rows after Refresh")
            Same("Weekly", Frm.DgvSchedule.Rows(0).Cells(6).Value, "the scheduled map")
            Frm.Close()
        Finally
            File.Delete(Schedule)
        End Try
    End Sub

    ''' <summary>R2: ticked parameters become expanders, which move, expand, collapse, check and go.</summary>
    Public Sub ParametersBecomeExpanders()
        Dim Frm = OpenScreen()
        Tick(Frm, "Logs", "Air Date")
        Tick(Frm, "Logs", "Station")
        Tick(Frm, "Stations", "Station Name")
        Frm.TsbAdd.PerformClick()
        Same("Logs-Air Date,Logs-Station,Stations-Station Name", String.Join(",", Expanders(Frm).Select(Function(x) x.Text)), "the expanders, in tick order")
        Same(ItemCheckState.Unchecked, Frm.TvParams.Nodes(0).Nodes(0).CheckState, "the tree after Add")
        CType(Expanders(Frm)(1).Controls(0), CheckBox).Checked = True
        Frm.TsbUp.PerformClick()
        Same("Logs-Station,Logs-Air Date,Stations-Station Name", String.Join(",", Expanders(Frm).Select(Function(x) x.Text)), "after moving Station up")
        Frm.TsbDown.PerformClick()
        Same("Logs-Air Date,Logs-Station,Stations-Station Name", String.Join(",", Expanders(Frm).Select(Function(x) x.Text)), "after moving it down")
        Frm.TsbExpand.PerformClick()
        Check(Expanders(Frm).All(Function(x) x.State = ExpanderState.Expanded), "all expanded")
        Check(Expanders(Frm).Skip(1).Zip(Expanders(Frm), Function(x, above) x.Top >= above.Bottom).All(Function(b) b), "expanded expanders one below another")
        Frm.TsbColapse.PerformClick()
        Check(Expanders(Frm).All(Function(x) x.State = ExpanderState.Collapsed), "all collapsed")
        Frm.TsbCheck.PerformClick()
        Frm.TsbRemove.PerformClick()
        Same(0, Expanders(Frm).Count, "expanders after checking all and removing")
        ' Unticking Air Date (1) leaves Product Name (11) ticked.
        Tick(Frm, "Products", "Product Name")
        Tick(Frm, "Logs", "Air Date")
        Tick(Frm, "Logs", "Air Date")
        Frm.TsbAdd.PerformClick()
        Same("Products-Product Name", String.Join(",", Expanders(Frm).Select(Function(x) x.Text)), "the expanders after unticking")
        ' A report with no date parameter is not run.
        Frm.CboRepName.Text = "Names Only"
        Frm.TxtExportFilename.Text = "NamesOnly"
        Frm.CboFileType.Text = "CSV"
        Frm.CmdSaveProc.PerformClick()
        Frm.CboRepName.SelectedIndex = Frm.CboRepName.Items.IndexOf("Names Only")
        Frm.CboOptDateRange.Items.Add(#12/7/2026# & "-" & #12/13/2026#)
        Dim NoDate As New MessageAnswer(DialogResult.OK)
        Frm.CmdProcess.PerformClick()
        Same("No base date is selected", NoDate.Text, "the message")
        Frm.Close()
    End Sub

    ''' <summary>R3: a saved report and a saved map come back as expanders with their saved values.</summary>
    Public Sub LoadsSavedReportAndMap()
        QueryDatabaseData("INSERT INTO rptproc (rptid, mapname, fltrname, filetype, filename, hdrindx, prevdays, cntdays, prevweeks, cntweeks, rsltmax, tz) VALUES (1, 'Sparks Weekly', '', 'CSV', 'Sparks_Weekly', '4,5', '0', '0', '-1', '0', '500', 'Pacific')", _StrDADSQLCon)
        Dim Frm = OpenScreen()
        Frm.CboRepName.SelectedIndex = Frm.CboRepName.Items.IndexOf("Sparks DA Data Feed")
        Same(9, Expanders(Frm).Count, "the report's expanders")
        Dim DateParam = Expanders(Frm)(3)
        Same("Logs-Air Date|Date|MM/dd/yyyy|True", DateParam.Text & "|" & DateParam.Controls(2).Text & "|" & DateParam.Controls(6).Text & "|" & CType(DateParam.Controls(8), CheckBox).Checked, "the date parameter")
        Same("Sparks_{DR|yyyyMMdd}", Frm.TxtExportFilename.Text, "the report's file name")
        Frm.CboMapName.SelectedIndex = Frm.CboMapName.Items.IndexOf("Sparks Weekly")
        Same("Logs-Air Date,Logs-Air Time", String.Join(",", Expanders(Frm).Select(Function(x) x.Text)), "the map's expanders")
        Same("Sparks_Weekly|-1|500|Pacific", Frm.TxtExportFilename.Text & "|" & Frm.NudOptPrevWeeks.Value & "|" & Frm.NudOptMaxRecs.Value & "|" & Frm.CboTimeZone.Text, "the map's settings")
        Frm.Close()
    End Sub

    ''' <summary>R4 and R5: a report built from the tree is saved with its map, then run to its file.</summary>
    Public Sub SavedReportRuns()
        Dim Frm = OpenScreen()
        Tick(Frm, "Logs", "Air Date")
        Tick(Frm, "Logs", "Station")
        Tick(Frm, "Logs", "Rate")
        Tick(Frm, "Logs", "Total Responses")
        Frm.TsbAdd.PerformClick()
        Dim Params = Expanders(Frm)
        CType(Params(0).Controls(8), CheckBox).Checked = True
        Params(0).Controls(6).Text = "yyyy-MM-dd"
        Params(2).Controls(2).Text = "Cost"
        Params(2).Controls(6).Text = "0.00"
        Params(3).Controls(8).Text = "UCLK"
        Frm.CboRepName.Text = "Bob's Log Detail"
        Frm.TxtExportFilename.Text = "LogDetail_"
        Frm.TxtExportFilename.SelectionStart = Frm.TxtExportFilename.Text.Length
        Frm.TsCboDateFrmt.SelectedIndex = Frm.TsCboDateFrmt.Items.IndexOf("yyyyMMdd")
        Frm.CboFileType.Text = "CSV"
        Frm.CboMapName.Text = "Log Detail Weekly"
        Frm.CmdSaveProc.PerformClick()
        Dim Saved = QueryDatabaseData("SELECT hdrindx, filename FROM rptdet WHERE rptname = 'Bob''s Log Detail'", _StrDADSQLCon).Rows(0)
        Same("LogDetail_{D|yyyyMMdd}", Saved("filename"), "the saved report, its name stamped from the date menu")
        Same(Saved("hdrindx").ToString, QueryDatabaseData("SELECT hdrindx FROM rptproc WHERE mapname = 'Log Detail Weekly'", _StrDADSQLCon).Rows(0)(0).ToString, "the map keeps the report's headers")
        Same("Air Date|yyyy-MM-dd|True", String.Join("|", QueryDatabaseData("SELECT h.hdrval, h.opt1, h.opt2 FROM rpthdr h WHERE h.tblid = " & Saved("hdrindx").ToString.Split(","c)(0), _StrDADSQLCon).Rows(0).ItemArray), "the first header")
        Check(Frm.CboRepName.Items.Contains("Bob's Log Detail"), "the report is listed after the save")
        Dim Lines = RunReport(Frm, "Bob's Log Detail", "LogDetail_" & Format(Now, "yyyyMMdd") & ".csv")
        Same("Air Date,Station,Cost,Total Responses", Lines(0), "the header")
        Check(Lines.Contains("""2026-12-10"",KTLA,""210.00"",7.00"), "the KTLA log with its clicks counted: " & String.Join("|", Lines))
        ' Projections: a log of no rate gets the column's default value alone.
        Frm.TsbCheck.PerformClick()
        Frm.TsbRemove.PerformClick()
        For Each Name In {"Air Date", "Station", "Client", "Product", "Access", "Air Time", "Projections"}
            Tick(Frm, "Logs", Name)
        Next
        Frm.TsbAdd.PerformClick()
        Params = Expanders(Frm)
        CType(Params(0).Controls(8), CheckBox).Checked = True
        Params(6).Controls(4).Text = "none"
        Params(6).Controls(8).Text = "CALL"
        Frm.CboRepName.Text = "Projections Check"
        Frm.TxtExportFilename.Text = "Projections"
        Frm.CboMapName.Text = ""
        Frm.CmdSaveProc.PerformClick()
        QueryDatabaseData("INSERT INTO posttime (cmedia, cmarket, cclient, cproduct, caccess, cstation, date, bcdate, milltime, nbuyrate, source) VALUES ('TV', 'LA', 'BETA', 'GAD', 'B1', 'KTLA', '2026-12-09', '2026-12-09', '1000', 0, 'CORE')", _StrCORESQLCon)
        Try
            Lines = RunReport(Frm, "Projections Check", "Projections.csv")
        Finally
            QueryDatabaseData("DELETE FROM posttime WHERE nbuyrate = 0 AND milltime = '1000'", _StrCORESQLCon)
        End Try
        Check(Lines.Any(Function(l) l.EndsWith(",none")), "the log of no rate: " & String.Join("|", Lines))
        Frm.Close()
    End Sub

    ''' <summary>R5, Sparks DA Data Feed: the week's logs with their click, lead and sale counts; a three-digit time gets its leading zero.</summary>
    Public Sub SparksDataFeed()
        QueryDatabaseData("INSERT INTO posttime (nbuydetid, cmedia, cmarket, cclient, cproduct, caccess, cstation, date, bcdate, milltime, nbuyrate) VALUES (2, 'TV', 'LA', 'BETA', 'GAD', 'B1', 'KTLA', '2026-12-09', '2026-12-09', '930', 99)", _StrCORESQLCon)
        Try
            Dim Frm = OpenScreen()
            Dim Lines = RunReport(Frm, "Sparks DA Data Feed", "Sparks_20261207_20261213.csv")
            Same("Station,Station Name,Product,Date,Time,Cost,Clicks,Leads,Sales", Lines(0), "the header")
            Check(Lines.Contains("KTLA,KTLA Los Angeles,Gadgets,""12/10/2026"",""13:05"",""210.00"",""7"",""0"",""0"""), "the KTLA log with its clicks: " & String.Join("|", Lines))
            Check(Lines.Contains("KTLA,KTLA Los Angeles,Gadgets,""12/09/2026"",""09:30"",""99.00"",""0"",""0"",""0"""), "the 9:30 log: " & String.Join("|", Lines))
            Frm.Close()
        Finally
            QueryDatabaseData("DELETE FROM posttime WHERE milltime = '930'", _StrCORESQLCon)
        End Try
    End Sub

    ''' <summary>R5, Traffic Overview: the tapes sent in the week, with their assignment and station.</summary>
    Public Sub TrafficOverview()
        Dim Frm = OpenScreen()
        Dim Lines = RunReport(Frm, "Traffic Overview", "Traffic_Overview_20261207_20261213.csv")
        Same("Client,Product,Estimate,Market,Access,Tape Code,Tape Name,Station,Length,Phone,DNIS,Telemarketer,URL,Sent As,Sent", Lines(0), "the header")
        Same("BETA,GAD,02,LA,B1,T200,Gadget Launch,KTLA Los Angeles,60,800-555-0202,5550202,TM2,beta.example/tv,FTP,""12/09/2026""", Lines(2), "the KTLA tape, after WABC's by station name")
        Frm.Close()
    End Sub

    ''' <summary>R5, Media Schedule: a buy line of the week with its logs' week and the spots of that week (the access name joins on the estimate, which differs here).</summary>
    Public Sub MediaSchedule()
        QueryDatabaseData("INSERT INTO posttime (nbuydetid, cmedia, cmarket, cclient, cproduct, cestimate, caccess, cstation, clength, date, bcdate, milltime, nbuyrate) VALUES (2, 'TV', 'LA', 'BETA', 'GAD', 'Q423', 'B1', 'KTLA', '60', '2026-12-16', '2026-12-16', '1300', 210)", _StrCORESQLCon)
        Try
            Dim Frm = OpenScreen()
            Frm.CboRepName.SelectedIndex = Frm.CboRepName.Items.IndexOf("Media Schedule")
            Frm.CboOptDateRange.Items.Add(#12/14/2026# & "-" & #12/20/2026#)
            Dim Output = Path.Combine(_DrUserInfo("frmreport_save").ToString, "Media_Schedule_20261214_20261220.csv")
            Frm.CmdProcess.PerformClick()
            Dim Lines = File.ReadAllLines(Output)
            Same("Buyer,Client,Product,Week,Station,Station Name,Length,Access,Access Name,Buy Rate,Rate,Spots,Days,Time", Lines(0), "the header")
            Same("Lee,Beta Inc,Gadgets,""12/14/2026"",KTLA,KTLA Los Angeles,60,B1,,""210.00"",""210.00"",3,M-F,1300", String.Join("|", Lines.Skip(1)), "the buy line")
            Frm.Close()
        Finally
            QueryDatabaseData("DELETE FROM posttime WHERE cestimate = 'Q423'", _StrCORESQLCon)
        End Try
    End Sub

    ' Adds a filter row through the filter bar, as a user picks a parameter, an expression and a value.
    Private Sub AddFilter(frm As FrmReport, parameter As String, expression As String, value As String)
        frm.TsCboParameters.SelectedIndex = frm.TsCboParameters.Items.IndexOf(parameter)
        frm.TsCboExpression.Text = expression
        frm.TsTxtValue.Text = value
        frm.TsCboSelections.Text = value
        frm.TsbAddFilter.PerformClick()
    End Sub

    ''' <summary>R6: a parameter's value list, filters added, imported, saved by name, loaded back and deleted by name alone.</summary>
    Public Sub FiltersAreSavedLoadedAndDeleted()
        Started()
        Dim Filters = _StrProgShareDirectory & "Report_Filters.txt"
        If File.Exists(Filters) Then File.Delete(Filters)
        Dim Frm = OpenScreen()
        Frm.TsbSave.PerformClick() ' no name and no filter yet: nothing to save, and no failure
        Frm.TsCboParameters.SelectedIndex = Frm.TsCboParameters.Items.IndexOf("Station")
        Check(Frm.TsCboSelections.Items.Contains("KTLA"), "the stations of the logs in the value list")
        AddFilter(Frm, "Station", "(=) Equal To", "KTLA")
        Frm.TsCboFilter.Text = "West"
        Frm.TsbSave.PerformClick()
        Frm.TsCboFilter.Text = "NorthWest"
        Frm.TsbSave.PerformClick()
        File.WriteAllText(Path.Combine(_DrUserInfo("frmreport_open").ToString, "stations.txt"), "KTLA" & vbCrLf)
        Dim Dialog As New FileAnswer("stations.txt")
        Frm.TsbImport.PerformClick()
        Same("Station|(=) Equal To|stations.txt", Frm.DgvQryFltrs.Rows(1).Cells(0).Value & "|" & Frm.DgvQryFltrs.Rows(1).Cells(1).Value & "|" & Path.GetFileName(Frm.DgvQryFltrs.Rows(1).Cells(2).Value.ToString), "the imported list")
        Dim Append As New MessageAnswer(DialogResult.Yes)
        Frm.TsCboFilter.Text = "West"
        Same("Apped Filters to list?", Append.Text, "picking a saved filter over the rows asks")
        Frm.TsbDelete.PerformClick()
        Same("NorthWest,Station,(=) Equal To,KTLA", String.Join("|", File.ReadAllLines(Filters)), "the filter file after deleting West")
        Frm.Close()
        Frm = OpenScreen()
        Frm.TsCboFilter.SelectedIndex = Frm.TsCboFilter.Items.IndexOf("NorthWest")
        Same("Station|(=) Equal To|KTLA", Frm.DgvQryFltrs.Rows(0).Cells(0).Value & "|" & Frm.DgvQryFltrs.Rows(0).Cells(1).Value & "|" & Frm.DgvQryFltrs.Rows(0).Cells(2).Value, "the loaded filter")
        ' A map of that filter, picked again after Reset, brings its rows again.
        QueryDatabaseData("INSERT INTO rptproc (rptid, mapname, fltrname, filetype, filename, hdrindx, prevdays, cntdays, prevweeks, cntweeks, rsltmax, tz) VALUES (1, 'NorthWest Weekly', 'NorthWest', 'CSV', 'NW', '4,5', '0', '0', '0', '0', '100', 'Pacific')", _StrDADSQLCon)
        Frm.TsbRefReport.PerformClick()
        For Each Time In {"first", "after Reset"}
            Frm.TsbReset.PerformClick()
            Frm.CboMapName.SelectedIndex = -1
            Frm.CboMapName.SelectedIndex = Frm.CboMapName.Items.IndexOf("NorthWest Weekly")
            Same(1, Frm.DgvQryFltrs.RowCount, "the map's filter rows, " & Time)
        Next
        Frm.Close()
        File.Delete(Filters)
    End Sub

    ''' <summary>R6: a run keeps the logs that pass every filter: one value of a column, any of several values of another, a tape code.</summary>
    Public Sub FilteredReportKeepsMatchingLogs()
        Dim Frm = OpenScreen()
        Frm.CboRepName.SelectedIndex = Frm.CboRepName.Items.IndexOf("Sparks DA Data Feed")
        AddFilter(Frm, "Client", "(=) Equal To", "BETA")
        AddFilter(Frm, "Station", "(=) Equal To", "KTLA")
        AddFilter(Frm, "Station", "(=) Equal To", "WABC")
        AddFilter(Frm, "Tape Code", "(=) Equal To", "T200")
        Dim Lines = RunReport(Frm, "Sparks DA Data Feed", "Sparks_20261207_20261213.csv")
        Same(2, Lines.Length, "the header and the one BETA log of the week: " & String.Join("|", Lines))
        Check(Lines(1).StartsWith("KTLA,"), "the KTLA log: " & Lines(1))
        ' An imported list of stations, with a tape name and a spot type picked from their value lists.
        Frm.DgvQryFltrs.Rows.Clear()
        File.WriteAllText(Path.Combine(_DrUserInfo("frmreport_open").ToString, "listed.txt"), "WNBC" & vbCrLf & "KTLA" & vbCrLf)
        Frm.TsCboParameters.SelectedIndex = Frm.TsCboParameters.Items.IndexOf("Station")
        Frm.TsCboExpression.Text = "(=) Equal To"
        Dim Dialog As New FileAnswer("listed.txt")
        Frm.TsbImport.PerformClick()
        For Each Picked In {"Tape Name|Gadget Launch", "Spot Type|2"}
            AddFilter(Frm, Picked.Split("|"c)(0), "(=) Equal To", Picked.Split("|"c)(1))
            Check(Frm.TsCboSelections.Items.Contains(Picked.Split("|"c)(1)), Picked & " among the values listed")
        Next
        Lines = RunReport(Frm, "Sparks DA Data Feed", "Sparks_20261207_20261213.csv")
        Same("KTLA", String.Join("|", Lines.Skip(1).Select(Function(l) l.Split(","c)(0))), "the logs of the listed stations with that tape and spot type")
        Frm.Close()
    End Sub

    ''' <summary>The date stamp menus insert their own token: the date range box {DR|...}.</summary>
    Public Sub DateRangeStampInFileName()
        Dim Frm = OpenScreen()
        Frm.TxtExportFilename.Text = "Weekly_"
        Frm.TxtExportFilename.SelectionStart = 7
        Frm.TsCboDateRangeFrmt.SelectedIndex = Frm.TsCboDateRangeFrmt.Items.IndexOf("yyyyMMdd")
        Same("Weekly_{DR|yyyyMMdd}", Frm.TxtExportFilename.Text, "the file name")
        Frm.Close()
    End Sub

    ' A schedule row for the map Weekly Feed over the week of 12/07/2026, run any time today, that sends as it is told.
    Private Function AddScheduleRow(frm As FrmReport, sendType As String, sendTo As String) As DataGridViewRow
        frm.CboMapName.SelectedIndex = frm.CboMapName.Items.IndexOf("Weekly Feed")
        frm.CboOptDateRange.Items.Clear()
        frm.CboOptDateRange.Items.Add(#12/7/2026# & "-" & #12/13/2026#)
        frm.TxtSaveDirectory.Text = _DrUserInfo("frmreport_save").ToString
        For i = 0 To frm.ClstDays.Items.Count - 1
            frm.ClstDays.SetItemChecked(i, frm.ClstDays.Items(i).ToString = Now.DayOfWeek.ToString)
        Next
        frm.TxtStartTime.Text = "0000"
        frm.TxtEndTime.Text = "2359"
        frm.NTabControl1.SelectedTab = frm.NTabPage2
        Pump()
        frm.CmdAddSchd.PerformClick()
        Dim Row = frm.DgvSchedule.Rows(frm.DgvSchedule.RowCount - 1)
        Row.Cells(17).Value = sendType
        Row.Cells(18).Value = sendTo
        Return Row
    End Function

    ' Presses a schedule row's Run button.
    Private Sub PressRun(frm As FrmReport, row As DataGridViewRow)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.DgvSchedule, {New DataGridViewCellEventArgs(0, row.Index)})
    End Sub

    Private Function ScheduleScreen() As FrmReport
        QueryDatabaseData("DELETE FROM rptproc WHERE mapname = 'Weekly Feed'", _StrDADSQLCon)
        QueryDatabaseData("INSERT INTO rptproc (rptid, mapname, fltrname, filetype, filename, hdrindx, prevdays, cntdays, prevweeks, cntweeks, rsltmax, tz) VALUES (1, 'Weekly Feed', '', 'CSV', 'Weekly_{DR|yyyyMMdd}', '1,4,6', '0', '0', '0', '0', '100', 'Eastern')", _StrDADSQLCon)
        Dim Frm = OpenScreen()
        If File.Exists(Weekly) Then File.Delete(Weekly)
        Return Frm
    End Function

    Private ReadOnly Property Weekly As String
        Get
            Return Path.Combine(_DrUserInfo("frmreport_save").ToString, "Weekly_20261207_20261213.csv")
        End Get
    End Property

    ''' <summary>R7 and R8: a schedule row runs from its Run button, a due row runs on the timer and mails its file through Outlook, and closing keeps the rows.</summary>
    Public Sub ScheduleRunsAndMails()
        Dim Outlook = "/tmp/brilatia/outlook-report"
        Environment.SetEnvironmentVariable("OUTLOOK_STANDIN", Outlook)
        If Directory.Exists(Outlook) Then Directory.Delete(Outlook, True)
        Started()
        File.WriteAllText(_StrProgShareDirectory & "Report_Filters.txt", "OnlyKTLA,Station,(=) Equal To,KTLA" & vbCrLf)
        Dim Frm = ScheduleScreen()
        Dim ByHand = AddScheduleRow(Frm, "", "")
        ' The row's filter is the one picked last.
        ByHand.Cells(16).Value = "OnlyKTLA"
        ByHand.Cells(18).Value = "a@client.example,b@client.example"
        Frm.TsCboFilter.SelectedIndex = Frm.TsCboFilter.Items.IndexOf("OnlyKTLA")
        PressRun(Frm, ByHand)
        File.Delete(_StrProgShareDirectory & "Report_Filters.txt")
        Same("Complete", ByHand.Cells(5).Value, "the row run by hand")
        Same("Station,Date,Cost", File.ReadAllLines(Weekly)(0), "its report")
        Same("KTLA", String.Join("|", File.ReadAllLines(Weekly).Skip(1).Select(Function(l) l.Split(","c)(0)).Distinct()), "its logs, of the filter's station")
        File.Delete(Weekly)
        ByHand.Cells(1).Value = False
        Dim Timed = AddScheduleRow(Frm, "E-Mail", "traffic@client.example")
        Timed.Cells(3).Value = "0"
        Frm.ChkRunActive.Checked = True
        Dim Until = Now.AddSeconds(10)
        Do While Timed.Cells(5).Value.ToString <> "Complete" AndAlso Now < Until
            Pump(100)
        Loop
        Frm.ChkRunActive.Checked = False
        Same("Complete|" & Format(Now, "yyyy-MM-dd"), Timed.Cells(5).Value & "|" & Timed.Cells(4).Value, "the row the timer ran")
        Check(File.Exists(Weekly), "its report")
        Frm.NTabControl1.SelectedTab = Frm.NTabPage1
        Pump()
        Frm.CmdProcess.PerformClick() ' a run by hand afterwards sends nothing
        ' A row that fails (more days back than the spinner takes) leaves the timer running for the others.
        Dim Failing = AddScheduleRow(Frm, "", "")
        Failing.Cells(3).Value = "0"
        Failing.Cells(9).Value = "100000"
        Frm.TmrAutoProcess.Enabled = True
        Try
            GetType(FrmReport).GetMethod("TmrAutoProcess_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, {Nothing, EventArgs.Empty})
        Catch ex As TargetInvocationException
        End Try
        Check(Frm.TmrAutoProcess.Enabled, "the timer after a failing row")
        Frm.TmrAutoProcess.Enabled = False
        Frm.DgvSchedule.Rows.Remove(Failing)
        Dim Mail = File.ReadAllText(Directory.GetFiles(Path.Combine(Outlook, "outbox"), "*.txt").Single())
        Check(Mail.Contains("To: traffic@client.example") AndAlso Mail.Contains("Subject: ZenbeTor Report") AndAlso Mail.Contains("Attachment: " & Weekly) AndAlso Mail.Contains("for date range 2026-12-07-2026-12-13"), "the mail: " & Mail)
        ' Cells never filled in (a send type, a filter) are kept empty.
        ByHand.Cells(17).Value = Nothing
        ByHand.Cells(16).Value = Nothing
        Frm.Close()
        Frm = OpenScreen()
        Same(2, Frm.DgvSchedule.RowCount, "the rows kept in the schedule file")
        Same("a@client.example,b@client.example", Frm.DgvSchedule.Rows(0).Cells(18).Value, "a Send To with a comma, kept whole")
        Frm.DgvSchedule.Rows.Clear()
        Frm.Close()
    End Sub

    ''' <summary>R8: a row's report goes to the SFTP server (a port above 22) and to the FTP server (22 or below).</summary>
    Public Sub ScheduleSendsByFtpAndSftp()
        Dim Frm = ScheduleScreen()
        Dim Sftp = "/home/brilatia/Weekly_20261207_20261213.csv"
        Dim Ftp = "/tmp/brilatia/ftp/upload/Weekly_20261207_20261213.csv"
        If File.Exists(Sftp) Then File.Delete(Sftp)
        If File.Exists(Ftp) Then File.Delete(Ftp)
        For Each SendTo In {"2222;127.0.0.1;/home/brilatia/;brilatia;brilatia", "21;127.0.0.1;/upload/;brilatia;brilatia"}
            Dim Row = AddScheduleRow(Frm, "FTP\SFTP", SendTo)
            PressRun(Frm, Row)
        Next
        Same(File.ReadAllText(Weekly), File.ReadAllText(Sftp), "the file on the SFTP server")
        Same(File.ReadAllText(Weekly), File.ReadAllText(Ftp), "the file on the FTP server")
        ' A server whose key this user's known_hosts does not list gets nothing.
        File.Delete(Sftp)
        Dim Known = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".ssh", "known_hosts")
        File.Move(Known, Known & ".off")
        Try
            PressRun(Frm, AddScheduleRow(Frm, "FTP\SFTP", "2222;127.0.0.1;/home/brilatia/;brilatia;brilatia"))
        Catch ex As TargetInvocationException
        Finally
            File.Move(Known & ".off", Known)
        End Try
        Check(Not File.Exists(Sftp), "no file on a server of unknown key")
        Frm.DgvSchedule.Rows.Clear()
        Frm.Close()
    End Sub
End Module
