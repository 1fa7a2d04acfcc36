Imports System.IO
Imports System.ComponentModel


Public Class FrmDatabase

    ''' <summary>
    ''' Each entry is one saved filter as stored in Database_Filters.txt: the filter name, then the
    ''' parameter, expression and value of every filter row, all comma separated. InitControls fills
    ''' it, SaveFilters and the delete handlers rewrite it, and TsCboFilter_ValueChanged reads it
    ''' back into DgvQryFltrs. It starts as a one-slot array rather than Nothing.
    ''' </summary>
    Dim AStrFilters(0) As String
    ''' <summary>
    ''' Reset at the start of each query run and set when any filter row or file column is the tape
    ''' name. It adds the tapedetl join to the query and sends file filters to the in-memory path
    ''' after the query.
    ''' </summary>
    Dim BolIncTapeDet As Boolean = False
    ''' <summary>
    ''' Permission text read from the user info row; only the exact value ADMIN lists all four
    ''' maintenance tables in TsCboTbls.
    ''' </summary>
    Dim StrUserPerm As String = ""
    ''' <summary>
    ''' Names of saved filters already loaded into DgvQryFltrs, each followed by a space. The test
    ''' against it is InStr, a substring match, so a name that is part of a loaded name also counts
    ''' as loaded.
    ''' </summary>
    Dim StrSelFltr As String = ""
    ''' <summary>
    ''' Table picked in TsbRefresh_Click and reused by TsbSaveTbl_Click; a table text that matches
    ''' no case keeps the previous name.
    ''' </summary>
    Dim StrTableName As String = ""
    ''' <summary>
    ''' Rows of the last query run, narrowed afterwards by any file filters kept for in-memory
    ''' filtering.
    ''' </summary>
    Dim DtLogs As New Data.DataTable With {.TableName = "Logs_Data"}
    ''' <summary>
    ''' Response rows collected for each log row when responses are requested; created empty again
    ''' at each run.
    ''' </summary>
    Dim DtResps As New Data.DataTable With {.TableName = "Resp_Data"}
    Dim DsFilters As New DataSet
    ''' <summary>
    ''' Rows of the maintenance table shown in DgvTblData, plus an appended moddate column that
    ''' marks rows changed since the last save.
    ''' </summary>
    Dim DtTblData As Data.DataTable
