Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.InteropServices
Imports Nevron.GraphicsCore
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub TsmSave_Click(sender As Object, e As EventArgs) Handles TsmSave.Click

        CboBuyer.Focus()
        Application.DoEvents()

        Dim StrQuery As String = ""
        Dim StrValues As String = " VALUES ("

        For intRows As Integer = 0 To DgvStations.RowCount - 1
            If CDate(DgvStations.Rows(intRows).Cells("moddate").Value.ToString) >= DLastUpdate Then
                If DgvStations.Rows(intRows).Visible Then
                    DgvStations.Rows(intRows).Cells("moddate").Value = Now.ToString
                    For intColumns As Integer = 1 To DgvStations.ColumnCount - 1
                        If DgvStations.Rows(intRows).Cells("tblid").Value = 0 Then
                            If intColumns = 1 Then StrQuery = "INSERT INTO stndet (" : StrValues = " VALUES ("
                            StrQuery = StrQuery & DgvStations.Columns(intColumns).Name & ","
                            If IsNothing(DgvStations.Rows(intRows).Cells(DgvStations.Columns(intColumns).Name).Value) Then DgvStations.Rows(intRows).Cells(DgvStations.Columns(intColumns).Name).Value = ""
                            StrValues = StrValues & "'" & Trim(Replace(Replace(DgvStations.Rows(intRows).Cells(DgvStations.Columns(intColumns).Name).Value.ToString, "'", "`"), """", "`")) & "',"
                        Else
                            If intColumns = 1 Then StrQuery = "UPDATE stndet SET "
                            StrQuery = StrQuery & DgvStations.Columns(intColumns).Name & " = '" & Trim(Replace(Replace(DgvStations.Rows(intRows).Cells(DgvStations.Columns(intColumns).Name).Value.ToString, "'", "`"), """", "`")) & "',"
                        End If
                    Next
                    StrQuery = StrQuery.Substring(0, Len(StrQuery) - 1)
                    If DgvStations.Rows(intRows).Cells("tblid").Value = 0 Then
                        StrValues = StrValues.Substring(0, Len(StrValues) - 1) & ")"
                        StrQuery = StrQuery & ")" & StrValues
                    Else
                        StrQuery = StrQuery & " WHERE tblid = " & DgvStations.Rows(intRows).Cells("tblid").Value.ToString
                    End If
                Else
                    StrQuery = "DELETE FROM stndet WHERE tblid = " & Trim(DgvStations.Rows(intRows).Cells("tblid").Value.ToString)
                End If
                QueryDatabaseData(StrQuery, _StrDADSQLCon, "SELECT", Nothing)
            End If
        Next
        InitControls()
        DLastUpdate = Now

    End Sub

    Private Sub TsmDelete_Click(sender As Object, e As EventArgs) Handles TsmDelete.Click

        If MsgBox("This will delete all selected station detail records, proceed?", vbYesNo, "GARDEZO Information Message") = vbNo Then Exit Sub
        For X As Integer = DgvStations.RowCount - 1 To 0 Step -1
            If DgvStations.Rows(X).Selected And Trim(DgvStations.Rows(X).Cells("tblid").Value.ToString) <> "0" Then
                DgvStations.Rows(X).Cells("moddate").Value = Now
                DgvStations.Rows(X).Visible = False
                Application.DoEvents()
            End If
        Next

    End Sub

    Private Sub TsmImport_Click(sender As Object, e As EventArgs) Handles TsmImport.Click

        If CheckRecentModified() Then
            If MsgBox("Changes have been made and will be lost. Continue with out saving?", vbYesNo, "GARDEZO Information Message") = vbNo Then Exit Sub
        End If
        Dim DiaOpenFile As New OpenFileDialog With {
            .InitialDirectory = TslSaveDir.Text,
            .DefaultExt = "csv",
            .FileName = "StationExport_" & Format(Now, "yyyyMMddHHmm")}
        With DiaOpenFile
            .ShowDialog()
            Dim StrFilePath As String = .FileName
            If StrFilePath = "" Then Exit Sub
            If Not FileIO.FileSystem.FileExists(StrFilePath) Then MsgBox("File does not exists", vbOKOnly + vbInformation, "GARDEZO Information Message") : Exit Sub
            Dim DTStations As New DataTable
            ReadFileToTable(StrFilePath, DTStations, 1, ",", False, 0, Nothing)
            If DTStations.Rows.Count = 0 Then Exit Sub
            If DTStations.Columns.Count <> 28 Then MsgBox("File cannot be imported, wrong number or columns.", vbOKOnly + vbInformation, "GARDEZO Information Message") : Exit Sub
            Dim StrAddStations As String = "INSERT INTO stndet (stationlogo,bltype,dma,localflag,station,stanetprg,subscribers,avgage,avgincome,male,female,buyer,stationdesc,notes,simulcast,Representative,dmarank,state,affilate,directio,pgng,spend,reach,pmp,pgf,length,moddate) VALUES ('{1}','{2}','{3}','{4}','{5}','{6}','{7}','{8}','{9}','{10}','{11}','{12}','{13}','{14}','{15}','{16}','{17}','{18}','{19}','{20}','{21}','{22}','{23}','{24}','{25}','{26}','{27}')"
            Dim StrDeleteStations As String = "DELETE FROM stndet WHERE tblid = "
            With DTStations.Rows
                'Deleting existing stations
                For X As Integer = 0 To .Count - 1
                    QueryDatabaseData(StrDeleteStations & Val(Trim(.Item(X).Item(0).ToString)), _StrDADSQLCon, "SELECT", Nothing)
                Next
                'Adding imported stations
                For X As Integer = 0 To .Count - 1
                    Dim draValues() As Object = .Item(X).ItemArray
                    ReDim Preserve draValues(draValues.GetUpperBound(0) + 1)
                    draValues(draValues.GetUpperBound(0)) = 0
                    For Y As Integer = 0 To draValues.GetUpperBound(0)
                        draValues(Y) = Replace(draValues(Y).ToString, "'", "''")
                    Next
                    QueryDatabaseData(String.Format(StrAddStations, draValues), _StrDADSQLCon, "SELECT", Nothing)
                Next
            End With
            InitControls()
            DLastUpdate = Now
        End With

    End Sub

    Private Sub TsmExpImpFrmt_Click(sender As Object, e As EventArgs) Handles TsmExpImpFrmt.Click

        Dim diaSaveFile As New SaveFileDialog With {
            .InitialDirectory = TslSaveDir.Text,
            .DefaultExt = "csv",
            .FileName = "StationExport_" & Format(Now, "yyyyMMddHHmm")}

        With diaSaveFile
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim StrExportFile As String = .FileName
            If StrExportFile = "" Then Exit Sub
            If MsgBox("Include Last Used Date? This will take up to 20 minites to run.", vbYesNo, "ZenbeTor Promt") = vbNo Then
                SaveDataGridRows(DgvStations, StrExportFile, True, True)
            Else
                'adding last used column to grid
                Dim IntLast As Integer = DgvStations.Columns.Add("lastused", "Last Used")
                Dim DTCore As DataTable = QueryDatabaseData("SELECT DISTINCT max(bcdate),cstation FROM posttime GROUP BY cstation", _StrCORESQLCon, "SELECT", Nothing)
                Dim ADrLastUsed() As DataRow
                For X As Integer = 0 To DgvStations.RowCount - 1
                    UpdateStatus("Checking Last Used for station " & DgvStations.Rows(X).Cells(5).Value, X + 1, DgvStations.RowCount)
                    ADrLastUsed = DTCore.Select("cstation = '" & Replace(DgvStations.Rows(X).Cells(5).Value, "'", "''") & "'")
                    If ADrLastUsed.Count <> 0 Then
                        DgvStations.Rows(X).Cells(IntLast).Value = ADrLastUsed(0)(0).ToString
                    Else
                        DgvStations.Rows(X).Cells(IntLast).Value = "N\U"
                    End If
                Next

                UpdateStatus("Exporting Records", 0, 0)
                SaveDataGridRows(DgvStations, StrExportFile, True, True)
                DgvStations.Columns.RemoveAt(IntLast)
                UpdateStatus("", 0, 0)
            End If
        End With

    End Sub

    Private Sub TsmCopy_Click(sender As Object, e As EventArgs) Handles TsmCopy.Click

        If IsNothing(PicStnLogo.Image) = False Then My.Computer.Clipboard.SetImage(PicStnLogo.Image)

    End Sub

    Private Sub TsmExpStnDesc_Click(sender As Object, e As EventArgs) Handles TsmExpStnDesc.Click

        Dim DatExcelStart As Date = Date.Now
        Dim ExaDADExcel As New Excel.Application
        Dim ExaDadWorkBook As Excel.Workbook = ExaDADExcel.Workbooks.Add
        ExaDadWorkBook.EnableAutoRecover = False
        Dim ExaSheet As Excel.Worksheet = ExaDadWorkBook.Worksheets.Add
        Dim ExaCurCell As Excel.Range = ExaSheet.Cells(1, 1)
        Dim IntExcelRow As Integer = 2
        With ExaCurCell
            .Font.Bold = Me.Font.Bold
            .Value = "Station Name"
        End With
        ExaCurCell = ExaSheet.Cells(1, 2)
        With ExaCurCell
            .Font.Bold = Me.Font.Bold
            .Value = "Station Logo"
        End With
        ExaCurCell = ExaSheet.Cells(1, 3)
        With ExaCurCell
            .Font.Bold = Me.Font.Bold
            .Value = "Description"
        End With

        For X As Integer = 0 To DgvStations.RowCount - 1
            UpdateStatus("Exporting Station Description Report", X + 1, DgvStations.RowCount)
            ExaSheet.Range("A" & Trim(IntExcelRow)).RowHeight = 100
            ExaCurCell = ExaSheet.Cells(IntExcelRow, 1)
            With ExaCurCell
                .Value = DgvStations.Rows(X).Cells("station").Value.ToString
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            End With
            ExaCurCell = ExaSheet.Cells(IntExcelRow, 2)
            If FileIO.FileSystem.FileExists(DgvStations.Rows(X).Cells("stationlogo").Value.ToString) Then
                ExaSheet.Shapes.AddPicture(DgvStations.Rows(X).Cells("stationlogo").Value.ToString, Microsoft.Office.Core.MsoTriState.msoCTrue, Microsoft.Office.Core.MsoTriState.msoCTrue, ExaCurCell.Left, ExaCurCell.Top, 100, 100)
            Else
                ExaSheet.Shapes.AddPicture(StrDefLogoFile, Microsoft.Office.Core.MsoTriState.msoCTrue, Microsoft.Office.Core.MsoTriState.msoCTrue, ExaCurCell.Left, ExaCurCell.Top, 50, 50)
            End If
            ExaCurCell = ExaSheet.Cells(IntExcelRow, 3)
            With ExaCurCell
                .Value = DgvStations.Rows(X).Cells("stationdesc").Value.ToString
                .WrapText = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            End With
            IntExcelRow = IntExcelRow + 2
        Next
        ExaSheet.Range("A1").ColumnWidth = 12
        ExaSheet.Range("B1").ColumnWidth = 19
        ExaSheet.Range("C1").ColumnWidth = 89
        Dim diaSaveFile As New SaveFileDialog With {.DefaultExt = "xlsx", .InitialDirectory = TslSaveDir.Text, .Title = "Save Description File"}
        diaSaveFile.ShowDialog()
        Dim StrSaveFile As String = diaSaveFile.FileName
        If StrSaveFile <> "" Then ExaSheet.SaveAs(StrSaveFile, Excel.XlFileFormat.xlOpenXMLWorkbook)
        SUB_EndExcelApp(DatExcelStart, Date.Now, False, "Excel")
        If Marshal.IsComObject(ExaDADExcel) Then Marshal.ReleaseComObject(ExaDADExcel)
        ExaDADExcel = Nothing
        ExaDadWorkBook = Nothing
        ExaSheet = Nothing
        UpdateStatus("", 0, 0)

    End Sub

    Private Sub TxtCmntNote_LostFocus(sender As Object, e As EventArgs) Handles TxtCmntNote.LostFocus

        If DgvStations.SelectedRows.Count <> 0 AndAlso DgvStations.SelectedRows(0).Cells("stationdesc").Value <> TxtCmntNote.Text Then UpdateStationDGVCells(sender.Tag, Trim(sender.Text))

    End Sub

    Private Sub ClearControls()

        BolUpdating = True
        With NuiPanel1.Controls
            For X As Integer = 0 To .Count - 1
                If .Item(X).Tag <> "" Then .Item(X).Text = ""
            Next
        End With
        With PnlLinear.Controls
            For X As Integer = 0 To .Count - 1
                If .Item(X).Tag <> "" Then .Item(X).Text = ""
            Next
        End With
        With PnlDigital.Controls
            For X As Integer = 0 To .Count - 1
                If .Item(X).Tag <> "" Then .Item(X).Text = ""
            Next
        End With
        CboStnLogo.Text = ""
        TxtCmntNote.Text = ""
        PicStnLogo.Image = Nothing
        BolUpdating = False

    End Sub

    Private Function CheckRecentModified() As Boolean

        CheckRecentModified = False
        For X As Integer = 0 To DgvStations.RowCount - 1
            'If The modified date changes has been made but not saved return true
            If DgvStations.Rows(X).Cells("moddate").Value >= DLastUpdate Then
                CheckRecentModified = True
                Exit For
            End If
        Next
        Return CheckRecentModified

    End Function

    Private Function GetLastUsed(StrStation As String)

        GetLastUsed = ""
        With QueryDatabaseData("SELECT bcdate FROM posttime WHERE cstation = '" & Replace(StrStation, "'", "''") & "' ORDER BY bcdate DESC", _StrCORESQLCon, "SELECT", Nothing).Rows
            If .Count <> 0 Then
                If IsDate(.Item(0).Item(0).ToString) Then
                    TslLastUsed.Text = "Last Used:" & Format(CDate(.Item(0).Item(0).ToString), "MM/dd/yyyy")
                Else
                    TslLastUsed.Text = "Last Used: N\A"
                End If
            Else
                TslLastUsed.Text = "Last Used: N\A"
            End If
        End With
        Return GetLastUsed

    End Function

    Private Sub InitControls(Optional BolUpdateStnGrid As Boolean = True)

        StrUserPerm = _DrUserInfo(Name & "_perm")
        TslOpenDir.Text = _DrUserInfo(Name & "_open")
        TslSaveDir.Text = _DrUserInfo(Name & "_save")
        'Load Filtering DropDowns----------------------------------------------------------------------------------------------
        Dim AStrFilterSplit() As String = Split("bltype,dma,station,stanetprg,buyer,simulcast,state,affilate,Representative", ",", , CompareMethod.Binary)
        Dim ACboFilter(8) As ComboBox
        ACboFilter(0) = CboMarkets
        ACboFilter(1) = CboDMA
        ACboFilter(2) = CboStations
        ACboFilter(3) = CboStnNetdesc
        ACboFilter(4) = CboBuyer
        ACboFilter(5) = CboLanguage
        ACboFilter(6) = CboState
        ACboFilter(7) = CboAffilate
        ACboFilter(8) = CboRep
        'Clear the filtering drop downs------------------------------------------------------------------------
        TsCboParameters.Items.Clear()
        TsCboFilter.Items.Clear()
        If StrUserPerm = "USER" Then
            CmdAddStation.Enabled = False
            CmdOpenImage.Enabled = False
            TsmDelete.Enabled = False
            TsmImport.Enabled = False
            TsmSave.Enabled = False
        End If
        'Loading filtering list
        Dim StrFilterPath As String = _StrProgShareDirectory & "Station_Filters.txt"
        If FileIO.FileSystem.FileExists(StrFilterPath) Then
            Dim IntFilterFile As Integer = FreeFile()
            Dim IntFilterCount As Integer = 0
            FileOpen(IntFilterFile, StrFilterPath, OpenMode.Input)
            Do Until EOF(IntFilterFile)
                ReDim Preserve AStrFilters(IntFilterCount)
                AStrFilters(IntFilterCount) = LineInput(IntFilterFile)
                Dim AStrSplitFilter() As String = Split(AStrFilters(IntFilterCount), ",", , CompareMethod.Binary)
                TsCboFilter.Items.Add(AStrSplitFilter(0))
                IntFilterCount = IntFilterCount + 1
            Loop
            FileClose(IntFilterFile)
        End If
        'Loading Filtering dropdowns
        For X As Integer = 0 To AStrFilterSplit.GetUpperBound(0)
            With QueryDatabaseData("SELECT DISTINCT " & AStrFilterSplit(X) & " FROM stndet", _StrDADSQLCon, "SELECT", Nothing).Rows
                ACboFilter(X).Items.Clear()
                For Y As Integer = 0 To .Count - 1
                    ACboFilter(X).Items.Add(.Item(Y).Item(0))
                Next
            End With
        Next
        'Loading Datagridview filter list---------------------------------------------------------------------------
        For X As Integer = 0 To DgvStations.ColumnCount - 1
            TsCboParameters.Items.Add(DgvStations.Columns(X).HeaderText & " (" & DgvStations.Columns(X).Name & ")")
        Next
        'Load Station logo directory drop down
        Dim LogoFiles = FileIO.FileSystem.GetFiles(StrLogoDir)
        CboStnLogo.Items.Clear()
        For X As Integer = 0 To LogoFiles.Count - 1
            CboStnLogo.Items.Add(LogoFiles(X).ToString)
        Next
        'Load station Grid-----------------------------------------------------------------------------------------------------------
        If BolUpdateStnGrid Then SetStationGrid(DgvStations, "")
        'Set controll tooltips
        Dim TooNewStation As ToolTip()
        ReDim Preserve TooNewStation(2)
        TooNewStation(1) = New ToolTip With {.Active = True, .IsBalloon = False}
        TooNewStation(1).SetToolTip(CmdAddStation, "Add New Record")
        TooNewStation(2) = New ToolTip With {.Active = True, .IsBalloon = False}
        TooNewStation(2).SetToolTip(CmdOpenImage, "Add a Image")

        ClearControls()
        If StrLastStation <> "" Then
            CboStations.Text = StrLastStation
            BolUpdating = False
            SetControlValues(CboStations, New EventArgs)
        End If

    End Sub
End Class
