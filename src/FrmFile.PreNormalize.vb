Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.IO
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

#Region "File Functions"

#Region "Pre-normalize"

    ''' <summary>
    ''' Reads a spot file and matches each spot against posted schedules for client BBDY in the
    ''' file's date range. Matched spots become fixed-width TVSR/TVSS records in a .new file;
    ''' unmatched spots go to an _Error.csv with a status.
    ''' </summary>
    Private Sub TVSCoreImport(strFileName As String)
        ' Tape codes are compared with hyphens and H removed, so AB-12H matches AB12. Tape names
        ' lose line feeds, carriage returns and non-breaking spaces so they can be compared with
        ' the trimmed tape name in column 1 of the file.
        Dim strSQL As String = "SELECT 'INHS',pt.cmedia,pt.cclient,pt.cproduct,pt.cestimate,pt.caccess,pt.cstation,pt.tape,'tapename' = TRIM(UPPER(REPLACE(REPLACE(REPLACE(tapedetl.name, char(10),''),char(13),''),char(160),''))) ,'stnname' = station.cname,pt.clength,'dstartdate' = tapedetl.startdate,'denddate' = tapedetl.enddate FROM [posttime] as pt LEFT JOIN tapedetl on TRIM(REPLACE(REPLACE(tapedetl.tapecd,'-',''),'H','')) = TRIM(REPLACE(REPLACE(pt.tape,'-',''),'H','')) and tapedetl.cclient = pt.cclient and tapedetl.cproduct = pt.cproduct and tapedetl.clength = pt.clength JOIN station On pt.cmarket = station.cmarket AND pt.cmedia = station.cmedia AND pt.cstation = station.cstation where pt.date between '{SDATE}' AND '{EDATE}' and pt.cclient = 'BBDY' and pt.cmarket <> '9500' and pt.source <> 'G' group by pt.cmedia,pt.cclient,pt.cproduct,pt.cestimate,pt.caccess,pt.cstation,tapedetl.name,station.cname,pt.clength,pt.tape,tapedetl.startdate,tapedetl.enddate"
        Dim dtCore As New DataTable
        ReadFileToTable(strFileName, dtCore, 12, ",", False, 0, Nothing)
        Dim drCore As DataRowCollection = dtCore.Rows

        Dim FileHeader() As String = Split("4,1,8,4,2,4,4,4,4,12,8,4,4,6,10,5,3,6,15", ",")
        Dim FileLayout() As String = Split(" R,OR, R, R, R, R, R, R, R, R,0L,0L, R,0L, R,0L,0L, R, R", ",")
        Dim strFileNum As String = "TVS_OrgTele_"
        Dim strErrorFile As String = TslSaveDir.Text & "TVS_OrgTeleEst_"
        Dim b_out As Integer = FreeFile()
        Dim strHeader As String
        ' earliestDate ends holding the earliest date in column 12 and latestDate the latest. They
        ' become the start and end of both the query range and the error filename. If no rows are
        ' read, they stay at 2200 and 1900, and the BETWEEN range matches nothing.
        Dim earliestDate As Date = "2200-01-01" : Dim latestDate As Date = "1900-01-01"
        For i As Integer = 0 To drCore.Count - 1
            ' Column 12 is compared as a date, so text that cannot convert throws here.
            If earliestDate > Trim(drCore(i)(12).ToString()) Then 'set the earliest date so we can add it to the filename
                earliestDate = Trim(drCore(i)(12).ToString())
            End If
            If latestDate < Trim(drCore(i)(12).ToString()) Then 'set the latest date so we can add it to the filename
                latestDate = Trim(drCore(i)(12).ToString())
            End If
        Next
        'add begin and end dates to the error filename
        strErrorFile &= Format(earliestDate, "yyyyMMdd") & "_" & Format(latestDate, "yyyyMMdd")

        FileOpen(b_out, strErrorFile & ".new", OpenMode.Output)
        ' FreeFile returns the lowest unused number, so it is called only after b_out is opened.
        ' Called any earlier, both handles would get the same number.
        Dim b_error As Integer = FreeFile()
        'create the header for the error file
        strHeader = Trim(dtCore.Columns(0).ColumnName) & "," & Trim(dtCore.Columns(1).ColumnName) & "," & Trim(dtCore.Columns(2).ColumnName) & "," & Trim(dtCore.Columns(3).ColumnName) & "," & Trim(dtCore.Columns(4).ColumnName) & "," & Trim(dtCore.Columns(5).ColumnName) & "," & Trim(dtCore.Columns(6).ColumnName) & "," & Trim(dtCore.Columns(7).ColumnName) & "," & Trim(dtCore.Columns(8).ColumnName) & "," & Trim(dtCore.Columns(9).ColumnName) & "," & Trim(dtCore.Columns(10).ColumnName) & "," & Trim(dtCore.Columns(11).ColumnName) & "," & Trim(dtCore.Columns(12).ColumnName) & "," & Trim(dtCore.Columns(13).ColumnName) & "," & Trim(dtCore.Columns(14).ColumnName) & "," & Trim(dtCore.Columns(15).ColumnName) & "," & Trim(dtCore.Columns(16).ColumnName) & "," & Trim(dtCore.Columns(17).ColumnName) & "," & Trim(dtCore.Columns(18).ColumnName) & "," & Trim(dtCore.Columns(19).ColumnName) & "," & Trim(dtCore.Columns(20).ColumnName) & "," & Trim(dtCore.Columns(21).ColumnName) & "," & Trim(dtCore.Columns(22).ColumnName) & "," & Trim(dtCore.Columns(23).ColumnName) & ",Status"
        FileOpen(b_error, strErrorFile & "_Error.csv", OpenMode.Output)
        Print(b_error, strHeader & vbCrLf)

        strSQL = Replace(Replace(strSQL, "{SDATE}", Format(earliestDate, "yyyy-MM-dd")), "{EDATE}", Format(latestDate, "yyyy-MM-dd"))
        Dim dtPostime As DataTable = QueryDatabaseData(strSQL, ModSubMain._StrCORESQLCon, "SELECT", Nothing)
        Dim dtCoreStation As DataTable = QueryDatabaseData("SELECT cstation,cname FROM station", ModSubMain._StrCORESQLCon, "SELECT", Nothing)
        Dim dr() As DataRow
        Dim drcorestation() As DataRow
        Dim i_match As Integer

        For i As Integer = 0 To drCore.Count - 1
            UpdateStatus("Processing File ", i, drCore.Count)

            ' OTT rows in column 2 go to neither the output nor the error file.
            If Trim(drCore(i)(2).ToString()) = "OTT" Then
                Continue For
            End If

            strHeader = ""
            i_match = -1 'reset the matched row to -1
            ' These station names from the file are mapped to the codes used for the lookup.
            Select Case Trim(drCore(i)(0).ToString())
                Case "E!" 'need to alter this to use ENT in the core, cusip not to exist in cleint and only exists in station
                    drCore(i)(0) = "ENT"
                Case "EXTRA WEEKEND"
                    drCore(i)(0) = "EXTWE"
            End Select
            ' AND binds before OR in a DataTable filter, so a cstation match alone is enough,
            ' while a station-name match also needs the tape name to agree.
            dr = dtPostime.Select("cstation = '" & Replace(Trim(drCore(i)(0).ToString()), "'", "''") & "' OR stnname = '" & Replace(Trim(drCore(i)(0).ToString()), "'", "''") & "' AND  tapename = '" & Replace(Trim(drCore(i)(1).ToString()), "'", "''") & "'")
            drcorestation = dtCoreStation.Select("cstation = '" & Replace(Trim(drCore(i)(0).ToString()), "'", "''") & "' OR cname = '" & Replace(Trim(drCore(i)(0).ToString()), "'", "''") & "'")
            If dr.Count = 1 Then 'this is a good record
                i_match = 0
            ElseIf dr.Count = 2 Then
                ' Column 5 of the query is caccess. Two rows with the same caccess are accepted
                ' and the first is used.
                If Trim(dr(0)(5)) = Trim(dr(1)(5)) Then 'and the products match
                    i_match = 0
                Else
                    For j As Integer = 0 To dr.Count - 1
                        If dr(j)("clength").ToString() <> "" Then 'in case they left the clength in the comments of the core. Helps to determine a unique record
                            ' InStr returns the 1-based position or 0, so any nonzero result
                            ' counts as a match. An empty column 9 returns 1 and so matches the
                            ' first row that has a clength.
                            If InStr(dr(j)("clength").ToString(), Trim(drCore(i)(9).ToString())) Then
                                i_match = j
                                Exit For
                            End If
                        ElseIf InStr(dr(j)("caccess").ToString(), Trim(drCore(i)(9).ToString())) <> 0 AndAlso Not IsDBNull(dr(j)("dstartdate")) AndAlso CDate(drCore(i)(16)) >= dr(j)("dstartdate") AndAlso CDate(drCore(i)(16)) <= dr(j)("denddate") Then '* $J: Lines the product up init to the SRC and no need to check for a station.
                            i_match = j
                            Exit For
                        End If
                    Next
                End If
            ElseIf dr.Count > 2 Then
                ' With more than two rows, the first row is used only when every row has the same
                ' caccess. Otherwise no row is chosen here and the tape-name lookup below decides.
                Dim isProductOK As Boolean = True
                'Check if the first product is repeated more than once. If it is, it is possible that we could assign multiple products in the same station on in the same date time
                For j As Integer = 0 To dr.Count - 1
                    If Trim(dr(0)(5)) <> Trim(dr(j)(5)) Then
                        isProductOK = False
                        Exit For
                    End If
                Next
                If isProductOK Then
                    i_match = 0
                End If
            End If
            ' Used when the station lookup gave no single row: match on tape name alone.
            If i_match = -1 Then
                'Didn't find the station or client doesn't match the client
                'could be an error in the core. Ignore the cstation just look for the tapename to match
                dr = dtPostime.Select("tapename = '" & Replace(Trim(drCore(i)(1).ToString()), "'", "''") & "'")
                If dr.Count = 1 Then
                    i_match = 0
                ElseIf dr.Count > 1 Then
                    Dim isProductOK As Boolean = True
                    'Check if the first product is repeated more than once. If it is, it is possible that we could assign multiple products in the same station on in the same date time
                    For j As Integer = 0 To dr.Count - 1
                        If Trim(dr(0)(5)) <> Trim(dr(j)(5)) Then
                            isProductOK = False
                            Exit For
                        End If
                    Next
                    If isProductOK Then
                        i_match = 0
                    Else
                        For j As Integer = 0 To dr.Count - 1
                            If dr(j)("clength").ToString() <> "" Then 'in case they left the clength in the comments of the core. Helps to determine a unique record
                                If InStr(dr(j)("clength").ToString(), Trim(drCore(i)(9).ToString())) Then
                                    i_match = j
                                    Exit For
                                End If
                            ElseIf InStr(dr(j)("caccess").ToString(), Trim(drCore(i)(9).ToString())) <> 0 AndAlso Not IsDBNull(dr(j)("dstartdate")) AndAlso CDate(drCore(i)(16)) >= dr(j)("dstartdate") AndAlso CDate(drCore(i)(16)) <= dr(j)("denddate") Then '* $J: Lines the product up init to the SRC and no need to check for a station.
                                i_match = j
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            If i_match <> -1 Then

                ' Prefix fields in order: column 0 padded to 4, O, client and product, DAVE, media
                ' 2, client 4, product 4, estimate 4, caccess 4, station 12, then the spot date
                ' and time as 12 digits, yyyyMMddHHmm.
                Dim strPrefix As String = (Trim(dr(i_match)(0))).PadRight(4, Space(1)) & "O" & Trim(dr(i_match)(2) & Trim(dr(i_match)(3))).PadRight(8, Space(1)) & "DAVE" & Trim(dr(i_match)(1)).PadRight(2, Space(1)) & (Trim(dr(i_match)(2))).PadRight(4, Space(1)) & (Trim(dr(i_match)(3))).PadRight(4, Space(1)) & (Trim(dr(i_match)(4))).PadRight(4, Space(1)) & (Trim(dr(i_match)(5))).PadRight(4, Space(1)) & (Trim(dr(i_match)(6))).PadRight(12, Space(1)) & Format(CDate(drCore(i)(16)), "yyyyMMdd") & Format(CDate(drCore(i)(16)), "HHmm")
                ' TVSR is written only when column 20 is not zero, and column 20 must be numeric
                ' for this test.
                If Not Trim(drCore(i)(20).ToString()) = 0 Then
                    strHeader = strPrefix & "TVSR" & Strings.Left(Trim(drCore(i)(20).ToString()), 6).PadLeft(6, "0") & Space(40)

                End If
                If strHeader <> "" Then
                    Print(b_out, strHeader & vbCrLf)
                    strHeader = ""
                End If
                ' TVSS is written for every matched spot. A value of 0 gives 000000, and 12 gives
                ' 000012.
                If Not Trim(drCore(i)(21).ToString()) = 0 And Trim(drCore(i)(21).ToString()) > 6 Then
                    strHeader = strPrefix & "TVSS" & Strings.Left(Trim(drCore(i)(21).ToString()), 6).PadLeft(6, "0") & Space(40)

                Else
                    strHeader = strPrefix & "TVSS" & Trim(drCore(i)(21).ToString()).PadLeft(6, "0") & Space(40)
                End If
                If strHeader <> "" Then
                    Print(b_out, strHeader & vbCrLf)
                    strHeader = ""
                End If

            Else
                ' The error line repeats columns 0 to 23 of the file row and adds a value for the
                ' header's Status column.
                strHeader = Trim(drCore(i)(0).ToString()) & "," & Trim(drCore(i)(1).ToString()) & "," & Trim(drCore(i)(2).ToString()) & "," & Trim(drCore(i)(3).ToString()) & "," & Trim(drCore(i)(4).ToString()) & "," & Trim(drCore(i)(5).ToString()) & "," & Trim(drCore(i)(6).ToString()) & "," & Trim(drCore(i)(7).ToString()) & "," & Trim(drCore(i)(8).ToString()) & "," & Trim(drCore(i)(9).ToString()) & "," & Trim(drCore(i)(10).ToString()) & "," & Trim(drCore(i)(11).ToString()) & "," & Trim(drCore(i)(12).ToString()) & "," & Trim(drCore(i)(13).ToString()) & "," & Trim(drCore(i)(14).ToString()) & "," & Trim(drCore(i)(15).ToString()) & "," & Trim(drCore(i)(16).ToString()) & "," & Trim(drCore(i)(17).ToString()) & "," & Trim(drCore(i)(18).ToString()) & "," & Trim(drCore(i)(19).ToString()) & "," & Trim(drCore(i)(20).ToString()) & "," & Trim(drCore(i)(21).ToString()) & "," & Trim(drCore(i)(22).ToString()) & "," & Trim(drCore(i)(23).ToString())
                ' dr always holds the tape-name-only lookup here, because that lookup runs
                ' whenever no row was chosen. Multiple therefore means two or more posted rows
                ' share the tape name.
                If dr.Count >= 2 Then
                    strHeader = strHeader & ",Multiple"
                Else
                    ' Exists means the station is known in the station table but no posted
                    ' schedule matched the spot.
                    If drcorestation.Count <> 0 Then
                        strHeader = strHeader & ",Exists"
                    Else
                        strHeader = strHeader & ",Unknown"
                    End If
                End If
                Print(b_error, strHeader & vbCrLf)
            End If
        Next i
        FileClose(b_out)
        FileClose(b_error)

        UpdateStatus("", 0, 0)
        ' The button is re-enabled only after both files are closed.
        CmdProcess.Enabled = True

    End Sub

    ''' <summary>
    ''' Turns the active-customer report into one fixed-width record per date column for each pair
    ''' of rows.
    ''' </summary>
    Private Sub ActiveStyleReport(strFileName As String)
        Dim dtStyle As New DataTable
        ' Given names ({}) keep each header's "/", so the date headers below still convert.
        ReadFileToTable(strFileName, dtStyle, 1, ",", False, 0, {})
        Dim drStyle As DataRowCollection = dtStyle.Rows
        Dim file_header As String = "INHSOASMANUALDAVETVADPTACTV{QTR}ACTUUNATR       {DATE}0600"
        Dim type As String = "LEAD"

        Dim b_out As Integer = FreeFile()
        ' Replaces the last three characters of the name, so report.csv becomes report.new.
        FileOpen(b_out, strFileName.Substring(0, Len(strFileName) - 3) & "new", OpenMode.Output)

        ' Rows are read in pairs and summed per column, so the row count must be even. Rows 0-1
        ' are LEAD, 2-3 PASS and 4-5 SHIP, and any later pair keeps SHIP.
        For rowInc As Integer = 0 To drStyle.Count - 1 Step 2
            UpdateStatus("Exporting records", rowInc, drStyle.Count)

            If rowInc = 0 Then
                type = "LEAD"
            ElseIf rowInc = 2 Then
                type = "PASS"
            ElseIf rowInc = 4 Then
                type = "SHIP"
            End If
            For colInc As Integer = 1 To dtStyle.Columns.Count - 1
                ' Column headers from column 1 on must be dates. Column 0 is not read.
                Dim strFileDate As String = Replace(Format(CDate(dtStyle.Columns(colInc).ColumnName), "yyyy-MM-dd"), "-", "")
                Dim splitDate() As String = Split(Format(CDate(dtStyle.Columns(colInc).ColumnName), "yyyy-MM-dd"), "-")
                Dim strQtrYr As String = splitDate(0).Substring(2, 2)

                ' Months 1-3 give Q1 and so on, prefixed to the two-digit year: month 5 of a year
                ' ending in 24 gives Q224.
                If Val(splitDate(1)) >= 1 And Val(splitDate(1)) <= 3 Then
                    strQtrYr = strQtrYr.Insert(0, "Q1")
                ElseIf Val(splitDate(1)) >= 4 And Val(splitDate(1)) <= 6 Then
                    strQtrYr = strQtrYr.Insert(0, "Q2")
                ElseIf Val(splitDate(1)) >= 7 And Val(splitDate(1)) <= 9 Then
                    strQtrYr = strQtrYr.Insert(0, "Q3")
                ElseIf Val(splitDate(1)) >= 10 And Val(splitDate(1)) <= 12 Then
                    strQtrYr = strQtrYr.Insert(0, "Q4")
                End If


                ' Val reads the leading number and gives 0 for an empty cell.
                Dim totalActive As Double = Val(drStyle(rowInc)(colInc).ToString()) + Val(drStyle(rowInc + 1)(colInc).ToString())
                ' The total is padded with zeros to 6 characters, then followed by 40 spaces.
                Dim strHeader = Replace(Replace(file_header, "{QTR}", strQtrYr), "{DATE}", strFileDate) & type & Trim(totalActive).PadLeft(6, "0") & Space(40)
                Print(b_out, strHeader & vbCrLf)


            Next
        Next
        FileClose(b_out)

        UpdateStatus("", 0, 0)
    End Sub

#End Region

#End Region

End Class
