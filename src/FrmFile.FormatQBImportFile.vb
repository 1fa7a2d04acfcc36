' Turns each checked orders CSV into a QB import CSV written beside it, one line per order. The
' user first picks a client map and a station map. Both are loaded once and shared by every
' checked file, so a mapping typed in for an unknown client or station is reused by later rows and
' files in the same run, but it is never written back to the map files. Each order's month becomes
' a first-of-month date. Rows whose mapping prompt is left empty are skipped.
Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub FormatQBImportFile()
        Dim oClientMap As System.Data.DataTable = New Data.DataTable
        Dim oStationMap As System.Data.DataTable = New Data.DataTable

        Dim oClientDialog As New OpenFileDialog With {
            .CheckFileExists = True,
            .DefaultExt = "csv",
            .InitialDirectory = _DrUserInfo(Me.Name & "_open").ToString(),
            .Title = "Open Client Map File"
        }
        Dim amonths = Split("JAN,FEB,MAR,APR,MAY,JUN,JUL,AUG,SEP,OCT,NOV,DEC", ",")
        Dim cMonth As String = ""
        ' Cancelling either dialog ends the method before any file is read.
        If oClientDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim clientfile As String = oClientDialog.FileName

        Dim oStationDialog As New OpenFileDialog With {
            .CheckFileExists = True,
            .DefaultExt = "csv",
            .InitialDirectory = _DrUserInfo(Me.Name & "_open").ToString(),
            .Title = "Open Station Map File"
        }

        If oStationDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim stationfile As String = oStationDialog.FileName

        ' Both maps are filled before the loop, and the lookups below read them by the columns
        ' Core and qb, and CoreStationCode and quickbooksvendorname.
        ReadFileToTable(clientfile, oClientMap, 1, ",", False, 0, Nothing)
        ReadFileToTable(stationfile, oStationMap, 1, ",", False, 0, Nothing)

        Dim files As Object() = ClstFiles.CheckedItems

        For f = 0 To files.Length - 1
            Dim oOrdersfile As New DataTable
            ReadFileToTable(CStr(files(f)), oOrdersfile, 1, ",", False, 0, Nothing)

            ' If any table is Nothing, the failure status is shown and Exit Sub stops at once, so
            ' the remaining checked files are not processed.
            If Not IsNothing(oOrdersfile) And Not IsNothing(oClientMap) And Not IsNothing(oStationMap) Then
                ' tLen is the length of the extension including its dot. For example,
                ' "C:\a\orders.csv" has length 15 with its last dot at 12, so tLen is 4 and the
                ' base is "C:\a\orders". A path with no dot gives a negative Substring length,
                ' which throws.
                Dim tLen As Integer = Len(files(f)) - InStrRev(CStr(files(f)), ".") + 1
                Dim fileName As String = files(f).ToString().Substring(0, Len(files(f)) - tLen) & "_" & Format(Now, "MMddyyyyhhmm") & "_Import.csv"
                Dim header = "Ref No,mVendor,Date,Account,Amount,Customer,Memo"
                Dim f1 As Integer
                f1 = FreeFile()
                ' Open CSV file for output.
                FileOpen(f1, fileName, OpenMode.Output)
                Print(f1, header & vbCrLf)

                For o = 0 To oOrdersfile.Rows.Count - 1
                    UpdateStatus("Creating Import File ", o, oOrdersfile.Rows.Count)

                    ' Single quotes in the key are doubled so the Select filter stays a valid
                    ' string literal.
                    Dim clientRows As DataRow() = oClientMap.Select("Core = '" & Replace(oOrdersfile.Rows(o)("client").ToString(), "'", "''") & "'")
                    Dim stationRows As DataRow() = oStationMap.Select("CoreStationCode = '" & Replace(oOrdersfile.Rows(o)("Station").ToString(), "'", "''") & "'")
                    Dim cmonthsplit As String()
                    Dim cMapData As String
                    Dim StationMapData As String
                    If clientRows.Length = 0 Then
                        cMapData = InputBox("Enter QB Client Name for client named " & oOrdersfile.Rows(o)("client").ToString(), "Enter Client Mapping", "Unknown")
                        ' InputBox returns an empty string when cancelled or cleared, and jumping
                        ' to skiprow writes nothing for this order.
                        If cMapData = "" Then GoTo skiprow
                        ' The client name is the key column as it is, commas and all, and the answer
                        ' the QB name column.
                        oClientMap.Rows.Add(oOrdersfile.Rows(o)("client").ToString(), cMapData)
                        ' Selecting again picks up the row just added, so later orders for this
                        ' client, in this file or a later one, are not prompted again.
                        clientRows = oClientMap.Select("Core = '" & Replace(oOrdersfile.Rows(o)("client").ToString(), "'", "''") & "'")
                    End If
                    If stationRows.Length = 0 Then
                        StationMapData = InputBox("Enter QB Vendor Name for station named " & oOrdersfile.Rows(o)("station").ToString(), "Enter Station Mapping", "Unknown")
                        If StationMapData = "" Then GoTo skiprow
                        oStationMap.Rows.Add(oOrdersfile.Rows(o)("station").ToString(), StationMapData)
                        stationRows = oStationMap.Select("CoreStationCode = '" & Replace(oOrdersfile.Rows(o)("Station").ToString(), "'", "''") & "'")
                    End If


                    ' The month is read as an abbreviation and a two-digit year. For example,
                    ' MAR/24 matches at p = 2, which gives 03/01/2024.
                    cmonthsplit = Split(oOrdersfile.Rows(o)("month").ToString(), "/")
                    For p = 0 To amonths.Length - 1
                        If amonths(p) = cmonthsplit(0) Then
                            cMonth = (Trim(CStr(p + 1))).PadLeft(2, "0"c) & "/01/20" & cmonthsplit(1)
                            Exit For
                        End If
                    Next

                    If clientRows.Count <> 0 Then
                        ' header is reused as the output line in the same column order as the
                        ' first line: invoice, quoted vendor, date, fixed account text, net
                        ' amount, quoted customer and memo.
                        header = Trim(oOrdersfile.Rows(o)("invoice").ToString()) & ",""" & Trim(stationRows(0)("quickbooksvendorname").ToString()) & """," & cMonth & "," & "Media Purchased For Clients" & "," & Trim(oOrdersfile.Rows(o)("net$").ToString()) & ",""" & Trim(clientRows(0)("qb").ToString()) & """," & Trim(oOrdersfile.Rows(o)("Memo").ToString())
                    Else
                        header = Trim(oOrdersfile.Rows(o)("invoice").ToString()) & ",""" & Trim(stationRows(0)("quickbooksvendorname").ToString()) & """," & cMonth & "," & "Media Purchased For Clients" & "," & Trim(oOrdersfile.Rows(o)("net$").ToString()) & "," & """Unknown""," & Trim(oOrdersfile.Rows(o)("Memo").ToString())
                    End If


                    Print(f1, header & vbCrLf)
skiprow:
                    ' This is reached after a written line and after a skipped row alike.
                    header = ""
                Next
                FileClose(f1)

            Else
                UpdateStatus("Process Failed Check all files have data", 0, 0)
                Exit Sub

            End If
        Next
        ' Clears the status text once every checked file is done.
        UpdateStatus("", 0, 0)
    End Sub
End Class
