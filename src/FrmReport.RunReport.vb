Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub RunReport()

        Dim intSelTbl As Integer = 0
        Dim ofile As Integer = FreeFile()

        Dim tblDef As DataRowCollection = DtParams.Rows

        Dim StrSqlCon As String = _StrCORESQLCon
        Dim StrWhere As String = "W" & StrQuery.Substring(InStr(StrQuery, "WHERE"), Len(StrQuery) - InStr(StrQuery, "WHERE"))
        Dim arrBaseSplit() As String = Split(StrQuery.Substring(InStr(StrQuery, "SELECT") + 6, (InStr(StrQuery, "FROM") - (InStr(StrQuery, "SELECT") + 8))), ",")


        Dim StrLine As String = ""
        Dim StrFileName As String = TxtExportFilename.Text
        Dim ds As New DataSet With {.DataSetName = "seltbls"}
        Dim dt As DataTable = QueryDatabaseData(Replace(StrQuery, Chr(34), "'"), StrSqlCon, "SELECT", Nothing)
        Dim dtTimeZone As DataTable = QueryDatabaseData("SELECT * FROM timezone", _StrCORESQLCon, "SELECT", Nothing)
        'formats for date,time,numbers,text
        Dim arrDateFrmt As Object = Create2DArray(Split(_DtPrgDet.Select("type = 'DFRMT'")(0).Item("disptext").ToString, ";"), Split(_DtPrgDet.Select("type = 'DFRMT'")(0).Item("prgcnst").ToString, ";"))
        Dim arrDateTimeFrmt As Object = Create2DArray(Split(_DtPrgDet.Select("type = 'DTFRMT'")(0).Item("disptext").ToString, ";"), Split(_DtPrgDet.Select("type = 'DTFRMT'")(0).Item("prgcnst").ToString, ";"))
        Dim arrNumberFmrt As Object = Create2DArray(Split(_DtPrgDet.Select("type = 'NFRMT'")(0).Item("disptext").ToString, ";"), Split(_DtPrgDet.Select("type = 'NFRMT'")(0).Item("prgcnst").ToString, ";"))
        Dim arrTimeFrmt As Object = Create2DArray(Split(_DtPrgDet.Select("type = 'TFRMT'")(0).Item("disptext").ToString, ";"), Split(_DtPrgDet.Select("type = 'TFRMT'")(0).Item("prgcnst").ToString, ";"))
        'get table parameters
        If dt.Rows.Count <> 0 Then

            Dim StrFullPath As String = StrFileName & ".csv"


            StrFileName = SetFilenameStamp(StrFullPath, StrSaveDir, CboOptDateRange)

            ds.Tables.Add(dt)

            If Not IsNothing(AStrSelTbls) Then
                For m As Integer = 0 To AStrSelTbls.Length - 1
                    If InStr(AStrSelTbls(m).ToString, "SELECT ") = 0 Then
                        Dim dr1 As DataRow = DtRptHdr.Select("tblid = " & AStrSelTbls(m).ToString)(0)
                        Dim dr2 As DataRow = DtRptParams.Select("tblid = " & dr1.Item("paramid").ToString)(0)
                        Dim dr3 As DataRow = DtRptTblJoin.Select("tblid = " & dr2.Item("mapid").ToString)(0)
                        StrSqlCon = _StrCORESQLCon
                        Select Case dr2.Item("disptext").ToString
                            Case "Nielsen Impressions"
                                StrSqlCon = _StrDADSQLCon
                                StrQuery = "SELECT cmedia,cmarket,cstation,bcdate,'starttime' = CAST(starttime AS INT),'endtime' = CAST(endtime AS INT),"
                                If dr1.Item("opt1").ToString = "House Hold" Then
                                    StrQuery &= "hh_imp"
                                Else
                                    StrQuery &= Replace(Replace(dr1.Item("opt1").ToString, "-", ""), "+", "") & "_imp"
                                End If
                                StrQuery &= " FROM rtgimp WHERE bcdate >='" & Format(CDate(AStrDateRange(0, 0)).AddDays(0), "yyyy-MM-dd") & "' AND bcdate <='" & AStrDateRange(1, 0) & "'"

                                Dim dt0 As New DataView With {.Table = ds.Tables(0)}
                                Dim dtcur0 As DataRowCollection = dt0.ToTable(True, "cstation").Rows

                                StrQuery &= " AND cstation IN ("
                                For m1 As Integer = 0 To dtcur0.Count - 1
                                    StrQuery &= "'" & Trim(dtcur0(m1).Item(0)) & "',"
                                Next
                                StrQuery = StrQuery.Substring(0, Len(StrQuery) - 1) & ")"
                            Case "Nielsen Ratings"
                                StrSqlCon = _StrDADSQLCon
                                StrQuery = "SELECT cmedia,cmarket,cstation,bcdate,'starttime' = CAST(starttime AS INT),'endtime' = CAST(endtime AS INT),"
                                If dr1.Item("opt1").ToString = "House Hold" Then
                                    StrQuery &= "hh_rat"
                                Else
                                    StrQuery &= Replace(Replace(dr1.Item("opt1").ToString, "-", ""), "+", "") & "_rat"
                                End If
                                StrQuery &= " FROM rtgimp WHERE bcdate >='" & Format(CDate(AStrDateRange(0, 0)).AddDays(0), "yyyy-MM-dd") & "' AND bcdate <='" & AStrDateRange(1, 0) & "'"

                                Dim dt1 As New DataView With {.Table = ds.Tables(0)}
                                Dim dtcur1 As DataRowCollection = dt1.ToTable(True, "cstation").Rows

                                StrQuery &= " AND cstation IN ("
                                For m1 As Integer = 0 To dtcur1.Count - 1
                                    StrQuery &= "'" & Trim(dtcur1(m1).Item(0)) & "',"
                                Next
                                StrQuery = StrQuery.Substring(0, Len(StrQuery) - 1) & ")"
                            Case "Projections"
                                StrQuery = "SELECT pt.caccess,pt.cclient,pt.cestimate,pt.cmarket,pt.cmedia,pt.cproduct,pt.cstation,'nbuyrate' = sum(pt.nbuyrate),'responses' = sum(respdet.responses),'milistart' = CAST(milistart AS INT),'miliend' = CAST(miliend AS INT),'projval' = sum(pt.nbuyrate)/sum(respdet.responses)/count(*),respcd " &
                                           "FROM [IXVEVEL_SQL].[dbo].[posttime] AS pt " &
                                           "JOIN respdet ON respdet.ntimeid = pt.ntimeid " &
                                           "LEFT JOIN daytempd ON (pt.milltime between  milistart and miliend OR (pt.milltime >= milistart AND miliend = 0)) and ctempcode = 'TBLU' " &
                                           "WHERE bcdate >= '" & Format(Now.AddDays(-84), "yyyy-MM-dd") & "' and bcdate <= '" & Format(Now.AddDays(14), "yyyy-MM-dd") & "' AND pt.cclient = 'LWKR' AND respcd IN ('CALL','CALA') " &
                                           "GROUP BY pt.bcdate,pt.caccess,pt.cclient,pt.cestimate,pt.cmarket,pt.cmedia,pt.cproduct,pt.cstation,miliend,milistart,respcd"
                            Case "Cleared(%)"
                                StrQuery = "SELECT dstartdate,denddate,nbuyrate1,ntimeid,nbuyrate1,nwk1,nwk2,nwk3,nwk4,nwk5,nwk6,nwk7,nwk8,nwk9,nwk10,nwk11,nwk12,nwk13,nwk14 FROM posttime AS pt LEFT JOIN buydet ON pt.nbuydetid = buydet.nbuydetid " & StrWhere
                            Case "Average Responses Per Spots"
                                StrQuery = "SELECT dstartdate,denddate,pt.nbuydetid,nbuyrate1,nwk1,nwk2,nwk3,nwk4,nwk5,nwk6,nwk7,nwk8,nwk9,nwk10,nwk11,nwk12,nwk13,nwk14 FROM posttime AS pt LEFT JOIN buydet ON pt.nbuydetid = buydet.nbuydetid " & StrWhere
                                dt = QueryDatabaseData(Replace(StrQuery, Chr(34), "'"), StrSqlCon, "SELECT", Nothing)
                                ds.Tables.Add(dt)
                                StrQuery = "SELECT respdet.ntimeid,sum(respdet.responses) FROM respdet LEFT JOIN posttime AS pt ON  respdet.ntimeid = pt.ntimeid " & StrWhere
                                If InStr(dr1.Item("opt2").ToString, ";") = 0 Then
                                    StrQuery &= " AND respcd = '" & dr1.Item("opt2").ToString & "'"
                                Else
                                    StrQuery &= " AND respcd IN ('" & Replace(dr1.Item("opt2").ToString, ";", "','") & "')"
                                End If
                                StrQuery &= " GROUP BY respdet.ntimeid"
                            Case "Response Delta"
                                StrQuery = "SELECT respcd,respdet.ntimeid,sum(respdet.responses) FROM respdet LEFT JOIN posttime AS pt ON  respdet.ntimeid = pt.ntimeid " & StrWhere
                                If InStr(dr1.Item("opt2").ToString, ";") = 0 Then
                                    StrQuery &= " AND (respcd = '" & dr1.Item("opt2").ToString & "'"
                                Else
                                    StrQuery &= " AND (respcd IN ('" & Replace(dr1.Item("opt2").ToString, ";", "','") & "')"
                                End If
                                If InStr(dr1.Item("opt3").ToString, ";") = 0 Then
                                    StrQuery &= " OR respcd = '" & dr1.Item("opt3").ToString & "')"
                                Else
                                    StrQuery &= " OR respcd IN ('" & Replace(dr1.Item("opt3").ToString, ";", "','") & "'))"
                                End If

                                StrQuery &= " GROUP BY respcd,respdet.ntimeid"
                            Case "Cost Per-Response"
                                StrQuery = "SELECT respdet.ntimeid,sum(respdet.responses) FROM respdet LEFT JOIN posttime AS pt ON  respdet.ntimeid = pt.ntimeid " & StrWhere
                                If InStr(dr1.Item("opt3").ToString, ";") = 0 Then
                                    StrQuery &= " AND respcd = '" & dr1.Item("opt3").ToString & "'"
                                Else
                                    StrQuery &= " AND respcd IN ('" & Replace(dr1.Item("opt3").ToString, ";", "','") & "')"
                                End If
                                StrQuery &= " GROUP BY respdet.ntimeid"
                            Case Else
                                If dr2.Item("disptext").ToString = "Total Responses" Or dr2.Item("disptext").ToString = "MER" Then
                                    StrQuery = "SELECT respdet.ntimeid,sum(respdet.responses) FROM respdet LEFT JOIN posttime AS pt ON  respdet.ntimeid = pt.ntimeid " & StrWhere
                                    If InStr(dr1.Item("opt2").ToString, ";") = 0 Then
                                        StrQuery &= " AND respcd = '" & dr1.Item("opt2").ToString & "'"
                                    Else
                                        StrQuery &= " AND respcd IN ('" & Replace(dr1.Item("opt2").ToString, ";", "','") & "')"
                                    End If
                                    StrQuery &= " GROUP BY respdet.ntimeid"
                                End If
                        End Select
                        If (dr2.Item("disptext").ToString <> "Default Calc") Then
                            dt = QueryDatabaseData(Replace(StrQuery, Chr(34), "'"), StrSqlCon, "SELECT", Nothing)
                            ds.Tables.Add(dt)
                        End If
                    Else
                        StrQuery = AStrSelTbls(m).ToString
                        ' CORE unless the query reads dmadet, whatever an earlier column's query used.
                        StrSqlCon = _StrCORESQLCon
                        If InStr(StrQuery, "dmadet") <> 0 Then
                            StrSqlCon = _StrDADSQLCon
                        End If
                        dt = QueryDatabaseData(Replace(StrQuery, Chr(34), "'"), StrSqlCon, "SELECT", Nothing)
                        ds.Tables.Add(dt)
                    End If

                Next
            End If

            FileOpen(ofile, StrFileName, OpenMode.Output)

            'print heading
            For n As Integer = 0 To tblDef.Count - 1
                StrLine &= tblDef(n).Item("header").ToString & ","
            Next
            Print(ofile, StrLine.Substring(0, Len(StrLine) - 1) & vbNewLine)

            Dim dtcurrent As DataRowCollection = ds.Tables(0).Rows
            For rc As Integer = 0 To dtcurrent.Count - 1
                UpdateStatus("Exporting Record#" & Trim(rc + 1) & " Out Of " & Trim(dtcurrent.Count), 0, 0)
                If StrDateParam <> "" And StrTimeParam <> "" Then
                    dtcurrent(rc).Item(StrTimeParam) = dtcurrent(rc).Item(StrTimeParam).ToString.PadLeft(4, "0"c).Insert(2, ":")
                    Dim dtDateTime As Date
                    If InStr(dtcurrent(rc).Item(StrDateParam), ":") = 0 Then
                        dtDateTime = CDate(dtcurrent(rc).Item(StrDateParam) & Space(1) & dtcurrent(rc).Item(StrTimeParam))
                    Else
                        dtDateTime = CDate(dtcurrent(rc).Item(StrDateParam))
                    End If

                    'do not adjust time if choosed station/current station time zone ;adjust time if choosed market time zone
                    If CboTimeZone.Text <> "Station" And InStr(StrDateParam, "pt.") <> 0 Then
                        Dim StdTimeZone As String = Trim(dtTimeZone.Select("czone = '" & dtcurrent(rc).Item("st_tm_zone") & "'")(0).Item("cname").ToString)
                        If StdTimeZone <> CboTimeZone.Text Then
                            Dim TimeOffset As Object = DtTZMap.Select("stdtime = '" & StdTimeZone & "'")(0).Item(CboTimeZone.Text)
                            dtDateTime = dtDateTime.AddHours(TimeOffset)
                            dtcurrent(rc).Item(StrDateParam) = Format(dtDateTime, "yyyy-MM-dd")
                            dtcurrent(rc).Item(StrTimeParam) = Format(dtDateTime, "HH:mm")
                        End If
                    End If
                End If
                StrLine = ""
                intSelTbl = 1
                For rptitem As Integer = 0 To tblDef.Count - 1

                    Dim dr1 As DataRow = DtRptParams.Select("tblid = " & tblDef(rptitem).Item("tblindx").ToString)(0)
                    Dim dr2 As DataRow = DtRptHdr.Select("tblid = " & tblDef(rptitem).Item("hdrindx").ToString)(0)


                    Dim currentvartype As String = tblDef(rptitem).Item("vartype").ToString

                    Select Case currentvartype
                        Case "CALC"
                            Dim StrNumFrmt As String = ""
                            For m As Integer = 0 To (arrNumberFmrt.Length \ 2) - 1
                                If arrNumberFmrt(0, m) = dr2.Item("opt1").ToString Then
                                    StrNumFrmt = arrNumberFmrt(1, m)
                                    Exit For
                                End If
                            Next
                            Select Case dr1.Item("disptext").ToString
                                Case "Total Responses"
                                    Dim dtBase As Object = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                    If dtBase.length <> 0 Then
                                        StrLine &= Format(dtBase(0).Item(1), StrNumFrmt)
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Average Responses Per Spots"
                                    Dim dtBase As Object = ds.Tables(intSelTbl).Select("nbuydetid = " & dtcurrent(rc).Item("nbuydetid"))
                                    Dim weekspots As Integer = 0
                                    If dtBase.length <> 0 Then
                                        Dim week As Integer = 0
                                        Dim dtstart As Date = dtBase(0).Item("dstartdate")
                                        Dim dtend As Date = dtBase(0).Item("denddate")
                                        Do While dtstart <= dtend
                                            week += 1
                                            If dtcurrent(rc).Item(StrDateParam) >= dtstart And dtcurrent(rc).Item(StrDateParam) <= dtstart.AddDays(6) Then
                                                weekspots = dtBase(0).Item("nwk" & Trim(week)).ToString
                                                Exit Do
                                            End If
                                            dtstart = dtstart.AddDays(7)
                                        Loop
                                        intSelTbl += 1
                                        If weekspots <> Nothing Then
                                            dtBase = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                            If dtBase.length <> 0 Then
                                                StrLine &= Format(dtBase(0).Item(1) / weekspots, StrNumFrmt)
                                            Else
                                                StrLine &= dr2.Item("defval")
                                            End If
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        intSelTbl += 1
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Response Delta"
                                    Dim dtBase As Object = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                    If dtBase.length = 2 Then
                                        If dtBase(0).Item(2) <> 0 And dtBase(1).Item(2) <> 0 Then
                                            StrLine &= Format(dtBase(0).Item(2) - dtBase(1).Item(2), StrNumFrmt)
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Cost Per-Response"
                                    If dtcurrent(rc).Item("nbuyrate") <> 0 Then
                                        Dim dtBase As Object = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                        If dtBase.length <> 0 Then
                                            If dr2.Item("opt2").ToString <> "" Then
                                                StrLine &= Format((dtcurrent(rc).Item("nbuyrate") * dr2.Item("opt2")) / dtBase(0).Item(1), StrNumFrmt)
                                            Else
                                                StrLine &= Format((dtcurrent(rc).Item("nbuyrate")) / dtBase(0).Item(1), StrNumFrmt)
                                            End If
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Cleared(%)"
                                    If dtcurrent(rc).Item("nbuyrate") <> 0 Then
                                        Dim dtBase As Object = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                        If dtBase.length <> 0 Then
                                            If dtBase(0).Item(2) <> 0 Then
                                                StrLine &= Format((dtcurrent(rc).Item("nbuyrate") / dtBase(0).Item(2)) * 100, StrNumFrmt)
                                            Else
                                                StrLine &= dr2.Item("defval")
                                            End If
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "MER"
                                    If dtcurrent(rc).Item("nbuyrate") <> 0 Then
                                        Dim dtBase As Object = ds.Tables(intSelTbl).Select("ntimeid = " & dtcurrent(rc).Item("ntimeid"))
                                        If dtBase.length <> 0 Then
                                            If dr2.Item("opt3").ToString <> "" Then
                                                StrLine &= Format(dtBase(0).Item(1) / (dtcurrent(rc).Item("nbuyrate") * dr2.Item("opt3")), StrNumFrmt)
                                            Else
                                                StrLine &= Format(dtBase(0).Item(1) / dtcurrent(rc).Item("nbuyrate"), StrNumFrmt)
                                            End If
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Default Calc"
                                    StrLine &= Format(dtcurrent(rc).Item("nbuyrate") * dr2.Item("opt2"), StrNumFrmt)
                                Case "Projections"
                                    Dim RespAmt As Integer = 2
                                    If dtcurrent(rc).Item("nbuyrate") <> 0 Then

                                        Dim StrFilter As String = "projval > 0 AND milistart <= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime"), ":", ""))) & " AND miliend >= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime"), ":", ""))) & " AND cmedia = '" & Trim(dtcurrent(rc).Item("cmedia")) & "'  " &
                                                                  "AND cstation = '" & Trim(dtcurrent(rc).Item("cstation")) & "'  " &
                                                                  "AND cclient = '" & Trim(dtcurrent(rc).Item("cclient")) & "'  " &
                                                                  "AND cproduct = '" & Trim(dtcurrent(rc).Item("cproduct")) & "' " &
                                                                  "AND caccess = '" & Trim(dtcurrent(rc).Item("caccess")) & "'"

                                        If Val(Replace(dtcurrent(rc).Item("milltime"), ":", "")) >= 2200 Then
                                            StrFilter = "projval > 0 AND milistart >= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime"), ":", ""))) & " AND (miliend >= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime"), ":", ""))) & " OR miliend = 0) AND cmedia = '" & Trim(dtcurrent(rc).Item("cmedia")) & "'  " &
                                                                     "AND cstation = '" & Trim(dtcurrent(rc).Item("cstation")) & "'  " &
                                                                     "AND cclient = '" & Trim(dtcurrent(rc).Item("cclient")) & "'  " &
                                                                     "AND cproduct = '" & Trim(dtcurrent(rc).Item("cproduct")) & "' " &
                                                                     "AND caccess = '" & Trim(dtcurrent(rc).Item("caccess")) & "'"
                                        End If

                                        Dim drresps As DataRow() = ds.Tables(intSelTbl).Select(StrFilter & " AND respcd = '" & dr2.Item("opt2").ToString & "'")

                                        If drresps.Length = 0 Then
                                            For m As Integer = 0 To 4
                                                StrFilter = StrFilter.Substring(0, InStrRev(StrFilter, "AND", -1) - 2)
                                                drresps = ds.Tables(intSelTbl).Select(StrFilter & " AND respcd = '" & dr2.Item("opt2").ToString & "'")
                                                If drresps.Length <> 0 Then
                                                    If dtcurrent(rc).Item("nbuyrate") >= drresps(0).Item(11) Then
                                                        RespAmt = Math.Round(dtcurrent(rc).Item("nbuyrate") / drresps(0).Item(11), 0)
                                                    Else
                                                        RespAmt = Math.Round(drresps(0).Item(11) / dtcurrent(rc).Item("nbuyrate"), 0)
                                                    End If
                                                    Exit For
                                                End If
                                            Next
                                        Else
                                            If drresps(0).Item(11) > 0 Then
                                                If dtcurrent(rc).Item("nbuyrate") >= drresps(0).Item(11) Then
                                                    RespAmt = Math.Round(dtcurrent(rc).Item("nbuyrate") / drresps(0).Item(11), 0)
                                                Else
                                                    RespAmt = Math.Round(drresps(0).Item(11) / dtcurrent(rc).Item("nbuyrate"), 0)
                                                End If
                                            End If
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                    If RespAmt < 2 Then
                                        RespAmt = 2
                                    End If
                                    If dtcurrent(rc).Item("nbuyrate") <> 0 Then StrLine &= Format(RespAmt, StrNumFrmt)
                                Case "Nielsen Impressions"
                                    If ds.Tables(intSelTbl).Rows.Count <> 0 Then
                                        Dim dtBase As DataRow() = ds.Tables(intSelTbl).Select("bcdate = '" & Format(CDate(dtcurrent(rc).Item(StrDateParam).ToString), "yyyy-MM-dd") & "' AND starttime <= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", ""))) & " AND endtime >= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", ""))) & " AND cmedia = '" & Trim(dtcurrent(rc).Item("cmedia").ToString) & "' AND cstation = '" & Trim(dtcurrent(rc).Item("cstation").ToString) & "'")
                                        If dtBase.Count <> 0 Then
                                            StrLine &= dtBase(0).Item(6).ToString
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                                Case "Nielsen Ratings"
                                    If ds.Tables(intSelTbl).Rows.Count <> 0 Then
                                        Dim dtBase As DataRow() = ds.Tables(intSelTbl).Select("bcdate = '" & Format(CDate(dtcurrent(rc).Item(StrDateParam).ToString), "yyyy-MM-dd") & "' AND starttime <= '" & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", ""))) & "' AND endtime >= '" & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", ""))) & "' AND cmedia = '" & Trim(dtcurrent(rc).Item("cmedia").ToString) & "' AND cstation = '" & Trim(dtcurrent(rc).Item("cstation").ToString) & "'")
                                        If dtBase.Count <> 0 Then
                                            StrLine &= dtBase(0).Item(6).ToString
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    Else
                                        StrLine &= dr2.Item("defval")
                                    End If
                            End Select
                            If dr1.Item("disptext").ToString <> "Default Calc" Then intSelTbl += 1
                        Case "DEF"
                            Select Case dr1.Item("tblparam").ToString
                                Case "def1"
                                    Dim dtExcept As DataTable = QueryDatabaseData("SELECT * FROM rptexcpt WHERE comp1_value = '" & Replace(Trim(dtcurrent(rc).Item("cclient").ToString), "'", "''") & "' AND comp2_value = '" & Replace(Trim(dtcurrent(rc).Item("caccess").ToString), "'", "''") & "' AND excpttype = 'BRNCRTV' AND maptype = '" & Replace(CboMapName.Text, "'", "''") & "'", _StrDADSQLCon, "SELECT", Nothing)
                                    If dtExcept.Rows.Count <> 0 Then
                                        If dr2.Item("hdrval") = "Creative" Then
                                            StrLine &= dtExcept.Rows(0).Item("except1_value").ToString
                                        Else
                                            StrLine &= dtExcept.Rows(0).Item("except2_value").ToString
                                        End If
                                    Else
                                        Dim creative As String = InputBox("Enter the creative name for client: " & Trim(dtcurrent(rc).Item("cclient").ToString) & " access: " & Trim(dtcurrent(rc).Item("caccess").ToString))
                                        Dim brand As String = InputBox("Enter the brand name for client: " & Trim(dtcurrent(rc).Item("cclient").ToString) & " access: " & Trim(dtcurrent(rc).Item("caccess").ToString))
                                        If creative <> "" And brand <> "" Then
                                            If dr2.Item("hdrval") = "Creative" Then
                                                StrLine &= creative
                                            Else
                                                StrLine &= brand
                                            End If
                                            QueryDatabaseData("INSERT rptexcpt (maptype,excpttype,comp1_value,comp2_value,except1_value,except2_value)  VALUES ('" & Replace(CboMapName.Text, "'", "''") & "','BRNCRTV','" & Replace(Trim(dtcurrent(rc).Item("cclient").ToString), "'", "''") & "','" & Replace(Trim(dtcurrent(rc).Item("caccess").ToString), "'", "''") & "','" & Replace(creative, "'", "''") & "','" & Replace(brand, "'", "''") & "')", _StrDADSQLCon, "SELECT", Nothing)
                                        Else
                                            StrLine &= dr2.Item("defval")
                                        End If
                                    End If
                                Case "def2"
                                    Dim dayofweek As Integer = Weekday(CDate(dtcurrent(rc).Item(StrDateParam)), FirstDayOfWeek.Monday)
                                    If dayofweek <= 5 Then
                                        StrLine &= "WD"
                                    Else
                                        StrLine &= "WE"
                                    End If
                                Case "def3"
                                    StrLine &= Trim(CDate(dtcurrent(rc).Item("milltime").ToString).AddSeconds(Val(Replace(dtcurrent(rc).Item("clength").ToString, ":", ""))))
                                Case "def4"
                                    StrLine &= dr2.Item("defval")
                            End Select
                        Case "SPOT"
                            Dim week As Integer = 0
                            If dtcurrent(rc).Item("dstartdate").ToString <> "" Then

                                Dim dtstart As Date = dtcurrent(rc).Item("dstartdate")
                                Dim dtend As Date = dtcurrent(rc).Item("denddate")
                                Do While dtstart <= dtend
                                    week += 1
                                    If dtcurrent(rc).Item(StrDateParam) >= dtstart And dtcurrent(rc).Item(StrDateParam) <= dtstart.AddDays(6) Then
                                        StrLine &= dtcurrent(rc).Item("nwk" & Trim(week)).ToString
                                        Exit Do
                                    End If
                                    dtstart = dtstart.AddDays(7)
                                Loop
                            End If

                        Case "DP"
                            Dim StrFilter = "milistart <= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", ""))) & " AND miliend >= " & Trim(Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", "")))
                            Dim drDaypart As DataRow() = ds.Tables(intSelTbl).Select(StrFilter)
                            If drDaypart.Length <> 0 Then
                                Dim daypartwords As String() = Split(drDaypart(0).Item(1).ToString, " ")
                                Dim strDaypart As String = ""
                                For m As Integer = 0 To daypartwords.Length - 1
                                    strDaypart &= Trim(UCase(daypartwords(m)).Substring(0, 1) & LCase(daypartwords(m)).Substring(1, Len(daypartwords(m)) - 1)) & Space(1)
                                Next
                                StrLine &= Trim(strDaypart)
                            Else
                                If Val(Replace(dtcurrent(rc).Item("milltime").ToString, ":", "")) >= 2200 Then
                                    StrLine &= "Late Fringe"
                                Else
                                    StrLine &= dr2.Item("defval")
                                End If
                            End If
                            If dr1.Item("disptext").ToString <> "Default Calc" Then intSelTbl += 1
                        Case Else

                            If InStr(dtcurrent(rc).Item(rptitem).ToString, "{") = 1 Then
                                Dim StrDtFilter As String = ""
                                If InStr(dtcurrent(rc).Item(rptitem).ToString, "sf.") <> 0 Then
                                    StrDtFilter = "cmedia = '" & dtcurrent(rc).Item("cmedia").ToString & "' AND cmarket = '" & dtcurrent(rc).Item("cmarket").ToString & "' AND cstation = '" & dtcurrent(rc).Item("cstation").ToString & "'"
                                ElseIf InStr(dtcurrent(rc).Item(rptitem).ToString, "st.") <> 0 Then
                                    StrDtFilter = "cmedia = '" & dtcurrent(rc).Item("cmedia").ToString & "' AND cmarket = '" & dtcurrent(rc).Item("cmarket").ToString & "' AND cstation = '" & dtcurrent(rc).Item("cstation").ToString & "'"
                                ElseIf InStr(dtcurrent(rc).Item(rptitem).ToString, "dt.") <> 0 Then
                                    StrDtFilter = "market = '" & dtcurrent(rc).Item("cmarket").ToString & "'"
                                ElseIf InStr(dtcurrent(rc).Item(rptitem).ToString, "dma") <> 0 Then
                                    StrDtFilter = "market = '" & dtcurrent(rc).Item("cmarket").ToString & "'"
                                End If
                                Dim DtTargetMap As DataRow() = ds.Tables(intSelTbl).Select(StrDtFilter)
                                If DtTargetMap.Length <> 0 Then
                                    StrLine &= DtTargetMap(0).Item(Replace(Replace(dtcurrent(rc).Item(rptitem).ToString, "{", ""), "}", "")).ToString
                                Else
                                    StrLine &= dr2.Item("defval")
                                End If
                                intSelTbl += 1
                            Else
                                If tblDef(rptitem).Item("vartype").ToString = "CHR" Or tblDef(rptitem).Item("vartype").ToString = "CD" Then
                                    If InStr(dtcurrent(rc).Item(rptitem).ToString, ",") = 0 Then
                                        If tblDef(rptitem).Item("opts").ToString = "Name" And dr1.Item("qrytype").ToString = "LST" Then
                                            Dim lstarr() As String = Split(dr1.Item("lst").ToString, ";")
                                            If IsNumeric(dtcurrent(rc).Item(rptitem).ToString) Then
                                                StrLine &= lstarr(dtcurrent(rc).Item(rptitem))
                                            Else
                                                If dtcurrent(rc).Item(rptitem).ToString = "True" Then
                                                    StrLine &= lstarr(0)
                                                Else
                                                    If dr2.Item("defval").ToString <> "" Then
                                                        StrLine &= dr2.Item("defval").ToString
                                                    Else
                                                        StrLine &= lstarr(1)
                                                    End If
                                                End If
                                            End If
                                        Else
                                            If dr2.Item("defval").ToString <> "" And Trim(dtcurrent(rc).Item(rptitem).ToString) = "" Then
                                                StrLine &= dr2.Item("defval").ToString
                                            Else
                                                StrLine &= Trim(dtcurrent(rc).Item(rptitem).ToString)
                                            End If
                                        End If
                                    Else
                                        StrLine &= Chr(34) & Trim(dtcurrent(rc).Item(rptitem).ToString) & Chr(34)
                                    End If
                                Else
                                    Dim arrToUse As Object = New Object(1, 0) {}
                                    Select Case tblDef(rptitem).Item("vartype").ToString
                                        Case "DATE"
                                            arrToUse = arrDateFrmt
                                        Case "DT"
                                            arrToUse = arrDateTimeFrmt
                                        Case "TIME"
                                            arrToUse = arrTimeFrmt
                                        Case Else
                                            arrToUse = arrNumberFmrt
                                    End Select
                                    For m As Integer = 0 To (arrToUse.Length \ 2) - 1
                                        If arrToUse(0, m) = dr2.Item("opt1").ToString Then
                                            If dr2.Item("opt3").ToString = "False" Or dr2.Item("opt3").ToString = "" Then
                                                If tblDef(rptitem).Item("vartype").ToString = "DATE" Or tblDef(rptitem).Item("vartype").ToString = "DT" Or tblDef(rptitem).Item("vartype").ToString = "TIME" Then
                                                    StrLine &= Chr(34) & Trim(Format(CDate(dtcurrent(rc).Item(rptitem).ToString), arrToUse(1, m))) & Chr(34)
                                                Else
                                                    StrLine &= Chr(34) & Trim(Format(Val(dtcurrent(rc).Item(rptitem).ToString), arrToUse(1, m))) & Chr(34)
                                                End If
                                            Else
                                                StrLine &= Chr(34) & Trim(Format(GetWeekOf(CDate(dtcurrent(rc).Item(rptitem).ToString), ""), arrToUse(1, m))) & Chr(34)
                                            End If
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                    End Select
                    StrLine &= ","
                Next
                Print(ofile, StrLine.Substring(0, Len(StrLine) - 1) & vbNewLine)
            Next

            FileClose(ofile)
            If StrSendType = "E-Mail" Then SendEMail("ZenbeTor Report is attached for date range " & AStrDateRange(0, 0) & "-" & AStrDateRange(1, 0), StrSendTo, StrFileName)
            ' Send To holds port;server;folder;user;password, in the order of UploadFTPFiles' parameters.
            If StrSendType = "FTP\SFTP" Then
                Dim AStrFtp() As String = Split(StrSendTo, ";")
                UploadFTPFiles(StrFileName, StrFullPath, AStrFtp(0), AStrFtp(1), AStrFtp(2), AStrFtp(3), AStrFtp(4))
            End If

            UpdateStatus("", 0, 0)
        Else
            UpdateStatus("Process Failed", 0, 0)
        End If
        ' A send is made once: a later run sends only when its schedule row says so again.
        StrSendType = ""
    End Sub

End Class
