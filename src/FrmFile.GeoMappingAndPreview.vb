Imports System.Data.SqlClient
Imports Google.Analytics.Data.V1Beta
Imports Google.Apis.Analytics.v3
Imports Google.Cloud.BigQuery.V2
Imports Google.Protobuf.WellKnownTypes
Imports MySqlConnector
Imports Renci.SshNet
Imports System.IO
Imports System.Math
Imports System.Net
Imports Nevron.UI.WinForm.Controls
Imports Newtonsoft.Json

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub DATagGeoMapping()
        Dim DtTagData As DataTable
        Dim Intcnt, f, i, x As Integer
        Dim StrPrevIP, StrQuery, StrUpdString, StrField, StrHeader As String
        Dim IspLocation As String()
        Dim BolClearToRun As Boolean
        Dim DrTagRows() As DataRow, ispset() As DataRow
        Dim IspLoc() As String
        Dim MaxDate, MinDate As Date
        Dim ipstr As String()


        For f = 0 To ClstSelectedFiles.Length - 1 Step 1
            Dim fnum As Integer = FreeFile()
            StrPrevIP = "-"
            StrHeader = "event,timestamp,advertiserid,clientuuid,sessionid,ip,useragent,referrerurl,hostname,pagepath,visittype,utm_campaign,utm_term,utm_medium,utm_source,productsku,transactionid,transactionrevenue,transactions,ordercouponcode,conversionid,conversionname,continant,country,state,city,postalcode"
            StrUpdString = ""
            DtTagData = New DataTable With {.TableName = "ImportData"}
            BolClearToRun = True
            ipstr = Split("ip:,continent_name:,country_name:,state_prov:,city:,zipcode:", ",")
            IspLoc = {"", "", "", "", "", ""}
            MaxDate = CDate("1900-01-01")
            MinDate = CDate("2900-01-01")

            ModSubs.ReadFileToTable(ClstSelectedFiles(f), DtTagData, 1, ",", False, 0, Nothing)

            DrTagRows = DtTagData.Select("isbot <> 'TRUE'", "ip")

            If DrTagRows.Length <> 0 Then
                FileOpen(fnum, TslSaveDir.Text & Format(Now, "yyMMdd") & "_DATagData_.csv", OpenMode.Output)
                Print(fnum, StrHeader & vbCrLf)
            End If
            For Intcnt = 0 To DrTagRows.Length - 1 Step 1

                If Trim(DrTagRows(Intcnt)("advertiserid").ToString) <> "DirAve11" And Trim(DrTagRows(Intcnt)("isbot").ToString) <> "TRUE" Then
                    UpdateStatus("Processing Tag data Rows", Intcnt, DrTagRows.Length - 1)
                    If StrPrevIP <> Trim(DrTagRows(Intcnt)("ip").ToString) And BolClearToRun = True And Trim(DrTagRows(Intcnt)("ip").ToString) <> "" And Trim(DrTagRows(Intcnt)("ip").ToString) <> "127.0.0.1" And Len(Trim(DrTagRows(Intcnt)("ip").ToString)) > 7 And InStr(Trim(DrTagRows(Intcnt)("ip").ToString), "]") = 0 Then
                        StrPrevIP = Trim(DrTagRows(Intcnt)("ip").ToString)
                        ispset = QueryDatabaseData("SELECT * FROM isplocmap WHERE ispip = '" & Replace(StrPrevIP, "'", "''") & "'", _StrDADSQLCon, "SELECT", Nothing).Select()
                        StrUpdString = ""
                        If ispset.Length = 0 Then
                            StrQuery = "INSERT INTO isplocmap (ispip,continant,country,state,city,postalcode,lat,long) VALUES ('{0}','{1}','{2}','{3}','{4}','{5}','','')"

                            Try
                                Dim ispRequest As HttpWebRequest = HttpWebRequest.Create(My.Settings.IpLookupUrl & "?apiKey=YOUR_IPGEOLOCATION_API_KEY&ip=" & StrPrevIP)
                                ispRequest.UserAgent = "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT 5.0)"
                                ispRequest.Host = "api.ipgeolocation.io"
                                ispRequest.Headers.Add("apiKey", "YOUR_IPGEOLOCATION_API_KEY")
                                ispRequest.Headers.Add("ip", StrPrevIP)
                                ispRequest.Method = "GET"
                                Dim ispResponse As HttpWebResponse = ispRequest.GetResponse()

                                If ispResponse.StatusCode = HttpStatusCode.OK Then
                                    Dim IspReader As StreamReader = New StreamReader(ispResponse.GetResponseStream)
                                    Dim ispstring As String = Replace(Replace(Replace(IspReader.ReadToEnd(), Chr(34), ""), "{", ""), "'", "`")
                                    IspReader.Close()
                                    ispResponse.Close()
                                    If Not IsNothing(ispstring) Then
                                        IspLocation = Split(ispstring, ",")
                                        If IspLocation.GetUpperBound(0) >= 33 Then
                                            For i = 0 To ipstr.GetUpperBound(0) Step 1
                                                Array.Resize(IspLoc, i + 1)
                                                For x = 0 To IspLocation.GetUpperBound(0) Step 1
                                                    If InStr(IspLocation(x), ipstr(i)) Then
                                                        If x <> 0 Then
                                                            StrUpdString = StrUpdString & Trim(Replace(IspLocation(x), ipstr(i), "")) & ","
                                                        End If
                                                        IspLoc(i) = Trim(Replace(IspLocation(x), ipstr(i), ""))
                                                        Exit For
                                                    End If
                                                Next
                                            Next

                                            QueryDatabaseData(String.Format(StrQuery, IspLoc), _StrDADSQLCon, "SELECT", Nothing)

                                            ispset = QueryDatabaseData("SELECT * FROM isplocmap WHERE ispip = '" & Replace(StrPrevIP, "'", "''") & "'", _StrDADSQLCon, "SELECT", Nothing).Select()

                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                                BolClearToRun = False
                            End Try
                        Else
                            For i = 2 To ispset(0).ItemArray.GetUpperBound(0) - 2
                                StrUpdString = StrUpdString & ispset(0)(i).ToString & ","
                            Next

                        End If

                        If BolClearToRun = True And Len(StrUpdString) > 0 Then
                            StrUpdString = StrUpdString.Substring(0, Len(StrUpdString) - 1)
                        End If

                    ElseIf StrPrevIP <> Trim(DrTagRows(Intcnt)("ip").ToString) And BolClearToRun = False And Trim(DrTagRows(Intcnt)("ip").ToString) <> "" And Trim(DrTagRows(Intcnt)("ip").ToString) <> "127.0.0.1" And Len(Trim(DrTagRows(Intcnt)("ip").ToString)) > 7 And InStr(Trim(DrTagRows(Intcnt)("ip").ToString), "]") = 0 Then
                        StrUpdString = ""
                        StrPrevIP = Trim(DrTagRows(Intcnt)("ip").ToString)
                        ispset = QueryDatabaseData("SELECT continant,country,state,city,postalcode FROM isplocmap WHERE ispip = '" & Replace(StrPrevIP, "'", "''") & "'", _StrDADSQLCon, "SELECT", Nothing).Select()
                        If ispset.Length <> 0 Then
                            For i = 0 To ispset(0).ItemArray.GetUpperBound(0)
                                StrUpdString = StrUpdString & ispset(0)(i).ToString & ","
                            Next
                            StrUpdString = StrUpdString.Substring(0, Len(StrUpdString) - 1)
                        End If
                    ElseIf StrPrevIP <> Trim(DrTagRows(Intcnt)("ip").ToString) Then
                        StrUpdString = ""
                    End If
                    If StrUpdString = "" Then StrUpdString = ",,,,"
                    StrField = ""
                    For i = 0 To DrTagRows(Intcnt).ItemArray.GetUpperBound(0) - 1 Step 1
                        If i = 1 Then
                            DrTagRows(Intcnt)(i) = CDate(Replace(DrTagRows(Intcnt)(i).ToString.Substring(0, 16), "T", Space(1))).AddHours(-5)
                            If MaxDate < CDate(Format(CDate(DrTagRows(Intcnt)(i)), "yyyy-MM-dd")) Then
                                MaxDate = CDate(Format(CDate(DrTagRows(Intcnt)(i)), "yyyy-MM-dd"))
                            End If
                            If MinDate > CDate(Format(CDate(DrTagRows(Intcnt)(i)), "yyyy-MM-dd")) Then
                                MinDate = CDate(Format(CDate(DrTagRows(Intcnt)(i)), "yyyy-MM-dd"))
                            End If
                        End If
                        StrField = StrField & """" & DrTagRows(Intcnt)(i).ToString & ""","
                    Next
                    Print(fnum, StrField & StrUpdString & vbCrLf)
                End If
            Next
            UpdateStatus("", 0, 0)
            FileClose(fnum)
            ' A file of bots alone has no output file to rename.
            If DrTagRows.Length <> 0 Then
                FileIO.FileSystem.CopyFile(TslSaveDir.Text & Format(Now, "yyMMdd") & "_DATagData_.csv", TslSaveDir.Text & Format(Now, "yyMMdd") & "_DATagData_" & Format(MinDate, "yyMMdd") & "_" & Format(MaxDate, "yyMMdd") & ".csv")
                FileIO.FileSystem.DeleteFile(TslSaveDir.Text & Format(Now, "yyMMdd") & "_DATagData_.csv")
            End If

        Next
    End Sub

    Private Sub COREStandardFeed()
        Dim CoreFile As Integer = FreeFile()
        Dim strfile As String = "\\fileserver01.example\D\Processing\Processing\call_files\SampleClientCalls_" & Format(Now, "yyyyMMddHHmm") & ".NEW"
        Dim strdata = "INHS8005550100"
        Dim datain As New DataTable
        ModSubs.ReadFileToTable(ClstSelectedFiles(0).ToString, datain, 1, ",", False, 0, Nothing)
        FileOpen(CoreFile, strfile, OpenMode.Output)
        For f = 0 To datain.Rows.Count - 1 Step 1
            strdata = "INHS"
            strdata = strdata & datain.Rows(f)("dnis").ToString
            strdata = strdata & Format(CDate(datain.Rows(f)("date").ToString & Space(1) & datain.Rows(f)("time").ToString.Substring(0, 5)).AddHours(2), "yyyyMMddHHmm") & "CALL1           00000"
            strdata = strdata & datain.Rows(f)("aniareacode").ToString & datain.Rows(f)("callid").ToString
            Print(CoreFile, strdata & vbCrLf)
        Next
        FileClose(CoreFile)
    End Sub

    Private Sub TslDir_Click(sender As Object, e As EventArgs) Handles TslOpenDir.Click
        System.Diagnostics.Process.Start("explorer.exe", sender.Text)
    End Sub

    Private Sub TsbSearchMaps_Click(sender As Object, e As EventArgs) Handles TsbSearchMaps.Click
        TsbSearchMaps.Checked = Not TsbSearchMaps.Checked
    End Sub

    Private Sub ClstFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ClstFiles.SelectedIndexChanged
        If TsbSearchMaps.Checked = True Then Exit Sub

        DgvRawData.DataSource = Nothing
        DgvRawData.Columns.Clear()
        DgvRawData.Rows.Clear()

        Dim ImpData As New DataTable
        Dim ComboField As DataGridViewComboBoxColumn

        ModSubs.ReadFileToTable(ClstFiles.SelectedItem.ToString, ImpData, 0, "Fixed", False, 25, Nothing)
        ImpData.Columns(0).ColumnName = "Raw_Data_Rows"

        If ImpData.Rows.Count <> 0 Then
            DgvRawData.DataSource = ImpData
            ComboField = New DataGridViewComboBoxColumn
            ComboField.Name = "Row_Type"
            ComboField.Width = 500
            ComboField.Items.AddRange(Split("Header,Ignore", ","))
            ComboField.Width = 200
            DgvRawData.Columns.Insert(0, ComboField)

        End If

    End Sub


    Private Sub DgvParamMap_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvParamMap.CellContentClick
        If e.ColumnIndex = 4 Then
            Dim TypeData() As DataRow
            Dim ParamField As String
            TypeData = DtFileParam.Select("paramtype = '" & Replace(Convert.ToString(DgvParamMap.Rows(e.RowIndex).Cells(4).Value), "'", "''") & "'")
            If TypeData.Length = 0 Then Exit Sub
            ParamField = TypeData(0)("opt1").ToString
            If ParamField = "EXP" Then

            Else

            End If


        End If


    End Sub

    Private Sub FswChanged(sender As Object, e As FileSystemEventArgs)


        If BolAddFiles = True Then Exit Sub

        BolAddFiles = True
        GetFileList()
        BolAddFiles = False

    End Sub

    Private Sub DgvRawData_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvRawData.CellValueChanged
        If e.ColumnIndex = 0 And DgvRawData.Rows.Count > 0 Then
            DgvParamMap.Rows.Clear()

            If DgvRawData.Rows(e.RowIndex).Cells(0).Value.ToString = "Header" Then
                Dim varhdrs As String = DgvRawData.Rows(e.RowIndex).Cells(1).Value.ToString
                Dim SplitType As Object = IIf(InStr(DgvRawData.Rows(e.RowIndex).Cells(1).Value.ToString, ",") <> 0, ",", "")
                Dim varTest As String = ""

                Dim SplitHdrs() As String = Split(Replace(varhdrs, Chr(34), ""), SplitType)
                Dim SplitData() As String
                SplitData = Split(Replace(DgvRawData.Rows(e.RowIndex + 1).Cells(1).Value.ToString, Chr(34), ""), SplitType)

                For f = 0 To SplitHdrs.Length - 1 Step 1
                    varTest = "Variant"
                    If IsNothing(SplitData(f)) Then
                        SplitData(f) = ""
                        varTest = "Unknown"
                    ElseIf IsDate(SplitData(f)) Then
                        varTest = "Date"
                        If InStr(SplitData(f), ":") <> 0 And (InStr(SplitData(f), "\") <> 0 Or InStr(SplitData(f), "/") <> 0 Or InStr(SplitData(f), "-") <> 0) Then
                            varTest = "Datetime"
                        ElseIf InStr(SplitData(f), ":") <> 0 Then
                            varTest = "Time"
                        End If
                    ElseIf IsNumeric(SplitData(f)) Then
                        If InStr(SplitData(f), ".") <> 0 Then
                            varTest = "Double"
                        Else
                            varTest = "Numeric"
                        End If
                    ElseIf InStr(SplitData(f), ":") <> 0 And (InStr(SplitData(f), "\") <> 0 Or InStr(SplitData(f), "/") <> 0 Or InStr(SplitData(f), "-") <> 0) Then
                        varTest = "Datetime"
                    End If

                    DgvParamMap.Rows.Add()
                    DgvParamMap.Rows(f).Cells(0).Value = f + 1
                    If SplitHdrs(f) <> "" Then
                        DgvParamMap.Rows(f).Cells(1).Value = SplitHdrs(f)
                    Else
                        DgvParamMap.Rows(f).Cells(1).Value = "N/A"
                    End If
                    DgvParamMap.Rows(f).Cells(2).Value = SplitData(f)
                    DgvParamMap.Rows(f).Cells(3).Value = varTest
                    Dim ParamData As DataGridViewComboBoxCell
                    ParamData = DgvParamMap.Rows(f).Cells(4)
                    ParamData.DataSource = Nothing
                    ParamData.DataSource = DtFileParam
                    ParamData.DisplayMember = "paramtype"

                    DgvParamMap.Rows(f).Cells(5).Value = ""
                Next


            End If

        ElseIf e.ColumnIndex = 4 And DgvParamMap.Rows.Count > 0 Then
            Dim TypeData() As DataRow
            Dim ParamField As String
            TypeData = DtFileParam.Select("paramtype = '" & Trim(DgvParamMap.Rows(e.RowIndex).Cells(4).Value.ToString) & "'")
            ParamField = Trim(TypeData(0)("opt1").ToString)
            If ParamField = "EXP" Then

            Else

            End If


        End If


    End Sub

End Class