#Region "Form Events"

    ''' <summary>
    ''' Positions the form, loads settings and saved filters, then wires the remaining handlers. The
    ''' parameter and filter combos react both to a list pick and to leaving the box, so typed text
    ''' is acted on too.
    ''' </summary>
    Private Sub FrmDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormLoc(Me)
        InitControls()

        AddHandler TslSaveDir.Click, AddressOf TslDir_Click
        AddHandler TsCboParameters.LostFocus, AddressOf TsCboParameters_ValueChanged
        AddHandler TsCboParameters.SelectedIndexChanged, AddressOf TsCboParameters_ValueChanged
        AddHandler TsCboFilter.LostFocus, AddressOf TsCboFilter_ValueChanged
        AddHandler TsCboFilter.SelectedIndexChanged, AddressOf TsCboFilter_ValueChanged
        ' The empty DataGrid_DataError handler keeps both grids from showing their default error
        ' dialog when a cell value can't be shown or parsed.
        AddHandler DgvLogs.DataError, AddressOf DataGrid_DataError
        AddHandler DgvResp.DataError, AddressOf DataGrid_DataError
    End Sub

    Private Sub FrmDatabase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveFormLoc(Me)
    End Sub

    Private Sub CmdShowDateDlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdShowDateDlg.Click
        CFrmDateRange.ShowAsDialog(Me, NuiPanel1, CboOptDateRange)
    End Sub

    Private Sub CmdClearDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClearDates.Click
        ' With no date range, TsbRunQuery_Click refuses to run and the parameter lookup drops its
        ' date condition.
        CboOptDateRange.Items.Clear()
    End Sub

    ''' <summary>
    ''' Purges the shown rows from the database and writes them to import files. For each log row it
    ''' deletes posttime rows with its ntimeid (and respdet rows too when responses are checked) and
    ''' writes one comma line; then for each response row it deletes its respdet rows and writes one
    ''' fixed-width line. Both file names use the first date range item's text, so a date range must
    ''' be present.
    ''' </summary>
    Private Sub CmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExecute.Click
        Dim IntExportFileNumL, IntExportFileNumR As Integer
        Dim StrQry, StrHeader As String

        ' Header for the logs file; the variable is then reused as the line buffer for each
        ' exported row.
        StrHeader = "MEDIA,CLIENT,PRODUCT,ESTIMATE,ACCESS,MARKET NAME,SYSTEM CODE,STATION,BAND,BUY HEADER CODE,TAPE CODE,LEGTH,AIR DATE,AIR TIME,GROSS COST,PROGRAM,TYPE"

        ' Nothing happens unless at least one checked grid has rows; the same test gates each file
        ' open, write and close below.
        If (DgvLogs.Rows.Count <> 0 And ChkLogs.Checked = True) Or (DgvResp.Rows.Count <> 0 And ChkResp.Checked = True) Then
            If DgvLogs.Rows.Count <> 0 And ChkLogs.Checked = True Then
                ' FreeFile returns a number not yet in use, so each FileOpen must run before the
                ' next FreeFile call or both files would get the same number.
                IntExportFileNumL = FreeFile()
                ' The name is the share directory, the current time as yyyyMMddHHmm, a file-kind
                ' tag and the date range text with each slash turned into a dash, ending in .NEW;
                ' a range text of 3/1 appears as 3-1.
                FileOpen(IntExportFileNumL, _StrNetworkShareDirectory + _
                                            Format(Now(), "yyyyMMddHHmm") + "_LogCOREImport_" + Replace(CboOptDateRange.Items.Item(0).Text, "/", "-") + ".NEW", OpenMode.Output)
                ' Only the logs file gets a header line; the responses file starts straight with
                ' data lines.
                Print(IntExportFileNumL, StrHeader + vbNewLine)
            End If
            If DgvResp.Rows.Count <> 0 And ChkResp.Checked = True Then
                IntExportFileNumR = FreeFile()
                FileOpen(IntExportFileNumR, _StrNetworkShareDirectory + _
                                        Format(Now(), "yyyyMMddHHmm") + "_RespCOREImport_" + Replace(CboOptDateRange.Items.Item(0).Text, "/", "-") + ".NEW", OpenMode.Output)
            End If

            If DgvLogs.Rows.Count <> 0 And ChkLogs.Checked = True Then
                With DgvLogs.Rows
                    For i As Integer = 0 To DgvLogs.Rows.Count - 1
                        ' Progress runs from 1 to the row count, which UpdateStatus needs to set
                        ' the bar maximum on the first call.
                        UpdateStatus("Purging Logs " & IIf(ChkResp.Checked = True, " and Responses ", "") & "Data Record#" & Trim(i + 1) & " Out Of " & Trim(DgvLogs.Rows.Count), i + 1, DgvLogs.Rows.Count)
                        ' The {TBL} placeholder lets one delete text serve both posttime and
                        ' respdet for this ntimeid.
                        StrQry = "DELETE FROM {TBL} WHERE ntimeid = " + DgvLogs.Rows(i).Cells("ntimeid").Value.ToString
                        QueryDatabaseData(Replace(StrQry, "{TBL}", "posttime"), _StrCORESQLCon, "SELECT", Nothing)
                        ' Builds 17 fields in header order, leaving market name, system code, band
                        ' and buy header code empty. The date is reformatted as yyyyMMdd, the
                        ' program name loses commas, apostrophes and double quotes so it stays one
                        ' field, and the type is POST when the spot code's numeric value is 2 or
                        ' more, else PRE; Val gives 0 for non-numeric text, so such codes export
                        ' as PRE.
                        StrHeader = "TV," + Trim(.Item(i).Cells("cclient").Value.ToString) + "," + Trim(.Item(i).Cells("cproduct").Value.ToString) + "," + Trim(.Item(i).Cells("cestimate").Value.ToString) + "," + Trim(.Item(i).Cells("caccess").Value.ToString) + ",,," + _
                                    Trim(.Item(i).Cells("cstation").Value.ToString) + ",,," + Trim(.Item(i).Cells("tape").Value.ToString) + "," + Trim(.Item(i).Cells("clength").Value.ToString) + "," + _
                                    Format(CDate(.Item(i).Cells("date").Value.ToString), "yyyyMMdd") + "," + Trim(.Item(i).Cells("milltime").Value.ToString) + "," + _
                                    Trim(.Item(i).Cells("nbuyrate").Value.ToString) + "," + Replace(Replace(Replace(Trim(.Item(i).Cells("cprgname").Value.ToString), ",", ""), "'", ""), Chr(34), "") + "," & IIf(Val(.Item(i).Cells("cspotcode").Value.ToString) >= 2, "POST", "PRE")
                        Print(IntExportFileNumL, StrHeader + vbNewLine)
                        ' When responses are also being purged, each log row's respdet rows are
                        ' deleted here as well, before the response loop below deletes by each
                        ' response row's ntimeid.
                        If DgvResp.Rows.Count <> 0 And ChkResp.Checked = True Then
                            QueryDatabaseData(Replace(StrQry, "{TBL}", "respdet"), _StrCORESQLCon, "SELECT", Nothing)
                        End If
                    Next
                    FileClose(IntExportFileNumL)
                End With
            End If
            If DgvResp.Rows.Count <> 0 And ChkResp.Checked = True Then
                For i As Integer = 0 To DgvResp.Rows.Count - 1
                    StrQry = "DELETE FROM respdet WHERE ntimeid = " + DgvResp.Rows(i).Cells("ntimeid").Value.ToString
                    QueryDatabaseData(Replace(StrQry, "{TBL}", "respdet"), _StrCORESQLCon, "SELECT", Nothing)
                    With DgvResp.Rows
                        ' A fixed-width line, 98 characters when no value exceeds its width:
                        ' telemark 4, a literal O, telemark 4, product 4, a six-character literal,
                        ' then client, product, estimate and access 4 each, station right-aligned
                        ' in 12, date 8, milltime zero-filled on the left to 4 (930 becomes 0930),
                        ' response code 4, responses zero-filled on the left to 6 (12 becomes
                        ' 000012), zip and area code zero-filled on the right to 5 and 3, six
                        ' spaces, and client code 15. Padding never cuts, so longer values widen
                        ' the line.
                        StrHeader = Trim(.Item(i).Cells("ctelemark").Value.ToString).PadRight(4, Space(1)) + "O" + Trim(.Item(i).Cells("ctelemark").Value.ToString).PadRight(4, Space(1)) + Trim(.Item(i).Cells("cproduct").Value.ToString).PadRight(4, Space(1)) + "DAVETV" + _
                                Trim(.Item(i).Cells("cclient").Value.ToString).PadRight(4, Space(1)) + Trim(.Item(i).Cells("cproduct").Value.ToString).PadRight(4, Space(1)) + Trim(.Item(i).Cells("cestimate").Value.ToString).PadRight(4, Space(1)) + Trim(.Item(i).Cells("caccess").Value.ToString).PadRight(4, Space(1)) + _
                                Trim(.Item(i).Cells("cstation").Value.ToString).PadLeft(12, Space(1)) + Format(CDate(.Item(i).Cells("date").Value.ToString), "yyyyMMdd") + Trim(.Item(i).Cells("milltime").Value.ToString).PadLeft(4, "0") + Trim(.Item(i).Cells("respcd").Value.ToString).PadRight(4, Space(1)) + _
                                Trim(.Item(i).Cells("responses").Value.ToString).PadLeft(6, "0") + Trim(.Item(i).Cells("cziparea").Value.ToString).PadRight(5, "0") + Trim(.Item(i).Cells("area_code").Value.ToString).PadRight(3, "0") + Space(6) + Trim(.Item(i).Cells("ccli_code1").Value.ToString).PadRight(15, Space(1))
                    End With
                    Print(IntExportFileNumR, StrHeader + vbNewLine)
                Next
                FileClose(IntExportFileNumR)
            End If
            ' Counts only checked grids; 10 log rows and 4 response rows, both checked, report 14.
            UpdateStatus("Purge Complete record count " + Trim(IIf(ChkLogs.Checked, DgvLogs.Rows.Count, 0) + IIf(ChkResp.Checked, DgvResp.Rows.Count, 0)), 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Any edit in the maintenance grid stamps moddate with the current time, which is how
    ''' TsbSaveTbl_Click finds rows to write. In the moddef grid, picking *Add New Value* in a combo
    ''' cell prompts for a value and adds it to that cell's own list only; column 0 never prompts.
    ''' </summary>
    Private Sub DgvTblData_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvTblData.CellValueChanged
        ' Mono raises this event again for the moddate value set below; that change is not an edit.
        If DgvTblData.Columns(e.ColumnIndex).Name = "moddate" Then Exit Sub
        If TsCboTbls.Text = "Model Definition" And e.ColumnIndex <> 0 Then
            ' The type-name comparison limits the prompt to combo cells.
            If DgvTblData.Rows(e.RowIndex).Cells(e.ColumnIndex).GetType().ToString() = "System.Windows.Forms.DataGridViewComboBoxCell" AndAlso DgvTblData.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "*Add New Value*" Then
                Dim StrNewVal As String = InputBox("Enter the value to be added")
                ' An empty or cancelled prompt leaves *Add New Value* as the cell value, and the
                ' row is still stamped below.
                If StrNewVal <> "" Then
                    Dim CboCell As DataGridViewComboBoxCell
                    CboCell = DgvTblData.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    CboCell.Items.Add(StrNewVal)
                    ' Setting the value re-enters this handler with the new text, which is no
                    ' longer the sentinel, so that call only stamps moddate again.
                    CboCell.Value = StrNewVal
                End If
            End If
        End If
        DgvTblData.Rows(e.RowIndex).Cells("moddate").Value = Now()
    End Sub
    ''' <summary>
    ''' Clears the filter inputs and filter rows only; saved filters, StrSelFltr and the date range
    ''' stay as they are.
    ''' </summary>
    Private Sub TsbReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbReset.Click
        TsCboExpression.Text = ""
        TsCboFilter.Text = ""
        TsCboParameters.Text = ""
        TsTxtValue.Text = ""
        DgvQryFltrs.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Keeps every saved filter whose name differs from the trimmed filter box text, so all entries
    ''' with that name are dropped, then clears the inputs and rewrites the filter file.
    ''' </summary>
    Private Sub TsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim AStrTmpStr() As String

        If IsNothing(AStrFilters) = False Then
            Dim IntIndex As Integer = 0
            For i As Integer = 0 To AStrFilters.Length - 1
                If Split(AStrFilters(i), ",")(0) <> Trim(TsCboFilter.Text) Then
                    ' The kept list grows one slot per kept entry; if none is kept it stays
                    ' Nothing.
                    ReDim Preserve AStrTmpStr(IntIndex)
                    AStrTmpStr(IntIndex) = AStrFilters(i)
                    IntIndex += 1
                End If
            Next
            TsCboExpression.Text = ""
            TsCboFilter.Text = ""
            TsCboParameters.Text = ""
            TsTxtValue.Text = ""
            TsCboFilter.Items.Clear()
            DgvQryFltrs.Rows.Clear()
            ' If every entry was removed, the If falls back to an empty array. The filter box and
            ' grid are cleared first so SaveFilters finds no name and no rows and only rewrites
            ' the file, rather than storing the deleted filter again.
            AStrFilters = If(AStrTmpStr, New String() {}).Clone
            SaveFilters()
        End If
    End Sub

    ''' <summary>
    ''' Builds a WHERE clause from the filter rows, queries posttime for the selected date range,
    ''' applies large file filters in memory, and fills the logs, station list and responses.
    ''' Adjacent rows of one parameter are joined with OR inside parentheses when their expression
    ''' is a plain equal; every other condition is joined with AND.
    ''' </summary>
    Private Sub TsbRunQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbRunQuery.Click
        ' Both buttons stay disabled until each exit path below enables them again; UpdateStatus
        ' calls DoEvents, so clicks can be processed during the work.
        CmdExecute.Enabled = False
        TsbRunQuery.Enabled = False
        Dim StrWhere As String = ""
        Dim StrWhereSub As String = ""
        Dim StrLastColName As String = "--"
        Dim StrCurCompare As String = ""
        Dim StrColName As String = ""
        Dim IntNextRow As Integer = 0
        Dim AStrFiltrValsTmp() As String
        Dim IntArrLen As Integer = 0
        BolIncTapeDet = False

        UpdateStatus("Setting Grid Data.", 0, 0)

        ' Sorting by parameter puts rows of one parameter next to each other, which the OR
        ' grouping below relies on.
        DgvQryFltrs.Sort(DgvQryFltrs.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DgvQryFltrs.Refresh()

        For i As Integer = 0 To DgvQryFltrs.RowCount - 1
            ' A File row names a value file instead of holding a single value.
            If DgvQryFltrs.Rows(i).Cells(0).Value.ToString <> "File" Then
                Select Case DgvQryFltrs.Rows(i).Cells(0).Value.ToString
                    Case "Tape Code"
                        StrColName = "pt.tape"
                    Case "Tape Name"
                        StrColName = "td.name" : BolIncTapeDet = True
                    Case "Source"
                        StrColName = "pt.source"
                    Case "Spot Type"
                        StrColName = "pt.cspotcode"
                    Case Else
                        ' Other parameters map to pt.c plus the lowercase parameter, so Station
                        ' becomes pt.cstation.
                        StrColName = "pt.c" + LCase(DgvQryFltrs.Rows(i).Cells(0).Value.ToString)
                End Select
                StrCurCompare = StrColName
                If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "Contains") <> 0 Then
                    ' Contains becomes a CHARINDEX test on the trimmed value, with apostrophes
                    ' doubled.
                    StrCurCompare = "CHARINDEX('" + Replace(Trim(DgvQryFltrs.Rows(i).Cells(2).Value.ToString), "'", "''") + "'," + StrColName + ") <> 0"
                Else
                    ' Takes the operator between the first character and the first closing
                    ' parenthesis: for an expression starting (>=) the InStr position is 4 and
                    ' Substring(1, 2) gives >=.
                    StrCurCompare += DgvQryFltrs.Rows(i).Cells(1).Value.ToString.Substring(1, InStr(DgvQryFltrs.Rows(i).Cells(1).Value.ToString, ")") - 2)
                    ' Numeric values go in bare; any other value is quoted with apostrophes
                    ' doubled.
                    If IsNumeric(DgvQryFltrs.Rows(i).Cells(2).Value) Then
                        StrCurCompare += DgvQryFltrs.Rows(i).Cells(2).Value.ToString
                    Else
                        StrCurCompare += "'" + Replace(DgvQryFltrs.Rows(i).Cells(2).Value.ToString, "'", "''") + "'"
                    End If
                End If

                ' When another row follows, a change of parameter makes this row its own AND term,
                ' while the same parameter may start or extend an OR group.
                If (i + 1 <= DgvQryFltrs.RowCount - 1) Then
                    IntNextRow = i + 1
                    If DgvQryFltrs.Rows(i).Cells(0).Value.ToString <> DgvQryFltrs.Rows(IntNextRow).Cells(0).Value.ToString Then
                        If Len(StrWhere) <> 0 Then StrWhere += " AND "
                        StrWhere += StrCurCompare
                    Else
                        ' Only a plain equal (= without < or >) starts a group. This row's
                        ' condition is paired with the next row's as an OR, and i moves to the
                        ' next row so that row isn't read twice.
                        If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "=") <> 0 And InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "<") = 0 And InStr(DgvQryFltrs.Rows(i).Cells(1).Value, ">") = 0 Then
                            If Len(StrWhereSub) = 0 Then
                                StrWhereSub += "("
                            Else
                                ' Opens the next group with ") AND (" when the text so far doesn't
                                ' end with ) and the column changed, with " AND (" when it does
                                ' end with ), and joins with " OR " when the column is the same.
                                If InStrRev(StrWhereSub, ")") <> Len(StrWhereSub) And StrLastColName <> StrColName Then
                                    StrWhereSub += ") AND ("
                                Else
                                    If StrLastColName <> StrColName Then
                                        StrWhereSub += " AND ("
                                    Else
                                        If StrLastColName = StrColName Then StrWhereSub += " OR "
                                    End If
                                End If
                            End If

                            ' The next row is added as CHARINDEX when it is Contains, otherwise as
                            ' an equal test whatever its own operator.
                            If InStr(DgvQryFltrs.Rows(IntNextRow).Cells(1).Value, "Contains") <> 0 Then
                                StrCurCompare += " OR CHARINDEX('" + Replace(Trim(DgvQryFltrs.Rows(IntNextRow).Cells(2).Value.ToString), "'", "''") + "'," + StrColName + ") <> 0"
                            Else
                                StrCurCompare += " OR " + StrColName + " = "
                                If IsNumeric(DgvQryFltrs.Rows(IntNextRow).Cells(2).Value) Then
                                    StrCurCompare += DgvQryFltrs.Rows(IntNextRow).Cells(2).Value.ToString
                                Else
                                    StrCurCompare += "'" + Replace(DgvQryFltrs.Rows(IntNextRow).Cells(2).Value.ToString, "'", "''") + "'"
                                End If
                            End If
                            StrWhereSub += StrCurCompare
                            StrLastColName = StrColName
                            ' The For loop then adds one more, so the row after the pair is read
                            ' next.
                            i = IntNextRow
                        Else
                            If Len(StrWhere) <> 0 Then StrWhere += " AND "
                            StrWhere += StrCurCompare
                        End If
                    End If
                Else
                    ' Last row: a new column becomes an AND term; the same column as the open
                    ' group joins it with OR when its expression holds =.
                    If StrLastColName <> StrColName Then
                        If Len(StrWhere) <> 0 Then StrWhere += " AND "
                        StrWhere += StrCurCompare
                    Else
                        If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "=") <> 0 Then
                            StrWhereSub += " OR "
                            StrWhereSub += StrCurCompare
                        Else
                            If Len(StrWhere) <> 0 Then StrWhere += " AND "
                            StrWhere += StrCurCompare
                        End If
                    End If
                End If
            Else
                ' ReadFileToTable fills DtFileFilter from the file named in the value cell; each
                ' column name picks a database column and each data row gives one set of values.
                Dim DtFileFilter As New Data.DataTable With {.TableName = "Filters"}

                ReadFileToTable(DgvQryFltrs.Rows(i).Cells(2).Value.ToString, DtFileFilter, 1, ",", False, 0, Nothing)
                Dim DtRowsFltrs As Data.DataRowCollection = DtFileFilter.Rows

                ' The file applies <> when its expression contains <>, and = otherwise.
                Dim StrCompareOp As Object = IIf(InStr(DgvQryFltrs.Rows(i).Cells(1).Value.ToString, "<>") <> 0, "<>", "=")
                Dim StrWhereTmp As String = ""

                For j As Integer = 0 To DtFileFilter.Columns.Count - 1
                    If StrWhereTmp <> "" Then StrWhereTmp += " AND "
                    Dim StrFilterColumnName As String = DtFileFilter.Columns(j).ColumnName
                    Select Case StrFilterColumnName
                        Case "Tape Code", "tapecode"
                            StrColName = "pt.tape"
                        Case "Tape Name", "tapename"
                            StrColName = "name" : BolIncTapeDet = True
                        Case "Source", "source"
                            StrColName = "pt.source"
                        Case "Spot Type", "spottype"
                            StrColName = "pt.cspotcode"
                        Case Else
                            StrColName = "pt.c" + LCase(DtFileFilter.Columns(j).ColumnName)
                    End Select
                    ' The template has one placeholder per file column, joined with AND; for
                    ' columns Station and Tape Code with = it reads pt.cstation='{0}' AND
                    ' pt.tape='{1}'.
                    StrWhereTmp &= StrColName & StrCompareOp & "'{" & Trim(j) & "}'"
                Next
                ' Files under 50 rows go into the SQL text when no tape name is involved and the
                ' clause so far is under 500 characters; the two column-count tests together
                ' amount to any column count. Other files go to AStrFiltrValsTmp for filtering
                ' after the query.
                If ((DtFileFilter.Columns.Count = 1 And DtRowsFltrs.Count < 50) Or (DtFileFilter.Columns.Count > 1 And DtRowsFltrs.Count < 50)) And BolIncTapeDet = False And (Len(StrWhere) + Len(StrWhereSub) < 500) Then
                    For j As Integer = 0 To DtRowsFltrs.Count - 1
                        ' With <> each data row becomes its own AND term in parentheses, so a
                        ' record is left out only when it matches all values of some file row.
                        If StrCompareOp = "<>" Then
                            If StrWhere <> "" Then StrWhere += " AND "
                            StrWhere += "(" + String.Format(StrWhereTmp, QuoteFilterValues(DtRowsFltrs(j).ItemArray)) + ")"
                        Else
                            ' With =, data rows join StrWhereSub with OR; the first row closes an
                            ' open earlier group with ") AND (", or opens a group with "(" when
                            ' the text is empty.
                            If (InStrRev(StrWhereSub, ")") <> Len(StrWhereSub)) And Len(StrWhereSub) <> 0 And j = 0 Then
                                StrWhereSub += ") AND (" + String.Format(StrWhereTmp, QuoteFilterValues(DtRowsFltrs(j).ItemArray))
                            Else
                                If (Len(StrWhereSub) <> 0) Then
                                    StrWhereSub += " OR " + String.Format(StrWhereTmp, QuoteFilterValues(DtRowsFltrs(j).ItemArray))
                                Else
                                    StrWhereSub += "(" + String.Format(StrWhereTmp, QuoteFilterValues(DtRowsFltrs(j).ItemArray))
                                End If

                            End If
                        End If
                    Next
                Else
                    For j As Integer = 0 To DtRowsFltrs.Count - 1
                        ReDim Preserve AStrFiltrValsTmp(IntArrLen)
                        ' pt. is removed because the DataView filter uses DtLogs column names
                        ' without the alias.
                        AStrFiltrValsTmp(IntArrLen) = String.Format(Replace(StrWhereTmp, "pt.", ""), QuoteFilterValues(DtRowsFltrs(j).ItemArray))
                        IntArrLen += 1
                    Next
                End If
            End If
        Next

        ' Closes the last open group; an empty StrWhereSub gives InStrRev 0 and Len 0, so nothing
        ' is added.
        If InStrRev(StrWhereSub, ")") <> Len(StrWhereSub) Then StrWhereSub += ")"

        If StrWhereSub <> "" And StrWhere <> "" Then
            StrWhere = StrWhere + " AND " + StrWhereSub
        Else
            If StrWhereSub <> "" Then
                StrWhere = StrWhereSub
            End If
        End If

        If CboOptDateRange.Items.Count <> 0 Then
            Dim ObjDtRange(1, 0) As Object

            ' GetDateRange's result is read as start at (0,0) and end at (1,0).
            ObjDtRange = GetDateRange(CboOptDateRange)
            If StrWhere <> "" Then
                StrWhere &= " AND bcdate >= '" & ObjDtRange(0, 0) & "' AND  bcdate <= '" & ObjDtRange(1, 0) & "'"
            Else
                StrWhere &= "bcdate >= '" & ObjDtRange(0, 0) & "' AND  bcdate <= '" & ObjDtRange(1, 0) & "'"
            End If

            DgvLogs.DataSource = Nothing
            DgvResp.DataSource = Nothing
            DgvLogs.Rows.Clear()
            DgvResp.Rows.Clear()

            DtResps = New Data.DataTable
            Dim StrQry As String = "SELECT * FROM posttime AS pt"
            ' Tape name filters refer to td.name, so the tapedetl row valid on the broadcast date
            ' is joined in.
            If BolIncTapeDet = True Then StrQry += " LEFT JOIN tapedetl AS td ON td.tapecd = pt.tape AND td.startdate <= bcdate AND td.enddate >= bcdate"
            StrQry += " WHERE " + StrWhere
            DtLogs = QueryDatabaseData(StrQry, _StrCORESQLCon, "SELECT", Nothing)
            DtLogs.TableName = "Logs"
            ' Returns early, so the buttons are enabled here as the lines at the end are skipped.
            If DtLogs.Rows.Count = 0 Then
                UpdateStatus("No Records Found.", 0, 0)
                CmdExecute.Enabled = True
                TsbRunQuery.Enabled = True
                Exit Sub
            End If

            ' Each <> entry keeps only non-matching rows of DtLogs. Each = entry also removes its
            ' matches from DtLogs, so a row matching two equal files is collected once; at the end
            ' the collected rows replace DtLogs, giving the union of equal matches. A <> entry
            ' narrows only what is still in DtLogs.
            If IsNothing(AStrFiltrValsTmp) = False Then
                Dim dtClone As Data.DataTable
                Dim ADrFiltered() As Data.DataRow

                For i As Integer = 0 To AStrFiltrValsTmp.Length - 1
                    If InStr(AStrFiltrValsTmp(i), "<>") <> 0 Then
                        DtLogs = New Data.DataView(DtLogs, AStrFiltrValsTmp(i), "", DataViewRowState.CurrentRows).ToTable()
                    Else
                        ' Only an equal-to file collects its matches into the clone that replaces the logs.
                        If dtClone Is Nothing Then dtClone = DtLogs.Clone()
                        ADrFiltered = DtLogs.Select(AStrFiltrValsTmp(i))
                        For j As Integer = 0 To ADrFiltered.Length - 1
                            dtClone.LoadDataRow(ADrFiltered(j).ItemArray, True)
                        Next
                        DtLogs = New Data.DataView(DtLogs, "NOT (" & AStrFiltrValsTmp(i) & ")", "", DataViewRowState.CurrentRows).ToTable()
                    End If
                Next
                If IsNothing(dtClone) = False Then
                    DtLogs.Clear()
                    DtLogs = dtClone
                End If
            End If

            DgvLogs.DataSource = DtLogs

            Dim AStrUniqStations(0) As String
            AStrUniqStations(0) = "cstation"
            Dim DtViewStation As New Data.DataView With {.Table = DtLogs}
            ' ToTable(True, ...) keeps distinct station values, which fill the station list and
            ' the station count in the status.
            Dim DRowStations As Data.DataRowCollection = DtViewStation.ToTable(True, AStrUniqStations).Rows
            TscStationList.Items.Clear()
            For i As Integer = 0 To DRowStations.Count - 1
                TscStationList.Items.Add(DRowStations(i).Item(0).ToString)
            Next
            DtViewStation.Dispose()

            ' One response query runs per log row, keyed on its ntimeid; each non-empty result is
            ' merged into DtResps.
            If ChkResp.Checked = True And DtLogs.Rows.Count <> 0 Then
                For i As Integer = 0 To DtLogs.Rows.Count - 1
                    StrWhere = "SELECT rd.cclient,rd.cproduct,rd.cestimate,rd.caccess,rd.cmarket,rd.cstation,rd.date,rd.respcd,rd.responses,rd.ntimeid,rd.milltime,rc.cziparea,rc.area_code,rc.ccli_code1,rc.ctelemark FROM posttime AS pt JOIN respdet AS rd ON pt.ntimeid = rd.ntimeid JOIN respchld AS rc ON rd.nrespid = rc.nrespid WHERE rd.ntimeid = " + DtLogs.Rows(i).Item("ntimeid").ToString
                    Dim DRowResps As Data.DataRowCollection = QueryDatabaseData(StrWhere, _StrCORESQLCon, "SELECT", Nothing).Rows
                    If DRowResps.Count <> 0 Then
                        ' DRowResps(0).Table is the whole result table, so every response row for
                        ' that ntimeid is merged, not only the first.
                        DtResps.Merge(DRowResps(0).Table)
                    End If
                Next
                DgvResp.DataSource = DtResps
            End If
            UpdateStatus("Total: Records " + Trim(DtLogs.Rows.Count) + " Stations " + Trim(DRowStations.Count), 0, 0)
        Else
            MsgBox("No date range selected", MsgBoxStyle.Information, "GARDEZO Information Message")
            UpdateStatus("No date range selected", 0, 0)
        End If
        CmdExecute.Enabled = True
        TsbRunQuery.Enabled = True
    End Sub

    Private Sub TsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbSave.Click
        SaveFilters()
    End Sub

    ''' <summary>
    ''' Handles the delete button: drops every saved filter named as the trimmed filter box text,
    ''' clears the inputs and grid, and rewrites the filter file without it.
    ''' </summary>
    Private Sub TsbDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbDelete.Click
        Dim AStrTmpStr() As String

        If IsNothing(AStrFilters) = False Then
            Dim IntIndex As Integer = 0
            For i As Integer = 0 To AStrFilters.Length - 1
                If Split(AStrFilters(i), ",")(0) <> Trim(TsCboFilter.Text) Then
                    ReDim Preserve AStrTmpStr(IntIndex)
                    AStrTmpStr(IntIndex) = AStrFilters(i)
                    IntIndex += 1
                End If
            Next
            TsCboExpression.Text = ""
            TsCboFilter.Text = ""
            TsCboParameters.Text = ""
            TsTxtValue.Text = ""
            TsCboFilter.Items.Clear()
            DgvQryFltrs.Rows.Clear()
            AStrFilters = If(AStrTmpStr, New String() {}).Clone
            SaveFilters()
        End If
    End Sub

    ''' <summary>
    ''' Adds a row with the chosen parameter and expression and the picked file path as its value;
    ''' when the parameter is File, TsbRunQuery_Click reads that path as a value file.
    ''' </summary>
    Private Sub TsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbImport.Click
        If TsCboParameters.Text <> "" And TsCboExpression.Text <> "" Then
            ' Starts in the open directory stored in the user info row under the form name plus
            ' _open.
            Dim DlgOpen As New OpenFileDialog With {.CheckFileExists = True, .DefaultExt = "*", .InitialDirectory = _DrUserInfo(Me.Name + "_open").ToString}
            DlgOpen.ShowDialog()
            ' A cancelled dialog leaves FileName empty, so nothing is added.
            If DlgOpen.FileName = "" Then Exit Sub
            ' The three texts are joined with commas and split again into the three cells.
            DgvQryFltrs.Rows.Add(Split(TsCboParameters.Text + "," + TsCboExpression.Text + "," + DlgOpen.FileName, ","))
        Else
            MsgBox("A parameter and expression must be selected.", MsgBoxStyle.Information, "GARDEZO Information Message")
        End If
    End Sub

    Private Sub TsbAddFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbAddFilter.Click
        ' A row needs a parameter, an expression and a value from either the text box or the
        ' selection list.
        If TsCboExpression.Text = "" Or TsCboParameters.Text = "" Or (TsTxtValue.Text = "" And TsCboSelections.Text = "") Then Exit Sub

        DgvQryFltrs.Rows.Add()
        DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(0).Value = TsCboParameters.Text
        DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(1).Value = TsCboExpression.Text
        ' The value comes from the text box when it is visible, otherwise from the selection list
        ' that TsCboParameters_ValueChanged fills.
        If TsTxtValue.Visible = True Then
            DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsTxtValue.Text
        Else
            DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsCboSelections.Text
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Reloads the maintenance grid for the table picked in TsCboTbls. Other tables are bound
    ''' straight to DtTblData; moddef gets unbound columns built from a per-column code, with combo
    ''' columns offering the existing values, and its rows copied in by value.
    ''' </summary>
    Private Sub TsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbRefresh.Click
        DgvTblData.DataSource = Nothing
        DgvTblData.Rows.Clear()
        DgvTblData.Columns.Clear()

        Select Case TsCboTbls.Text
            Case "Model Definition"
                StrTableName = "moddef"
            Case "User"
                StrTableName = "_user"
            Case "Data Process"
                StrTableName = "dataproc"
            Case "Program Detail"
                StrTableName = "prgdet"
        End Select

        ' StrTableName keeps its old value when the text matched no case, so the refresh reloads
        ' the previous table.
        If StrTableName <> "" And StrTableName <> "moddef" Then
            DtTblData = QueryDatabaseData("SELECT * FROM " + StrTableName, _StrDADSQLCon, "SELECT", Nothing)
            ' The appended moddate column holds the edit stamp; as the last column it is left out
            ' of the statements in TsbSaveTbl_Click.
            DtTblData.Columns.Add("moddate")
            DgvTblData.DataSource = DtTblData
            ' Column 0 holds the record id, which TsbSaveTbl_Click uses to choose between UPDATE
            ' and INSERT.
            DgvTblData.Columns(0).Visible = False
            DgvTblData.EditMode = DataGridViewEditMode.EditOnEnter
        ElseIf StrTableName = "moddef" Then
            ' One code per table column in order: l makes a combo column, every other code a text
            ' column. The string has 39 codes, so DtTblData needs at least 39 columns, moddate
            ' included.
            Dim StrFieldCode As String = "n,n,v,b,b,l,l,l,b,n,l,b,l,b,l,l,l,l,l,l,l,l,v,v,l,l,b,b,b,l,l,l,l,b,l,l,l,l,l"

            Dim ATypes() As String = Split(StrFieldCode, ",")
            DtTblData = QueryDatabaseData("SELECT * FROM " + StrTableName, _StrDADSQLCon, "SELECT", Nothing)
            DtTblData.Columns.Add("moddate")
            DtTblData.TableName = StrTableName

            DgvTblData.EditMode = DataGridViewEditMode.EditOnEnter

            For i As Integer = 0 To ATypes.Length - 1
                If ATypes(i) = "l" Then
                    Dim ADistVals(0) As String
                    ' The combo lists each distinct existing value of that column, sorted, plus
                    ' *Add New Value* for DgvTblData_CellValueChanged to catch.
                    Dim CBoColumn As New DataGridViewComboBoxColumn With {.AutoComplete = True, .Sorted = True, .HeaderText = DtTblData.Columns(i).ColumnName, .Name = DtTblData.Columns(i).ColumnName}
                    ADistVals(0) = DtTblData.Columns(i).ColumnName
                    Dim DtViewDistinct As New Data.DataView With {.Table = DtTblData}
                    Dim DRowDistinct As Data.DataRowCollection = DtViewDistinct.ToTable(True, ADistVals).Rows
                    For j As Integer = 0 To DRowDistinct.Count - 1
                        CBoColumn.Items.Add(DRowDistinct(j).Item(0).ToString)
                    Next
                    CBoColumn.Items.Add("*Add New Value*")
                    DgvTblData.Columns.Add(CBoColumn)
                Else
                    Dim TxtColumn As New DataGridViewTextBoxColumn With {.HeaderText = DtTblData.Columns(i).ColumnName, .Name = DtTblData.Columns(i).ColumnName, .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells}
                    DgvTblData.Columns.Add(TxtColumn)
                End If
            Next

            ' Loading is no edit: Mono raises CellValueChanged for each value of a row added with its
            ' values, where Windows raises none, and opens an empty editor on the first cell.
            RemoveHandler DgvTblData.CellValueChanged, AddressOf DgvTblData_CellValueChanged
            For i As Integer = 0 To DtTblData.Rows.Count - 1
                ' Rows are added from the row values, so the grid holds copies and
                ' TsbSaveTbl_Click reads the grid cells, not DtTblData.
                Dim intRow As Integer = DgvTblData.Rows.Add(DtTblData.Rows(i).ItemArray)
                Dim CboCell As DataGridViewComboBoxCell
                CboCell = DgvTblData.Rows(intRow).Cells(5)

            Next
            DgvTblData.CancelEdit()
            AddHandler DgvTblData.CellValueChanged, AddressOf DgvTblData_CellValueChanged

            DgvTblData.Columns(0).Visible = False
            DgvTblData.EditMode = DataGridViewEditMode.EditOnEnter
        End If

    End Sub

    ''' <summary>
    ''' Other tables get a new DataTable row stamped with moddate, so the next save inserts it. The
    ''' moddef grid is unbound, so a grid row is added and scrolled into view; its moddate stays
    ''' empty until a cell edit stamps it, and only then is it saved.
    ''' </summary>
    Private Sub TsbAddRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbAddRec.Click
        If TsCboTbls.Text <> "Model Definition" Then
            Dim RowTbl As Data.DataRow
            RowTbl = DtTblData.Rows.Add()
            RowTbl("moddate") = Now
            If DgvTblData.RowCount <> 0 Then
                DgvTblData.Rows(DgvTblData.RowCount - 1).Selected = True
            End If
        Else
            Dim IntNewRow As Integer = DgvTblData.Rows.Add
            DgvTblData.Rows(IntNewRow).Selected = True
            DgvTblData.FirstDisplayedScrollingRowIndex = IntNewRow
        End If

    End Sub

    ''' <summary>
    ''' Writes every row with a non-empty moddate: an empty id in cell 0 gives an INSERT, otherwise
    ''' an UPDATE by tblid. Columns 1 to ColumnCount-2 are written, leaving out the id and the last
    ''' column, moddate, and apostrophes in values become double quotes. Each written row has
    ''' moddate cleared so the next save skips it.
    ''' </summary>
    Private Sub TsbSaveTbl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbSaveTbl.Click
        Dim StrQry As String = ""
        Dim StrInsVals As String = " VALUES ("
        Dim AStrVals() As String
        Dim BolUpdRec As Boolean

        For i As Integer = 0 To DgvTblData.RowCount - 1
            If Convert.ToString(DgvTblData.Rows(i).Cells("moddate").Value) <> "" Then
                StrInsVals = " VALUES ("
                BolUpdRec = Convert.ToString(DgvTblData.Rows(i).Cells(0).Value) <> ""
                If BolUpdRec = True Then
                    StrQry = "UPDATE " + StrTableName + " SET "
                Else
                    StrQry = "INSERT INTO " + StrTableName + " ("
                End If
                ' For columns a and b the UPDATE text becomes SET a = '{0}',b = '{1}', and the
                ' INSERT text (a,b with VALUES ('{0}','{1}', before the trailing commas are cut
                ' and the parentheses closed.
                For x As Integer = 1 To DgvTblData.ColumnCount - 2
                    ReDim Preserve AStrVals(x - 1)
                    AStrVals(x - 1) = Replace(Convert.ToString(DgvTblData.Rows(i).Cells(x).Value), "'", Chr(34))
                    If BolUpdRec = True Then
                        StrQry += DgvTblData.Columns.Item(x).Name + " = " + "'{" + Trim(x - 1) + "}',"
                    Else
                        StrQry += DgvTblData.Columns.Item(x).Name + ","
                        StrInsVals += "'{" + Trim(x - 1) + "}',"
                    End If
                Next
                If BolUpdRec = True Then
                    StrQry = String.Format(StrQry.Substring(0, Len(StrQry) - 1), AStrVals) + " WHERE tblid = " + DgvTblData.Rows(i).Cells(0).Value.ToString
                Else
                    StrQry = String.Format(StrQry.Substring(0, Len(StrQry) - 1) + ")" + StrInsVals.Substring(0, Len(StrInsVals) - 1) + ")", AStrVals)
                End If
                QueryDatabaseData(StrQry, _StrDADSQLCon, "SELECT", Nothing)
                ' Clearing moddate raises DgvTblData_CellValueChanged for the moddate column,
                ' which returns at once instead of stamping the row again.
                DgvTblData.Rows(i).Cells("moddate").Value = ""
            End If
        Next
    End Sub

#Region "Other Subs and Functions"

    ''' <summary>
    ''' Reads the user's permission and directories from the user info row keyed by the form name,
    ''' lists the tables that permission allows, and loads saved filters one per line, taking each
    ''' line's first comma field as the name shown in TsCboFilter.
    ''' </summary>
    Private Sub InitControls()

        StrUserPerm = _DrUserInfo(Me.Name + "_perm")
        TslOpenDir.Text = _DrUserInfo(Me.Name + "_open")
        TslSaveDir.Text = _DrUserInfo(Me.Name + "_save")
        TsCboFilter.Items.Clear()
        TsCboTbls.Items.Clear()

        ChkDirExist(TslOpenDir.Text, True)
        ChkDirExist(TslSaveDir.Text, True)

        Dim AStrTable() As String = Split("Model Definition,User,Data Process,Program Detail", ",")
        ' Users other than ADMIN see only Model Definition and Data Process.
        If StrUserPerm <> "ADMIN" Then AStrTable = Split("Model Definition,Data Process", ",")

        TsCboTbls.Items.AddRange(AStrTable)

        Dim StrFilePath As String = _StrProgShareDirectory + "Database_Filters.txt"
        If FileIO.FileSystem.FileExists(StrFilePath) Then
            Dim filenumber As Integer = FreeFile()
            Dim intIndex As Integer = 0
            Dim strSplitRow() As String
            FileOpen(filenumber, StrFilePath, OpenMode.Input, OpenAccess.Read)
            While Not EOF(filenumber)
                ' Grows AStrFilters one slot per line; an empty or absent file leaves the starting
                ' single slot.
                ReDim Preserve AStrFilters(intIndex)
                AStrFilters(intIndex) = LineInput(filenumber)
                strSplitRow = Split(AStrFilters(intIndex), ",")
                TsCboFilter.Items.Add(strSplitRow(0))
                intIndex += 1
            End While
            FileClose(filenumber)
        End If
    End Sub

    ''' <summary>
    ''' Stores the grid rows under the name in the filter box, replacing an entry with that name or
    ''' appending a new one, then rewrites the whole file from AStrFilters and rebuilds the name
    ''' list. With an empty grid or no name nothing is stored, yet the file is still rewritten.
    ''' </summary>
    Private Sub SaveFilters()
        Dim StrFilePath As String = _StrProgShareDirectory + "Database_Filters.txt"
        Dim StrNewFilter As String = Trim(TsCboFilter.Text)
        Dim filenumber As Integer = FreeFile()
        Dim IntFilterIndex As Integer = -1

        If DgvQryFltrs.RowCount <> 0 And StrNewFilter <> "" Then
            If IsNothing(AStrFilters) = False Then
                For i As Integer = 0 To AStrFilters.Length - 1
                    If Split(AStrFilters(i), ",")(0) = StrNewFilter Then
                        IntFilterIndex = i
                        Exit For
                    End If
                Next
            Else
                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
                ReDim Preserve AStrFilters(0)
                IntFilterIndex = 0
            End If

            If IntFilterIndex = -1 Then
                ' Using the old length as the new upper bound adds one slot; three entries become
                ' four, the new one at index 3.
                ReDim Preserve AStrFilters(AStrFilters.Length)
                IntFilterIndex = AStrFilters.Length - 1
                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
            End If

            ' Each row adds its parameter, expression and value after the name; a name N with one
            ' row P, E, V is saved as N,P,E,V.
            For i As Integer = 0 To DgvQryFltrs.RowCount - 1
                For j As Integer = 0 To DgvQryFltrs.ColumnCount - 1
                    StrNewFilter += "," + Trim(DgvQryFltrs.Rows(i).Cells(j).Value.ToString)
                Next
            Next
            AStrFilters(IntFilterIndex) = StrNewFilter
        End If

        ' Output mode starts the file empty, so every entry of AStrFilters is written again.
        FileOpen(filenumber, StrFilePath, OpenMode.Output)
        TsCboFilter.Items.Clear()
        For i As Integer = 0 To AStrFilters.Length - 1
            TsCboFilter.Items.Add(Split(AStrFilters(i), ",")(0))
            Print(filenumber, AStrFilters(i) + vbNewLine)
        Next
        FileClose(filenumber)
    End Sub

    ''' <summary>
    ''' Exports the logs grid when the logs tab is selected and has rows; otherwise it exports the
    ''' responses grid if that has rows, so an empty logs tab exports responses.
    ''' </summary>
    Private Sub TsmExportGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmExportGrid.Click
        Dim DlgSaveFile As New SaveFileDialog With {.DefaultExt = "csv", .InitialDirectory = _DrUserInfo(Me.Name + "_open").ToString, .Filter = _StrFltrTestFile, .FilterIndex = 1}


        DlgSaveFile.ShowDialog(Me)
        If DlgSaveFile.FileName <> "" Then
            If TcDataDisplay.SelectedTab.Name = "TpLogs" And DgvLogs.RowCount <> 0 Then
                SaveDataGridRows(DgvLogs, DlgSaveFile.FileName, True, False)
            ElseIf DgvResp.RowCount <> 0 Then
                SaveDataGridRows(DgvResp, DlgSaveFile.FileName, True, False)
            End If
        End If
        DlgSaveFile.Dispose()
    End Sub

    ''' <summary>
    ''' Runs a posttime query for a ready WHERE clause and fills the logs, station list and
    ''' responses as TsbRunQuery_Click does, but with no date or file filtering and no stop on zero
    ''' rows. Its BolIncTapeDet parameter hides the form field of that name.
    ''' </summary>
    Private Sub SetGridData(ByVal StrWhere As String, Optional ByVal BolIncTapeDet As Boolean = False)
        CmdExecute.Enabled = False
        TsbRunQuery.Enabled = False
        UpdateStatus("Setting Grid Data.", 0, 0)
        DgvLogs.DataSource = Nothing
        DgvResp.DataSource = Nothing
        DgvLogs.Rows.Clear()
        DgvResp.Rows.Clear()
        DtResps = New Data.DataTable

        Dim StrQry As String = "SELECT * FROM posttime AS pt"
        If BolIncTapeDet = True Then StrQry += " LEFT JOIN tapedetl AS td ON td.tapecd = pt.tape AND td.startdate <= bcdate AND td.enddate >= bcdate"
        StrQry += " WHERE " + StrWhere
        DtLogs = QueryDatabaseData(StrQry, _StrCORESQLCon, "SELECT", Nothing)
        DtLogs.TableName = "Logs"
        DgvLogs.DataSource = DtLogs

        Dim AStrUniqStations(0) As String
        AStrUniqStations(0) = "cstation"
        Dim DtViewStation As New Data.DataView With {.Table = DtLogs}
        Dim DRowStations As Data.DataRowCollection = DtViewStation.ToTable(True, AStrUniqStations).Rows
        TscStationList.Items.Clear()
        For i As Integer = 0 To DRowStations.Count - 1
            TscStationList.Items.Add(DRowStations(i).Item(0).ToString)
        Next
        DtViewStation.Dispose()

        If ChkResp.Checked = True And DtLogs.Rows.Count <> 0 Then
            For i As Integer = 0 To DtLogs.Rows.Count - 1
                StrQry = "SELECT rd.cclient,rd.cproduct,rd.cestimate,rd.caccess,rd.cmarket,rd.cstation,rd.date,rd.respcd,rd.responses,rd.ntimeid,rd.milltime,rc.cziparea,rc.area_code,rc.ccli_code1,rc.ctelemark FROM posttime AS pt JOIN respdet AS rd ON pt.ntimeid = rd.ntimeid JOIN respchld AS rc ON rd.nrespid = rc.nrespid WHERE rd.ntimeid = " + DtLogs.Rows(i).Item("ntimeid").ToString
                Dim DRowResps As Data.DataRowCollection = QueryDatabaseData(StrQry, _StrCORESQLCon, "SELECT", Nothing).Rows
                If DRowResps.Count <> 0 Then
                    DtResps.Merge(DRowResps(0).Table)
                End If
            Next
            DgvResp.DataSource = DtResps
        End If
        UpdateStatus("Total: Records " + Trim(DtLogs.Rows.Count) + " Stations " + Trim(DRowStations.Count), 0, 0)
        CmdExecute.Enabled = True
        TsbRunQuery.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows a message and, when a maximum is given, a progress bar; an empty message hides both
    ''' and resets the bar. The maximum is set only when the current index is 1, so a run must start
    ''' at 1 and later values must stay within it or the progress bar throws.
    ''' </summary>
    Private Sub UpdateStatus(ByVal StrMsg As String, Optional ByVal IntCurIndex As Integer = 0, Optional ByVal IntMaxIndex As Integer = 0)
        If StrMsg <> "" Then
            If TslStatus.Visible = False Then TslStatus.Visible = True
            TslStatus.Text = StrMsg
            If IntMaxIndex <> 0 Then
                If IntCurIndex = 1 Then
                    TspStatus.Maximum = IntMaxIndex
                    TspStatus.Visible = True
                End If
                TspStatus.Value = IntCurIndex
            End If
        Else
            TslStatus.Text = ""
            TslStatus.Visible = False
            TspStatus.Visible = False
            TspStatus.Maximum = 0
            TspStatus.Value = 0
        End If
        TsTblOpts.Refresh()
        ' DoEvents lets the label repaint inside long loops; it also runs any queued clicks and
        ' other events.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Opens Explorer at the path shown in the clicked label; it serves the open directory label
    ''' through Handles and the save directory label through the handler added in FrmDatabase_Load.
    ''' </summary>
    Private Sub TslDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TslOpenDir.Click
        Process.Start("explorer.exe", sender.Text)
    End Sub

    ''' <summary>
    ''' Loads a saved filter's rows into DgvQryFltrs when its name is picked or the box loses focus.
    ''' If rows are already shown and the name is new, the user chooses to append or replace; a name
    ''' already in StrSelFltr is skipped, so the second event for one pick adds nothing.
    ''' </summary>
    Private Sub TsCboFilter_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Trim(TsCboFilter.Text) = "" Then Exit Sub
        If DgvQryFltrs.Rows.Count <> 0 And InStr(StrSelFltr, Trim(TsCboFilter.Text)) = 0 Then
            If MsgBox("Apped Filters to list?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = MsgBoxResult.No Then DgvQryFltrs.Rows.Clear()
        Else
            If InStr(StrSelFltr, Trim(TsCboFilter.Text)) = 0 Then
                StrSelFltr = ""
            Else
                Exit Sub
            End If
        End If
        For i As Integer = 0 To AStrFilters.GetUpperBound(0)
            Dim strSplitRow() As String = Split(AStrFilters(i), ",")
            If strSplitRow(0) = Trim(TsCboFilter.Text) Then
                StrSelFltr += Trim(TsCboFilter.Text) + Space(1)
                Dim intFilterIndex As Integer = 0
                ' Each matching line is read in triples after the name: N,a,b,c,d,e,f has upper
                ' bound 6, so j takes 1 and 4 and two rows are added. The field count after the
                ' name must be a multiple of three, or strSplitRow(k) runs past the end.
                For j As Integer = 1 To strSplitRow.GetUpperBound(0) Step 3
                    DgvQryFltrs.Rows.Add()
                    intFilterIndex = 0
                    For k As Integer = j To j + 2
                        DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(intFilterIndex).Value = strSplitRow(k)
                        intFilterIndex += 1
                    Next
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills TsCboSelections with the distinct values of the chosen parameter's column within the
    ''' date range, or over all dates when none is set, and shows the list. A File parameter returns
    ''' before the list is cleared.
    ''' </summary>
    Private Sub TsCboParameters_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If TsCboParameters.Text <> "" Then
            Dim ObjDtRange(1, 0) As Object
            Dim StrColName As String = ""
            Dim DtParamValue As Data.DataTable
            Dim StrParamQry As String


            ObjDtRange = GetDateRange(CboOptDateRange)
            Dim StrParamSelect As String = TsCboParameters.Text
            Select Case StrParamSelect
                Case "Tape Code"
                    StrColName = "tape"
                Case "Tape Name"
                    StrColName = "name"
                Case "Source"
                    StrColName = "source"
                Case "Spot Type"
                    StrColName = "cspotcode"
                Case "File"
                    Exit Sub
                Case Else
                    StrColName = "c" + LCase(TsCboParameters.Text)
            End Select

            TsCboSelections.Items.Clear()
            ' The tapedetl join is always present so that td.name is available for tape names;
            ' other parameters read from pt.
            StrParamQry = "SELECT DISTINCT " + IIf(StrColName = "name", "td.", "pt.") + StrColName + " FROM posttime AS pt LEFT JOIN tapedetl AS td ON td.tapecd = pt.tape AND td.startdate <= bcdate AND td.enddate >= bcdate"
            If CboOptDateRange.Items.Count <> 0 Then
                StrParamQry &= " WHERE bcdate >= '" & ObjDtRange(0, 0) & "' AND  bcdate <= '" & ObjDtRange(1, 0) & "'"
            End If
            DtParamValue = QueryDatabaseData(StrParamQry, _StrCORESQLCon, "SELECT", Nothing)
            ' When no values are found the list stays empty and its visibility is unchanged.
            If DtParamValue.Rows.Count <> 0 Then
                For i As Integer = 0 To DtParamValue.Rows.Count - 1
                    TsCboSelections.Items.Add(DtParamValue.Rows(i).Item(0).ToString)
                Next
                TsCboSelections.Visible = True
            End If
        End If
    End Sub

    Private Sub DataGrid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
    End Sub

    ''' <summary>
    ''' Returns a file row's values as text with each apostrophe doubled, ready for the quoted
    ''' placeholders of a filter template in SQL or a DataView filter; it's becomes it''s, and
    ''' Nothing or DBNull becomes empty text.
    ''' </summary>
    Private Function QuoteFilterValues(ByVal ObjVals() As Object) As Object()
        Dim AObjOut(ObjVals.Length - 1) As Object
        For k As Integer = 0 To ObjVals.Length - 1
            AObjOut(k) = Convert.ToString(ObjVals(k)).Replace("'", "''")
        Next
        Return AObjOut
    End Function

#End Region


End Class
