Imports VB = Microsoft.VisualBasic
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GUI

Partial Public Class FrmStations
    Inherits NForm

#Region "Page Four Event Handeling"

    ' Page Four Commands and Methods.
    Private Sub CmdOpenImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdOpenImage.Click
        Dim MyDialog As New OpenFileDialog()
        Dim StrFile As String

        ' Displays an OpenFileDialog so the user can select the Logo to use.
        DgvStations.ClearSelection()
        MyDialog.InitialDirectory = TslSaveDir.Text
        MyDialog.DefaultExt = "png"
        MyDialog.CheckFileExists = True
        MyDialog.Filter = _StrFltrImageFile
        MyDialog.ShowDialog()
        ' FileName stays empty when the dialog is cancelled.
        StrFile = MyDialog.FileName
        MyDialog.Dispose()

        ' Cleans up image from memory.
        If IsNothing(PicStnLogo.Image) = False And StrFile <> "" Then
            PicStnLogo.Image.Dispose()
        End If

        ' if no file selected preserve the default logo image.
        If StrFile <> "" Then

            ' Load image file from location into the picturebox using modsubmain ResizeImage resize the picture to 200Px wide
            ' Saving it in the logos directory
            ResizeImage(StrFile, 200, True)
            ' The first call writes the 200px copy to the logos folder. This call only returns the
            ' 150px image for display.
            PicStnLogo.Image = ResizeImage(StrFile, 150, False) ' Resize the picture to 150Px wide for onscreen Display.

        End If
        Exit Sub

    End Sub

    Private Sub CmdAddStation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAddStation.Click
        DgvStations.ClearSelection()
        ' The station name is cleared so the add does not stop on the duplicate check for the
        ' station just shown.
        CboStations.Text = ""
        ' Answering Yes keeps the loaded values as a starting point for the new station.
        If MsgBox("Keep Existing settings?", vbYesNo, "GARDEZO Information Message") = MsgBoxResult.No Then
            ClearControls()
        End If
    End Sub

    ' Row Selected from Grid
    Private Sub DgvStations_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DgvStations.RowHeaderMouseClick
        BolUpdating = True
        ' A multi-row selection is treated like no selection.
        If DgvStations.SelectedRows.Count = 1 Then

            ' Stations Tab Page
            If InStr(CStr(DgvStations.SelectedRows(0).Cells(2).Value), "OVER THE TOP") Then
                PnlLinear.Visible = False
                PnlDigital.Visible = True
            Else
                PnlLinear.Visible = True
                PnlDigital.Visible = False
            End If
            ' Column 1 holds the logo file path.
            CboStnLogo.Text = CStr(DgvStations.SelectedRows(0).Cells(1).Value)
            If FileIO.FileSystem.FileExists(CboStnLogo.Text) = True Then
                ' Cleanup Image from memory.
                If IsNothing(PicStnLogo.Image) = False Then
                    PicStnLogo.Image.Dispose()
                End If
                PicStnLogo.Image = ResizeImage(CboStnLogo.Text, 150, False)
            Else
                MsgBox("File does not exists, Reseting to blank image.", vbInformation, "GARDEZO Information Message")
                CboStnLogo.Text = StrDefLogoFile
                ' Cleanup Image from memory.
                If IsNothing(PicStnLogo.Image) = False Then
                    PicStnLogo.Image.Dispose()
                End If
                PicStnLogo.Image = ResizeImage(CboStnLogo.Text, 150, False)
                ' The default logo path replaces the missing file in the stored data, using the
                ' combo Tag as the column name.
                UpdateStationDGVCells(CboStnLogo.Tag, CboStnLogo.Text)
            End If

            CboMarkets.Text = CStr(DgvStations.SelectedRows(0).Cells(2).Value)
            CboDMA.Text = CStr(DgvStations.SelectedRows(0).Cells(3).Value)
            CboStations.Text = CStr(DgvStations.SelectedRows(0).Cells(5).Value)
            CboStnNetdesc.Text = CStr(DgvStations.SelectedRows(0).Cells(6).Value)
            TxtSubscribers.Text = CStr(DgvStations.SelectedRows(0).Cells(7).Value)
            TxtAge.Text = CStr(DgvStations.SelectedRows(0).Cells(8).Value)
            TxtIncome.Text = CStr(DgvStations.SelectedRows(0).Cells(9).Value)
            TxtMale.Text = CStr(DgvStations.SelectedRows(0).Cells(10).Value)
            Txtfemale.Text = CStr(DgvStations.SelectedRows(0).Cells(11).Value)
            CboBuyer.Text = CStr(DgvStations.SelectedRows(0).Cells(12).Value)
            StrComments = CStr(DgvStations.SelectedRows(0).Cells(13).Value)
            StrNotes = CStr(DgvStations.SelectedRows(0).Cells(14).Value)
            CboLanguage.Text = CStr(DgvStations.SelectedRows(0).Cells(15).Value)
            CboRep.Text = CStr(DgvStations.SelectedRows(0).Cells(16).Value)
            NudDMARank.Text = CStr(DgvStations.SelectedRows(0).Cells(17).Value)
            CboState.Text = CStr(DgvStations.SelectedRows(0).Cells(18).Value)
            CboAffilate.Text = CStr(DgvStations.SelectedRows(0).Cells(19).Value)
            ' CDec fails on an empty cell. A NumericUpDown also rejects a value outside its
            ' Minimum and Maximum.
            NudDirIO.Value = CDec(DgvStations.SelectedRows(0).Cells(20).Value)
            NudPG.Value = CDec(DgvStations.SelectedRows(0).Cells(21).Value)
            NudMinSpend.Value = CDec(DgvStations.SelectedRows(0).Cells(22).Value)
            NudReach.Value = CDec(DgvStations.SelectedRows(0).Cells(23).Value)
            NudPMP.Value = CDec(DgvStations.SelectedRows(0).Cells(24).Value)
            NudPGF.Value = CDec(DgvStations.SelectedRows(0).Cells(25).Value)
            TxtLength.Text = DgvStations.SelectedRows(0).Cells(26).Value

            ' Race Tab Page
            GetLastUsed(CboStations.Text)

        Else ' No row selected clear out the controls and show both sides since it cant tell what type of station it going to be entering.

            ' Both panels are shown because the station type is not yet known.
            PnlLinear.Visible = True
            PnlDigital.Visible = True
            ClearControls()

        End If
        BolUpdating = False
    End Sub

    Private Sub DgvStations_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvStations.CellClick
        ' Only the logo column reacts, and RowIndex -1 is the header row.
        If e.ColumnIndex = 1 And e.RowIndex > -1 Then
            If FileIO.FileSystem.FileExists(DgvStations.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString) = True Then
                ' Opens the logo with the program Windows associates with its file type.
                Process.Start(DgvStations.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
            Else
                UpdateStationDGVCells("stationlogo", CStr(StrDefLogoFile))
                DgvStations.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrDefLogoFile
                MsgBox("Cannot find image file. resetting to blank image.", vbInformation, "GARDEZO Information Message")
            End If
        End If
    End Sub

    Private Sub TsbAddFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbAddFilter.Click

        ' Bail out if no data in any field.
        If TsCboExpression.Text = "" Or TsCboParameters.Text = "" Or TsTxtValue.Text = "" And TsCboSelections.Text = "" Then
            Exit Sub
        Else
            DgvQryFltrs.Rows.Add()
            DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(0).Value = TsCboParameters.Text
            DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(1).Value = TsCboExpression.Text
            ' The value comes from whichever input is showing, text box or selection list.
            If TsTxtValue.Visible = True Then
                DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsTxtValue.Text
            Else
                DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(2).Value = TsCboSelections.Text
            End If
        End If
    End Sub

    Private Sub TsbComments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbComments.Click
        TxtCmntNote.Visible = Not TxtCmntNote.Visible
        strCmntNote = "CMNT"
        TxtCmntNote.Tag = "stationdesc"
        TxtCmntNote.Text = StrComments
    End Sub

    Private Sub TsbSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbSave.Click

        SaveFilters()

    End Sub

    Private Sub TsbDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbDelete.Click

        Dim AStrFilter() As String
        Dim I As Integer, J As Integer

        If IsNothing(AStrFilters) = False Then
            J = 0
            For I = 0 To AStrFilters.Length - 1
                ' An entry is dropped when its name (the text before its first comma) is the
                ' trimmed filter name. The kept entries grow the array one slot at a time.
                If Split(AStrFilters(I), ",")(0) <> VB.Trim(TsCboFilter.Text) Then
                    ReDim Preserve AStrFilter(J)
                    AStrFilter(J) = AStrFilters(I)
                    J = J + 1
                End If
            Next

            ' Reset Variables used.

            ReDim AStrFilters(0)
            TsCboExpression.Text = ""
            TsCboFilter.Text = ""
            TsCboParameters.Text = ""
            TsTxtValue.Text = ""
            TsCboFilter.Items.Clear()
            DgvQryFltrs.Rows.Clear()

            ' If every entry was removed, AStrFilter is Nothing and AStrFilters keeps the single
            ' empty slot from the ReDim above when it is saved.
            If IsNothing(AStrFilter) = False Then
                ' A :"($MALE<20 OR $MALE>34.5 OR $FEMALE<20 OR $MALE>34.5) AND ($INCOME>=35000)" 
                AStrFilters = (CType(AStrFilter.Clone, String()))
            End If
            SaveFilters()

        End If
    End Sub

    Private Sub TsbRunQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbRunQuery.Click

        Dim StrFilterSQL As String = ""
        Dim StrFilterSQL1 As String = ""
        Dim StrCurrentField As String = ""
        Dim StrWhereSQL As String = ""
        ' "--" matches no field name, so the first same-field pair always opens a new group.
        Dim strLastField As String = "--"
        Dim IntNextRecord As Integer = 0

        ' Bail out if changes are unsaved.
        If CheckRecentModified() = True Then
            If MsgBox("Changes have been made and will be lost. Continue with out saving?", vbYesNo, "GARDEZO Information Message") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' A :"($MALE<20 OR $MALE>34.5 OR $FEMALE<20 OR $MALE>34.5) AND ($INCOME>=35000)" 

        With DgvQryFltrs

            ' Sort the Grid by Column zero so that the and's and or's will go together.
            ' Fixes the Broken query filtering if you input male><> & female<> OR <> instead of 
            ' Separating the fields by all the male and all the female filters to make an all male or all female 
            ' filter string grouped with in brackets.

            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            DgvQryFltrs.Refresh()

            ' Now to filter each group of Parameters.
            For i = 0 To DgvQryFltrs.RowCount - 1
                ' The parameter text carries the field name in its last parentheses, and ")" must
                ' be the last character. InStrRev is 1-based and Substring is 0-based, so the
                ' start lands just after the last "(". For example, "Male (MALE)" has "(" at 6,
                ' and Substring(6, 11 - 6 - 1) gives "MALE"; "PG (Fixed) (pgf)" gives "pgf".
                StrWhereSQL = DgvQryFltrs.Rows(i).Cells(0).Value.ToString.Substring(InStrRev(DgvQryFltrs.Rows(i).Cells(0).Value.ToString, "("), Len(DgvQryFltrs.Rows(i).Cells(0).Value.ToString) - InStrRev(DgvQryFltrs.Rows(i).Cells(0).Value.ToString, "(") - 1)
                StrCurrentField = StrWhereSQL
                ' 1 is the = > <  column
                If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "Contains") <> 0 Then
                    ' CHARINDEX returns 0 when the value is absent. Single quotes are doubled so
                    ' the value stays inside the SQL literal.
                    StrWhereSQL = "CHARINDEX('" & VB.Trim(DgvQryFltrs.Rows(i).Cells(2).Value.ToString).Replace("'", "''") & "'," & StrCurrentField & ") <> 0"
                Else
                    ' The expression text starts with the operator in parentheses. For "(>=) ...",
                    ' ")" is at InStr 4, so Substring(1, 2) gives ">=".
                    StrWhereSQL = StrWhereSQL & DgvQryFltrs.Rows(i).Cells(1).Value.ToString.Substring(1, InStr(DgvQryFltrs.Rows(i).Cells(1).Value.ToString, ")") - 2)
                    ' Numeric values go in unquoted and everything else is quoted, so "35000"
                    ' compares as a number.
                    If IsNumeric(DgvQryFltrs.Rows(i).Cells(2).Value) = True Then
                        StrWhereSQL = StrWhereSQL & DgvQryFltrs.Rows(i).Cells(2).Value.ToString
                    Else
                        StrWhereSQL = StrWhereSQL & "'" & DgvQryFltrs.Rows(i).Cells(2).Value.ToString.Replace("'", "''") & "'"
                    End If
                End If

                ' 0 Is Parameter Column
                IntNextRecord = i + 1
                If IntNextRecord <= DgvQryFltrs.RowCount - 1 Then
                    ' Grouping compares each row only with the next one, which relies on the sort
                    ' above putting rows of the same field together.
                    If DgvQryFltrs.Rows(i).Cells(0).Value.ToString <> DgvQryFltrs.Rows(IntNextRecord).Cells(0).Value.ToString Then
                        ' Must be different fields so add the stuff and and's and or's.
                        If Len(StrFilterSQL) Then StrFilterSQL = StrFilterSQL & " AND "
                        StrFilterSQL = StrFilterSQL & StrWhereSQL

                    Else  ' Sme Field

                        ' 1 is the = > <  columb
                        If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "=") <> 0 And InStr(DgvQryFltrs.Rows(i).Cells(1).Value, ">") = 0 And InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "<") = 0 Then
                            If Len(StrFilterSQL1) = 0 Then ' Lets start with the open parenthases.
                                StrFilterSQL1 = StrFilterSQL1 & "("
                            Else ' Lets put some stuff infront of the parameter
                                ' When the group text does not end with ")" and the field has
                                ' changed, the open group is closed and a new one started. For the
                                ' same field as the last group, the clause is joined with OR.
                                If InStrRev(StrFilterSQL1, ")", -1, vbBinaryCompare) <> Len(StrFilterSQL1) And strLastField <> StrCurrentField Then ' Check if the last caracture is an and or with the b 
                                    StrFilterSQL1 = StrFilterSQL1 & ") AND ("
                                ElseIf strLastField <> StrCurrentField Then
                                    StrFilterSQL1 = StrFilterSQL1 & " AND ("
                                ElseIf strLastField = StrCurrentField Then
                                    StrFilterSQL1 = StrFilterSQL1 & " OR "
                                End If
                            End If

                            If InStr(DgvQryFltrs.Rows(IntNextRecord).Cells(1).Value, "Contains") <> 0 Then
                                StrWhereSQL = StrWhereSQL & " OR CHARINDEX('" & VB.Trim(DgvQryFltrs.Rows(IntNextRecord).Cells(2).Value.ToString).Replace("'", "''") & "'," & StrCurrentField & ") <> 0"
                            Else
                                ' The folded next row is compared with its own operator, taken
                                ' from its expression text as above.
                                StrWhereSQL = StrWhereSQL & " OR " & StrCurrentField & " " & DgvQryFltrs.Rows(IntNextRecord).Cells(1).Value.ToString.Substring(1, InStr(DgvQryFltrs.Rows(IntNextRecord).Cells(1).Value.ToString, ")") - 2) & " "
                                If IsNumeric(DgvQryFltrs.Rows(IntNextRecord).Cells(2).Value) = True Then
                                    StrWhereSQL = StrWhereSQL & DgvQryFltrs.Rows(IntNextRecord).Cells(2).Value.ToString
                                Else
                                    StrWhereSQL = StrWhereSQL & "'" & DgvQryFltrs.Rows(IntNextRecord).Cells(2).Value.ToString.Replace("'", "''") & "'"
                                End If
                            End If

                            StrFilterSQL1 = StrFilterSQL1 & StrWhereSQL
                            strLastField = StrCurrentField
                            ' Assigning the loop variable skips the next row in the For loop,
                            ' because that row has already been folded into this clause with OR.
                            i = IntNextRecord
                        Else ' Must be different fields so add the stuff and and's and or's.
                            If Len(StrFilterSQL) Then StrFilterSQL = StrFilterSQL & " AND "
                            StrFilterSQL = StrFilterSQL & StrWhereSQL
                        End If
                    End If
                Else
                    ' On the last row, an "=" row on the field of the last group is ORed into that
                    ' group. Anything else is ANDed.
                    If strLastField <> StrCurrentField Then
                        If Len(StrFilterSQL) Then StrFilterSQL = StrFilterSQL & " AND "
                        StrFilterSQL = StrFilterSQL & StrWhereSQL
                    Else
                        If InStr(DgvQryFltrs.Rows(i).Cells(1).Value, "=") <> 0 Then
                            StrFilterSQL1 = StrFilterSQL1 & " OR "
                            StrFilterSQL1 = StrFilterSQL1 & StrWhereSQL
                        Else
                            If Len(StrFilterSQL) Then StrFilterSQL = StrFilterSQL & " AND "
                            StrFilterSQL = StrFilterSQL & StrWhereSQL
                        End If
                    End If
                End If
            Next

            StrWhereSQL = StrFilterSQL

            If StrFilterSQL1 <> "" And StrWhereSQL <> "" Then
                StrWhereSQL = StrWhereSQL & " AND " & StrFilterSQL1
                ' InStrRev differs from Len when the text does not end with ")", so the still-open
                ' group is closed here. Clauses end in "<> 0", a number or a quote, never ")".
                If InStrRev(StrWhereSQL, ")", -1, vbBinaryCompare) <> Len(StrWhereSQL) Then
                    StrWhereSQL = StrWhereSQL & ")"
                End If
            ElseIf StrFilterSQL1 <> "" Then
                StrWhereSQL = StrWhereSQL & StrFilterSQL1
                If InStrRev(StrWhereSQL, ")", -1, vbBinaryCompare) <> Len(StrWhereSQL) Then
                    StrWhereSQL = StrWhereSQL & ")"
                End If
            End If
        End With

        ' A :"($MALE<20 OR $MALE>34.5 OR $FEMALE<20 OR $MALE>34.5) AND ($INCOME>=35000)" 

        ' Then Filter the stationsquerry grid
        SetStationGrid(DgvStations, StrWhereSQL)

        ' Then Clear out everything so its ready for a new filter.
        DgvStations.ClearSelection()
        ClearControls()
    End Sub

    Private Sub TsbReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbReset.Click

        ' Reset Variables used.
        TsCboExpression.Text = ""
        ' The filter inputs and rows are cleared before the prompt, so they stay cleared even if
        ' the user answers No.
        TsCboFilter.Text = ""
        TsCboParameters.Text = ""
        TsTxtValue.Text = ""
        DgvQryFltrs.Rows.Clear()
        StrfltrList = ""

        ' Bail out if changes are unsaved.
        If CheckRecentModified() = True Then
            If MsgBox("Changes have been made and will be lost. Continue Station Grid update with out saving?", vbYesNo, "GARDEZO Information Message") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' Then Reset by refiltering the stationsquerry grid
        SetStationGrid(DgvStations, "")

    End Sub

    Private Sub TsbAddRecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbAddRecord.Click

        Dim INTRecords As Integer
        Dim IntNewRow As Integer

        For INTRecords = 0 To DgvStations.RowCount - 1
            ' Station names must be unique in column 5. The name typed in CboStations is compared
            ' with every row already loaded.
            If (DgvStations.Rows(INTRecords).Cells(5).Value) = CboStations.Text Then
                MsgBox("Station Already Exisits Enter a new station and try again.", MsgBoxStyle.Information, "GARDEZO Information Message")
                Exit Sub
            End If

        Next

        TsbAddRecord.Enabled = False
        DgvStations.Rows.Add()
        IntNewRow = DgvStations.RowCount - 1
        ' New rows get 0 in columns 0 and 4. The column order here must match the indices read in
        ' DgvStations_RowHeaderMouseClick.
        DgvStations.Rows(IntNewRow).Cells(0).Value = 0
        ' A station with no logo path gets the default logo file.
        DgvStations.Rows(IntNewRow).Cells(1).Value = IIf(CboStnLogo.Text = "", StrDefLogoFile, CboStnLogo.Text)
        DgvStations.Rows(IntNewRow).Cells(2).Value = CboMarkets.Text
        DgvStations.Rows(IntNewRow).Cells(3).Value = CboDMA.Text
        DgvStations.Rows(IntNewRow).Cells(4).Value = 0
        DgvStations.Rows(IntNewRow).Cells(5).Value = CboStations.Text
        DgvStations.Rows(IntNewRow).Cells(6).Value = CboStnNetdesc.Text
        ' An empty numeric field is stored as "-1".
        DgvStations.Rows(IntNewRow).Cells(7).Value = IIf(TxtSubscribers.Text = "", "-1", TxtSubscribers.Text)
        DgvStations.Rows(IntNewRow).Cells(8).Value = IIf(TxtAge.Text = "", "-1", TxtAge.Text)
        DgvStations.Rows(IntNewRow).Cells(9).Value = IIf(TxtIncome.Text = "", "-1", TxtIncome.Text)
        DgvStations.Rows(IntNewRow).Cells(10).Value = IIf(TxtMale.Text = "", "-1", TxtMale.Text)
        DgvStations.Rows(IntNewRow).Cells(11).Value = IIf(Txtfemale.Text = "", "-1", Txtfemale.Text)
        DgvStations.Rows(IntNewRow).Cells(12).Value = CboBuyer.Text
        DgvStations.Rows(IntNewRow).Cells(13).Value = StrComments
        DgvStations.Rows(IntNewRow).Cells(14).Value = StrNotes
        DgvStations.Rows(IntNewRow).Cells(15).Value = CboLanguage.Text
        DgvStations.Rows(IntNewRow).Cells(16).Value = CboRep.Text
        DgvStations.Rows(IntNewRow).Cells(17).Value = NudDMARank.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(18).Value = CboState.Text
        DgvStations.Rows(IntNewRow).Cells(19).Value = CboAffilate.Text
        DgvStations.Rows(IntNewRow).Cells(20).Value = NudDirIO.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(21).Value = NudPG.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(22).Value = NudMinSpend.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(23).Value = NudReach.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(24).Value = NudPMP.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(25).Value = NudPGF.Value.ToString
        DgvStations.Rows(IntNewRow).Cells(26).Value = TxtLength.Text
        ' Column 27 takes the time the row was added.
        DgvStations.Rows(IntNewRow).Cells(27).Value = VB.Now
        TsbAddRecord.Enabled = True

    End Sub

    Private Sub TsbClearSelection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsbClearSelection.Click
        DgvStations.ClearSelection()
        ClearControls()

    End Sub


#End Region


End Class
