' Converts the first selected web access log into a CSV with 33 columns, emitting one row per
' request line that mentions "sydenia" and carries a filled-in query string with app_id. A blank
' field array is built once and cloned for each qualifying line. The bracketed request timestamp
' is rewritten into four shifted date/time columns, and each query-string key/value pair is routed
' into its fixed column. Rows whose country value is anything other than "us" are dropped
' entirely. The output is written next to the input file, and both files are closed once the whole
' input has been read.
Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm


    Private Sub ReadWebRawAccess()
        Dim intFileOpen As Integer = FreeFile()
        Dim intCol As Integer = 0
        Dim lngRec As Integer = 0
        Dim blnClearLocation As Boolean = False
        ' Holds 33 placeholders, {0} to {32}, matching the 33 header names. It serves both as the
        ' String.Format template for each row and, once split, as the size of the field array.
        Dim strFieldsList As String = "{0},{1},{2},{3},{4},{5},{6},{7},{8},{9},{10},{11},{12},{13},{14},{15},{16},{17},{18},{19},{20},{21},{22},{23},{24},{25},{26},{27},{28},{29},{30},{31},{32}"
        Dim strFile As String = ClstSelectedFiles(0).ToString()
        ' Drops the last four characters, such as a ".log" extension, so "access.log" becomes
        ' "access_Formatted.CSV".
        Dim strOutFile As String = strFile.Substring(0, Len(strFile) - 4) & "_Formatted.CSV"
        Dim strFieldsArray() As String = Split(strFieldsList, ",")

        FileOpen(intFileOpen, strOutFile, OpenMode.Output)
        Print(intFileOpen, "cntdatetime,app_id,app_name,campaign_name,adgroup_name,impression_based,adid,ip_address,isp,country,country_subdivision,city,postal_code,timezone,activity_kind,revenue_usd,session_count,lifetime_session_count,created_at,reattributed_at,last_session_time,click_time,impression_time,installed_at,referral_time,random_user_id,event,is_reattributed,is_organic,httpver,estdatetime,ptdatetime,utc+5" & vbCrLf)

        Dim objFieldsArray As Object
        Dim intFileOpen2 As Integer

        For lngFieldChck As Integer = 0 To strFieldsArray.GetUpperBound(0)
            strFieldsArray(lngFieldChck) = ""
        Next

        ' Keeps an all-empty copy of the field array as a template, so that values from one log
        ' line never leak into the next row.
        objFieldsArray = strFieldsArray.Clone()

        intFileOpen2 = FreeFile()
        FileOpen(intFileOpen2, strFile, OpenMode.Input)

        While Not EOF(intFileOpen2)
            ' Counts every physical line read, not only exported ones, so the status message shows
            ' the line's position in the input file.
            lngRec = lngRec + 1
            Dim strLogLine As String = LineInput(intFileOpen2)

            If InStr(strLogLine, "sydenia") <> 0 Then
                UpdateStatus("Exporting File Record " & Trim(CStr(lngRec)), 0, 0)
                strFieldsArray = objFieldsArray.Clone()

                ' Accepts only lines that have a query string with an app_id value. Lines where
                ' app_id is still an unfilled placeholder (literal, braced or URL-encoded braces)
                ' are skipped.
                If InStr(strLogLine, "?") <> 0 And InStr(strLogLine, "&") <> 0 And InStr(strLogLine, "app_id") <> 0 And InStr(strLogLine, "=") <> 0 And InStr(strLogLine, "app_id=app_id") = 0 And InStr(strLogLine, "app_id={app_id}") = 0 And InStr(strLogLine, "app_id=%7Bapp_id%7D") = 0 Then
                    strFieldsArray(0) = """" & Replace(strLogLine.Substring(0, InStr(strLogLine, "?") - 1), ",", "-") & """"
                    ' InStr is 1-based, so passing its result as a 0-based Substring start keeps
                    ' the text just after "[". This also drops the leading quote added on the line
                    ' above.
                    strFieldsArray(0) = strFieldsArray(0).Substring(InStr(strFieldsArray(0), "["), Len(strFieldsArray(0)) - InStr(strFieldsArray(0), "["))
                    ' Cutting at the first "-" removes a negative zone offset, so
                    ' "05/Mar/yyyy:13:55:36 -0700]" becomes "05/Mar/yyyy:13:55:36 ". The "]" cut
                    ' below handles the case where no "-" is present.
                    If InStr(strFieldsArray(0), "-") <> 0 Then strFieldsArray(0) = strFieldsArray(0).Substring(0, InStr(strFieldsArray(0), "-") - 1)
                    If InStr(strFieldsArray(0), "]") <> 0 Then strFieldsArray(0) = strFieldsArray(0).Substring(0, InStr(strFieldsArray(0), "]") - 1)

                    ' The day is the text before the first "/", padded to two digits, so "5"
                    ' becomes "05".
                    Dim strDAY As String = Trim(strFieldsArray(0).Substring(0, InStr(strFieldsArray(0), "/") - 1)).PadLeft(2, "0"c)
                    strFieldsArray(0) = strFieldsArray(0).Substring(InStr(strFieldsArray(0), "/"), Len(strFieldsArray(0)) - InStr(strFieldsArray(0), "/"))
                    Dim strMonth As String = strFieldsArray(0).Substring(0, InStr(strFieldsArray(0), "/") - 1)
                    Dim strYear As String
                    Dim strTime As String
                    Dim arrKey() As String

                    ' Maps the three-letter month name to its number, so "Mar" becomes "03". An
                    ' unrecognised name is left as it is and passed to CDate unchanged.
                    Select Case Trim(UCase(strMonth))
                        Case "JAN"
                            strMonth = "01"
                        Case "FEB"
                            strMonth = "02"
                        Case "MAR"
                            strMonth = "03"
                        Case "APR"
                            strMonth = "04"
                        Case "MAY"
                            strMonth = "05"
                        Case "JUN"
                            strMonth = "06"
                        Case "JUL"
                            strMonth = "07"
                        Case "AUG"
                            strMonth = "08"
                        Case "SEP"
                            strMonth = "09"
                        Case "OCT"
                            strMonth = "10"
                        Case "NOV"
                            strMonth = "11"
                        Case "DEC"
                            strMonth = "12"
                    End Select

                    ' Consumes the month and its "/", then takes the year up to the first ":". The
                    ' remainder after that colon is the time, for example "13:55:36".
                    strFieldsArray(0) = strFieldsArray(0).Substring(InStr(strFieldsArray(0), "/"), Len(strFieldsArray(0)) - InStr(strFieldsArray(0), "/"))
                    strYear = strFieldsArray(0).Substring(0, InStr(strFieldsArray(0), ":") - 1)
                    strFieldsArray(0) = strFieldsArray(0).Substring(InStr(strFieldsArray(0), ":"), Len(strFieldsArray(0)) - InStr(strFieldsArray(0), ":"))
                    strTime = Trim(strFieldsArray(0))
                    If InStr(strFieldsArray(0), "+") <> 0 Then strTime = Trim(strTime.Substring(0, InStr(strFieldsArray(0), "+") - 1))
                    strTime.PadLeft(8, "0"c)

                    ' Builds month/day/year order, such as "03/05/yyyy 13:55:36". CDate parses it
                    ' using the current culture, so that order must match the culture's date
                    ' pattern.
                    strFieldsArray(0) = strMonth & "/" & strDAY & "/" & strYear & Space(1) & strTime
                    ' Column 0 becomes the log time plus 2 hours. Columns 30 to 32 are offsets
                    ' from that already-shifted value, not from the raw time. For 13:55 in the
                    ' log, the columns read 15:55, 16:55, 13:55 and 22:55.
                    strFieldsArray(0) = CStr(CDate(strFieldsArray(0)).AddHours(2))
                    strFieldsArray(30) = CStr(CDate(strFieldsArray(0)).AddHours(1))
                    strFieldsArray(31) = CStr(CDate(strFieldsArray(0)).AddHours(-2))
                    strFieldsArray(32) = CStr(CDate(strFieldsArray(0)).AddHours(7))

                    ' Keeps only the text after "?" and splits it on "&" into key=value pairs.
                    ' Each key is the text before the first "=" and each value is the text after
                    ' it.
                    strLogLine = strLogLine.Substring(InStr(strLogLine, "?"), Len(strLogLine) - InStr(strLogLine, "?"))
                    arrKey = Split(strLogLine, "&")

                    For lngIx As Integer = 0 To arrKey.GetUpperBound(0) - 1
                        Dim strKeyField As String = arrKey(lngIx).Substring(0, InStr(arrKey(lngIx), "=") - 1)
                        Dim strKeyValue As String = arrKey(lngIx).Substring(InStr(arrKey(lngIx), "="), Len(arrKey(lngIx)) - InStr(arrKey(lngIx), "="))

                        ' Routes each known key to its fixed CSV column. Column 0 is never
                        ' targeted because only positive indexes are written. Column 29 (httpver)
                        ' has no key, so it stays blank.
                        Select Case strKeyField
                            Case "app_id"
                                intCol = 1
                            Case "app_name"
                                intCol = 2
                            Case "campaign_name"
                                intCol = 3
                            Case "adgroup_name"
                                intCol = 4
                            Case "impression_based"
                                intCol = 5
                            Case "adid"
                                intCol = 6
                            Case "ip_address"
                                intCol = 7
                            Case "isp"
                                intCol = 8
                            Case "country"
                                ' Any country value other than lowercase "us" abandons the whole
                                ' line with Continue While, so no row is printed for it.
                                If strKeyValue = "us" Then
                                    intCol = 9
                                Else
                                    Continue While
                                End If
                            Case "country_subdivision"
                                intCol = 10
                            Case "city"
                                intCol = 11
                            Case "postal_code"
                                intCol = 12
                            Case "timezone"
                                intCol = 13
                            Case "activity_kind"
                                intCol = 14
                            Case "revenue_usd"
                                intCol = 15
                            Case "session_count"
                                intCol = 16
                            Case "lifetime_session_count"
                                intCol = 17
                            Case "created_at"
                                intCol = 18
                            Case "reattributed_at"
                                intCol = 19
                            Case "last_session_time"
                                intCol = 20
                            Case "click_time"
                                intCol = 21
                            Case "impression_time"
                                intCol = 22
                            Case "installed_at"
                                intCol = 23
                            Case "referral_time"
                                intCol = 24
                            ' Both user_id and random_user_id fill column 25. If both appear, the
                            ' one later in the query string wins.
                            Case "user_id"
                                intCol = 25
                            Case "random_user_id"
                                intCol = 25
                            Case "event"
                                intCol = 26
                            Case "is_reattributed"
                                intCol = 27
                            Case "is_organic"
                                intCol = 28
                            Case Else
                                intCol = -1
                        End Select

                        ' Values are wrapped in double quotes but are written without escaping or
                        ' URL-decoding.
                        If intCol > 0 Then strFieldsArray(intCol) = """" & strKeyValue & """"
                    Next

                    If blnClearLocation Then
                        strFieldsArray(10) = """"""
                        strFieldsArray(11) = """"""
                        strFieldsArray(12) = """"""
                        strFieldsArray(13) = """"""
                        blnClearLocation = False
                    End If

                    ' The field array is passed as the format arguments, so String.Format fills
                    ' {0} to {32} in order to produce one comma-separated row.
                    Print(intFileOpen, String.Format(strFieldsList, strFieldsArray) & vbCrLf)
                End If
            End If
        End While

        FileClose(intFileOpen)
        FileClose(intFileOpen2)
    End Sub
End Class
