Imports System.IO

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub UpdateLogsProgramming()
        Dim Delimiter() = New String() {","}
        Dim strEventDate(1, 0) As String
        Dim intDateEnd = 0
        Dim intDateAired = 0
        Dim intStartTime = 0
        Dim intEndTime = 0
        Dim intProgram = 0
        Dim intStation1 = 0
        Dim intStation2 = -1
        Dim StrSQl As String
        Dim StrUpdateSQL As String = "UPDATE posttime SET cprgname ='{NAME}' WHERE ntimeid = "
        Dim DateAired As String
        Dim PostStart As String
        Dim DateEnd As String
        Dim PostEnd As String
        Dim LogsData As DataTable
        Dim ProgrammingData As DataTable
        Dim stationdata As DataTable
        Dim strHeader As String
        Dim IntFound = 0
        Dim FileNameNoExceptions As String = ""

        strEventDate = ModFunc.GetDateRange(CboOptDateRange)
        If IsNothing(strEventDate) OrElse IsNothing(strEventDate(1, 0)) Then
            MsgBox("No date ranges are selected.", MsgBoxStyle.Information, "GARDEZO Information Message")
        Else
            StrSQl = "SELECT ntimeid,date,bcdate,cstation,cprgname,'time' = CAST(milltime AS int) FROM posttime WHERE cprgname = '' " &
                    "AND date >= '" & strEventDate(0, 0) & "' AND date <= '" & strEventDate(1, 0) & "'"

            LogsData = ModFunc.QueryDatabaseData(StrSQl, ModSubMain._StrCORESQLCon, "SELECT", Nothing)


            StrSQl = "SELECT * FROM value_exceptions WHERE expresstype = 'STATION' OR expresstype = 'STNEXCEP'"
            ProgrammingData = ModFunc.QueryDatabaseData(StrSQl, ModSubMain._CONSTR_PROD, "SELECT", Nothing)

            StrSQl = "SELECT Distinct cstation,cname FROM station"
            stationdata = ModFunc.QueryDatabaseData(StrSQl, ModSubMain._StrCORESQLCon, "SELECT", Nothing)

            If LogsData.Rows.Count = 0 Then
                MsgBox("No logs found for that date ranges.", MsgBoxStyle.Information, "GARDEZO Information Message")
                Exit Sub
            End If

            For intCount As Integer = 0 To ClstSelectedFiles.Length - 1
                UpdateStatus("Updating Programming", intCount, ClstSelectedFiles.Length)
                Dim StrLogFile As String
                StrLogFile = ClstSelectedFiles(intCount).ToString

                Dim outfileNoExceptions = FreeFile()

                FileNameNoExceptions = StrLogFile.Substring(0, Len(StrLogFile) - 4) & "_NoExceptions_" & Format(Now, "yyyyMMddHHmm") & ".csv"
                If FileIO.FileSystem.FileExists(ClstSelectedFiles(intCount).ToString) Then
                    Dim TextParse As New FileIO.TextFieldParser(StrLogFile, System.Text.Encoding.ASCII, True)
                    TextParse.SetDelimiters(Delimiter)
                    TextParse.HasFieldsEnclosedInQuotes = True
                    strHeader = Trim(Replace(TextParse.ReadLine(), """", ""))

                    Select Case strHeader
                        Case "RecordId,SourceId,callLetters,Station,Title,AirTime,EndTime,HD,Category,SubCategory,EpisodeTitle,Duration,AirType,Rating,Sports,RecordUpdate"
                            intStartTime = 5
                            intEndTime = 6
                            intDateAired = 5
                            intDateEnd = 6
                            intProgram = 4
                            intStation1 = 2
                            intStation2 = 3
                        Case "Ad ID,Station Code,Station Name,Start Date,Start Time,End Date,End Time,Brand,Creative,ISCI,Length,TFN,URL,Promo,Program,Break Type,rosDay,rosTime,Verified,Access Code,Product Code,Client Code,Campaign Code"
                            intStartTime = 4
                            intEndTime = 6
                            intDateAired = 3
                            intDateEnd = 5
                            intProgram = 14
                            intStation1 = 1
                            intStation2 = 2
                        Case "CLIENT,CLIENT NAME,PRODUCT,RELEASE NAME,ISCI/AD-ID,DURATION,CNTRY,RANK,DMA,DMA CODE,STATION,STATION NAME,AFFILIATION,DATE AIRED,DAY OF WEEK,DAYPART,AIR START TIME,AIR END TIME,PROGRAM NAME,ENCODE DATE,ENCODE TIME,REL TYPE,IDENTIFIER 1,IDENTIFIER 2,IDENTIFIER 3,SID,DISCID,AUD SOURCE,HH IMP,HH RATING,P2+ IMP,P2+ RATING,WORKING WOM IMP,WORKING WOM RATING,C 2-11 IMP,C 2-11 RATING,C 6-11 IMP,C 6-11 RATING,TEEN IMP,TEEN RATING,M TEEN IMP,M TEEN RATING,F TEEN IMP,F TEEN RATING,W 18+ IMP,W 18+ RATING,W 18-34 IMP,W 18-34 RATING,W 18-49 IMP,W 18-49 RATING,W 25-54 IMP,W 25-54 RATING,W 35+ IMP,W 35+ RATING,W 55+ IMP,W 55+ RATING,M 18+ IMP,M 18+ RATING,M 18-34 IMP,M 18-34 RATING,M 18-49 IMP,M 18-49 RATING,M 25-54 IMP,M 25-54 RATING,M 35+ IMP,M 35+ RATING,M 55+ IMP,M 55+ RATING,A 18+ IMP,A 18+ RATING,A 18-34 IMP,A 18-34 RATING,A 18-49 IMP,A 18-49 RATING,A 25-54 IMP,A 25-54 RATING,A 35+ IMP,A 35+ RATING,A 55+ IMP,A 55+ RATING,$$$,AIR EVENT ID,W18-54 IMP,W18-54 RATING,M 18-54 IMP,M 18-54 RATING,A 18-54 IMP,A 18-54 RATING,W 25-49 IMP,W 25-49 RATING,M 25-49 IMP,M 25-49 RATING,A 25-49 IMP,A 25-49 RATING,W 50+ IMP,W 50+ RATING,M 50+ IMP,M 50+ RATING,A 50+ IMP,A 50+ RATING,W 35-64 IMP,W 35-64 RATING,M 35-64 IMP,M 35-64 RATING,A 35-64 IMP,A 35-64 RATING,W 35-54 IMP,W 35-54 RATING,M 35-54 IMP,M 35-54 RATING,A 35-54 IMP,A 35-54 RATING,W 25+ IMP,W 25+ RATING,M 25+ IMP,M 25+ RATING,A 25+ IMP,A 25+ RATING"
                            intStartTime = 16
                            intEndTime = 17
                            intDateAired = 13
                            intDateEnd = 13
                            intProgram = 18
                            intStation1 = 10
                            intStation2 = 11
                        Case "MEDIA,CLIENT,PRODUCT,ESTIMATE,ACCESS,MARKET,SYSTEM CODE,STATION,BAND,BUY HEADER CODE,TAPE CODE,LENGTH,AIR DATE,AIR TIME,GROSSCOST,PROGRAM,TYPE,Category,Original Station,Original Station Code,DOW"
                            intStartTime = 13
                            intEndTime = 13
                            intDateAired = 12
                            intDateEnd = 12
                            intProgram = 15
                            intStation1 = 18
                            intStation2 = 19
                        Case "Media,Client Code,Product Code,Estimate,Access Code,Blank 1,Blank 2,Station Code,Blank 3,Blank 4,ISCI,Length,YYYYMMDD,HHMM,Blank 5,Program,POST"
                            intStartTime = 13
                            intEndTime = 13
                            intDateAired = 12
                            intDateEnd = 12
                            intProgram = 15
                            intStation1 = 7
                            intStation2 = 7
                        Case "brand_display,end,tfn,ad_id,short_code,assignment_id,client_code,text1,master_ad_id,custom_1,rosTime,breaktype,creative,qrcode,verified,station_code,rosDay,video_url,station_name,product_code,length,start,brand,program,custom_2,ocr_image_url,access_code,isci,rate,campaign_code,url,promo,creative,assignment,station_feed"
                            intStartTime = 21
                            intEndTime = 1
                            intDateAired = 21
                            intDateEnd = 1
                            intProgram = 23
                            intStation1 = 15
                            intStation2 = 18
                        Case "breaktype,video_url,rosTime,rate,custom_1,custom_2,qrcode,product_code,brand_display,end,links,assignment,creative,creative_id,station_code,creative,start,program,station_feed,tfn,ad_id,assignment_id,promo,brand,client_code,text1,master_ad_id,verified,station_name,isci,url,rosDay,short_code,length,campaign_code,access_code"
                            intStartTime = 16
                            intEndTime = 9
                            intDateAired = 16
                            intDateEnd = 9
                            intProgram = 17
                            intStation1 = 14
                            intStation2 = 28
                        Case Else
                            If InStr(strHeader, "Copyright") = 0 Then
                                MsgBox("Unknown File Type skipping file." & StrLogFile, MsgBoxStyle.Information, "GARDEZO Information Message")

                                GoTo CloseLogFile
                            Else
                                strHeader = Trim(Replace(TextParse.ReadLine(), """", ""))
                                intStartTime = 16
                                intEndTime = 17
                                intDateAired = 13
                                intDateEnd = 13
                                intProgram = 18
                                intStation1 = 10
                                intStation2 = 11
                            End If
                    End Select

                    While Not TextParse.EndOfData
                        Dim CurrentLogs As String()
                        CurrentLogs = TextParse.ReadFields
                        UpdateStatus("Updating logs file#" & Trim(intCount + 1) & " Out Of " & Trim(ClstSelectedFiles.Length) & " Record#" & Trim(TextParse.LineNumber), 0, 0)
                        System.Windows.Forms.Application.DoEvents()
                        If Trim(CurrentLogs(intProgram)) = "" Then
                        Else
                            If intStartTime = intDateAired Then
                                Dim StartDateField = Split(CurrentLogs(intStartTime), Space(1))
                                Dim endDateField = Split(CurrentLogs(intEndTime), Space(1))
                                DateAired = StartDateField(0)
                                PostStart = Trim(Replace(StartDateField(1), ":", ""))
                                DateEnd = endDateField(0)
                                PostEnd = Trim(Replace(endDateField(1), ":", ""))
                            Else
                                DateAired = CurrentLogs(intDateAired)
                                If Len(CurrentLogs(intStartTime)) < 4 Then
                                    CurrentLogs(intStartTime) = CurrentLogs(intStartTime).PadLeft(4, "0"c)
                                End If
                                PostStart = If(InStr(CurrentLogs(intStartTime), ":") <> 0, Format(CDate(CurrentLogs(intStartTime)), "HHmm"), Trim(CurrentLogs(intStartTime)).Substring(0, 4))
                                DateEnd = CurrentLogs(intDateEnd)
                                PostEnd = If(InStr(CurrentLogs(intEndTime), ":") <> 0, Format(CDate(CurrentLogs(intEndTime)), "HHmm"), Trim(CurrentLogs(intEndTime)).PadLeft(4, "0"c).Substring(0, 4))

                                If InStr(DateAired, "-") = 0 And InStr(DateAired, "/") = 0 Then
                                    DateAired = DateAired.Insert(4, "-").Insert(7, "-")
                                    DateEnd = DateEnd.Insert(4, "-").Insert(7, "-")
                                End If

                            End If
                            If Len(PostStart) > 4 Then
                                PostStart = PostStart.Substring(0, 4)
                            End If
                            If Len(PostEnd) > 4 Then
                                PostEnd = PostEnd.Substring(0, 4)
                            End If

                            Dim Strsearch = "comp1_value = '" & Trim(Replace(CurrentLogs(intStation1), "'", "`")) & "' OR comp1_value = '" & Trim(Replace(CurrentLogs(intStation2), "'", "`")) & "' OR except1_value LIKE '" & Trim(Replace(CurrentLogs(intStation2), "'", "`")) & "'"
                            Dim SearchReplace() As DataRow
                            SearchReplace = ProgrammingData.Select(Strsearch)
                            Strsearch = ""

                            ''changes 8/27/2013 if cna is zero means stationnot found in database will check if contains "," (dash)
                            ''meaning combined station must use or logic did not use in above code. so need click data manully***
                            If SearchReplace.Count <> 0 Then
                                If SearchReplace.Count = 1 Then
                                    If InStr(SearchReplace(0).Item("except1_value").ToString, ",", CompareMethod.Binary) = 0 Then
                                        Strsearch = "cstation = '" & SearchReplace(0).Item("except1_value").ToString & "'"
                                    Else
                                        Strsearch = "cstation IN ('" & Replace(SearchReplace(0).Item("except1_value").ToString, ",", "','") & "')"
                                    End If
                                Else
                                    Dim forcount = 0
                                    Strsearch = "cstation IN ("
                                    For forcount = 0 To SearchReplace.Count - 1
                                        Strsearch = Strsearch & "'" & Replace(SearchReplace(forcount).Item("except1_value").ToString, ",", "','") & "',"
                                    Next
                                    Strsearch = Strsearch.Substring(0, Len(Strsearch) - 1) & ")"

                                End If


                            Else
                                Strsearch = "(cstation = '" & Trim(Replace(CurrentLogs(intStation1), "'", "")) & "' OR cstation = '" & Trim(Replace(CurrentLogs(intStation2), "'", "")) & "' OR cname = '" & Trim(Replace(CurrentLogs(intStation1), "'", "")) & "' OR cname = '" & Trim(Replace(CurrentLogs(intStation2), "'", "")) & "')"
                                SearchReplace = stationdata.Select(Strsearch)
                                If SearchReplace.Count <> 0 Then
                                    Strsearch = "cstation = '" & SearchReplace(0).Item("cstation").ToString & "'"
                                Else
                                    Strsearch = ""
                                End If
                            End If
                            If Strsearch <> "" And Strsearch <> "cstation = 'N/A'" Then
                                ' Five minutes either side, counted in minutes so the window crosses the hour: 1402 - 5 gives 1357.
                                Dim IntStartMin As Integer = (Val(PostStart) \ 100) * 60 + Val(PostStart) Mod 100 - 5
                                Dim IntEndMin As Integer = (Val(PostEnd) \ 100) * 60 + Val(PostEnd) Mod 100 + 5
                                Strsearch = Strsearch & " AND time >= " & Trim((IntStartMin \ 60) * 100 + IntStartMin Mod 60) & " AND time <= " & Trim((IntEndMin \ 60) * 100 + IntEndMin Mod 60) & " AND date >= '" & Replace(DateAired, "'", "''") & "' AND  date <= '" & Replace(DateEnd, "'", "''") & "'"
                                Dim SearchreplaceProgramming() As DataRow
                                SearchreplaceProgramming = LogsData.Select(Strsearch)

                                If SearchreplaceProgramming.Count <> 0 Then
                                    Dim count3 = 0
                                    For count3 = 0 To SearchreplaceProgramming.Count - 1
                                        IntFound = IntFound + 1
                                        CurrentLogs(intProgram) = Trim(Replace(CurrentLogs(intProgram), "'", "`"))
                                        If Len(Trim(CurrentLogs(intProgram))) > 30 Then
                                            CurrentLogs(intProgram) = Trim(CurrentLogs(intProgram)).Substring(0, 30)
                                        End If

                                        Dim StrUpdate = Replace(StrUpdateSQL, "{NAME}", Trim(CurrentLogs(intProgram))) & Trim(SearchreplaceProgramming(count3).Item("ntimeid").ToString)
                                        ModFunc.QueryDatabaseData(StrUpdate, ModSubMain._StrCORESQLCon, "SELECT", Nothing)
                                    Next

                                ElseIf SearchReplace.Count = 0 Then

                                    If Not (File.Exists(FileNameNoExceptions)) Then
                                        FileOpen(outfileNoExceptions, FileNameNoExceptions, OpenMode.Output)
                                    End If
                                    Print(outfileNoExceptions, Trim(Replace(CurrentLogs(intStation1), "'", "")) & "," & Trim(Replace(CurrentLogs(intStation2), "'", "") & vbNewLine))

                                Else

                                End If


                            Else
                                If SearchReplace.Count = 0 Then
                                    If Not (File.Exists(FileNameNoExceptions)) Then
                                        FileOpen(outfileNoExceptions, FileNameNoExceptions, OpenMode.Output)
                                    End If

                                    Print(outfileNoExceptions, Trim(Replace(CurrentLogs(intStation1), "'", "")) & "," & Trim(Replace(CurrentLogs(intStation2), "'", "") & vbNewLine))
                                End If
                            End If


                        End If
                    End While
CloseLogFile:

                    If File.Exists(FileNameNoExceptions) Then
                        FileClose(outfileNoExceptions)
                    End If
                    TextParse.Close()
                    TextParse.Dispose()
                End If


            Next

            UpdateStatus("Total Records Updated #" & Trim(IntFound), 0, 0)
        End If

    End Sub


End Class
