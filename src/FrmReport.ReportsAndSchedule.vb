' The code behind a report-setup and scheduling form. Choosing a report name rebuilds one
' collapsible parameter panel for each saved header. Saving reads those panels back in their
' control order to find or insert rpthdr rows, then records the report in rptdet and, when a map
' is chosen, its procedure in rptproc. A schedule grid holds one row per scheduled run: its Run
' button loads that row's settings into the form and calls BuildQuery, and the auto-run checkbox
' enables a timer after taking the longest row interval. The panel layout built on report
' selection and the save loop depend on each other's control order, and the add, run and timer
' handlers share the grid's column indexes.
Imports Nevron.UI.WinForm.Controls

Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' Rebuilds the parameter panels for the selected report. Its hdrindx column is a comma list of
    ''' rpthdr ids, and each id yields one NExpander whose rows sit 33 pixels apart: Header, then
    ''' Default Value, then one labelled control per option. Controls are added in a fixed order
    ''' (header checkbox, then label and value pairs) because the save handler reads values at every
    ''' second index starting from 2.
    ''' </summary>
    Private Sub CboRepName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboRepName.SelectedIndexChanged
        Dim DrwSlct() As DataRow
        Dim StrSlctCrtria() As String
        Dim intCtrlhgt As Integer
        Dim IntBoxLnth As Integer

        ' Panels left from a previous report are removed before building, so an empty name leaves
        ' the area cleared.
        If EbSelectParams.Controls.Count > 1 Then ClearExpander()
        If CboRepName.Text = "" Then Exit Sub

        ' Single quotes are doubled so that names containing them still match in the DataTable
        ' filter. The first matching row is used, and no match throws on DrwSlct(0).
        DrwSlct = DtRptDet.Select("rptname = '" & Replace(CboRepName.Text, "'", "''") & "'")
        StrSlctCrtria = Split(DrwSlct(0)("hdrindx").ToString, ",")
        TxtExportFilename.Text = DrwSlct(0)("filename").ToString
        CboFileType.Text = DrwSlct(0)("filetype").ToString

        For Indx As Integer = 0 To StrSlctCrtria.Length - 1
            intCtrlhgt = 35
            IntBoxLnth = 28
            Dim DrwSlctRptHdr() As DataRow
            Dim DrwSlctRptpar As DataRow
            Dim DrwSlctJnTbl() As DataRow

            ' The lookups chain: header id gives the header row, its paramid gives the parameter
            ' definition, and that definition's mapid gives the join-table row whose display text
            ' starts the panel title.
            DrwSlctRptHdr = DtRptHdr.Select("tblid = " & StrSlctCrtria(Indx))
            DrwSlctRptpar = DtRptParams.Select("tblid = '" & DrwSlctRptHdr(0)("paramid").ToString & "'")(0)
            DrwSlctJnTbl = DtRptTblJoin.Select("tblid = '" & DrwSlctRptpar("mapid").ToString & "'")

            'Header Checkbox Function
            Dim ChkHeader = New CheckBox With {.Text = "", .Top = 5, .Left = 335, .AutoSize = True}
            AddHandler ChkHeader.CheckStateChanged, AddressOf CheckBox_CheckedChanged

            'Expander Properties
            Dim ExpParam As NExpander = New NExpander With {.Text = DrwSlctJnTbl(0)("disptext").ToString & "-" & DrwSlctRptpar("disptext").ToString, .Animate = False, .Tag = DrwSlctRptpar("tblid").ToString}
            With ExpParam
                AddHandler .StateChanged, AddressOf Expander_StateChanged
                .Controls.Add(ChkHeader)
            End With

            ' ctrlname and ctrltype are parallel semicolon lists. Entries 0 and 1 stand for the
            ' Header and Default Value rows built just below, so option controls start at index 2.
            Dim StrSlctOptns() As String = Split(DrwSlctRptpar("ctrlname").ToString, ";")
            Dim StrSlctVarTyp() As String = Split(DrwSlctRptpar("ctrltype").ToString, ";")

            Dim Lbl1 As New Label With {.Name = "LblHeader", .Text = "Header", .Top = intCtrlhgt, .Left = 15, .AutoSize = True}
            intCtrlhgt = intCtrlhgt + 33
            Dim IntLblWdth As Integer = Lbl1.Width + 15
            ' Txt1 belongs on the row above Default Value. intCtrlhgt has already moved down 33,
            ' so Top is taken back by 33, giving 35 while Default Value sits at 68. Both text
            ' boxes align to the Header label's width.
            Dim Txt1 As New TextBox With {.Name = "TxtHeader", .Text = DrwSlctRptHdr(0)("hdrval").ToString, .Top = intCtrlhgt - 33, .Left = IntLblWdth, .Width = 200}
            IntBoxLnth = IntBoxLnth + 28

            Dim Lbl2 As New Label With {.Name = "LblDefVal", .Text = "Default Value", .Top = intCtrlhgt, .Left = 15, .AutoSize = True}
            Dim Txt2 As New TextBox With {.Name = "TxtDefVal", .Text = DrwSlctRptHdr(0)("defval").ToString, .Top = intCtrlhgt, .Left = IntLblWdth, .Width = 200}

            AddHandler Txt1.MouseHover, AddressOf TextBoxMouseHover
            AddHandler Txt2.MouseHover, AddressOf TextBoxMouseHover

            'Add Controls
            ExpParam.Controls.Add(Lbl1)
            ExpParam.Controls.Add(Txt1)
            ExpParam.Controls.Add(Lbl2)
            ExpParam.Controls.Add(Txt2)

            ' Option Indy reads header column "opt" & (Indy - 1), so index 2 shows opt1 and index
            ' 3 shows opt2. With four ctrlname entries the option rows sit at 101 and 134, and the
            ' panel height becomes 134 + 35 = 169.
            For Indy As Integer = 2 To StrSlctOptns.Length - 1
                intCtrlhgt = intCtrlhgt + 33
                IntBoxLnth = IntBoxLnth + 28

                Dim Lbly = New Label With {.Text = StrSlctOptns(Indy), .Top = intCtrlhgt, .Left = 15, .AutoSize = True}
                Dim IntLblWdth2 As Integer = Lbly.Width + 15
                ExpParam.Controls.Add(Lbly)

                Dim CtlOption As Control

                Select Case StrSlctVarTyp(Indy)
                    Case "TB"
                        CtlOption = New TextBox With {.Text = DrwSlctRptHdr(0)("opt" & Trim(Indy - 1)).ToString, .Top = intCtrlhgt, .Left = IntLblWdth2, .Width = 200}
                    Case "CB"
                        ' CBool needs the stored option to be text such as "True" or "False",
                        ' which is what the save handler writes from Checked.ToString.
                        Dim ChkBox = New CheckBox With {.Top = intCtrlhgt, .Left = IntLblWdth2, .Width = 200, .Checked = CBool(DrwSlctRptHdr(0)("opt" & Trim(Indy - 1)))}
                        AddHandler ChkBox.CheckStateChanged, AddressOf CheckBox_CheckedChanged
                        CtlOption = ChkBox
                    Case "QRY"
                        Dim CboBox As New ComboBox With {.Text = "", .Top = intCtrlhgt, .Left = IntLblWdth2, .Width = 200, .Sorted = True}
                        Dim DtPrjQry As DataRowCollection
                        Dim StrDBQry As String

                        ' Lists every distinct value of the join column from the query table on
                        ' the core connection. The stored option is then set as the combo's text,
                        ' even if it is not among the items.
                        StrDBQry = "SELECT DISTINCT " & DrwSlctRptpar("joinparam").ToString & " FROM " & DrwSlctRptpar("qrytbl").ToString & " AS " & DrwSlctRptpar("tblalis").ToString
                        DtPrjQry = ModFunc.QueryDatabaseData(StrDBQry, ModSubMain._StrCORESQLCon, "SELECT", Nothing).Rows
                        For QryRows As Integer = 0 To DtPrjQry.Count - 1
                            CboBox.Items.Add(DtPrjQry(QryRows)(0).ToString)
                        Next
                        CboBox.Text = DrwSlctRptHdr(0)("opt" & Trim(Indy - 1)).ToString
                        AddHandler CboBox.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                        CtlOption = CboBox
                    Case "CKB"
                        Dim IntItmCnt As Integer = 0
                        Dim ChkBox = New CheckedListBox With {.Text = "", .Top = intCtrlhgt, .Left = IntLblWdth2, .Width = 200, .Sorted = True}
                        Dim DtPrjQry As DataRowCollection
                        Dim StrDBQry As String
                        Dim StrItmTxt() As String

                        StrDBQry = "SELECT DISTINCT " & DrwSlctRptpar("joinparam").ToString & " FROM " & DrwSlctRptpar("qrytbl").ToString & " AS " & DrwSlctRptpar("tblalis").ToString
                        DtPrjQry = ModFunc.QueryDatabaseData(StrDBQry, ModSubMain._StrCORESQLCon, "SELECT", Nothing).Rows
                        ' Saved selections are a semicolon list. IntItmCnt only advances on a
                        ' match, so stored values are checked only while they come up in the same
                        ' order as the query rows. A stored value that the query never returns at
                        ' that point stops all later ones from being checked.
                        StrItmTxt = Split(DrwSlctRptHdr(0)("opt" & Trim(Indy - 1)).ToString, ";")
                        For QryRows As Integer = 0 To DtPrjQry.Count - 1
                            ChkBox.Items.Add(DtPrjQry(QryRows)(0).ToString)
                            If StrItmTxt.Length > IntItmCnt Then
                                If StrItmTxt(IntItmCnt) = DtPrjQry(QryRows)(0).ToString Then
                                    ' The list is Sorted, so the item's index is looked up after
                                    ' insertion rather than taken from QryRows.
                                    ChkBox.SetItemCheckState(ChkBox.Items.IndexOf(DtPrjQry(QryRows)(0).ToString), CheckState.Checked)
                                    IntItmCnt = IntItmCnt + 1
                                End If
                            End If
                        Next
                        CtlOption = ChkBox
                        ' The checked list box is taller than one row, so the next row moves down
                        ' an extra 100 pixels.
                        intCtrlhgt = intCtrlhgt + 100

                    Case Else
                        Dim CboBox As New ComboBox With {.Text = "", .Top = intCtrlhgt, .Left = IntLblWdth2, .Width = 200}
                        ' Without fixed opts, the items and Tag come from the program-details row
                        ' whose type equals this control's type code. The first selection then
                        ' depends on vartype: 2 for DATE and INT, 4 for DBL, else 0. The stored
                        ' option text set afterwards overrides that selection.
                        If DrwSlctRptpar("opts").ToString = "" Then
                            Dim DrwPrgDet As DataRow

                            DrwPrgDet = ModSubMain._DtPrgDet.Select("type = '" & StrSlctVarTyp(Indy) & "'")(0)
                            CboBox.Items.AddRange(Split(DrwPrgDet("disptext").ToString, ";"))
                            CboBox.Tag = DrwPrgDet("prgcnst").ToString
                            Select Case DrwSlctRptpar("vartype").ToString
                                Case "DATE"
                                    CboBox.SelectedIndex = 2
                                Case "INT"
                                    CboBox.SelectedIndex = 2
                                Case "DBL"
                                    CboBox.SelectedIndex = 4
                                Case Else
                                    CboBox.SelectedIndex = 0
                            End Select
                        Else
                            CboBox.Items.AddRange(Split(DrwSlctRptpar("opts").ToString, ";"))
                            CboBox.SelectedIndex = 0
                        End If
                        CboBox.Text = DrwSlctRptHdr(0)("opt" & Trim(Indy - 1)).ToString
                        AddHandler CboBox.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                        CtlOption = CboBox
                End Select
                ExpParam.Controls.Add(CtlOption)
            Next

            ' The height covers the last row plus 35 pixels, and every panel starts collapsed.
            ExpParam.Height = intCtrlhgt + 35
            ExpParam.State = ExpanderState.Collapsed
            EbSelectParams.Controls.Add(ExpParam)
        Next

    End Sub
    ''' <summary>
    ''' Also called by the schedule grid's Run button after it loads a row's map name.
    ''' </summary>
    Private Sub CboMapName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMapName.SelectedIndexChanged
        SetProcType()
    End Sub
    ''' <summary>
    ''' When auto-run is switched on, the largest grid column 3 value is taken as minutes and turned
    ''' into milliseconds: rows of 5 and 15 give 15 × 60000 = 900000. Switching off only disables
    ''' the timer.
    ''' </summary>
    Private Sub ChkRunActive_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRunActive.CheckedChanged
        If ChkRunActive.Checked = True Then
            IntMaxTmrInval = 0
            For Indx As Integer = 0 To DgvSchedule.RowCount - 1
                If IntMaxTmrInval < Val(DgvSchedule.Item(3, Indx).Value) Then
                    IntMaxTmrInval = Val(DgvSchedule.Item(3, Indx).Value)
                End If
            Next
            IntMaxTmrInval = IntMaxTmrInval * 60000
        End If

        TmrAutoProcess.Enabled = ChkRunActive.Checked
    End Sub
    ''' <summary>
    ''' This is the same query routine the schedule Run button calls while BolRunSchd is True.
    ''' </summary>
    Private Sub CmdProcess_Click(sender As Object, e As EventArgs) Handles CmdProcess.Click
        BuildQuery()
    End Sub
    ''' <summary>
    ''' Saves only when both the report name and the export file name are filled and the panel area
    ''' holds at least one control. Each panel becomes one rpthdr row, reused if an identical row
    ''' exists and inserted otherwise, and the resulting ids form the comma list stored as hdrindx.
    ''' </summary>
    Private Sub CmdSaveProc_Click(sender As Object, e As EventArgs) Handles CmdSaveProc.Click
        Dim IntRptId As Integer = -1
        Dim IntParRow As Integer = 1
        ' Thirteen column names in the same order as StrHdrParam: paramid, then header, default
        ' and opt1 to opt10.
        Dim StrFldList() As String = Split("paramid,hdrval,defval,opt1,opt2,opt3,opt4,opt5,opt6,opt7,opt8,opt9,opt10", ",")

        Dim StrHdrList As String = ""
        Dim StrSQLCmd As String = ""
        Dim DrwsRptDet() As DataRow

        If Not CboRepName.Text = "" And Not TxtExportFilename.Text = "" Then
            If Not EbSelectParams.Controls.Count = 0 Then
                For IL As Integer = 0 To EbSelectParams.Controls.Count - 1
                    IntParRow = 1
                    ' Only children whose type name contains "Expander" are read, so other
                    ' controls in the panel area are skipped.
                    If InStr(EbSelectParams.Controls(IL).GetType.ToString, "Expander") Then
                        Dim ExParam As NExpander

                        Dim StrHdrParam(0 To 12) As String
                        ClearStringArray(StrHdrParam, "")
                        Dim DrwParames As DataRow

                        ExParam = EbSelectParams.Controls(IL)

                        ' The panel's Tag is the parameter tblid set when it was built, and that
                        ' id becomes the paramid column.
                        DrwParames = DtRptParams.Select("tblid = " & ExParam.Tag)(0)
                        StrHdrParam(0) = DrwParames("tblid")

                        Dim DtHdrMatch As DataTable

                        ' Value controls sit at indexes 2, 4, 6 and so on, because the header
                        ' checkbox is at 0 and each value follows its label. Index 2 fills hdrval,
                        ' 4 fills defval, and 6 onward fill opt1, opt2 and the rest.
                        For ILX As Integer = 2 To ExParam.Controls.Count - 1 Step 2
                            ' The "Checked" test must come before "Check", since a
                            ' CheckedListBox's type name also contains "Check". Checked items are
                            ' joined with semicolons, the format the panel builder splits when
                            ' restoring.
                            If InStr(ExParam.Controls(ILX).GetType.ToString, "Checked") Then
                                Dim ChkLst As CheckedListBox
                                Dim IteTxts As CheckedListBox.CheckedItemCollection
                                ChkLst = ExParam.Controls(ILX)
                                IteTxts = ChkLst.CheckedItems
                                For LIst As Integer = 0 To IteTxts.Count - 1
                                    StrHdrParam(IntParRow) = StrHdrParam(IntParRow) & IteTxts(LIst).ToString & ";"
                                Next
                                If Len(StrHdrParam(IntParRow)) > 0 Then
                                    StrHdrParam(IntParRow) = StrHdrParam(IntParRow).Substring(0, Len(StrHdrParam(IntParRow)) - 1)
                                End If
                            ElseIf InStr(ExParam.Controls(ILX).GetType.ToString, "Check") Then
                                Dim ChkBox As CheckBox
                                ChkBox = ExParam.Controls(ILX)
                                StrHdrParam(IntParRow) = ChkBox.Checked.ToString
                            Else
                                StrHdrParam(IntParRow) = ExParam.Controls(ILX).Text
                            End If
                            IntParRow = IntParRow + 1
                        Next

                        ' Looks for an rpthdr row equal in all 13 columns, so a header is reused
                        ' only when every value matches.
                        StrSQLCmd = "SELECT * FROM rpthdr WHERE "

                        For IL1 As Integer = 0 To StrHdrParam.Length - 1
                            StrSQLCmd = StrSQLCmd & StrFldList(IL1) & " = '" & SqlEsc(StrHdrParam(IL1)) & "' AND "
                        Next

                        ' Drops the final "AND " (four characters) and leaves the trailing space
                        ' in place.
                        StrSQLCmd = StrSQLCmd.Substring(0, Len(StrSQLCmd) - 4)

                        DtHdrMatch = QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)

                        If DtHdrMatch.Rows.Count = 0 Then
                            StrSQLCmd = String.Format("INSERT INTO rpthdr (paramid,hdrval,defval,opt1,opt2,opt3,opt4,opt5,opt6,opt7,opt8,opt9,opt10) " &
                                                      "VALUES({0},'{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}','{10}','{11}','{12}')", Array.ConvertAll(StrHdrParam, New Converter(Of String, String)(AddressOf SqlEsc)))

                            ' paramid goes in unquoted as {0}, and every value is escaped first.
                            ' The new header's id is then read back as the largest tblid in
                            ' rpthdr.
                            QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)

                            StrSQLCmd = "SELECT MAX(tblid) FROM rpthdr"
                            StrHdrList = StrHdrList & QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)(0)(0).ToString & ","
                        Else
                            StrHdrList = StrHdrList & DtHdrMatch(0)("tblid").ToString & ","
                        End If
                    End If
                Next

                'Save query fields selected here
                StrHdrList = StrHdrList.Substring(0, Len(StrHdrList) - 1)
                'Save report details after header has been saved
                DrwsRptDet = DtRptDet.Select("rptname = '" & Replace(CboRepName.Text, "'", "''") & "'")
                ' An existing report keeps its tblid and its rptdet row is not changed. Only a new
                ' name inserts a row and then reads back the largest tblid.
                If DrwsRptDet.Count <> 0 Then
                    IntRptId = CInt(DrwsRptDet(0)("tblid"))
                Else
                    Dim StrRptDet(0 To 3) As String

                    StrRptDet(0) = CboRepName.Text
                    StrRptDet(1) = CboFileType.Text
                    StrRptDet(2) = TxtExportFilename.Text
                    StrRptDet(3) = StrHdrList
                    StrSQLCmd = String.Format("INSERT INTO rptdet (rptname,filetype,filename,hdrindx) VALUES('{0}','{1}','{2}','{3}')", Array.ConvertAll(StrRptDet, New Converter(Of String, String)(AddressOf SqlEsc)))
                    QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)

                    StrSQLCmd = "SELECT MAX(tblid) FROM rptdet"
                    IntRptId = CInt(QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)(0)(0))
                End If

                ' The procedure row is keyed by map name: an existing row for that map is updated
                ' in place, otherwise a new one is inserted. rptid is the only value written
                ' unquoted.
                If Not CboMapName.Text = "" Then
                    'Save procedure
                    Dim StrProcVar(0 To 11) As String
                    ' Trim turns the integer id into text for the string array.
                    StrProcVar(0) = Trim(IntRptId)
                    StrProcVar(1) = CboMapName.Text
                    StrProcVar(2) = TsCboFilter.Text
                    StrProcVar(3) = CboFileType.Text
                    StrProcVar(4) = TxtExportFilename.Text
                    StrProcVar(5) = StrHdrList
                    StrProcVar(6) = NudOptPrevDays.Value.ToString
                    StrProcVar(7) = NudOptCountDays.Value.ToString
                    StrProcVar(8) = NudOptPrevWeeks.Value.ToString
                    StrProcVar(9) = NudCountOptWeeks.Value.ToString
                    StrProcVar(10) = NudOptMaxRecs.Value.ToString
                    StrProcVar(11) = CboTimeZone.Text

                    StrSQLCmd = "SELECT * FROM rptproc WHERE mapname = " & "'" & SqlEsc(CboMapName.Text) & "'"

                    Dim DtRptProc As DataTable = QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)

                    If DtRptProc.Rows.Count = 0 Then
                        StrSQLCmd = String.Format("INSERT INTO rptproc (rptid,mapname,fltrname,filetype,filename,hdrindx,prevdays,cntdays,prevweeks,cntweeks,rsltmax,tz) " &
                                                  "VALUES ({0},'{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}','{10}','{11}')", Array.ConvertAll(StrProcVar, New Converter(Of String, String)(AddressOf SqlEsc)))
                    Else
                        StrSQLCmd = String.Format("UPDATE rptproc SET rptid = {0},mapname = '{1}',fltrname = '{2}',filetype = '{3}',filename = '{4}',hdrindx = '{5}',prevdays = '{6}',cntdays = '{7}',prevweeks = '{8}',cntweeks = '{9}',rsltmax = '{10}',tz = '{11}' WHERE tblid = " & DtRptProc.Rows(0)("tblid").ToString, Array.ConvertAll(StrProcVar, New Converter(Of String, String)(AddressOf SqlEsc)))
                    End If

                    QueryDatabaseData(StrSQLCmd, _StrDADSQLCon, "SELECT", Nothing)

                End If
                InitControls()
            Else

            End If
        Else

        End If
    End Sub
    Private Sub CmdShowDateDlg_Click(sender As Object, e As EventArgs) Handles CmdShowDateDlg.Click
        'Show the calendar selection screen as a custom dialog
        My.Forms.CFrmDateRange.ShowAsDialog(Me, NuiPanel7, CboOptDateRange)

    End Sub
    ''' <summary>
    ''' Empties the date ranges that CmdAddSchd copies into a new schedule row.
    ''' </summary>
    Private Sub CmdDeleteDates_Click(sender As Object, e As EventArgs) Handles CmdDeleteDates.Click
        CboOptDateRange.Items.Clear()
    End Sub
    ''' <summary>
    ''' Adds one schedule row from the current form values, and needs a map, a save directory and at
    ''' least one checked day. The Run button and the auto-run switch read these column positions
    ''' back: 3 is the timer value, 6 the map, 8 the date ranges, 15 the directory, 16 the filter,
    ''' and 17 and 18 the send type and target.
    ''' </summary>
    Private Sub CmdAddSchd_Click(sender As Object, e As EventArgs) Handles CmdAddSchd.Click
        If CboMapName.Text = "" Or TxtSaveDirectory.Text = "" Or ClstDays.CheckedItems.Count = 0 Then
            MsgBox("Missing parameters, ", vbOKOnly + vbInformation, "GARDEZO Information Message")
            Exit Sub
        End If

        Dim RowNew As Integer
        RowNew = DgvSchedule.Rows.Add
        With DgvSchedule.Rows(RowNew)
            Dim ButtonCell As DataGridViewButtonCell = DirectCast(.Cells(0), DataGridViewButtonCell)
            ButtonCell.Value = "Run"
            'Change checkbox True/false
            Dim ChkBoxCell As DataGridViewCheckBoxCell = DirectCast(.Cells(1), DataGridViewCheckBoxCell)
            ' New rows start enabled, and the Run button only acts on rows whose column 1 is True.
            ChkBoxCell.Value = True
            .Cells(2).Value = Trim(NudOptMaxRecs.Value)
            .Cells(3).Value = Trim(NudTimer.Value)
            .Cells(4).Value = "Never"
            .Cells(5).Value = "Pending"
            .Cells(6).Value = CboMapName.Text
            Dim dgvComboCell As DataGridViewComboBoxCell = DirectCast(.Cells(7), DataGridViewComboBoxCell)
            AddDgvComboItemsFromClst(dgvComboCell, ClstDays.CheckedItems)
            Dim dgvComboDate As DataGridViewComboBoxCell = DirectCast(.Cells(8), DataGridViewComboBoxCell)
            AddDgvComboItemsFromCbo(dgvComboDate, CboOptDateRange)

            .Cells(9).Value = Trim(NudOptPrevDays.Value)
            .Cells(10).Value = Trim(NudOptCountDays.Value)
            .Cells(11).Value = Trim(NudOptPrevWeeks.Value)
            .Cells(12).Value = Trim(NudCountOptWeeks.Value)
            .Cells(13).Value = TxtStartTime.Text
            .Cells(14).Value = TxtEndTime.Text
            .Cells(15).Value = TxtSaveDirectory.Text
            .Cells(16).Value = TsCboFilter.Text
            .Cells(17).Value = ""
            .Cells(18).Value = ""
        End With

    End Sub
    Private Sub CmdShowDir_Click(sender As Object, e As EventArgs) Handles CmdShowDir.Click
        SetDirectory(Me, TxtSaveDirectory, "_open")
    End Sub
    ''' <summary>
    ''' Only column 0's Run button acts, and only for an enabled row. The row's map and filter are
    ''' loaded first, then its option values, then BuildQuery runs with BolRunSchd True. Finally the
    ''' row is stamped with today's date and marked Complete.
    ''' </summary>
    Private Sub DgvSchedule_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvSchedule.CellContentClick
        If e.ColumnIndex = 0 Then
            Dim row As DataGridViewRow = DgvSchedule.Rows(e.RowIndex)
            If row.Cells(1).Value = True Then
                BolRunSchd = True
                CboMapName.Text = row.Cells(6).Value
                SetProcType()
                CboOptDateRange.Items.Clear()
                ' The filter name is blanked and the filter grid cleared before the row's filter
                ' name is set.
                TsCboFilter.Text = ""
                DgvQryFltrs.Rows.Clear()
                StrLastFilter = ""
                TsCboFilter.Text = row.Cells(16).Value
                ' Applied as the timer applies it: Mono's combo keeps the name picked last through the
                ' clearing above, so setting that name again raises no change.
                SetFilters()

                ' Assigning a NumericUpDown Value throws if the stored value lies outside the
                ' control's range.
                NudOptMaxRecs.Value = row.Cells(2).Value
                Dim dgvComboCell As DataGridViewComboBoxCell = DirectCast(row.Cells(7), DataGridViewComboBoxCell)
                Dim dgvComboDate As DataGridViewComboBoxCell = DirectCast(row.Cells(8), DataGridViewComboBoxCell)

                ' The row's date ranges replace those cleared above, item by item.
                For IntUpDt As Integer = 0 To dgvComboDate.Items.Count - 1
                    CboOptDateRange.Items.Add(dgvComboDate.Items(IntUpDt))
                Next

                NudOptPrevDays.Value = row.Cells(9).Value
                NudOptCountDays.Value = row.Cells(10).Value
                NudOptPrevWeeks.Value = row.Cells(11).Value
                NudCountOptWeeks.Value = row.Cells(12).Value
                StrSaveDir = row.Cells(15).Value
                StrSendType = row.Cells(17).Value
                StrSendTo = row.Cells(18).Value

                BuildQuery()
                ' The last-run column holds the date in year-month-day form.
                row.Cells(4).Value = Format(Now, "yyyy-MM-dd")
                row.Cells(5).Value = "Complete"
                BolRunSchd = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Every parameter panel shares this handler. On any expand or collapse, the first control of
    ''' each panel-area child after the first one is made visible again; for panels built by the
    ''' report handler, that control is the header checkbox.
    ''' </summary>
    Private Sub Expander_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        For ILX As Integer = 0 To EbSelectParams.Controls.Count - 1
            If ILX > 0 Then
                EbSelectParams.Controls(ILX).Controls(0).Visible = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Escapes text for single-quoted SQL literals by doubling backslashes and single quotes, so
    ''' a'b\c becomes a''b\\c. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlEsc(ByVal StrVal As String) As String
        If StrVal Is Nothing Then Return ""
        Return StrVal.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
