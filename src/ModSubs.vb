''' <summary>
''' Gathers helpers shared by the forms: killing leftover Excel processes, moving grid rows to and
''' from comma-separated files, loading delimited, fixed-width or workbook files into a DataTable,
''' keeping per-user form positions and folders in the _user row, and uploading files by FTP or
''' SFTP. The user row lives in _DrUserInfo. RefreshDataSetTbls loads it, UpdateUserInfo writes one
''' column and reloads it, and SetFormLoc and SetDirectory read it, so RefreshDataSetTbls must have
''' run before them. ReadFileToTable turns workbooks into tab-separated text through Excel and then
''' calls SUB_EndExcelApp with the time span of that step. FillDataGridRows reads back the format
''' SaveDataGridRows writes, where a combo cell's items are joined with "|".
''' </summary>
Module ModSubs
    ''' <summary>
    ''' Kills processes named strProcName whose start time lies between datestart and dateEnd, both
    ''' ends included, and stops after the first one killed. With bolCloseAll set, every process of
    ''' that name is killed whatever its start time. For example, ReadFileToTable passes the times
    ''' taken just before and just after its conversion, so the Excel it started inside that span is
    ''' ended while ones opened earlier keep running.
    ''' </summary>
    Public Sub SUB_EndExcelApp(datestart As Date, dateEnd As Date, Optional bolCloseAll As Boolean = False, Optional strProcName As String = "Excel")
        On Error GoTo L0
        Dim AProcesses = Process.GetProcessesByName(strProcName)

        For Each P As Process In AProcesses
            ' Read on its own line: a process whose start time may not be read is left out, and
            ' the walk goes on with the next one.
            Dim BolInRange As Boolean = False
            ' StartTime is local time, like the Date.Now values callers pass, so the two compare
            ' directly. And evaluates both sides, so StartTime is read twice.
            BolInRange = P.StartTime >= datestart And P.StartTime <= dateEnd
            If BolInRange Or bolCloseAll = True Then
                P.Kill()

                ' Without bolCloseAll only one match is killed: the first in the order
                ' GetProcessesByName returned them.
                If bolCloseAll = False Then Exit For
            End If
        Next

        AProcesses = Nothing
        ' Kill does not wait for the process to end, so the short pause gives it time to exit
        ' before the caller goes on, for instance to read the text file Excel wrote.
        Threading.Thread.Sleep(200)


        Exit Sub

L0:
        ' Errors are never rethrown. Errors containing "Access is denied", such as reading another
        ' user's process, skip that process, and others are mailed.
        If InStr(Err.Description, "Access is denied") = 0 Then MailAdministator("Error in GARDEZO Module Subroutines (SUB_EndExcelApp) procedure. " & vbCrLf & Err.Description, "") Else Resume Next
    End Sub

    ''' <summary>
    ''' Replaces the cell's item list with the text of each checked item, in the collection's order.
    ''' With nothing checked, the cell ends up with no items.
    ''' </summary>
    Public Sub AddDgvComboItemsFromClst(ByRef DgCboFillItems As DataGridViewComboBoxCell, ClstCheckItems As CheckedListBox.CheckedItemCollection)
        DgCboFillItems.Items.Clear()

        For intX As Integer = 0 To ClstCheckItems.Count - 1
            DgCboFillItems.Items.Add(ClstCheckItems(intX).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Works like AddDgvComboItemsFromClst but copies every item of the combo box, not just the
    ''' selected one.
    ''' </summary>
    Public Sub AddDgvComboItemsFromCbo(ByRef DgCboFillItems As DataGridViewComboBoxCell, CboItems As Nevron.UI.WinForm.Controls.NComboBox)
        DgCboFillItems.Items.Clear()

        For intX As Integer = 0 To CboItems.Items.Count - 1
            DgCboFillItems.Items.Add(CboItems.Items(intX).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Overwrites each element in place with StrFillData and keeps the array's length, so the
    ''' caller goes on using the same array.
    ''' </summary>
    Public Sub ClearStringArray(ByRef AStrClearArray As String(), Optional StrFillData As String = "")
        For intX As Integer = 0 To AStrClearArray.GetUpperBound(0)
            AStrClearArray(intX) = StrFillData
        Next
    End Sub

    ''' <summary>
    ''' Adds one grid row per line of StrFileName and puts field N of the line into column N. A line
    ''' therefore may not have more fields than the grid has columns. This reads the files
    ''' SaveDataGridRows writes.
    ''' </summary>
    Public Sub FillDataGridRows(ByRef DgvOutputRecs As DataGridView, StrFileName As String)
        Dim IntInFileNumber = FreeFile()
        Dim StrLineArray() As String

        FileOpen(IntInFileNumber, StrFileName, OpenMode.Input)

        Do Until EOF(IntInFileNumber)
            ' Lines are split on the commas outside double quotes, and each field loses its quotes.
            StrLineArray = SplitQuotedLine(LineInput(IntInFileNumber))
            DgvOutputRecs.Rows.Add()

            For intX As Integer = 0 To StrLineArray.GetUpperBound(0)
                ' A cell's kind is found from the type name in its ToString text. Combo cells take
                ' the field as their item list, except in ColSendType, whose combo gets the field
                ' as its chosen value, matching how SaveDataGridRows writes that column.
                If InStr(DgvOutputRecs.Rows(DgvOutputRecs.Rows.Count - 1).Cells(intX).ToString, "DataGridViewComboBox") <> 0 And DgvOutputRecs.Columns(intX).Name <> "ColSendType" Then
                    ' An empty field adds no items to the combo.
                    If StrLineArray(intX) <> "" Then
                        Dim DgCboOutput As DataGridViewComboBoxCell, StrArrayVals(0) As String

                        DgCboOutput = DgvOutputRecs.Rows(DgvOutputRecs.Rows.Count - 1).Cells(intX)
                        ' InStr gives the position of "|", and any non-zero position counts as
                        ' True. For example, "A|B|C" becomes the three items A, B and C, while "A"
                        ' stays one item.
                        If InStr(StrLineArray(intX), "|") Then
                            StrArrayVals = Split(StrLineArray(intX), "|")
                        Else
                            StrArrayVals(0) = StrLineArray(intX)
                        End If
                        ' AddRange appends, so any items the cell already held stay in front of
                        ' the new ones.
                        DgCboOutput.Items.AddRange(StrArrayVals)
                    End If
                Else
                    DgvOutputRecs.Rows(DgvOutputRecs.Rows.Count - 1).Cells(intX).Value = StrLineArray(intX)
                End If
            Next
        Loop

        FileClose(IntInFileNumber)
    End Sub

    ''' <summary>
    ''' Sets the check state of each node held directly in the collection. Their child nodes are not
    ''' walked here.
    ''' </summary>
    Public Sub NodesChangeCheckState(NodesChangeCheckState As Nevron.UI.WinForm.Controls.NTreeNodeCollection, StCheck As Nevron.UI.WinForm.Controls.ItemCheckState)
        For intX As Integer = 0 To NodesChangeCheckState.Count - 1
            NodesChangeCheckState(intX).CheckState = StCheck
        Next
    End Sub

    ''' <summary>
    ''' Applies each entry of AStrCleanValues to StrCleanFrom in array order, replacing it with
    ''' StrChangeValue and trimming after every step. The entry written as the text "Space(1)" means
    ''' one space. For example, " a-b c " with {"-", "Space(1)"} becomes "ab c" after the first
    ''' entry and "abc" after the second.
    ''' </summary>
    Public Sub ReplaceValues(ByRef StrCleanFrom As String, AStrCleanValues() As String, Optional StrChangeValue As String = "")
        For intX As Integer = 0 To AStrCleanValues.GetUpperBound(0)
            If AStrCleanValues(intX).ToString <> "Space(1)" Then
                StrCleanFrom = Trim(Replace(StrCleanFrom, AStrCleanValues(intX).ToString, StrChangeValue))
            Else
                StrCleanFrom = Trim(Replace(StrCleanFrom, Space(1), StrChangeValue))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads StrFileName into DtReadLines. IntHeaderIndex is the line number holding the column
    ''' names (0 means there is no header line). StrDelim is the field separator, or "Fixed" for one
    ''' whole-line column. IntRowCount is a line number at which to stop (0 reads to the end), and
    ''' BolRemoveDups keeps only distinct rows. A workbook is first saved as a temporary
    ''' tab-separated text copy, which is read instead and deleted at the end.
    ''' </summary>
    Public Sub ReadFileToTable(StrFileName As String, ByRef DtReadLines As DataTable, Optional IntHeaderIndex As Integer = 1, Optional StrDelim As String = ",", Optional BolRemoveDups As Boolean = False, Optional IntRowCount As Integer = 0, Optional AStrColName As String() = Nothing)
        Dim IntColCount As Integer, BolRemovedTmpFile As Boolean = False, BolColHeadCheck As Boolean, StrDelimArray As String() = {StrDelim}

        ' The last three characters, upper-cased, pick out workbooks: "book.xlsx" ends in "LSX"
        ' and "book.xls" ends in "XLS".
        If UCase(StrFileName).Substring(Len(StrFileName) - 3, 3) = "LSX" Or UCase(StrFileName).Substring(Len(StrFileName) - 3, 3) = "XLS" Then
            Dim DateStart = Date.Now, OApp As Microsoft.Office.Interop.Excel.Application
            Dim Xlws As Microsoft.Office.Interop.Excel.Worksheet, IntWsIndex As Integer = 1
            Dim WbFile As Microsoft.Office.Interop.Excel.Workbook

            OApp = New Microsoft.Office.Interop.Excel.Application
            OApp.DisplayAlerts = False
            WbFile = OApp.Workbooks.Open(StrFileName)
            ' From here on StrFileName names the text copy, which the rest of the sub reads and
            ' the last step deletes.
            StrFileName = StrFileName & ".txt"
            BolRemovedTmpFile = True
            ' Saving in a text format writes only the active sheet, with tabs between fields.
            WbFile.SaveAs(StrFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlTextMSDOS)

            Dim DateEnd = Date.Now
            ' Excel is not told to quit. Instead, SUB_EndExcelApp kills the one Excel process
            ' started between DateStart and DateEnd.
            SUB_EndExcelApp(DateStart, DateEnd)
            ' A converted workbook is always read as tab-separated. StrDelim keeps its value, so
            ' "Fixed" still chooses fixed-width reading.
            StrDelimArray = {vbTab}
            WbFile = Nothing
            Xlws = Nothing
            OApp = Nothing
        End If

        Dim objTextReader As FileIO.TextFieldParser

        ' The True argument lets a byte-order mark at the start of the file override the ASCII
        ' encoding.
        objTextReader = New FileIO.TextFieldParser(StrFileName, System.Text.Encoding.ASCII, True)
        BolColHeadCheck = IsNothing(AStrColName)

        If StrDelim = "Fixed" Then
            ' One field of up to 5000 characters holds the whole line in the single column
            ' columnfixed. Since that column exists before the loop, the default IntHeaderIndex of
            ' 1 makes every line a data row, the first one included.
            objTextReader.SetFieldWidths(5000)
            DtReadLines.Columns.Add("columnfixed")
        Else
            objTextReader.SetDelimiters(StrDelimArray)
            objTextReader.HasFieldsEnclosedInQuotes = True
        End If

        While Not objTextReader.EndOfData
            If objTextReader.LineNumber > IntHeaderIndex And IntHeaderIndex <> 0 Or DtReadLines.Columns.Count = IntHeaderIndex And IntHeaderIndex <> 0 Then
                ' Rows.Add fills columns by position, and a line with more fields than columns
                ' makes it throw. A single-column table takes the raw line instead, with its
                ' delimiters and quotes kept.
                If DtReadLines.Columns.Count > 1 Then
                    DtReadLines.Rows.Add(objTextReader.ReadFields())
                Else
                    DtReadLines.Rows.Add(objTextReader.ReadLine())
                End If
            ElseIf objTextReader.LineNumber < IntHeaderIndex And IntHeaderIndex <> 0 Then
                Dim DiscardHeader = objTextReader.ReadLine()
            ElseIf IntHeaderIndex = 0 Then
                ' With no header line, the first line's field count sets the columns column0,
                ' column1 and so on. Its fields become the first row, and AStrColName gets the
                ' same names for the distinct step.
                Dim StrHdrArr(0) As String

                If StrDelim = "Fixed" Then
                    StrHdrArr(0) = objTextReader.ReadLine()
                Else
                    StrHdrArr = objTextReader.ReadFields
                    For intX As Integer = 0 To StrHdrArr.Length - 1
                        ReDim Preserve AStrColName(intX)
                        AStrColName(intX) = "column" & Trim(intX)
                        DtReadLines.Columns.Add("column" & Trim(intX))
                    Next
                End If

                DtReadLines.Rows.Add(StrHdrArr)
                ' Setting the index to 1 sends every later line, whose LineNumber is then above 1,
                ' down the data branch.
                IntHeaderIndex = 1
            Else
                ' This is the header line. Columns are made from it only when the table has none
                ' yet; otherwise the line is just consumed.
                Dim StrLine() As String = objTextReader.ReadFields

                IntColCount = StrLine.Length

                If DtReadLines.Columns.Count = 0 Then
                    If IntColCount > 1 Then
                        For intX As Integer = 0 To StrLine.Length - 1
                            ' When the caller gave no names, headers are lower-cased with spaces,
                            ' "/" and "\" removed, so "Ship Date/Time" becomes the column
                            ' shipdatetime, and the names are kept in AStrColName. When names were
                            ' given, only spaces are removed and AStrColName is left as passed.
                            If BolColHeadCheck Then
                                ReDim Preserve AStrColName(intX)
                                AStrColName(intX) = LCase(Replace(Replace(Replace(StrLine(intX), Space(1), ""), "/", ""), "\", ""))
                                Dim NewColumn As New DataColumn With {.Caption = Trim(AStrColName(intX)), .ColumnName = Trim(AStrColName(intX))}
                                DtReadLines.Columns.Add(NewColumn)
                            Else
                                Dim NewColumn As New DataColumn With {.Caption = Trim(StrLine(intX)), .ColumnName = Replace(StrLine(intX), Space(1), "")}
                                DtReadLines.Columns.Add(NewColumn)
                            End If
                        Next
                    Else
                        ' A one-field header gives one column named by that field. Later lines
                        ' then go whole into it through ReadLine.
                        ReDim AStrColName(0)
                        AStrColName(0) = StrLine(0)
                        Dim NewColumn As New DataColumn With {.Caption = AStrColName(0), .ColumnName = AStrColName(0)}
                        DtReadLines.Columns.Add(NewColumn)
                    End If
                End If
            End If

            ' This is checked after each line, so IntRowCount counts lines of the file, skipped
            ' header lines included, not rows added.
            If IntRowCount <> 0 And objTextReader.LineNumber = IntRowCount Then Exit While
        End While

        If BolRemoveDups Then
            Dim DvRemoveDups As New DataView

            DvRemoveDups.Table = DtReadLines
            ' ToTable builds a new table of distinct rows over AStrColName (all columns when a
            ' header was read into an earlier file's table) and replaces the caller's reference
            ' through ByRef.
            DtReadLines = DvRemoveDups.ToTable(True, If(AStrColName, New String() {}))
            DvRemoveDups.Dispose()
        End If

        objTextReader.Close()
        objTextReader.Dispose()

        ' Only the temporary text copy is deleted; the workbook itself is untouched.
        If BolRemovedTmpFile = True Then IO.File.Delete(StrFileName)
    End Sub

    Public Sub RefreshDataSetTbls()
        ' Apostrophes are doubled for the SQL literal. Without a _user row for the current
        ' Windows user, _DrUserInfo stays Nothing and Main refuses the user.
        Dim DtUserInfo As DataTable = QueryDatabaseData("SELECT * FROM _user WHERE usrname = '" & Replace(Environment.UserName, "'", "''") & "'", Replace(_StrDADSQLCon, "{CTLG}", "DAD"), "SELECT", Nothing)

        ' With no matching row, whatever _DrUserInfo already held is kept.
        If DtUserInfo.Rows.Count <> 0 Then _DrUserInfo = DtUserInfo.Rows(0)

        ' The whole prgdet table is reloaded on each call, sorted by type. "{CTLG}" in the
        ' connection string is filled with the catalog DAD for both queries.
        _DtPrgDet = QueryDatabaseData("SELECT * FROM prgdet ORDER BY type", Replace(_StrDADSQLCon, "{CTLG}", "DAD"), "SELECT", Nothing)
    End Sub

    ''' <summary>
    ''' Writes one comma-separated line per grid row, after a line of header texts when
    ''' BolIncludeHeader is set. An empty grid returns before the file is opened, so an existing
    ''' file keeps its content.
    ''' </summary>
    Public Sub SaveDataGridRows(DgvOutputRecs As DataGridView, StrFileName As String, BolIncludeHeader As Boolean, Optional BolIncludeQuotes As Boolean = False)
        If DgvOutputRecs.RowCount = 0 Then Exit Sub

        Dim IntOutFileNumber = FreeFile()
        Dim StrRecData As String

        FileOpen(IntOutFileNumber, StrFileName, OpenMode.Output)

        For intX As Integer = 0 To DgvOutputRecs.RowCount - 1
            ' The header is written on the first pass only, because the flag is cleared right
            ' after. Header texts are never quoted.
            If BolIncludeHeader Then
                For intY As Integer = 0 To DgvOutputRecs.ColumnCount - 1
                    StrRecData = StrRecData & DgvOutputRecs.Columns(intY).HeaderText & ","
                Next

                StrRecData = StrRecData.Substring(0, Len(StrRecData) - 1)

                Print(IntOutFileNumber, StrRecData & vbCrLf)
                BolIncludeHeader = False
            End If

            StrRecData = ""

            For intY As Integer = 0 To DgvOutputRecs.ColumnCount - 1
                ' For example, a combo with items A and B writes A|B (or "A|B" with quotes), a
                ' ColSendType combo writes its chosen value, and a combo with no items writes an
                ' empty field.
                If InStr(DgvOutputRecs.Rows(intX).Cells(intY).ToString, "DataGridViewComboBox") Then
                    Dim DgCboOutput As DataGridViewComboBoxCell, StrArrayVals As String = ""

                    DgCboOutput = DgvOutputRecs.Rows(intX).Cells(intY)
                    If DgCboOutput.Items.Count <> 0 And DgvOutputRecs.Columns(intY).Name <> "ColSendType" Then
                        For intZ As Integer = 0 To DgCboOutput.Items.Count - 1
                            StrArrayVals &= (DgCboOutput.Items(intZ) & "|")
                        Next

                        StrArrayVals = StrArrayVals.Substring(0, Len(StrArrayVals) - 1)

                        If BolIncludeQuotes Then
                            StrRecData = StrRecData & """" & StrArrayVals & ""","
                        Else
                            StrRecData = StrRecData & StrArrayVals & ","
                        End If
                    ElseIf DgvOutputRecs.Columns(intY).Name = "ColSendType" Then
                        StrRecData = StrRecData & Convert.ToString(DgCboOutput.Value) & ","
                    Else
                        If BolIncludeQuotes Then
                            StrRecData &= """"","
                        Else
                            StrRecData &= ","
                        End If
                    End If
                Else
                    ' Plain values are trimmed and stripped of double quotes, so ` say "hi" ` is
                    ' written as say hi and the optional quotes around it stay balanced. Written
                    ' without quotes, a value holding a comma is read back by FillDataGridRows as
                    ' two fields.
                    If BolIncludeQuotes Then
                        StrRecData = StrRecData & """" & Replace(Trim(Convert.ToString(DgvOutputRecs.Rows(intX).Cells(intY).Value)), """", "") & ""","
                    Else
                        StrRecData = StrRecData & Replace(Trim(Convert.ToString(DgvOutputRecs.Rows(intX).Cells(intY).Value)), """", "") & ","
                    End If
                End If
            Next

            ' Drops the trailing comma added after the last field.
            StrRecData = StrRecData.Substring(0, Len(StrRecData) - 1)
            Print(IntOutFileNumber, StrRecData & vbCrLf)
        Next

        FileClose(IntOutFileNumber)
    End Sub

    ''' <summary>
    ''' Stores the form's position and state as "X,Y,state" in the user column named after the form
    ''' in lower case plus "_loc". The values 2, 1 and 0 are the FormWindowState values of
    ''' Maximized, Minimized and Normal, so SetFormLoc can assign the number back directly. A normal
    ''' form at 100,50 is stored as "100,50,0".
    ''' </summary>
    Public Sub SaveFormLoc(FrmSetLoc As Nevron.UI.WinForm.Controls.NForm)
        Dim StrLocData As String

        StrLocData = FrmSetLoc.Location.X.ToString & "," & FrmSetLoc.Location.Y.ToString & ","

        Dim StrState As String = FrmSetLoc.WindowState.ToString

        If StrState = "Maximized" Then
            StrLocData &= "2"
        ElseIf StrState = "Minimized" Then
            StrLocData &= "1"
        Else
            StrLocData &= "0"
        End If

        UpdateUserInfo(LCase(FrmSetLoc.Name) & "_loc", StrLocData)
    End Sub

    Public Sub SaveDataTableToCsv(DtData As DataTable, StrFileName As String)
        Dim IntCsvFileNumber = FreeFile()
        Try
            Dim StrDataLine As String = ""

            FileOpen(IntCsvFileNumber, StrFileName, OpenMode.Output)

            Dim DtrDataRows As DataRowCollection = DtData.Rows

            For intCol As Integer = 0 To DtData.Columns.Count - 1
                StrDataLine = StrDataLine & DtData.Columns(intCol).ColumnName & ","
            Next

            Print(IntCsvFileNumber, StrDataLine.Substring(0, Len(StrDataLine) - 1) & vbCrLf)

            For intRow As Integer = 0 To DtrDataRows.Count - 1
                ' Fields are joined with "|,|", then every comma is removed, including those
                ' inside values, and "||" turns back into a separator. For example, the items
                ' "a,b" and "c" give "a,b|,|c", then "ab||c", then "ab,c".
                Print(IntCsvFileNumber, Replace(Replace(String.Join("|,|", DtrDataRows(intRow).ItemArray), ",", ""), "||", ",") & vbCrLf)
            Next

            FileClose(IntCsvFileNumber)
        Catch ex As Exception
            ' The file is let go and the user told that it was not written.
            FileClose(IntCsvFileNumber)
            MsgBox("The file " & StrFileName & " could not be saved: " & ex.Message, MsgBoxStyle.Critical, "GARDEZO Error Message")
        End Try


    End Sub

    ''' <summary>
    ''' Opens a folder picker starting at the folder saved in the user column named by the form's
    ''' name plus StrDirType, which is not lower-cased, unlike the _loc columns. The dialog result
    ''' is not checked, so after a cancel the box shows the starting folder; a backslash is always
    ''' appended.
    ''' </summary>
    Public Sub SetDirectory(FrmCalling As Nevron.UI.WinForm.Controls.NForm, TxtDispDir As Nevron.UI.WinForm.Controls.NTextBox, StrDirType As String)
        Dim FbdSetDir As New FolderBrowserDialog

        FbdSetDir.SelectedPath = _DrUserInfo(FrmCalling.Name & StrDirType).ToString
        FbdSetDir.ShowDialog(FrmCalling)
        TxtDispDir.Text = FbdSetDir.SelectedPath & "\"
    End Sub

    ''' <summary>
    ''' Restores a position saved by SaveFormLoc. The string parts are compared with the screen
    ''' sizes as numbers and converted back on assignment.
    ''' </summary>
    Public Sub SetFormLoc(FrmSetLoc As Nevron.UI.WinForm.Controls.NForm)
        Dim StrLocData() As String = Split(_DrUserInfo(LCase(FrmSetLoc.Name) & "_loc"), ",")
        Dim ScrScreens() As Screen = Screen.AllScreens

        ' With exactly two screens the widths are added; any other screen count checks the first
        ' screen only. A saved position outside that area, or left of or above it (a minimized
        ' window's), resets to 0,0.
        If ScrScreens.Count = 2 Then
            ' For example, with two 1920-pixel-wide screens a saved X of 3000 is within 3840 and
            ' is kept, while with one such screen it resets to 0,0.
            Dim IntMonitorWidth As Integer = ScrScreens(0).Bounds.Width

            IntMonitorWidth += ScrScreens(1).Bounds.Width

            If IntMonitorWidth < StrLocData(0) Or ScrScreens(0).Bounds.Height < StrLocData(1) Or StrLocData(0) < 0 Or StrLocData(1) < 0 Then
                StrLocData(0) = 0
                StrLocData(1) = 0
            End If
        Else
            If ScrScreens(0).Bounds.Width < StrLocData(0) Or ScrScreens(0).Bounds.Height < StrLocData(1) Or StrLocData(0) < 0 Or StrLocData(1) < 0 Then
                StrLocData(0) = 0
                StrLocData(1) = 0
            End If
        End If

        FrmSetLoc.Location = New Point(StrLocData(0), StrLocData(1))
        ' The third part, such as "2", converts to FormWindowState.Maximized.
        FrmSetLoc.WindowState = StrLocData(2)
    End Sub

    ''' <summary>
    ''' Writes the default profile of the .aws config and credentials files under C:\Users and the
    ''' current user name, replacing any content they had. The config file also sets the region,
    ''' JSON output and s3v4 signing.
    ''' </summary>
    Public Sub SetAWSConf(strAccessKey As String, strSecretKey As String, strRegion As String)
        Dim IntFileNumber As Integer = FreeFile()

        Dim strFilePath As String = "C:\Users\" & Environment.UserName & "\.aws\config"
        Dim strTextLine As String

        ' CreateDirectory makes the folder only when it is missing and leaves an existing one as
        ' it is.
        IO.Directory.CreateDirectory("C:\Users\" & Environment.UserName & "\.aws")
        FileOpen(IntFileNumber, strFilePath, OpenMode.Output)

        strTextLine = "[default]" & vbCrLf & "AWS_ACCESS_KEY_ID = {APIKEY}" & vbCrLf & "AWS_SECRET_ACCESS_KEY = {SECRETKEY}" & vbCrLf &
                        "region = " & strRegion & vbCrLf & "output = json" & vbCrLf & "signature_version = s3v4"
        ' The access key and secret replace the placeholders. Print writes the text as is, with no
        ' line break after the last line.
        strTextLine = Replace(Replace(strTextLine, "{APIKEY}", strAccessKey), "{SECRETKEY}", strSecretKey)

        Print(IntFileNumber, strTextLine)
        FileClose(IntFileNumber)

        Dim IntCrdFileNumber As Integer = FreeFile()

        strFilePath = "C:\Users\" & Environment.UserName & "\.aws\credentials"
        FileOpen(IntCrdFileNumber, strFilePath, OpenMode.Output)

        strTextLine = "[default]" & vbCrLf & "AWS_ACCESS_KEY_ID = {APIKEY}" & vbCrLf & "AWS_SECRET_ACCESS_KEY = {SECRETKEY}"
        strTextLine = Replace(Replace(strTextLine, "{APIKEY}", strAccessKey), "{SECRETKEY}", strSecretKey)

        Print(IntCrdFileNumber, strTextLine)
        FileClose(IntCrdFileNumber)
    End Sub

    ''' <summary>
    ''' KeyPress delivers Ctrl+A as character 1. The sender is late-bound, so any control with
    ''' SelectionStart, SelectionLength and Text can use this handler to select all its text.
    ''' </summary>
    Public Sub TextBoxKeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(1) Then
            sender.SelectionStart = 0
            sender.SelectionLength = Len(sender.Text)
        End If
    End Sub

    ''' <summary>
    ''' StrParam goes into the UPDATE as the column name, while StrValue is quoted with its
    ''' apostrophes doubled. The row is picked by the loaded user's tblid, so _DrUserInfo must
    ''' already be set. The reload afterwards makes the new value visible in _DrUserInfo to later
    ''' reads such as SetFormLoc.
    ''' </summary>
    Public Sub UpdateUserInfo(StrParam As String, StrValue As String)
        QueryDatabaseData("UPDATE _user SET " & StrParam & " = '" & Replace(StrValue, "'", "''") & "' WHERE tblid = " & _DrUserInfo("tblid"), Replace(_StrDADSQLCon, "{CTLG}", "DAD"), "SELECT", Nothing)
        RefreshDataSetTbls()
    End Sub

    Public Sub UploadFTPFiles(StrULFile As String, StrSaveFile As String, StrPort As String, StrServer As String, StrDirPath As String, StrUsername As String, StrPassword As String)
        ' Ports of 22 or below go over plain FTP, including an empty or non-numeric StrPort that
        ' Val reads as 0. Higher ports use SFTP, on that port.
        If Val(StrPort) <= 22 Then
            Dim RequestClient As New Net.WebClient

            With RequestClient
                .Credentials = New Net.NetworkCredential(StrUsername, StrPassword)
                .UploadFile("ftp://" & StrServer & StrDirPath & StrSaveFile, StrULFile)
            End With
        Else
            Dim ConnInfo As New Renci.SshNet.PasswordConnectionInfo(StrServer, CInt(StrPort), StrUsername, StrPassword)
            Dim StrKnownHosts As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".ssh", "known_hosts")

            With New Renci.SshNet.SftpClient(ConnInfo)
                ' The server is trusted only with a key that this user's known_hosts file lists for
                ' it ("[server]:port", as OpenSSH keeps a server off port 22).
                AddHandler .HostKeyReceived, Sub(ObjSender, e) e.CanTrust = IO.File.Exists(StrKnownHosts) AndAlso IO.File.ReadAllLines(StrKnownHosts).Any(Function(StrLine) Split(StrLine, " ").Length >= 3 AndAlso Split(Split(StrLine, " ")(0), ",").Contains("[" & StrServer & "]:" & StrPort) AndAlso Split(StrLine, " ")(2) = Convert.ToBase64String(e.HostKey))
                ' Connect fails when the handler leaves CanTrust False, so nothing is uploaded to
                ' a server not listed in known_hosts.
                .Connect()
                ' The path is trimmed of spaces, and the file lands in that remote folder under
                ' the name StrSaveFile.
                .ChangeDirectory(Trim(StrDirPath))

                Dim OutStreamUpload As New IO.FileStream(StrULFile, IO.FileMode.Open, IO.FileAccess.Read)

                .UploadFile(OutStreamUpload, StrSaveFile)
                OutStreamUpload.Close()
            End With
        End If
    End Sub
End Module
