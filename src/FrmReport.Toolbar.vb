' Runs the report form's toolbar buttons and a timer that runs scheduled reports. On each tick the
' timer walks the schedule grid. For every enabled row that is due, it loads that row's map, date
' ranges, day counts, filter and delivery settings into the form's controls, calls BuildQuery, and
' then stamps the row Complete with today's date. The Add button turns the comma-separated ids in
' StrParamOrder into collapsed NExpander panels in EbSelectParams, each with a header checkbox at
' child index 0. The Remove, Up, Down, Check and UnCheck buttons read that checkbox, and their
' loops start at child index 1. The filter buttons edit the DgvQryFltrs grid and the AStrFilters
' list that SaveFilters writes, and the parameter combo fills TsCboSelections with distinct
' database values.
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI
Imports Nevron.UI.WinForm.Docking
Imports System.Windows.Forms
Imports System.Data
Partial Public Class FrmReport
    Inherits NForm

#Region "Button Handle"
    '-----------------Tool Strip Button Click Code----------------------
    Private Sub TmrAutoProcess_Tick(sender As Object, e As EventArgs) Handles TmrAutoProcess.Tick
        ' IntTmrInval adds up the milliseconds of every tick, and a row runs only once this total
        ' reaches its own interval. It goes back to zero after any row runs, or once it reaches
        ' IntMaxTmrInval.
        IntTmrInval += TmrAutoProcess.Interval
        StrSaveDir = ""
        ' Turning the timer off keeps further ticks out while the rows are worked through, since
        ' the DoEvents call below processes pending messages.
        TmrAutoProcess.Enabled = False
        ' Whatever a row throws, the timer is started again for the rows still to come.
        Try
        Dim StrDateNow As String = Format(Now(), "yyyy-MM-dd")
        ' The time as an HHmm number, so 14:05 becomes 1405. It can be compared with the window
        ' times in cells 13 and 14 once their colons are removed, so "08:30" becomes 830.
        Dim DblTimeNow As Double = Val(Format(Now(), "HHmm"))
        ' DayOfWeek.ToString gives enum names such as "Monday", which must equal an item in the
        ' row's days combo cell to match.
        Dim StrTodayName As String = Now.DayOfWeek.ToString
        For i = 0 To DgvSchedule.RowCount - 1
            ' Date ranges, filter name, filter grid and StrLastFilter are cleared for every row,
            ' so a row never carries over the settings loaded by the row before it.
            CboOptDateRange.Items.Clear()
            TsCboFilter.Text = ""
            DgvQryFltrs.Rows.Clear()
            StrLastFilter = ""
            With DgvSchedule.Rows(i)
                If .Cells(1).Value = True Then
                    ' Cell 3 is in minutes, so a value of 15 needs IntTmrInval of at least 900000.
                    ' Because the counter is reset whenever any row runs, the rows after that row
                    ' on the same tick fail this test unless their interval is zero.
                    If IntTmrInval >= (Val(.Cells(3).Value) * 60000) Then
                        Dim DgvDaysCell As DataGridViewComboBoxCell = DirectCast(.Cells(7), DataGridViewComboBoxCell)
                        Dim DgvDRCell As DataGridViewComboBoxCell = DirectCast(.Cells(8), DataGridViewComboBoxCell)
                        ' Eligible rows have status Pending or Working in cell 5, or a last-run
                        ' date in cell 4 before today, so a Complete row becomes eligible again on
                        ' a later day.
                        If .Cells(5).Value = "Pending" OrElse .Cells(5).Value = "Working" OrElse CDate(.Cells(4).Value) < CDate(StrDateNow) Then
                            For z = 0 To DgvDaysCell.Items.Count - 1
                                ' Both window bounds are inclusive. With a window of 08:00 to
                                ' 17:30 (800 to 1730), a tick at 1405 on a day listed in cell 7
                                ' runs the row.
                                If (DblTimeNow >= Val(Replace(.Cells(13).Value, ":", "")) And DblTimeNow <= Val(Replace(.Cells(14).Value, ":", ""))) And StrTodayName = DgvDaysCell.Items.Item(z) Then
                                    CboOptDateRange.Items.Clear()
                                    ' Every date-range item stored in the row's cell 8 is copied
                                    ' into CboOptDateRange, which BuildQuery is then called with.
                                    For x = 0 To DgvDRCell.Items.Count - 1
                                        CboOptDateRange.Items.Add(DgvDRCell.Items.Item(x))
                                    Next
                                    CboMapName.Text = .Cells(6).Value
                                    SetProcType()
                                    NudOptPrevDays.Value = .Cells(9).Value
                                    NudOptCountDays.Value = .Cells(10).Value
                                    NudOptPrevWeeks.Value = .Cells(11).Value
                                    NudCountOptWeeks.Value = .Cells(12).Value
                                    ' The filter name goes into TsCboFilter before SetFilters is
                                    ' called, the same call the filter combo's own events make.
                                    StrSaveDir = .Cells(15).Value
                                    TsCboFilter.Text = .Cells(16).Value
                                    SetFilters()
                                    Application.DoEvents()
                                    ' The delivery type and recipient are put in StrSendType and
                                    ' StrSendTo before BuildQuery is called.
                                    StrSendType = .Cells(17).Value
                                    StrSendTo = .Cells(18).Value
                                    BuildQuery()
                                    ' The stamp is written only after BuildQuery returns. A throw
                                    ' inside it leaves the row's date and status unchanged, so the
                                    ' row is tried again on a later tick.
                                    .Cells(4).Value = StrDateNow
                                    .Cells(5).Value = "Complete"
                                    IntTmrInval = 0
                                    ' Exit For leaves only the days loop, and the outer loop
                                    ' carries on with the next schedule row.
                                    Exit For
                                End If
                            Next
                        Else
                            If CDate(.Cells(4).Value) < CDate(StrDateNow) Then .Cells(5).Value = "Pending"
                        End If
                    End If
                End If
            End With
        Next
        ' Once the counter reaches IntMaxTmrInval it restarts from zero, so it cannot grow without
        ' bound when no row runs.
        If IntMaxTmrInval <= IntTmrInval Then
            IntTmrInval = 0
        End If

        Finally
            TmrAutoProcess.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Builds one collapsible panel per table id queued in StrParamOrder. Each panel gets a header
    ''' checkbox, a header text box and one labelled input per control type listed for that table.
    ''' </summary>
    Private Sub TsbAdd_Click(sender As Object, e As EventArgs) Handles TsbAdd.Click
        If StrParamOrder <> "" Then
            Dim AElements() As String = Split(StrParamOrder, ",")
            ' The loop stops at Length - 2, so the element after the final comma is skipped. For
            ' example, "T1,T2," splits into three parts and builds panels for T1 and T2 only.
            For i = 0 To AElements.Length - 2
                ' A New expander is created, then a new group box is added to the expander which will
                ' Hold all of the controls related to the requested table. The top level label is the
                ' Name of the table. Those are then added to the explorerbar.
                Dim IntVertLoc As Integer = 35
                Dim IntSize As Integer = 28
                ' Select(...)(0) takes the first matching row, and an id with no row throws here.
                ' The row's mapid then finds the join row whose disptext forms the first half of
                ' the panel title.
                Dim DrParamCals As DataRow = DtRptParams.Select("tblid = '" & AElements(i) & "'")(0)
                Dim DrParam As DataRow = DtRptTblJoin.Select("tblid = '" & DrParamCals("mapid").ToString & "'")(0)
                ' The header checkbox is added to the panel before any other control so that it is
                ' child 0. Remove, Up, Down, Check and UnCheck fetch it through Controls.Item(0)
                ' and cast it to CheckBox.
                Dim ChkHeader As New CheckBox ' Create the check box to be added to the header
                With ChkHeader
                    ' Standard Checkbox
                    .Text = ""
                    .Top = 5
                    .Left = 335
                    .AutoSize = True
                    AddHandler .CheckStateChanged, AddressOf CheckBox_CheckedChanged
                End With
                Dim ExpParam As New NExpander
                With ExpParam
                    .Text = DrParam("disptext").ToString & "-" & DrParamCals("disptext").ToString
                    .Animate = False
                    ' The panel's Tag keeps the table id.
                    .Tag = DrParamCals("tblid").ToString
                    AddHandler .StateChanged, AddressOf Expander_StateChanged
                    .Controls.Add(ChkHeader)
                    ' ctrlname and ctrltype are parallel semicolon lists that are indexed
                    ' together. The loop below starts at 1, so element 0 of each never becomes an
                    ' input. For example, names ";Amount;Rate" with types ";TB;DBL" give two rows.
                    Dim ArrCntrlNames() As String = Split(DrParamCals("ctrlname").ToString, ";")
                    Dim ArrCntrlTypes() As String = Split(DrParamCals("ctrltype").ToString, ";")
                    Dim LblHeader As New Label With {
                        .Name = "LblHeader",
                        .Text = "Header",
                        .Top = IntVertLoc,
                        .Left = 15,
                        .AutoSize = True
                    }
                    Dim TxtHeader As New TextBox With {
                        .Name = "TxtHeader",
                        .Text = DrParamCals("disptext").ToString,
                        .Top = IntVertLoc,
                        .Left = LblHeader.Width + 15,
                        .Width = 200
                    }
                    AddHandler TxtHeader.MouseHover, AddressOf TextBoxMouseHover
                    .Controls.Add(LblHeader)
                    .Controls.Add(TxtHeader)
                    ' Each input row sits 33 pixels below the one before, and the first row starts
                    ' 33 below the header at 35.
                    For x = 1 To ArrCntrlNames.Length - 1
                        IntVertLoc = (IntVertLoc + 33)
                        IntSize = (IntSize + 28)
                        Dim LblOption As New Label With {.Text = ArrCntrlNames(x), .Top = IntVertLoc, .Left = 15, .AutoSize = True}
                        Dim IntLableX As Integer = LblOption.Width + 15
                        .Controls.Add(LblOption)
                        Dim Ctrl As Control
                        ' TB makes a text box, CB a checkbox, QRY a sorted combo, and CKB a
                        ' checked list. QRY and CKB are filled from the database. Any other code
                        ' makes a combo whose items come from opts or from the _DtPrgDet row of
                        ' that type.
                        Select Case ArrCntrlTypes(x)
                            Case "TB"
                                Ctrl = New TextBox() With {
                                    .Text = "",
                                    .Top = IntVertLoc,
                                    .Left = IntLableX,
                                    .Width = 200
                                    }
                            Case "CB"
                                Dim OptCtrl As CheckBox = New CheckBox() With {
                                    .Top = IntVertLoc,
                                    .Left = IntLableX,
                                    .Width = 200
                                    }
                                AddHandler OptCtrl.CheckStateChanged, AddressOf CheckBox_CheckedChanged
                                Ctrl = OptCtrl
                            Case "QRY"
                                Dim OptCtrl As ComboBox = New ComboBox() With {
                                    .Text = "",
                                    .Top = IntVertLoc,
                                    .Left = IntLableX,
                                    .Width = 200,
                                    .Sorted = True
                                    }
                                ' Asks for the distinct values of joinparam in qrytbl under the
                                ' alias tblalis, and the first column of each returned row becomes
                                ' an item.
                                Dim StrQry As String = "SELECT DISTINCT " & DrParamCals("joinparam").ToString & " FROM " & DrParamCals("qrytbl").ToString & " AS " & DrParamCals("tblalis").ToString
                                Dim DrcQry As DataRowCollection = QueryDatabaseData(StrQry, _StrCORESQLCon, "SELECT", Nothing).Rows
                                For y = 0 To DrcQry.Count - 1
                                    OptCtrl.Items.Add(DrcQry(y)(0).ToString)
                                Next
                                AddHandler OptCtrl.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                                Ctrl = OptCtrl
                            Case "CKB"
                                Dim OptCtrl As CheckedListBox = New CheckedListBox() With {
                                    .Text = "",
                                    .Top = IntVertLoc,
                                    .Left = IntLableX,
                                    .Width = 200,
                                    .Sorted = True
                                    }
                                Dim StrQry As String = "SELECT DISTINCT " & DrParamCals("joinparam").ToString & " FROM " & DrParamCals("qrytbl").ToString & " AS " & DrParamCals("tblalis").ToString
                                Dim DrcQry As DataRowCollection = QueryDatabaseData(StrQry, _StrCORESQLCon, "SELECT", Nothing).Rows
                                For y = 0 To DrcQry.Count - 1
                                    OptCtrl.Items.Add(DrcQry(y)(0).ToString)
                                Next
                                Ctrl = OptCtrl
                                ' A checked list is taller than one line, so the next row is
                                ' pushed 100 pixels further down.
                                IntVertLoc = (IntVertLoc + 100)
                            Case Else
                                Dim OptCtrl As ComboBox = New ComboBox() With {
                                    .Text = "",
                                    .Top = IntVertLoc,
                                    .Left = IntLableX,
                                    .Width = 200
                                    }
                                ' With no opts, the type code itself picks the _DtPrgDet row. Its
                                ' semicolon-separated disptext becomes the items and its prgcnst
                                ' goes into Tag. The starting selection depends on vartype, so a
                                ' DBL or CALC list needs at least five items or SelectedIndex
                                ' throws.
                                If DrParamCals("opts").ToString = "" Then
                                    Dim DrPrgRow As DataRow = _DtPrgDet.Select("type = '" & ArrCntrlTypes(x) & "'")(0)
                                    OptCtrl.Items.AddRange(Split(DrPrgRow("disptext").ToString, ";"))
                                    OptCtrl.Tag = DrPrgRow("prgcnst").ToString
                                    Select Case DrParamCals("vartype").ToString
                                        Case "DATE"
                                            OptCtrl.SelectedIndex = 2
                                        Case "INT"
                                            OptCtrl.SelectedIndex = 2
                                        Case "DBL"
                                            OptCtrl.SelectedIndex = 4
                                        Case "CALC"
                                            OptCtrl.SelectedIndex = 4
                                        Case Else
                                            OptCtrl.SelectedIndex = 0
                                    End Select
                                Else
                                    ' A table with its own opts list uses those items, starts on
                                    ' the first one, and leaves an extra 35 pixels below.
                                    OptCtrl.Items.AddRange(Split(DrParamCals("opts").ToString, ";"))
                                    OptCtrl.SelectedIndex = 0
                                    IntVertLoc = (IntVertLoc + 35)
                                End If
                                AddHandler OptCtrl.SelectedValueChanged, AddressOf CboBox_SelectedIndexChanged
                                Ctrl = OptCtrl
                        End Select
                        .Controls.Add(Ctrl)
                    Next
                    ' The height is the last row's top plus 35. For example, a header and two TB
                    ' rows put the last row at 35+33+33=101, giving a height of 136.
                    .Height = (IntVertLoc + 35)
                    .State = ExpanderState.Collapsed
                    EbSelectParams.Controls.Add(ExpParam)
                End With
            Next
        End If
        ' StrParamOrder is cleared and every tree node unchecked, even when nothing was queued, so
        ' the next Add starts with an empty list.
        StrParamOrder = ""
        NodesChangeCheckState(TvParams.Nodes, ItemCheckState.Unchecked)

    End Sub

    Private Sub TsbRemove_Click(sender As Object, e As EventArgs) Handles TsbRemove.Click
        ' Walking backwards means disposing a panel, which takes it out of the collection, does
        ' not shift the indexes still to visit. Child 0 is never touched.
        For i = EbSelectParams.Controls.Count - 1 To 1 Step -1
            Dim ChkSelected As CheckBox
            ChkSelected = EbSelectParams.Controls.Item(i).Controls.Item(0)
            If ChkSelected.Checked = True Then EbSelectParams.Controls.Item(i).Dispose()
        Next
    End Sub

    Private Sub TsbUp_Click(sender As Object, e As EventArgs) Handles TsbUp.Click
        ' Slot 0 of OldEbs is never filled. Child 0 is saved in CtlFirst and added back on its
        ' own, ahead of the array.
        Dim OldEbs(EbSelectParams.Controls.Count) As NExpander
        Dim CtlFirst As Control = EbSelectParams.Controls.Item(0)
        ' Walks from the bottom up, and a checked panel swaps places with the one above it.
        ' Lowering i once more skips that upper panel on the next pass. For example, panels 1,2,3
        ' with 3 checked become 1,3,2.
        For i = EbSelectParams.Controls.Count - 1 To 1 Step -1
            Dim ChkSelected As CheckBox
            ChkSelected = EbSelectParams.Controls.Item(i).Controls.Item(0)
            ' The panel at index 1 is already the top one, so it is not moved even when checked.
            If ChkSelected.Checked = True And i <> 1 Then
                Dim EbNew As NExpander
                Dim EbOld As NExpander
                EbNew = EbSelectParams.Controls.Item(i)
                EbOld = EbSelectParams.Controls.Item(i - 1)
                OldEbs(i) = EbOld
                i = i - 1
                OldEbs(i) = EbNew
            Else
                OldEbs(i) = EbSelectParams.Controls.Item(i)
            End If
        Next
        ' The children are rebuilt in full: the saved first control, then the new panel order.
        EbSelectParams.Controls.Clear()
        EbSelectParams.Controls.Add(CtlFirst)
        EbSelectParams.Controls.AddRange(OldEbs)
    End Sub
    Private Sub TsbDown_Click(sender As Object, e As EventArgs) Handles TsbDown.Click
        Dim OldEbs(EbSelectParams.Controls.Count) As NExpander
        Dim CtlFirst As Control = EbSelectParams.Controls.Item(0)
        ' Walks from the top down and swaps a checked panel with the one below it. Raising i once
        ' more skips that lower panel. For example, panels 1,2,3 with 1 checked become 2,1,3.
        For i = 1 To EbSelectParams.Controls.Count - 1
            Dim ChkSelected As CheckBox
            ChkSelected = EbSelectParams.Controls.Item(i).Controls.Item(0)
            ' The last panel has nothing below it, so it is not moved even when checked.
            If ChkSelected.Checked = True And i < EbSelectParams.Controls.Count - 1 Then
                Dim EbNew As NExpander
                Dim EbOld As NExpander
                EbNew = EbSelectParams.Controls.Item(i)
                EbOld = EbSelectParams.Controls.Item(i + 1)
                OldEbs(i) = EbOld
                i = i + 1
                OldEbs(i) = EbNew
            Else
                OldEbs(i) = EbSelectParams.Controls.Item(i)
            End If
        Next
        EbSelectParams.Controls.Clear()
        EbSelectParams.Controls.Add(CtlFirst)
        EbSelectParams.Controls.AddRange(OldEbs)
    End Sub
    Private Sub TsbReset_Click(sender As Object, e As EventArgs) Handles TsbReset.Click
        ClearControls()
    End Sub
    Private Sub TsbAddFilter_Click(sender As Object, e As EventArgs) Handles TsbAddFilter.Click
        ' A parameter and an expression are required, along with either a typed value or a chosen
        ' selection.
        If TsCboExpression.Text = "" Or TsCboParameters.Text = "" Or (TsTxtValue.Text = "" And TsCboSelections.Text = "") Then Exit Sub
        DgvQryFltrs.Rows.Add()
        DgvQryFltrs.Rows.Item(DgvQryFltrs.RowCount - 1).Cells(0).Value = TsCboParameters.Text
        DgvQryFltrs.Rows.Item(DgvQryFltrs.RowCount - 1).Cells(1).Value = TsCboExpression.Text
        ' The value comes from whichever input is showing: the text box when it is visible,
        ' otherwise the selections combo.
        If TsTxtValue.Visible = True Then
            DgvQryFltrs.Rows.Item(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsTxtValue.Text
        Else
            DgvQryFltrs.Rows.Item(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsCboSelections.Text
        End If
    End Sub
    Private Sub TsbSave_Click(sender As Object, e As EventArgs) Handles TsbSave.Click
        SaveFilters()
    End Sub
    Private Sub TsbDelete_Click(sender As Object, e As EventArgs) Handles TsbDelete.Click
        ' With no saved filters there is nothing to remove.
        If IsNothing(AStrFilters) Then Exit Sub
        Dim InRowCnt As Integer = 0
        Dim NewArray() As String
        For i = 0 To AStrFilters.Length - 1
            ' Any saved entry whose name (the text before its first comma) is the trimmed filter
            ' name is dropped.
            If Split(AStrFilters(i), ",")(0) <> Trim(TsCboFilter.Text) Then
                ' The new array grows one slot per entry that is kept, so it ends up exactly the
                ' size of the filters that stay.
                ReDim Preserve NewArray(InRowCnt)
                NewArray(InRowCnt) = AStrFilters(i)
                InRowCnt += 1
            End If
        Next
        TsCboExpression.Text = ""
        TsCboFilter.Text = ""
        TsCboParameters.Text = ""
        TsTxtValue.Text = ""
        TsCboFilter.Items.Clear()
        DgvQryFltrs.Rows.Clear()
        ' When every entry was removed, NewArray was never dimensioned, so an empty array is
        ' stored and SaveFilters receives an empty list.
        If IsNothing(NewArray) Then
            AStrFilters = New String() {}
        Else
            AStrFilters = NewArray.Clone
        End If
        SaveFilters()
    End Sub
    Private Sub TsbImport_Click(sender As Object, e As EventArgs) Handles TsbImport.Click
        If TsCboParameters.Text <> "" And TsCboExpression.Text <> "" Then
            Dim OfdAutoRep As OpenFileDialog = New OpenFileDialog()
            With OfdAutoRep
                .CheckFileExists = True
                .DefaultExt = "*"
                ' The dialog opens in the folder held in the user-info column named after this
                ' form plus "_open".
                .InitialDirectory = _DrUserInfo(Me.Name & "_open").ToString
            End With
            OfdAutoRep.ShowDialog()
            ' Cancelling the dialog leaves FileName empty, and nothing is added.
            If OfdAutoRep.FileName = "" Then Exit Sub
            ' The new row holds the parameter, the expression and the chosen file path. Joining
            ' them with commas and splitting again spreads them over the first three cells.
            DgvQryFltrs.Rows.Add(Split(TsCboParameters.Text & "," & TsCboExpression.Text & "," & OfdAutoRep.FileName, ","))
        Else
            MsgBox("A parameter and expression must be selected.", MsgBoxStyle.Information, "GARDEZO Information Message")
        End If
    End Sub
    Private Sub TsbRefReport_Click(sender As Object, e As EventArgs) Handles TsbRefReport.Click
        InitControls()
    End Sub
    '*************************************************
    Private Sub TsbExpand_Click(sender As Object, e As EventArgs) Handles TsbExpand.Click
        ' Index 0 is skipped, and only children whose full type name is NExpander are expanded.
        For i = 1 To EbSelectParams.Controls.Count - 1
            If EbSelectParams.Controls.Item(i).GetType.ToString = "Nevron.UI.WinForm.Controls.NExpander" Then
                Dim Expbar As NExpander
                Expbar = EbSelectParams.Controls.Item(i)
                Expbar.State = ExpanderState.Expanded
            End If
        Next
    End Sub
    Private Sub TsbColapse_Click(sender As Object, e As EventArgs) Handles TsbColapse.Click
        For i = 1 To EbSelectParams.Controls.Count - 1
            If EbSelectParams.Controls.Item(i).GetType.ToString = "Nevron.UI.WinForm.Controls.NExpander" Then
                Dim Expbar As NExpander
                Expbar = EbSelectParams.Controls.Item(i)
                Expbar.State = ExpanderState.Collapsed
            End If
        Next
    End Sub
    ''' <summary>
    ''' Setting each header's CheckState raises CheckStateChanged, so CheckBox_CheckedChanged runs
    ''' once for every panel whose state changes.
    ''' </summary>
    Private Sub TsbCheck_Click(sender As Object, e As EventArgs) Handles TsbCheck.Click
        For i = 1 To EbSelectParams.Controls.Count - 1
            If EbSelectParams.Controls.Item(i).GetType.ToString = "Nevron.UI.WinForm.Controls.NExpander" Then
                Dim ChkBox As CheckBox
                ChkBox = EbSelectParams.Controls.Item(i).Controls.Item(0)
                ChkBox.CheckState = CheckState.Checked
            End If
        Next
    End Sub
    Private Sub TsbUnCheck_Click(sender As Object, e As EventArgs) Handles TsbUnCheck.Click
        For i = 1 To EbSelectParams.Controls.Count - 1
            If EbSelectParams.Controls.Item(i).GetType.ToString = "Nevron.UI.WinForm.Controls.NExpander" Then
                Dim ChkBox As CheckBox
                ChkBox = EbSelectParams.Controls.Item(i).Controls.Item(0)
                ChkBox.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub
    '------------------------------------------------------
#End Region
#Region "Filter Handle"
    ''' <summary>
    ''' Both leaving the filter box and picking from its list call SetFilters, so a typed filter
    ''' name loads as well as a chosen one.
    ''' </summary>
    Private Sub TsCboFilter_LostFocus(sender As Object, e As EventArgs) Handles TsCboFilter.LostFocus
        SetFilters()

    End Sub
    Private Sub TsCboFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboFilter.SelectedIndexChanged
        SetFilters()
    End Sub
#End Region
    Private Sub TsCboDateFrmt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboDateFrmt.SelectedIndexChanged
        ' All three format combos share TsCboFileNameFrmt_Insert, each passing itself as the
        ' sender.
        TsCboFileNameFrmt_Insert(sender, e)
    End Sub
    Private Sub TsCboDatetimeFrmt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboDatetimeFrmt.SelectedIndexChanged
        TsCboFileNameFrmt_Insert(sender, e)
    End Sub
    Private Sub TsCboDateRangeFrmt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboDateRangeFrmt.SelectedIndexChanged
        TsCboFileNameFrmt_Insert(sender, e)
    End Sub
    Private Sub TsCboParameters_LostFocus(sender As Object, e As EventArgs) Handles TsCboParameters.LostFocus
        Dim DaDateRange(1, 0) As Object
        Dim StrTable As String = ""
        Dim StrQuery As String
        DaDateRange = GetDateRange(CboOptDateRange)
        ' Known display names map to posttime columns (Tape Name to the name of tapedetl, joined by
        ' tape), and any other name maps to "c" plus its lowercase text. "File" has no column,
        ' because its values come from Import.
        Select Case Trim(TsCboParameters.Text)
            Case "Tape Code"
                StrTable = "tape"
            Case "Tape Name"
                StrTable = "name"
            Case "Source"
                StrTable = "source"
            Case "Spot Type"
                StrTable = "cspotcode"
            Case "File"
                Exit Sub
            Case Else
                StrTable = "c" & LCase(TsCboParameters.Text)
        End Select
        ' The list is cleared before the query, so an empty result leaves it empty. This handler
        ' only ever makes the combo visible and never hides it.
        TsCboSelections.Items.Clear()
        ' A "]" in the column name is doubled so the name stays inside its quoted identifier.
        StrQuery = "SELECT DISTINCT " & IIf(StrTable = "name", "td", "pt") & ".[" & Replace(StrTable, "]", "]]") & "] FROM posttime AS pt LEFT JOIN tapedetl AS td ON td.tapecd = pt.tape"
        Dim dtQuery As DataTable = QueryDatabaseData(StrQuery, _StrCORESQLCon, "SELECT", Nothing)
        If dtQuery.Rows.Count <> 0 Then
            For i = 0 To dtQuery.Rows.Count - 1
                TsCboSelections.Items.Add(dtQuery.Rows(i).Item(0).ToString)
            Next
            TsCboSelections.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Repeats the lost-focus lookup when the parameter changes, so choosing from the list and
    ''' leaving the box both refresh TsCboSelections.
    ''' </summary>
    Private Sub TsCboParameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboParameters.SelectedIndexChanged
        Dim DaDateRange(1, 0) As Object
        Dim StrTable As String = ""
        Dim StrQuery As String
        DaDateRange = GetDateRange(CboOptDateRange)
        Select Case Trim(TsCboParameters.Text)
            Case "Tape Code"
                StrTable = "tape"
            Case "Tape Name"
                StrTable = "name"
            Case "Source"
                StrTable = "source"
            Case "Spot Type"
                StrTable = "cspotcode"
            Case "File"
                Exit Sub
            Case Else
                StrTable = "c" & LCase(TsCboParameters.Text)
        End Select
        TsCboSelections.Items.Clear()
        StrQuery = "SELECT DISTINCT " & IIf(StrTable = "name", "td", "pt") & ".[" & Replace(StrTable, "]", "]]") & "] FROM posttime AS pt LEFT JOIN tapedetl AS td ON td.tapecd = pt.tape"
        Dim dtQuery As DataTable = QueryDatabaseData(StrQuery, _StrCORESQLCon, "SELECT", Nothing)
        If dtQuery.Rows.Count <> 0 Then
            For i = 0 To dtQuery.Rows.Count - 1
                TsCboSelections.Items.Add(dtQuery.Rows(i).Item(0).ToString)
            Next
            TsCboSelections.Visible = True

        End If
    End Sub

End Class
