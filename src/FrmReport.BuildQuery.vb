Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

#Region "BuildQuery Function"
    Private Sub BuildQuery()
        Dim SResult As String = ""
        Dim IntBaseRow As Integer = -1, IntCalcParams As Integer = 0
        Dim StrParams As String() = Split("tbln,tbla,tblparam,vartype,hdrindx,tblindx,paramindx,opts,header,opt2", ",")
        Dim StrHdrIndx As String()

        If CboMapName.Text <> "" Then
            Dim DRFind As DataRow() = DtRptProc.Select("mapname = '" & Replace(CboMapName.Text, "'", "''") & "'")
            StrHdrIndx = Split(DRFind(0).Item("hdrindx").ToString, ",")
        ElseIf CboRepName.Text <> "" Then
            Dim DRFind As DataRow() = DtRptDet.Select("rptname = '" & Replace(CboRepName.Text, "'", "''") & "'")
            StrHdrIndx = Split(DRFind(0).Item("hdrindx"), ",")
        Else : Exit Sub
        End If

        AStrSelTbls = Nothing
        DtParams = New DataTable
        DtParams.TableName = "params"

        AStrDateRange = ModFunc.GetDateRange(CboOptDateRange)
        If IsNothing(AStrDateRange) Then
            'If time is day based...
            If NudOptPrevDays.Value <> 0 Then
                ReDim AStrDateRange(1, 0)
                AStrDateRange(0, 0) = Format(Now.AddDays(NudOptPrevDays.Value), "MM/dd/yyyy")
                If NudOptCountDays.Value <> 0 Then
                    AStrDateRange(1, 0) = Format(CDate(AStrDateRange(0, 0)).AddDays(NudOptCountDays.Value), "MM/dd/yyyy")
                Else : AStrDateRange(1, 0) = AStrDateRange(0, 0)
                End If
                'If time is week based...
            ElseIf NudOptPrevWeeks.Value <> 0 Then
                ReDim AStrDateRange(1, 0)
                If NudOptPrevWeeks.Value = 1 Then AStrDateRange(0, 0) = Format(GetWeekOf(Now, ""), "MM/dd/yyyy") Else AStrDateRange(0, 0) = Format(GetWeekOf(Now, "").AddDays(NudOptPrevWeeks.Value * 7), "MM/dd/yyyy")
                If NudCountOptWeeks.Value = 0 Then
                    AStrDateRange(1, 0) = Format(GetWeekOf(Now, "").AddDays(7).AddDays(-1), "MM/dd/yyyy")
                Else
                    AStrDateRange(1, 0) = Format(GetWeekOf(Now, "").AddDays((NudCountOptWeeks.Value + 1) * 7).AddDays(-1), "MM/dd/yyyy")
                End If
            End If
            If Not IsNothing(AStrDateRange) Then
                CboOptDateRange.Items.Add(AStrDateRange(0, 0) & "-" & AStrDateRange(1, 0))
            Else : MsgBox("No Date Selected.", MsgBoxStyle.Information, "GARDEZO Information Message") : Exit Sub
            End If
        End If
        If StrSaveDir = "" Then StrSaveDir = TslSaveDir.Text
        StrDateParam = "" : StrTimeParam = ""

        DtParams.Columns.Clear()

        Dim Colm As DataColumn
        For x = 0 To StrParams.Length - 1
            Colm = New DataColumn
            Colm.ColumnName = StrParams(x)
            DtParams.Columns.Add(Colm)
        Next

        For y As Integer = 1 To EbSelectParams.Controls.Count - 1
            DtRptTblJoin = ModFunc.QueryDatabaseData("SELECT * FROM rpttbl", _StrDADSQLCon, "SELECT", Nothing)
            DtRptTblJoin.TableName = "rpttbl"
            Dim DrParam As DataRow = DtRptParams.Select("tblid = " & EbSelectParams.Controls.Item(y).Tag)(0)

            Dim drTblJoin As DataRow = DtRptTblJoin.Select("tblid = '" & DrParam("mapid") & "'")(0)

            Dim DrChk As DataRow()
            DrChk = DtParams.Select("tblindx = '" & DrParam("tblid").ToString & "'")
            Dim DrHead As DataRow
            DrHead = DtRptHdr.Select("tblid = " & StrHdrIndx(y - 1))(0)
            If DrChk.Count <> 0 Then
                drTblJoin("tbla") = Replace(drTblJoin("tbla").ToString, "#", Trim(DrChk.Count))
            Else : drTblJoin("tbla") = Replace(drTblJoin("tbla").ToString, "#", "0")
            End If

            'Set aliases for later use
            Dim StrFields As String() = {drTblJoin("tbln").ToString, drTblJoin("tbla").ToString _
                                         , DrParam("tblparam").ToString, DrParam("vartype").ToString, StrHdrIndx(y - 1), DrParam("tblid").ToString _
                                         , DrParam("mapid").ToString, "", DrHead.Item("hdrval").ToString, DrHead.Item("opt2").ToString}
            If DrParam("opts").ToString <> "" Then StrFields(7) = EbSelectParams.Controls.Item(y).Controls(6).Text
            DtParams.Rows.Add(StrFields)

            If StrFields(3) = "DATE" Or StrFields(3) = "DT" Then 'This is the base header
                Dim chkBsDate As CheckBox
                chkBsDate = EbSelectParams.Controls.Item(y).Controls(8)
                If chkBsDate.Checked Then
                    IntBaseRow = y - 1
                    If InStr(StrFields(2), "+") = 0 Then
                        StrDateParam = StrFields(2)
                    Else
                        StrDateParam = Trim(Replace(StrFields(2).Substring(0, InStr(StrFields(2), "=") - 1), "'", ""))
                    End If
                End If
            ElseIf StrFields(3) = "TIME" Then
                StrTimeParam = StrFields(2)
            End If
        Next
        Dim RowsProp As System.Data.DataRowCollection = DtParams.Rows
        If IntBaseRow = -1 Then
            MsgBox("No base date is selected", MsgBoxStyle.Information, "GARDEZO Information Message")
            Exit Sub
        End If

        'Build the Query

        'Setup the Select w/joins
        StrQuery = "SELECT DISTINCT {PARAMS} FROM " & RowsProp(IntBaseRow).Item("tbln").ToString & " As " & RowsProp(IntBaseRow).Item("tbla").ToString
        Dim StrTblAs As String = RowsProp(IntBaseRow).Item("tbla").ToString & "," 'String used to track added joins
        Dim StrTblAls As String = RowsProp(IntBaseRow).Item("tbla").ToString & "."
        Dim StrJoinCols As String() = Split("tblid" & "," & "tbln" & "," & "tbla" & "," & RowsProp(IntBaseRow).Item("tbln").ToString, ",")
        Dim DrBaseJoins As DataRow = DtRptTblJoin.Select("tblid = '" & RowsProp(IntBaseRow).Item("paramindx").ToString & "'")(0)
        Dim DvJoins As New DataView
        DvJoins.Table = DtRptTblJoin
        Dim DtJoins As DataTable = DvJoins.ToTable(False, StrJoinCols)
        Dim StrCMedia As String = StrTblAls & "cmedia"

        For x = 0 To RowsProp.Count - 1
            Select Case RowsProp(x).Item("vartype").ToString
                Case "CALC"
                    ReDim Preserve AStrSelTbls(IntCalcParams)
                    SResult &= "'{CALC" & Trim(IntCalcParams) & "}'"
                    AStrSelTbls(IntCalcParams) = RowsProp(x).Item("hdrindx").ToString
                    IntCalcParams += 1
                    If InStr(StrCMedia, "nbuyrate") = 0 Then StrCMedia &= "," & StrTblAls & "nbuyrate"
                    If InStr(StrCMedia, "nbuydetid") = 0 Then StrCMedia &= "," & StrTblAls & "nbuydetid"
                    If InStr(StrCMedia, "ntimeid") = 0 Then StrCMedia &= "," & StrTblAls & "ntimeid"
                Case "CD"
                    SResult &= StrTblAls & RowsProp(x).Item("tblparam").ToString
                Case "PROJ"
                    ReDim Preserve AStrSelTbls(IntCalcParams)
                    AStrSelTbls(IntCalcParams) = "proj"
                    SResult &= "'{PROJ" & Trim(IntCalcParams) & "}'"
                    IntCalcParams += 1
                Case "DEF"
                    SResult &= "'{" & RowsProp(x).Item("tblparam").ToString & "}'"
                    If InStr(StrCMedia, "clength") = 0 And RowsProp(x).Item("tblparam").ToString = "def3" Then StrCMedia &= "," & StrTblAls & "clength"
                Case "DP"
                    Dim DrTblChk As DataRow = DtRptTblJoin.Select("tblid = " & RowsProp(x).Item("paramindx").ToString)(0)
                    SResult &= "'{" & RowsProp(x).Item("tblparam").ToString & "}'"
                    ReDim Preserve AStrSelTbls(IntCalcParams)
                    'Where are we pulling information from?
                    If DrTblChk.Item("seltbl").ToString = "" Then AStrSelTbls(IntCalcParams) = RowsProp(x).Item("hdrindx").ToString Else AStrSelTbls(IntCalcParams) = DrTblChk.Item("seltbl").ToString
                    IntCalcParams += 1
                    If InStr(StrCMedia, "milltime") = 0 Then StrCMedia &= "," & StrTblAls & "milltime"
                Case Else
                    'Looking at non-calculation parameters
                    If InStr(StrTblAs, RowsProp(x).Item("tbla").ToString & ",") = 0 Then 'If joined table has not already been added to the join string... 
                        Dim StrJoin As String() = Split(DrBaseJoins(RowsProp(x).Item("tbln").ToString).ToString, ",")
                        StrTblAs &= RowsProp(x).Item("tbla").ToString & "," 'Keep track of added joins
                        If StrJoin(0) <> "" Then
                            'Find the row that connects back to the parent table
                            Dim ObjJoinIndx As Object = RowsProp(x).Item("paramindx")
                            If IsNumeric(StrJoin(0)) Then ObjJoinIndx = StrJoin(0)
                            Dim DrJoinRow As DataRow = DtJoins.Select("tblid = " & ObjJoinIndx.ToString)(0)
                            Dim DrJoinBack As String() = Split(DrJoinRow(3).ToString, ",")

                            StrQuery &= " LEFT JOIN " & RowsProp(x).Item("tbln").ToString & " AS " & RowsProp(x).Item("tbla").ToString & " ON "
                            SResult &= RowsProp(x).Item("tbla").ToString & "." & RowsProp(x).Item("tblparam").ToString
                            For y = 0 To StrJoin.Length - 1
                                If InStr(DrJoinBack(y), "-") = 0 Then
                                    If RowsProp(x).Item("tbln").ToString = "tapedetl" And StrJoin(y) = "tape" Then
                                        StrQuery &= " TRIM(REPLACE(REPLACE(td.tapecd,'-',''),'H','')) = TRIM(REPLACE(REPLACE(pt.tape,'-',''),'H','')) AND "
                                    Else
                                        StrQuery &= StrTblAls & StrJoin(y) & "=" & RowsProp(x).Item("tbla").ToString & "." & DrJoinBack(y) & " AND "
                                    End If
                                Else
                                    Dim StrHDate As String() = Split(DrJoinBack(y), "-")
                                    StrQuery &= StrDateParam & ">=" & RowsProp(x).Item("tbla").ToString & "." & StrHDate(0) & " And " & StrDateParam & "<=" & RowsProp(x).Item("tbla").ToString & "." & StrHDate(1) & " And "
                                End If
                            Next
                            If RowsProp(x).Item("opt2").ToString <> "" And RowsProp(x).Item("tbln").ToString = "respdet" Then
                                StrQuery &= RowsProp(x).Item("tbla").ToString & ".respcd "
                                If InStr(RowsProp(x).Item("opt2").ToString, ";") = 0 Then
                                    StrQuery &= " = '" & RowsProp(x).Item("opt2").ToString & "'"
                                Else : StrQuery &= " IN ('" & Replace(RowsProp(x).Item("opt2").ToString, ";", "','") & "')"
                                End If
                            Else : StrQuery = StrQuery.Substring(0, Len(StrQuery) - 5)
                            End If
                        Else
                            Dim drGetSelTbl As DataRow = DtRptTblJoin.Select("tblid = " & RowsProp(x).Item("paramindx").ToString)(0)
                            SResult &= "'{" & RowsProp(x).Item("tblparam").ToString & "}'"
                            ReDim Preserve AStrSelTbls(IntCalcParams)
                            If drGetSelTbl.Item("seltbl").ToString = "" Then AStrSelTbls(IntCalcParams) = RowsProp(x).Item("hdrindx").ToString Else AStrSelTbls(IntCalcParams) = drGetSelTbl.Item("seltbl").ToString
                            IntCalcParams += 1
                            If InStr(StrCMedia, "cmarket") = 0 Then StrCMedia &= "," & StrTblAls & "cmarket"
                            If InStr(StrCMedia, "cstation") = 0 Then StrCMedia &= "," & StrTblAls & "cstation"
                        End If
                    Else 'In the case that the table was already added the parameter list.  Just add the additional params
                        If InStr(RowsProp(x).Item("tblparam").ToString, "'date'") = 1 Then
                            SResult &= RowsProp(x).Item("tblparam").ToString
                        ElseIf RowsProp(x).Item("vartype").ToString <> "SPOT" Then
                            SResult &= RowsProp(x).Item("tbla").ToString & "." & RowsProp(x).Item("tblparam").ToString
                        Else
                            SResult &= "'SPOT'" : StrCMedia &= "," & RowsProp(x).Item("tblparam").ToString
                        End If
                    End If
            End Select
            SResult &= ","
        Next

        'Add Parameter Fields 

        Dim StrCMediaA As String() = Split(StrCMedia, ",")

        For x = 0 To StrCMediaA.Length - 1
            If InStr(SResult, "," & StrCMediaA(x)) = 0 Then SResult &= StrCMediaA(x) & ","
        Next

        If CboTimeZone.Text <> "Station" And StrTblAls = "pt." Then
            If InStr(SResult, "stn0.") = 0 Then StrQuery &= " LEFT JOIN station AS stn0 ON stn0.cmedia = pt.cmedia AND stn0.cmarket = pt.cmarket AND stn0.cstation = pt.cstation"
            SResult &= "stn0.st_tm_zone,"
        End If

        If InStr(StrDateParam, StrTblAls) = 0 Then
            StrQuery = Replace(StrQuery, "{PARAMS}", SResult.Substring(0, Len(SResult) - 1)) & " WHERE " & StrTblAls & StrDateParam & ">='" & AStrDateRange(0, 0) & "'" & " AND " & StrTblAls & StrDateParam & "<='" & AStrDateRange(1, 0) & "'"
        Else
            StrQuery = Replace(StrQuery, "{PARAMS}", SResult.Substring(0, Len(SResult) - 1)) & " WHERE " & StrDateParam & ">='" & AStrDateRange(0, 0) & "'" & " AND " & StrDateParam & "<='" & AStrDateRange(1, 0) & "'"
        End If

        'Build Filter Query
        Dim StrWhere1 As String = "" : Dim StrWhere2 As String = ""
        Dim StrVal As String = ""
        Dim StrPrevVal As String = "--"
        Dim StrCond As String = ""
        Dim IndxFwd As Integer

        DgvQryFltrs.Sort(DgvQryFltrs.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DgvQryFltrs.Refresh()

        For y = 0 To DgvQryFltrs.RowCount - 1
            StrCond = StrTblAls & "c" & LCase(DgvQryFltrs.Rows(y).Cells(0).Value.ToString)
            If Trim(LCase(DgvQryFltrs.Rows(y).Cells(0).Value.ToString)) = "source" Then StrCond = StrTblAls & LCase(DgvQryFltrs.Rows(y).Cells(0).Value.ToString)
            If Trim(DgvQryFltrs.Rows(y).Cells(0).Value.ToString) = "Tape Code" Then StrCond = StrTblAls & "tape"
            If Trim(DgvQryFltrs.Rows(y).Cells(0).Value.ToString) = "Spot Type" Then StrCond = StrTblAls & "cspotcode"
            ' The tape name is tapedetl's, for the tape the log ran on that day.
            If Trim(DgvQryFltrs.Rows(y).Cells(0).Value.ToString) = "Tape Name" Then StrCond = "(SELECT MAX(td.name) FROM tapedetl AS td WHERE td.tapecd = " & StrTblAls & "tape AND td.startdate <= " & StrTblAls & "bcdate AND td.enddate >= " & StrTblAls & "bcdate)"
            StrVal = StrCond
            If InStr(DgvQryFltrs.Rows(y).Cells(1).Value, "Contains") <> 0 Then
                StrCond = "CHARINDEX" & "('" & Replace(Trim(DgvQryFltrs.Rows(y).Cells(2).Value.ToString), "'", "''") & "'," & StrVal & ") <> 0"
            Else
                StrCond &= DgvQryFltrs.Rows(y).Cells(1).Value.ToString.Substring(1, InStr(DgvQryFltrs.Rows(y).Cells(1).Value.ToString, ")") - 2)
                If IsNumeric(DgvQryFltrs.Rows(y).Cells(2).Value) Then StrCond &= DgvQryFltrs.Rows(y).Cells(2).Value.ToString Else StrCond &= "'" & Replace(DgvQryFltrs.Rows(y).Cells(2).Value.ToString, "'", "''") & "'"
            End If
            ' An imported list (TsbImport) holds its file's name: as FrmDatabase's file rows do, the
            ' condition takes each line of the file as a value, any of them, or none for a not-equal row.
            If IO.File.Exists(DgvQryFltrs.Rows(y).Cells(2).Value.ToString) Then
                Dim StrOne As String = Replace(StrCond, "'" & Replace(DgvQryFltrs.Rows(y).Cells(2).Value.ToString, "'", "''") & "'", "'{0}'")
                StrCond = "(" & String.Join(If(InStr(DgvQryFltrs.Rows(y).Cells(1).Value, "<>") <> 0, " AND ", " OR "), IO.File.ReadAllLines(DgvQryFltrs.Rows(y).Cells(2).Value.ToString).Where(Function(l) Trim(l) <> "").Select(Function(l) String.Format(StrOne, Replace(Trim(l), "'", "''")))) & ")"
            End If
            If y + 1 <= (DgvQryFltrs.RowCount - 1) Then
                IndxFwd = y + 1
                If DgvQryFltrs.Rows(y).Cells(0).Value.ToString <> DgvQryFltrs.Rows(IndxFwd).Cells(0).Value.ToString Then
                    If Len(StrWhere1) <> 0 Then StrWhere1 &= " AND "
                    StrWhere1 &= StrCond
                Else
                    If InStr(DgvQryFltrs.Rows(y).Cells(1).Value, "=") <> 0 And InStr(DgvQryFltrs.Rows(y).Cells(1).Value, ">") = 0 And InStr(DgvQryFltrs.Rows(y).Cells(1).Value, "<") = 0 Then
                        If Len(StrWhere2) = 0 Then
                            StrWhere2 &= "("
                        ElseIf InStrRev(StrWhere2, ")") <> Len(StrWhere2) And StrPrevVal <> StrVal Then
                            StrWhere2 &= ") AND ("
                        ElseIf StrPrevVal <> StrVal Then
                            StrWhere2 &= " AND ("
                        ElseIf StrPrevVal = StrVal Then
                            StrWhere2 &= " OR "
                        End If
                        If InStr(DgvQryFltrs.Rows(IndxFwd).Cells(1).Value, "Contains") <> 0 Then
                            StrCond &= " OR CHARINDEX" & "('" & Replace(Trim(DgvQryFltrs.Rows(IndxFwd).Cells(2).Value.ToString), "'", "''") & "'," & StrVal & ") <> 0"
                        Else
                            StrCond &= " OR " & StrVal & " = "
                            If IsNumeric(DgvQryFltrs.Rows(IndxFwd).Cells(2).Value) Then
                                StrCond &= DgvQryFltrs.Rows(IndxFwd).Cells(2).Value.ToString
                            Else
                                StrCond &= "'" & Replace(DgvQryFltrs.Rows(IndxFwd).Cells(2).Value.ToString, "'", "''") & "'"
                            End If
                        End If
                        StrWhere2 &= StrCond : StrPrevVal = StrVal : y = IndxFwd
                    Else
                        If Len(StrWhere1) <> 0 Then StrWhere1 &= " AND "
                        StrWhere1 &= StrCond
                    End If
                End If
            Else
                If StrPrevVal <> StrVal Then
                    If Len(StrWhere1) <> 0 Then StrWhere1 &= " AND "
                    StrWhere1 &= StrCond
                Else
                    If InStr(DgvQryFltrs.Rows(y).Cells(1).Value, "=") <> 0 Then
                        StrWhere2 &= " OR "
                        StrWhere2 &= StrCond
                    Else
                        If Len(StrWhere1) <> 0 Then StrWhere1 &= " AND "
                        StrWhere1 &= StrCond
                    End If
                End If
            End If
        Next

        StrQuery &= " AND " & StrWhere1

        If StrWhere2 <> "" And StrQuery <> "" Then
            If StrWhere1 <> "" Then StrQuery &= " AND "
            StrQuery &= StrWhere2
            If InStrRev(StrQuery, ")") <> Len(StrQuery) Then StrQuery &= ")"
        ElseIf StrWhere2 <> "" Then
            StrQuery &= StrWhere2
            If InStrRev(StrQuery, ")") <> Len(StrQuery) Then StrQuery &= ")"
        End If

        If StrQuery.Substring(Len(StrQuery) - 5, 5) = " AND " Then StrQuery = StrQuery.Substring(0, Len(StrQuery) - 5)

        If CboRepName.Text = "Traffic Overview" Then
            StrQuery = "SELECT DISTINCT tapeasgn.cclient,tapeasgn.cproduct,cestimate,tapeasgn.cmarket,caccess,tapedetl.tapecd,tapedetl.name,station.cname,clength,cphone,cdnis,tapeasgn.ctelemark,curladdr,tapesent.ctype,dsent,tapedetl.startdate,tapedetl.enddate,tapeasgn.cmedia" &
            " FROM tapesent LEFT JOIN tapeasgn on tapeasgn.nbuyid = tapesent.nbuyid LEFT JOIN tapedetl ON tapeasgn.cmedia = tapedetl.cmedia AND tapeasgn.cclient = tapedetl.cclient" &
            " AND tapeasgn.cproduct = tapedetl.cproduct AND tapeasgn.tapecd = tapedetl.tapecd JOIN station ON tapeasgn.cmedia = station.cmedia AND tapeasgn.cmarket = station.cmarket" &
            " AND tapeasgn.cstation = station.cstation WHERE " & StrDateParam & ">='" & AStrDateRange(0, 0) & "'" & " AND " & StrDateParam & "<='" & AStrDateRange(1, 0) & "'" &
            " ORDER BY station.cname"
        ElseIf CboRepName.Text = "Media Schedule" Then
            StrQuery = "SELECT DISTINCT bh.cbuyer,clnt0.cname,prod0.cname,pt.bcdate,pt.cstation,stn0.cname,pt.clength,pt.caccess,acc0.cname,bd.nbuyrate1,pt.nbuyrate,'SPOT',bd.cday,bd.ctime,pt.cmedia,nwk1,nwk2,nwk3,nwk4,nwk5,nwk6,nwk7,nwk8,nwk9,nwk10,nwk11,nwk12,nwk13,nwk14,bd.dstartdate,bd.denddate,stn0.st_tm_zone FROM buydet AS bd LEFT JOIN buyhead AS bh ON bd.nbuyid=bh.nbuyid" &
            " LEFT JOIN posttime AS pt ON pt.nbuydetid=bd.nbuydetid AND bcdate>=bd.dstartdate And bcdate<=bd.denddate" &
            " LEFT JOIN client AS clnt0 ON pt.cmedia=clnt0.cmedia AND pt.cclient=clnt0.cclient" &
            " LEFT JOIN product AS prod0 ON pt.cmedia=prod0.cmedia AND pt.cclient=prod0.cclient AND pt.cproduct=prod0.cproduct" &
            " LEFT JOIN station AS stn0 ON pt.cmedia=stn0.cmedia AND pt.cmarket=stn0.cmarket AND pt.cstation=stn0.cstation" &
            " LEFT JOIN access AS acc0 ON pt.cmedia=acc0.cmedia AND pt.cclient=acc0.cclient AND pt.cproduct=acc0.cproduct AND pt.caccess=acc0.caccess AND pt.cestimate=acc0.cestimate" &
            " WHERE dstartdate>='" & AStrDateRange(0, 0) & "' AND denddate<='" & AStrDateRange(1, 0) & "' AND (pt.cestimate='Q123' OR pt.cestimate = 'Q223' OR pt.cestimate='Q323' OR pt.cestimate = 'Q423')"

        ElseIf CboRepName.Text = "Sparks DA Data Feed" Or CboMapName.Text = "Sparks DA Data Feed" Then
            StrQuery = "SELECT DISTINCT pt.cstation,stn0.cname,prod0.cname,pt.date,pt.milltime,pt.nbuyrate,sum(rd0.responses),sum(rd1.responses),sum(rd2.responses),pt.cmedia,stn0.st_tm_zone FROM posttime As pt" &
        " LEFT JOIN station AS stn0 ON pt.cmedia=stn0.cmedia AND pt.cmarket=stn0.cmarket AND pt.cstation=stn0.cstation" &
        " LEFT JOIN product AS prod0 ON pt.cmedia=prod0.cmedia AND pt.cclient=prod0.cclient AND pt.cproduct=prod0.cproduct" &
        " LEFT JOIN respdet AS rd0 ON pt.ntimeid=rd0.ntimeid AND rd0.respcd  = 'UCLK'" &
        " LEFT JOIN respdet AS rd1 ON pt.ntimeid=rd1.ntimeid AND rd1.respcd  = 'LEAD'" &
        " LEFT JOIN respdet AS rd2 ON pt.ntimeid=rd2.ntimeid AND rd2.respcd  = 'SIGN' " &
        StrQuery.Substring(InStr(StrQuery, " WHERE "), Len(StrQuery) - InStr(StrQuery, " WHERE ")) &
        " GROUP BY pt.ntimeid,pt.cstation,stn0.cname,prod0.cname,pt.date,pt.milltime,pt.nbuyrate,pt.cmedia,stn0.st_tm_zone"
        End If
        RunReport()

    End Sub
#End Region

End Class
