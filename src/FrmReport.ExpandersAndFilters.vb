' Builds the report form's parameter panel from in-memory tables, and clears it again. When a map
' name is chosen, SetProcType reads its row in DtRptProc, fills the export, time-zone and
' date-range settings, and loads that map's filter set through SetFilters. It then builds one
' expander per header index by chaining DtRptHdr to DtRptParams to DtRptTblJoin. Each expander's
' Tag holds its DtRptParams tblid, and the combo handler reads it back to find the same row.
' StrLastFilter is shared by SetFilters and ClearControls, so a filter set loads once until the
' form is cleared.
Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub ClearExpander()
        ' Runs backwards because disposing a child removes it from Controls, which would shift
        ' later indexes under a forward loop. Only children whose type name contains "Expand" are
        ' disposed.
        For Idx = EbSelectParams.Controls.Count - 1 To 0 Step -1
            If InStr(EbSelectParams.Controls(Idx).GetType.ToString, "Expand") Then EbSelectParams.Controls(Idx).Dispose()
        Next
    End Sub
    Private Sub ClearControls()
        CboMapName.Text = ""
        CboRepName.Text = ""
        ClearExpander()
        CboFileType.Text = ""
        TxtExportFilename.Text = ""
        ' The date-range combo loses its item list here, not just its text.
        CboOptDateRange.Items.Clear()
        TsCboExpression.Text = ""
        TsCboFilter.Text = ""
        TsCboParameters.Text = ""
        TsTxtValue.Text = ""
        DgvQryFltrs.Rows.Clear()
        ' Resetting StrLastFilter lets SetFilters load the same filter name again after a clear;
        ' without it, SetFilters would return early.
        StrLastFilter = ""
    End Sub

    Private Sub SetProcType()
        ' Existing expanders are removed only when the panel holds more than one child control.
        If EbSelectParams.Controls.Count > 1 Then ClearExpander()
        If CboMapName.Text = "" Then Exit Sub

        ' Apostrophes are doubled so that a name like Q1's stays a valid filter literal. Row 0 is
        ' read directly, so a map name missing from DtRptProc throws here.
        Dim ARowProc() As DataRow = DtRptProc.Select("mapname = '" & Replace(CboMapName.Text, "'", "''") & "'")
        ' hdrindx is a comma list of DtRptHdr ids. For example, "3,7" builds two expanders, in
        ' that order.
        Dim AStrHdrIndx() As String = Split(ARowProc(0).Item("hdrindx").ToString, ",")
        ' The filter name must be set before SetFilters, because SetFilters reads
        ' TsCboFilter.Text.
        TsCboFilter.Text = ARowProc(0).Item("fltrname").ToString
        SetFilters()
        TxtExportFilename.Text = ARowProc(0).Item("filename").ToString
        CboFileType.Text = ARowProc(0).Item("filetype").ToString
        ' The stored values are assigned to NumericUpDown controls, so a value outside a control's
        ' Minimum..Maximum range throws.
        NudCountOptWeeks.Value = ARowProc(0).Item("cntweeks")
        NudOptPrevWeeks.Value = ARowProc(0).Item("prevweeks")
        NudOptCountDays.Value = ARowProc(0).Item("cntdays")
        NudOptPrevDays.Value = ARowProc(0).Item("prevdays")
        NudOptMaxRecs.Value = ARowProc(0).Item("rsltmax")
        CboTimeZone.Text = ARowProc(0).Item("tz").ToString

        For Idx = 0 To AStrHdrIndx.Length - 1
            ' YLoc and BoxDist reset for each expander, so every expander lays out rows from its
            ' own top.
            Dim YLoc As Integer = 35, BoxDist As Integer = 28
            ' Only this lookup compares tblid unquoted. The next two compare it as a quoted
            ' string.
            Dim ARowHdr() As DataRow = DtRptHdr.Select("tblid = " & AStrHdrIndx(Idx))
            Dim ARowParam() As DataRow = DtRptParams.Select("tblid = '" & ARowHdr(0).Item("paramid").ToString & "'")
            Dim ARowJoin() As DataRow = DtRptTblJoin.Select("tblid = '" & ARowParam(0).Item("mapid").ToString & "'")

            Dim CkHeader As New CheckBox With {.Text = "", .Top = 5, .Left = 335, .AutoSize = True}
            AddHandler CkHeader.CheckStateChanged, AddressOf CheckBox_CheckedChanged

            Dim ExpParam As New Nevron.UI.WinForm.Controls.NExpander With {.Text = ARowJoin(0).Item("disptext").ToString & "-" & ARowParam(0).Item("disptext").ToString, _
                                         .Animate = False, .Tag = ARowParam(0).Item("tblid").ToString}
            With ExpParam
                AddHandler .StateChanged, AddressOf Expander_StateChanged
                .Controls.Add(CkHeader)
                ' ctrlname and ctrltype are parallel ";" lists, where the same index gives a
                ' prompt and its control type.
                Dim PNames() As String = Split(ARowParam(0).Item("ctrlname").ToString, ";")
                Dim Ctrls() As String = Split(ARowParam(0).Item("ctrltype").ToString, ";")

                Dim LblHdr As New Label With {.Name = "LblHeader", .Text = "Header", .Top = YLoc, .Left = 15, .AutoSize = True}
                Dim TxtHdr As New TextBox With {.Name = "TxtHeader", .Text = ARowHdr(0).Item("hdrval").ToString, _
                                                .Top = YLoc, .Left = LblHdr.Width + 15, .Width = 200}
                ' Each row sits 33 pixels below the one before it.
                YLoc += 33
                BoxDist += 28

                Dim LblDef As New Label With {.Name = "LblDefVal", .Text = "Default Value", .Top = YLoc, .Left = 15, .AutoSize = True}
                ' The default-value box is placed from LblHdr's width, so it lines up under the
                ' header box.
                Dim TxtDef As New TextBox With {.Name = "TxtDefVal", .Text = ARowHdr(0).Item("defval").ToString, _
                                                .Top = YLoc, .Left = LblHdr.Width + 15, .Width = 200}

                AddHandler TxtHdr.MouseHover, AddressOf TextBoxMouseHover
                AddHandler TxtDef.MouseHover, AddressOf TextBoxMouseHover
                .Controls.Add(LblHdr)
                .Controls.Add(TxtHdr)
                .Controls.Add(LblDef)
                .Controls.Add(TxtDef)

                ' Entries 0 and 1 are skipped, and prompts start at index 2. A prompt at Idy reads
                ' its saved value from column "opt" & (Idy - 1), so Idy 2 reads opt1.
                For Idy = 2 To PNames.Length - 1
                    YLoc += 33
                    BoxDist += 28
                    Dim LblPrompt As New Label With {.Text = PNames(Idy), .Top = YLoc, .Left = 15, .AutoSize = True}
                    Dim ControlWidth As Integer = LblPrompt.Width + 15
                    .Controls.Add(LblPrompt)

                    Dim ctrl As Control
                    Select Case Ctrls(Idy)
                        Case "TB"
                            ctrl = New TextBox With {.Text = ARowHdr(0).Item("opt" & Trim(Idy - 1)).ToString, _
                                                     .Top = YLoc, .Left = ControlWidth, .Width = 200}
                        Case "CB"
                            ' The opt column is converted to Boolean, so a DBNull or non-boolean
                            ' text there throws InvalidCastException.
                            Dim CkParam As New CheckBox With {.Top = YLoc, .Left = ControlWidth, .Width = 200, _
                                                     .Checked = ARowHdr(0).Item("opt" & Trim(Idy - 1))}
                            AddHandler CkParam.CheckStateChanged, AddressOf CheckBox_CheckedChanged
                            ctrl = CkParam
                        Case "QRY"
                            Dim CboParam As New ComboBox With {.Text = "", .Top = YLoc, .Left = ControlWidth, .Width = 200, .Sorted = True}
                            ' With joinparam "code", qrytbl "T" and tblalis "t", this builds
                            ' "SELECT DISTINCT code FROM T AS t".
                            Dim StrSql As String = "SELECT DISTINCT " & ARowParam(0).Item("joinparam").ToString & _
                                                                " FROM " & ARowParam(0).Item("qrytbl").ToString & _
                                                                " AS " & ARowParam(0).Item("tblalis").ToString
                            Dim ADtCoreParam As DataTable = QueryDatabaseData(StrSql, _StrCORESQLCon, "SELECT", Nothing)
                            With ADtCoreParam.Rows
                                For idz = 0 To .Count - 1
                                    ' Only the first column of each returned row becomes a choice.
                                    CboParam.Items.Add(ADtCoreParam.Rows(idz).Item(0).ToString)
                                Next
                                ' The saved value is set after the items are loaded, and it shows
                                ' even when it is not among them.
                                CboParam.Text = ARowHdr(0).Item("opt" & Trim(Idy - 1)).ToString
                            End With
                            AddHandler CboParam.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                            ctrl = CboParam
                        Case "CKB"
                            Dim CtrlList As New CheckedListBox With {.Text = "", .Top = YLoc, .Left = ControlWidth, .Width = 200, .Sorted = True, .CheckOnClick = True}
                            Dim StrSql As String = "SELECT DISTINCT " & ARowParam(0).Item("joinparam").ToString & _
                                                                " FROM " & ARowParam(0).Item("qrytbl").ToString & _
                                                                " AS " & ARowParam(0).Item("tblalis").ToString
                            Dim ADtCoreParam As DataTable = QueryDatabaseData(StrSql, _StrCORESQLCon, "SELECT", Nothing)
                            ' Saved checks come from the prompt's own opt column. CountPos
                            ' moves on only after a match, so saved values are matched in the
                            ' order the query returns rows. For rows A,B,C, "A;C" matches both,
                            ' but "C;A" matches only C.
                            Dim AItemCount() As String = Split(ARowHdr(0).Item("opt" & Trim(Idy - 1)).ToString, ";")
                            Dim CountPos As Integer = 0
                            With ADtCoreParam.Rows
                                For idz = 0 To .Count - 1
                                    CtrlList.Items.Add(ADtCoreParam.Rows(idz).Item(0).ToString)
                                    If AItemCount.Length > CountPos Then
                                        If AItemCount(CountPos) = ADtCoreParam.Rows(idz).Item(0).ToString Then
                                            CtrlList.SetItemCheckState(CtrlList.Items.IndexOf(ADtCoreParam.Rows(idz).Item(0).ToString), CheckState.Checked)
                                            CountPos += 1
                                        End If
                                    End If
                                Next
                                ctrl = CtrlList
                                ' The checked list is taller than a single-line box, so 100 extra
                                ' pixels push the next prompt below it.
                                YLoc += 100
                            End With
                        Case Else
                            Dim CboParam As New ComboBox With {.Text = "", .Top = YLoc, .Left = ControlWidth, .Width = 200}
                            If ARowParam(0).Item("opts").ToString = "" Then
                                ' When the parameter has no opts list, the choices come from the
                                ' _DtPrgDet row whose type equals the control code. Its prgcnst
                                ' list goes to Tag.
                                Dim ARowPrgDet As DataRow = _DtPrgDet.Select("type = '" & Ctrls(Idy) & "'")(0)
                                CboParam.Items.AddRange(Split(ARowPrgDet.Item("disptext").ToString, ";"))
                                CboParam.Tag = ARowPrgDet.Item("prgcnst").ToString
                                Select Case ARowParam(0).Item("vartype").ToString
                                    Case "DATE"
                                        ' The starting selection depends on vartype: DATE and INT
                                        ' pick item 2, DBL picks item 4, and anything else picks
                                        ' item 0. The list must be long enough, or SelectedIndex
                                        ' throws.
                                        CboParam.SelectedIndex = 2
                                    Case "INT"
                                        CboParam.SelectedIndex = 2
                                    Case "DBL"
                                        CboParam.SelectedIndex = 4
                                    Case Else
                                        CboParam.SelectedIndex = 0
                                End Select
                            Else
                                CboParam.Items.AddRange(Split(ARowParam(0).Item("opts").ToString, ";"))
                                CboParam.SelectedIndex = 0
                            End If
                            ' The saved opt text then replaces the default. If that text matches
                            ' an item, the ComboBox selects it.
                            CboParam.Text = ARowHdr(0).Item("opt" & Trim(Idy - 1)).ToString
                            AddHandler CboParam.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                            ctrl = CboParam
                    End Select
                    .Controls.Add(ctrl)

                Next
                ' The expander height is the last row's top plus 35, so the bottom row stays
                ' inside.
                .Height = YLoc + 35
                .State = Nevron.UI.WinForm.Controls.ExpanderState.Expanded
                ' The expander is added to the panel only after all its rows are built.
                EbSelectParams.Controls.Add(ExpParam)
            End With
        Next
    End Sub

    Private Sub CboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ExpParent As Nevron.UI.WinForm.Controls.NExpander
        ' The sender's Parent is taken to be the expander, because these combos are added straight
        ' into one.
        ExpParent = sender.Parent
        ' Here tblid is compared unquoted, using the Tag string that SetProcType stored.
        Dim ARowParam() As DataRow = DtRptParams.Select("tblid = " & ExpParent.Tag)

        If sender.Text = "Value" And ARowParam(0).Item("lst").ToString <> "" Then
        End If
    End Sub

    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked Then
        End If
    End Sub

    Private Sub TslDir_Click(sender As Object, e As System.EventArgs) Handles TslOpenDir.Click
        ' The link's own text is passed to Explorer as the folder to open.
        Process.Start("explorer.exe", sender.Text)
    End Sub

    Private Sub TextBoxMouseHover(sender As Object, e As System.EventArgs)
        ' The tooltip shows the box's current text, so long values can be read in the 200-pixel
        ' box.
        ToolTip1.SetToolTip(sender, sender.Text)
    End Sub

    Private Sub TsCboFileNameFrmt_Insert(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender.Tag holds the _DtPrgDet type key. disptext and prgcnst are parallel ";" lists,
        ' so index Idx pairs a menu text with its constant.
        Dim ARowPrgDet() As DataRow = _DtPrgDet.Select("type = '" & sender.tag & "'")
        Dim AStrDispName() As String = Split(ARowPrgDet(0).Item("disptext").ToString, ";")
        Dim AStrConstName() As String = Split(ARowPrgDet(0).Item("prgcnst").ToString, ";")

        For Idx = 0 To AStrDispName.GetUpperBound(0)
            If AStrDispName(Idx) = sender.Text Then
                ' The token goes in at the caret. With "report_.csv" and the caret at 7, inserting
                ' "{D|X}" gives "report_{D|X}.csv"; the date range and date-time boxes insert {DR|X}
                ' and {DT|X}.
                TxtExportFilename.Text = TxtExportFilename.Text.Insert(TxtExportFilename.SelectionStart, "{" & If(sender Is TsCboDateRangeFrmt, "DR", If(sender Is TsCboDatetimeFrmt, "DT", "D")) & "|" & AStrConstName(Idx) & "}")
                Exit For
            End If
        Next
        ' The menu closes whether or not a matching item was found.
        CmsFileOpts.Hide()
    End Sub

    Private Sub SetFilters()
        If Trim(TsCboFilter.Text) = "" Then Exit Sub
        ' Choosing the name that was loaded last does nothing, so rows are not added twice.
        If StrLastFilter = Trim(TsCboFilter.Text) Then Exit Sub
        StrLastFilter = Trim(TsCboFilter.Text)
        If DgvQryFltrs.Rows.Count <> 0 Then
            Dim MsgboxResponse As MsgBoxResult = MsgBox("Apped Filters to list?", MsgBoxStyle.YesNo, "GARDEZO Information Message")
            ' Yes keeps the current rows and appends the new ones. No clears the rows first.
            If MsgboxResponse = MsgBoxResult.No Then DgvQryFltrs.Rows.Clear()
        End If
        For idx = 0 To AStrFilters.GetUpperBound(0)
            ' Each AStrFilters entry is a name followed by triples, one triple per grid row. For
            ' example, "F1,a,b,c,d,e,f" adds rows (a,b,c) and (d,e,f).
            Dim ADBNames() As String = Split(AStrFilters(idx), ",")
            If ADBNames(0) = Trim(TsCboFilter.Text) Then
                For idy = 1 To ADBNames.GetUpperBound(0) Step 3
                    DgvQryFltrs.Rows.Add()
                    Dim CIndex As Integer = 0
                    For idz = idy To idy + 2
                        ' The three values fill cells 0 to 2 of the new last row. An entry whose
                        ' value count is not a multiple of three runs past the array.
                        DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(CIndex).Value = ADBNames(idz)
                        CIndex += 1
                    Next
                Next
                ' Only the first entry with a matching name is used.
                Exit For
            End If
        Next
    End Sub

End Class
