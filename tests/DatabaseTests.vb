' The database screen's jobs (D1-D7) on the sample rows of stubs/data/CORE_SQL.sql.

Public Module DatabaseTests
    Private Function OpenScreen() As FrmDatabase
        Started()
        Dim Frm = My.MyProject.Forms.FrmDatabase
        Frm.Show()
        Pump()
        Return Frm
    End Function

    ''' <summary>Adds the week of the sample spots as the query's date range.</summary>
    Private Sub SampleWeek(frm As FrmDatabase)
        frm.NTabControl1.SelectedTab = frm.NTabPage1
        frm.CboOptDateRange.Items.Clear()
        frm.CboOptDateRange.Items.Add(#12/7/2026# & "-" & #12/13/2026#)
    End Sub

    Private Function CountRows(sql As String) As Integer
        Return CInt(QueryDatabaseData(sql, _StrCORESQLCon).Rows(0)(0))
    End Function

    ''' <summary>D1: the screen opens with the tables the permission allows, its folders and the saved filters.</summary>
    Public Sub OpensByPermission()
        Started()
        File.WriteAllText(_StrProgShareDirectory & "Database_Filters.txt", "Saved One,Station,(=) Equal To,WABC" & vbCrLf)
        Dim Frm = OpenScreen()
        Same(4, Frm.TsCboTbls.Items.Count, "tables an ADMIN sees")
        Same(_DrUserInfo("frmdatabase_open").ToString, Frm.TslOpenDir.Text, "open folder")
        Check(Frm.TsCboFilter.Items.Contains("Saved One"), "the saved filter listed")
        Frm.Close()
        QueryDatabaseData("UPDATE _user SET frmdatabase_perm = 'USER'", _StrDADSQLCon)
        RefreshDataSetTbls()
        Frm = OpenScreen()
        Same("Data Process,Model Definition", String.Join(",", Frm.TsCboTbls.Items.Cast(Of Object)), "tables a USER sees")
        Frm.Close()
        QueryDatabaseData("UPDATE _user SET frmdatabase_perm = 'ADMIN'", _StrDADSQLCon)
        RefreshDataSetTbls()
        File.Delete(_StrProgShareDirectory & "Database_Filters.txt")
    End Sub

    ''' <summary>D2: filter rows and a date range give the logs; with Responses ticked, their responses.</summary>
    Public Sub QueryGivesLogsAndResponses()
        Dim Frm = OpenScreen()
        SampleWeek(Frm)
        Frm.ChkResp.Checked = True
        Frm.DgvQryFltrs.Rows.Add("Client", "(=) Equal To", "ACME")
        Frm.DgvQryFltrs.Rows.Add("Station", "(=) Equal To", "WABC")
        Frm.DgvQryFltrs.Rows.Add("Station", "Contains", "NB")
        Frm.TsbRunQuery.PerformClick()
        Same(2, Frm.DgvLogs.RowCount, "logs of ACME on WABC or a station holding NB")
        Same(2, Frm.DgvResp.RowCount, "responses of those logs")
        Same("Total: Records 2 Stations 2", Frm.TslStatus.Text, "status")
        Frm.DgvQryFltrs.Rows.Clear()
        Frm.DgvQryFltrs.Rows.Add("Tape Name", "(=) Equal To", "Gadget Launch")
        Frm.TsbRunQuery.PerformClick()
        Same(1, Frm.DgvLogs.RowCount, "logs of the tape running that week")
        ' Source, Spot Type and Tape Name list their values and filter, also beside a client.
        Frm.DgvQryFltrs.Rows.Clear()
        For Each Param In {"Source|WEB", "Spot Type|2", "Tape Name|Gadget Launch"}
            Frm.TsCboParameters.SelectedIndex = Frm.TsCboParameters.Items.IndexOf(Param.Split("|"c)(0))
            Check(Frm.TsCboSelections.Items.Contains(Param.Split("|"c)(1)), Param & " among the values listed")
            Frm.DgvQryFltrs.Rows.Add(Frm.TsCboParameters.Text, "(=) Equal To", Param.Split("|"c)(1))
        Next
        Frm.DgvQryFltrs.Rows.Add("Client", "(=) Equal To", "BETA")
        Frm.TsbRunQuery.PerformClick()
        Same(1, Frm.DgvLogs.RowCount, "the BETA log by web, of spot type 2 and tape Gadget Launch")
        Frm.Close()
    End Sub

    ''' <summary>D3: a filter file of values (Station,Client) keeps the logs that match a line.</summary>
    Public Sub FileOfValuesFilters()
        Started()
        Dim Values = Path.Combine(_DrUserInfo("frmdatabase_open").ToString, "filter.csv")
        File.WriteAllText(Values, "Station,Client" & vbCrLf & "KTLA,BETA" & vbCrLf & "WNBC,ACME" & vbCrLf)
        Dim Frm = OpenScreen()
        SampleWeek(Frm)
        Frm.DgvQryFltrs.Rows.Add("File", "(=) Equal To", Values)
        Frm.TsbRunQuery.PerformClick()
        Same(2, Frm.DgvLogs.RowCount, "logs of KTLA/BETA and WNBC/ACME")
        ' A header of the reader's own form (Tape Code), the file beside a Tape Name row that joins tapedetl.
        File.WriteAllText(Values, "Product,Tape Code" & vbCrLf & "WID,T100" & vbCrLf)
        Frm.DgvQryFltrs.Rows.Add("Tape Name", "(=) Equal To", "Widget Spring")
        Frm.TsbRunQuery.PerformClick()
        Same(2, Frm.DgvLogs.RowCount, "logs of WID on tape T100")
        ' A file of 50 values or more filters the logs that were read.
        Dim Others = String.Join(vbCrLf, Enumerable.Range(1, 50).Select(Function(n) "X" & n))
        ' A log that matches one column of a pair stays for the next pair.
        For Each Pass In {"(=) Equal To|Station|WABC/WNBC/KTLA|3", "(<>) Not Equal To|Station|KTLA|2", "(=) Equal To|Station,Product|WABC,GAD/WABC,WID/KTLA,GAD|2"}
            Dim Parts = Pass.Split("|"c)
            Dim Filler = If(Parts(1).Contains(","), ",Y", "")
            File.WriteAllText(Values, Parts(1) & vbCrLf & Parts(2).Replace("/", vbCrLf) & vbCrLf & Others.Replace(vbCrLf, Filler & vbCrLf) & Filler & vbCrLf)
            Frm.DgvQryFltrs.Rows.Clear()
            Frm.DgvQryFltrs.Rows.Add("File", Parts(0), Values)
            Frm.TsbRunQuery.PerformClick()
            Same(CInt(Parts(3)), Frm.DgvLogs.RowCount, "logs of a long file " & Parts(0) & " " & Parts(2))
        Next
        Frm.Close()
    End Sub

    ''' <summary>D4: a filter is saved under its name, loaded back, and deleted.</summary>
    Public Sub FiltersAreSavedLoadedAndDeleted()
        Started()
        Dim Saved = _StrProgShareDirectory & "Database_Filters.txt"
        File.WriteAllText(Saved, "Coast,Station,(=) Equal To,WABC" & vbCrLf) ' an earlier Coast, the only filter
        Dim Frm = OpenScreen()
        Frm.TsCboFilter.Text = "Coast"
        Frm.DgvQryFltrs.Rows.Clear()
        Frm.DgvQryFltrs.Rows.Add("Station", "(=) Equal To", "KTLA")
        Frm.TsbSave.PerformClick()
        Same("Coast,Station,(=) Equal To,KTLA", File.ReadAllText(Saved).Trim(), "the saved filter, in place of the earlier")
        Frm.Close()
        Frm = OpenScreen()
        Frm.TsCboFilter.SelectedIndex = Frm.TsCboFilter.Items.IndexOf("Coast")
        Same(1, Frm.DgvQryFltrs.RowCount, "rows loaded")
        Same("KTLA", Frm.DgvQryFltrs.Rows(0).Cells(2).Value, "value loaded")
        Frm.TsCboFilter.Text = "Coast"
        Frm.TsbDelete.PerformClick() ' the only filter
        Check(Not File.ReadAllText(Saved).Contains("Coast"), "the line deleted")
        Frm.Close()
    End Sub

    ''' <summary>D5: Purge deletes the shown logs and responses and writes the .NEW files to the share.</summary>
    Public Sub PurgeWritesNewFiles()
        For Each Old In Directory.GetFiles(_StrNetworkShareDirectory)
            File.Delete(Old)
        Next
        Dim Frm = OpenScreen()
        SampleWeek(Frm)
        Frm.ChkLogs.Checked = True
        Frm.ChkResp.Checked = True
        Frm.DgvQryFltrs.Rows.Add("Client", "(=) Equal To", "ACME")
        Frm.TsbRunQuery.PerformClick()
        Frm.CmdExecute.PerformClick()
        Same(0, CountRows("SELECT COUNT(*) FROM posttime WHERE cclient = 'ACME'"), "ACME logs left")
        Same(0, CountRows("SELECT COUNT(*) FROM respdet WHERE cclient = 'ACME'"), "ACME responses left")
        Dim Logs = File.ReadAllLines(Directory.GetFiles(_StrNetworkShareDirectory, "*_LogCOREImport_*.NEW").Single())
        Same(3, Logs.Length, "log file lines")
        Check(Logs(0).StartsWith("MEDIA,CLIENT"), "the header heads the log file")
        Check(Logs(1).StartsWith("TV,ACME,WID,01,A1,,,WABC"), "a log line: " & Logs(1))
        Dim Resps = File.ReadAllLines(Directory.GetFiles(_StrNetworkShareDirectory, "*_RespCOREImport_*.NEW").Single())
        Same(2, Resps.Length, "response lines")
        Same("Purge Complete record count 4", Frm.TslStatus.Text, "status")
        Frm.Close()
    End Sub

    ''' <summary>D6: Export writes the shown grid as CSV.</summary>
    Public Sub GridIsExportedToCsv()
        Started()
        Dim Target = Path.Combine(_DrUserInfo("frmdatabase_save").ToString, "logs.csv")
        File.Delete(Target)
        Dim Frm = OpenScreen()
        SampleWeek(Frm)
        Frm.DgvQryFltrs.Rows.Add("Station", "(=) Equal To", "KTLA")
        Frm.TsbRunQuery.PerformClick()
        Dim Dialog As New FileAnswer(Target)
        Frm.TsmExportGrid.PerformClick()
        Dim Lines = File.ReadAllLines(Target)
        Same(2, Lines.Length, "header and one log")
        Check(Lines(0).Contains("ntimeid") AndAlso Lines(1).Contains("KTLA"), "the log: " & String.Join("|", Lines))
        Frm.Close()
    End Sub

    ''' <summary>D7: the table editor saves an edited row over its own row only, and adds a new one.</summary>
    Public Sub TableEditorSavesEditedAndNewRows()
        Dim Frm = OpenScreen()
        Frm.TsCboTbls.Text = "Program Detail"
        Frm.TsbRefresh.PerformClick()
        Dim Before = QueryDatabaseData("SELECT COUNT(*) FROM prgdet WHERE disptext = 'Edited'", _StrDADSQLCon).Rows(0)(0)
        Dim Grid = Frm.DgvTblData
        Grid.Rows(0).Cells("prgcnst").Value = "Edited"
        Frm.TsbAddRec.PerformClick()
        Grid.Rows(Grid.RowCount - 1).Cells("type").Value = "NEWTYPE"
        Grid.Rows(Grid.RowCount - 1).Cells("disptext").Value = "Added"
        Frm.TsbSaveTbl.PerformClick()
        Same(1, CInt(QueryDatabaseData("SELECT COUNT(*) FROM prgdet WHERE prgcnst = 'Edited'", _StrDADSQLCon).Rows(0)(0)), "rows edited")
        Same(1, CInt(QueryDatabaseData("SELECT COUNT(*) FROM prgdet WHERE type = 'NEWTYPE' AND disptext = 'Added'", _StrDADSQLCon).Rows(0)(0)), "rows added")
        ' Model Definition, whose grid takes its columns from the code's field kinds.
        Frm.TsCboTbls.Text = "Model Definition"
        Frm.TsbRefresh.PerformClick()
        Grid.Rows(0).Cells("fld02").Value = "Edited model"
        Frm.TsbSaveTbl.PerformClick()
        Same("Edited model", QueryDatabaseData("SELECT fld02 FROM moddef", _StrDADSQLCon).Rows(0)(0), "the model edited")
        Same(False, QueryDatabaseData("SELECT fld04 FROM moddef", _StrDADSQLCon).Rows(0)(0), "a BIT saved as it was read")
        ' A new model row, its untyped cells going in empty.
        Frm.TsbAddRec.PerformClick()
        Grid.Rows(Grid.RowCount - 1).Cells("fld02").Value = "New model"
        Frm.TsbSaveTbl.PerformClick()
        Same(1, CInt(QueryDatabaseData("SELECT COUNT(*) FROM moddef WHERE fld02 = 'New model'", _StrDADSQLCon).Rows(0)(0)), "models added")
        Frm.Close()
    End Sub
End Module
