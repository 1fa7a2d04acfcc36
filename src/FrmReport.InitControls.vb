' Sets up the report form and keeps its parameter and filter state. InitControls loads the report
' tables into form-level tables and builds a two-level parameter tree from them. It fills the
' combo boxes from those tables, from the DFRMT/DTFRMT rows of _DtPrgDet and from
' Report_Filters.txt, then calls ClearControls. The tree handlers keep StrParamOrder, a
' comma-terminated list of the tags of ticked parameters in click order. UpdateStatus drives the
' status label and progress bar. SaveFilters stores the filter grid under the typed name in
' AStrFilters and rewrites the file that InitControls reads.
Imports System.IO

Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' The code treats an Unchecked node as one being ticked by this click and appends its tag. Any
    ''' other state is treated as an untick and removes the tag.
    ''' </summary>
    Private Sub TvParams_MouseUp(sender As Object, e As MouseEventArgs) Handles TvParams.MouseUp
        Dim ANode As Nevron.UI.WinForm.Controls.NTreeNode
        Dim ICnt As Integer

        ' Only left-button clicks at X of 25 or more change StrParamOrder. Any other click leaves
        ' it unchanged.
        If e.Button = MouseButtons.Left And e.X >= 25 Then
            ' This reads the first selected node, which TvParams_ItemNotify can set when a node
            ' notifies.
            ANode = TvParams.SelectedNodes(0)
            If ANode.Nodes.Count <> 0 Then
                For ICnt = 0 To ANode.Nodes.Count - 1
                    ' Each child is toggled on its own state: an Unchecked child has its Tag plus
                    ' a comma appended, any other state removes that whole entry. Ticking A then B gives
                    ' "A,B,".
                    If ANode.Nodes(ICnt).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Unchecked Then
                        StrParamOrder &= ANode.Nodes(ICnt).Tag & ","
                    Else
                        ' This removes an entry from the list. With "A,B,C," and tag B, the string
                        ' ",A,B,C," becomes ",A,C," and Mid from 2 gives "A,C,". The added leading
                        ' comma lets the first entry match too, and Replace drops every copy of
                        ' the tag.
                        StrParamOrder = Mid(Replace("," & StrParamOrder, "," & ANode.Nodes(ICnt).Tag & ",", ","), 2)
                    End If
                Next
            Else
                ' A node without children is toggled by itself, with the same append and remove
                ' rules.
                If ANode.CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Unchecked Then
                    StrParamOrder &= ANode.Tag & ","
                Else
                    StrParamOrder = Mid(Replace("," & StrParamOrder, "," & ANode.Tag & ",", ","), 2)
                End If
            End If

        End If

    End Sub

    Private Sub TvParams_ItemNotify(sender As Object, data As Nevron.UI.WinForm.Controls.NLightUIItemNotifyData) Handles TvParams.ItemNotify
        TvParams.ForceUpdate()
        ' The handler acts only when the notifying item's type name contains "TreeNode" and Data
        ' and NotifyCode have these exact values. It then selects that node.
        If InStr(data.Sender.GetType().ToString, "TreeNode") <> 0 And data.Data = 2 And data.NotifyCode = 3 Then
            Dim ANode As Nevron.UI.WinForm.Controls.NTreeNode
            ANode = CType(data.Sender, Nevron.UI.WinForm.Controls.NTreeNode)
            ANode.Selected = True
        End If
    End Sub

    Private Sub InitControls()
        Dim IntJoin As Integer
        Dim ANode As New Nevron.UI.WinForm.Controls.NTreeNode
        Dim ICnt As Integer
        Dim StrFile As String
        Dim IFile As Integer
        Dim ILine As Integer
        Dim AStrTemp() As String
        Dim DrArray As DataRow()
        Dim StrArray As String()
        Dim AParentNode As Nevron.UI.WinForm.Controls.NTreeNode
        Dim AChildNode As Nevron.UI.WinForm.Controls.NTreeNode
        Dim DrTables As DataRow()

        IntJoin = 0

        ' The permission is read from the _DrUserInfo column named after the form plus "_perm".
        ' The value "USER" disables CmdSaveProc.
        StrUserPerm = _DrUserInfo(Name & "_perm")
        If StrUserPerm = "USER" Then
            CmdSaveProc.Enabled = False
        End If

        TslOpenDir.Text = _DrUserInfo(Name & "_open")
        TslSaveDir.Text = _DrUserInfo(Name & "_save")

        TslStatus.Visible = False
        TspStatus.Visible = False

        ' Each query loads its whole table into a form-level DataTable that the rest of the form
        ' reads.
        DtRptTblJoin = QueryDatabaseData("SELECT * FROM rpttbl", _StrDADSQLCon, "SELECT", Nothing)
        DtTZMap = QueryDatabaseData("SELECT * FROM tzmap", _StrDADSQLCon, "SELECT", Nothing)
        DtRptParams = QueryDatabaseData("SELECT * FROM rptparam ORDER BY mapid,disptext", _StrDADSQLCon, "SELECT", Nothing)
        DtRptHdr = QueryDatabaseData("SELECT * FROM rpthdr", _StrDADSQLCon, "SELECT", Nothing)
        DtRptProc = QueryDatabaseData("SELECT * FROM rptproc", _StrDADSQLCon, "SELECT", Nothing)
        DtRptDet = QueryDatabaseData("SELECT * FROM rptdet", _StrDADSQLCon, "SELECT", Nothing)

        DtRptTblJoin.TableName = "rpttbl"

        StrSaveDir = TslSaveDir.Text

        TvParams.Nodes.Clear()

        ' The rptparam rows are ordered by mapid, so a new top-level node starts each time mapid
        ' changes. Every following row becomes a child of that node.
        For ICnt = 0 To DtRptParams.Rows.Count - 1
            If IntJoin <> DtRptParams.Rows(ICnt)("mapid") Then
                IntJoin = DtRptParams.Rows(ICnt)("mapid")
                ' The parent's tag, name and text come from the first rpttbl row whose tblid
                ' equals the mapid, so at least one such row must exist.
                DrTables = DtRptTblJoin.Select("tblid = " & Trim(IntJoin))
                AParentNode = New Nevron.UI.WinForm.Controls.NTreeNode
                AParentNode.Tag = DrTables(0)("tblid").ToString
                AParentNode.Name = DrTables(0)("tbln").ToString
                AParentNode.Text = DrTables(0)("disptext").ToString
                ANode = AParentNode
                ' Add returns the new index, so ANode is pointed at the node now held in the tree
                ' and later children go under it.
                ANode = TvParams.Nodes(TvParams.Nodes.Add(ANode))
            End If
            AChildNode = New Nevron.UI.WinForm.Controls.NTreeNode
            ' A child's Tag is its parameter row's tblid, the value that the MouseUp handler
            ' collects into StrParamOrder.
            AChildNode.Tag = DtRptParams.Rows(ICnt)("tblid").ToString
            AChildNode.Text = DtRptParams.Rows(ICnt)("disptext").ToString
            ANode.Nodes.Add(AChildNode)

        Next

        CboTimeZone.Items.Clear()
        For ICnt = 0 To DtTZMap.Rows.Count - 1

            CboTimeZone.Items.Add(DtTZMap.Rows(ICnt).Item(0).ToString)

        Next

        ' Index 2 is selected before "Station" is added, so tzmap must have at least three rows.
        ' "Station" always ends up as the last item.
        CboTimeZone.SelectedIndex = 2
        CboTimeZone.Items.Add("Station")

        ' Each line of the file is one filter: a name followed by comma-separated values. The
        ' whole line is kept in AStrFilters for SaveFilters, and only the name is shown in the
        ' combo box.
        StrFile = _StrProgShareDirectory & "Report_Filters.txt"
        TsCboFilter.Items.Clear()
        If FileIO.FileSystem.FileExists(StrFile) = True Then
            IFile = FreeFile()
            ILine = 0
            FileOpen(IFile, StrFile, OpenMode.Input)
            Do While EOF(IFile) <> True
                ReDim Preserve AStrFilters(ILine)
                AStrFilters(ILine) = LineInput(IFile)
                AStrTemp = Split(AStrFilters(ILine), ",")
                TsCboFilter.Items.Add(AStrTemp(0))
                ILine = ILine + 1
            Loop
            FileClose(IFile)
        End If

        CboRepName.Items.Clear()
        For ICnt = 0 To DtRptDet.Rows.Count - 1
            CboRepName.Items.Add(DtRptDet.Rows(ICnt)("rptname"))
        Next

        CboMapName.Items.Clear()
        For ICnt = 0 To DtRptProc.Rows.Count - 1
            CboMapName.Items.Add(DtRptProc.Rows(ICnt)("mapname").ToString)
        Next

        TsCboDateFrmt.Items.Clear()
        TsCboDateRangeFrmt.Items.Clear()
        TsCboDatetimeFrmt.Items.Clear()

        ' This needs a DFRMT row in _DtPrgDet. Its ";" list fills both the date and the date
        ' range boxes.
        DrArray = _DtPrgDet.Select("type = 'DFRMT'")
        StrArray = Split(DrArray(0).Item("disptext").ToString, ";")
        TsCboDateFrmt.Items.AddRange(StrArray)
        TsCboDateRangeFrmt.Items.AddRange(StrArray)

        ' Like DFRMT, this needs at least one DTFRMT row.
        DrArray = _DtPrgDet.Select("type = 'DTFRMT'")
        StrArray = Split(DrArray(0).Item("disptext").ToString, ";")
        TsCboDatetimeFrmt.Items.AddRange(StrArray)


        ' The schedule grid is cleared and refilled only when the scheduler file exists.
        If File.Exists(_StrProgShareDirectory & "Report_Scheduler.txt") = True Then
            DgvSchedule.Rows.Clear()
            FillDataGridRows(DgvSchedule, _StrProgShareDirectory & "Report_Scheduler.txt")
        End If

        Call ClearControls()

    End Sub

    ''' <summary>
    ''' An empty message hides the label and the bar and resets both to 0. The bar's maximum is set
    ''' only when IntCurIndex is 1, so a count should start at 1. For example, ("x", 1, 10) gives
    ''' maximum 10 and value 1.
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
        SsStatus.Refresh()
        ' DoEvents lets the strip repaint during long work, and it also runs any other pending UI
        ' events.
        Application.DoEvents()
    End Sub

    Private Sub SaveFilters()
        Dim AStrFilter() As String
        Dim StrFile As String
        Dim StrFilter As String
        Dim IFile As Integer
        Dim IArray As Integer
        Dim ICnt As Integer
        Dim ICntCol As Integer

        StrFile = _StrProgShareDirectory & "Report_Filters.txt"
        StrFilter = Trim(TsCboFilter.Text)
        IFile = FreeFile()

        IArray = -1

        ' The grid is merged only when it has rows and a name was typed. In every case the file is
        ' then rewritten from AStrFilters.
        If DgvQryFltrs.RowCount <> 0 And StrFilter <> "" Then
            If IsNothing(AStrFilters) = False Then
                For ICnt = 0 To AStrFilters.Length - 1
                    ' The first stored line whose name (the text before its first comma) matches is
                    ' replaced.
                    If Split(AStrFilters(ICnt), ",")(0) = StrFilter Then
                        IArray = ICnt
                        Exit For
                    End If
                Next
            Else
                ' When no filters exist yet, the array is created with one slot for this name.
                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
                ReDim Preserve AStrFilters(0)
                IArray = 0
            End If
            If IArray = -1 Then
                ' An unknown name gets a new slot at the end of the array.
                ReDim Preserve AStrFilters(AStrFilters.Length)
                IArray = AStrFilters.Length - 1
                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
            End If
            ' Every cell of every row is appended after the name, row by row. A filter F with rows
            ' (a,b) and (c,d) is stored as "F,a,b,c,d".
            For ICnt = 0 To DgvQryFltrs.RowCount - 1
                For ICntCol = 0 To DgvQryFltrs.ColumnCount - 1
                    StrFilter = StrFilter & "," & Trim(DgvQryFltrs.Rows(ICnt).Cells(ICntCol).Value.ToString)
                Next
            Next
            AStrFilters(IArray) = StrFilter
        End If

        ' With no filters the loop below runs zero times, leaving the file empty.
        If IsNothing(AStrFilters) Then AStrFilters = New String() {}
        ' Output mode replaces the file's contents, so it then holds exactly the current array,
        ' one line per filter.
        FileOpen(IFile, StrFile, OpenMode.Output)
        ' The combo box is rebuilt from the array, so its names match the file in the same order.
        TsCboFilter.Items.Clear()
        For ICnt = 0 To AStrFilters.Length - 1
            AStrFilter = Split(AStrFilters(ICnt), ",")
            TsCboFilter.Items.Add(AStrFilter(0))
            Print(IFile, AStrFilters(ICnt) & vbCrLf)
        Next
        FileClose(IFile)

    End Sub


End Class
