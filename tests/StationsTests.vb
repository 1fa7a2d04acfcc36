' The station knowledge base's jobs on the sample stations of stubs/data/DAD.sql.

Public Module StationsTests
    Private Function OpenScreen() As FrmStations
        Started()
        Dim Frm = My.MyProject.Forms.FrmStations
        Frm.Show()
        Pump()
        Return Frm
    End Function

    Private Function Stations(frm As FrmStations) As List(Of String)
        Return frm.DgvStations.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) r.Cells("station").Value.ToString).ToList()
    End Function

    ''' <summary>Closes the screen without the unsaved-changes question.</summary>
    Private Sub CloseScreen(frm As FrmStations)
        Dim Answer As New MessageAnswer(DialogResult.Yes)
        frm.Close()
        Pump()
        Answer.Cancel()
    End Sub

    ''' <summary>S1: the screen opens with the stations, the pick lists and the logos; USER locks editing.</summary>
    Public Sub OpensWithStationsAndPickLists()
        Dim Frm = OpenScreen()
        Same("WABC,WNBC,KTLA", String.Join(",", Stations(Frm)), "grid")
        Same(3, Frm.CboStations.Items.Count, "station pick list")
        Same(2, Frm.CboDMA.Items.Count, "DMA pick list")
        Check(Frm.CboStnLogo.Items.Cast(Of Object).Any(Function(i) i.ToString.EndsWith("blank.png")), "the logo list")
        Check(Frm.TsmSave.Enabled, "an ADMIN may save")
        CloseScreen(Frm)
        QueryDatabaseData("UPDATE _user SET frmstations_perm = 'USER'", _StrDADSQLCon)
        RefreshDataSetTbls()
        Frm = OpenScreen()
        Check(Not Frm.TsmSave.Enabled AndAlso Not Frm.CmdAddStation.Enabled, "a USER may not edit")
        CloseScreen(Frm)
        QueryDatabaseData("UPDATE _user SET frmstations_perm = 'ADMIN'", _StrDADSQLCon)
        RefreshDataSetTbls()
    End Sub

    ''' <summary>S2: picking a station fills the editor and shows the date it was last used in CORE.</summary>
    Public Sub PickedStationShowsItsDetail()
        Dim Frm = OpenScreen()
        Frm.CboStations.Text = "KTLA"
        Frm.CboStations.SelectedIndex = Frm.CboStations.Items.IndexOf("KTLA")
        Pump()
        Same("KTLA", Frm.DgvStations.SelectedRows(0).Cells("station").Value, "selected row")
        Same("Los Angeles", Frm.CboDMA.Text, "DMA")
        Same("60", Frm.TxtLength.Text, "length")
        Same("Last Used:12/10/2026", Frm.TslLastUsed.Text, "last used")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S9: the query builder takes the field from the parameter's last parentheses; Reset clears it.</summary>
    Public Sub QueryBuilderFiltersTheGrid()
        Dim Frm = OpenScreen()
        Frm.DgvQryFltrs.Rows.Add("PG (Fixed) (pgf)", "(=) Equal To", "5")
        Frm.DgvQryFltrs.Rows.Add("Buyer (buyer)", "Contains", "Dan")
        Frm.TsbRunQuery.PerformClick()
        Same("WABC", String.Join(",", Stations(Frm)), "stations with PG 5 and a buyer holding Dan")
        ' A second row of the same field keeps its own operator.
        Frm.TsbReset.PerformClick()
        Frm.DgvQryFltrs.Rows.Add("PG (Fixed) (pgf)", "(=) Equal To", "7")
        Frm.DgvQryFltrs.Rows.Add("PG (Fixed) (pgf)", "(<) Less Than", "6")
        Frm.TsbRunQuery.PerformClick()
        Same("WABC,WNBC,KTLA", String.Join(",", Stations(Frm)), "stations with PG 7 or under 6")
        Frm.TsbReset.PerformClick()
        Same(0, Frm.DgvQryFltrs.RowCount, "filter rows after Reset")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S10: a station filter is saved in the user's file, loaded back and deleted.</summary>
    Public Sub FiltersAreSavedLoadedAndDeleted()
        Started()
        Dim Saved = _StrProgShareDirectory & "Station_Filters.txt"
        If File.Exists(Saved) Then File.Delete(Saved)
        Dim Frm = OpenScreen()
        Frm.DgvQryFltrs.Rows.Add("DMA (dma)", "(=) Equal To", "Los Angeles, CA")
        Frm.TsCboFilter.Text = "NorthWest"
        Frm.TsbSave.PerformClick()
        Frm.DgvQryFltrs.Rows.Clear()
        Frm.DgvQryFltrs.Rows.Add("State (state)", "(=) Equal To", "CA")
        Frm.TsCboFilter.Text = "West"
        Frm.TsbSave.PerformClick()
        Check(File.ReadAllText(Saved).Contains("West,""State (state)"",""(=) Equal To"",""CA"""), "the saved line: " & File.ReadAllText(Saved))
        Frm.DgvQryFltrs.Rows.Clear()
        Frm.TsCboFilter.SelectedIndex = Frm.TsCboFilter.Items.IndexOf("West")
        Same(1, Frm.DgvQryFltrs.RowCount, "rows loaded")
        Frm.TsCboFilter.Text = "West"
        Frm.TsbDelete.PerformClick()
        Check(Not File.ReadAllLines(Saved).Any(Function(l) l.StartsWith("West,")) AndAlso File.ReadAllLines(Saved).Any(Function(l) l.StartsWith("NorthWest,")), "West deleted, NorthWest kept")
        Frm.DgvQryFltrs.Rows.Clear()
        Frm.TsCboFilter.SelectedIndex = Frm.TsCboFilter.Items.IndexOf("NorthWest")
        Same("DMA (dma)|(=) Equal To|Los Angeles, CA", String.Join("|", Frm.DgvQryFltrs.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)), "NorthWest kept whole, its value's comma too")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S5: a station is added, and one marked for deletion is deleted, by Save.</summary>
    Public Sub SaveAddsAndDeletesStations()
        Dim Frm = OpenScreen()
        ' Edits count as unsaved when their time, to the second, is not before the last load.
        Pump(1100)
        Dim Answer As New MessageAnswer(DialogResult.No)
        Frm.CmdAddStation.PerformClick()
        Frm.CboStations.Text = "KNEW"
        Frm.TsbAddRecord.PerformClick()
        Check(Stations(Frm).Contains("KNEW"), "the new station in the grid: " & String.Join(",", Stations(Frm)))
        Frm.DgvStations.ClearSelection()
        Frm.DgvStations.Rows(1).Selected = True
        Answer = New MessageAnswer(DialogResult.Yes)
        Frm.TsmDelete.PerformClick()
        Same("WABC,KTLA,KNEW", String.Join(",", Stations(Frm)), "stations shown after the delete")
        Frm.TsmSave.PerformClick()
        Dim Rows = QueryDatabaseData("SELECT station FROM stndet ORDER BY tblid", _StrDADSQLCon).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)
        Same("WABC,KTLA,KNEW", String.Join(",", Rows), "stations saved")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S7: the export in import format with "Last Used" has 29 columns, and the grid keeps its 28 for the next Save.</summary>
    Public Sub ExportWithLastUsedLeavesTheGrid()
        Dim Frm = OpenScreen()
        Dim Target = Path.Combine(Frm.TslSaveDir.Text, "stations.csv")
        File.Delete(Target)
        Dim Cancelled As New FileAnswer(CStr(Nothing))
        Dim Asked As New MessageAnswer(DialogResult.No)
        Frm.TsmExpImpFrmt.PerformClick()
        Asked.Cancel()
        Check(Not Asked.Seen, "no export when the dialog is cancelled")
        Dim Dialog As New FileAnswer(Target)
        Dim Answer As New MessageAnswer(DialogResult.Yes)
        Frm.TsmExpImpFrmt.PerformClick()
        Dim Lines = File.ReadAllLines(Target)
        Same(29, Lines(0).Split(","c).Length, "exported columns")
        Check(Lines.Any(Function(l) l.Contains("KTLA") AndAlso l.Contains("12/10/2026")), "KTLA's last use: " & String.Join("|", Lines))
        Same(28, Frm.DgvStations.ColumnCount, "grid columns after the export")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S6: a 28-column CSV, or the same as an .xlsx workbook, is imported into stndet.</summary>
    Public Sub ImportsCsvAndWorkbook()
        Dim Frm = OpenScreen()
        Dim Header = String.Join(",", Frm.DgvStations.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        Dim Csv = Path.Combine(Frm.TslSaveDir.Text, "import.csv")
        File.WriteAllText(Csv, Header & vbCrLf & "0,,Linear,Chicago,Local,WCSV,IND,100,30,50000,50,50,Ann,Imported.,,English,Rep,3,IL,IND,0,0,10,10,10,1,15,12/01/2026" & vbCrLf)
        Dim Dialog As New FileAnswer(Csv)
        Frm.TsmImport.PerformClick()
        Check(Stations(Frm).Contains("WCSV"), "the CSV's station in the grid")
        Dim Book As New ClosedXML.Excel.XLWorkbook()
        Dim Sheet = Book.Worksheets.Add("Stations")
        Dim Cells = (Header & "," & Header.Replace("stationdesc", "x")).Split(","c).Take(28).ToArray()
        Dim Values = "0,,Linear,Denver,Local,KXLS,IND,100,30,50000,50,50,Ann,From a workbook.,,English,Rep,4,CO,IND,0,0,10,10,10,1,15,12/01/2026".Split(","c)
        For C = 0 To 27
            Sheet.Cell(1, C + 1).Value = Cells(C)
            Sheet.Cell(2, C + 1).Value = Values(C)
        Next
        Dim Xlsx = Path.Combine(Frm.TslSaveDir.Text, "import.xlsx")
        Book.SaveAs(Xlsx)
        Dialog = New FileAnswer(Xlsx)
        Frm.TsmImport.PerformClick()
        Check(Stations(Frm).Contains("KXLS"), "the workbook's station in the grid")
        Same(1, CInt(QueryDatabaseData("SELECT COUNT(*) FROM stndet WHERE station = 'KXLS' AND dma = 'Denver'", _StrDADSQLCon).Rows(0)(0)), "the workbook's row in stndet")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S8: the station description workbook is written through Excel, with names, logos and descriptions.</summary>
    Public Sub DescriptionWorkbookIsExported()
        Dim Frm = OpenScreen()
        Dim Target = Path.Combine(Frm.TslSaveDir.Text, "descriptions.xlsx")
        File.Delete(Target)
        Dim Dialog As New FileAnswer(Target)
        Frm.TsmExpStnDesc.PerformClick()
        Using Book As New ClosedXML.Excel.XLWorkbook(Target)
            Dim Sheet = Book.Worksheets.First(Function(w) w.Cell(1, 1).GetString() = "Station Name")
            Same("WABC", Sheet.Cell(2, 1).GetString(), "first station")
            Same("Flagship station of the east.", Sheet.Cell(2, 3).GetString(), "its description")
            Same(Frm.DgvStations.RowCount, Sheet.Pictures.Count, "logos")
        End Using
        CloseScreen(Frm)
    End Sub

    ''' <summary>S3: the editor changes every selected row: a pick list, a number, an audience box and the description.</summary>
    Public Sub EditorChangesSelectedRows()
        Dim Frm = OpenScreen()
        Pump(1100)
        Frm.DgvStations.ClearSelection()
        For Each Row As DataGridViewRow In Frm.DgvStations.Rows
            Row.Selected = {"WABC", "KTLA"}.Contains(Row.Cells("station").Value.ToString)
        Next
        Frm.CboBuyer.Text = "Pat"
        Leave(Frm.CboBuyer)
        Frm.NudPG.Value = 9
        Leave(Frm.NudPG)
        Frm.TxtAge.Text = "33"
        Leave(Frm.TxtAge)
        Frm.TsbComments.PerformClick()
        Dim Picked = Frm.DgvStations.SelectedRows.Cast(Of DataGridViewRow).ToList()
        Frm.DgvStations.ClearSelection()
        Leave(Frm.TxtCmntNote) ' with no row picked, leaving the note changes nothing
        Picked.ForEach(Sub(r) r.Selected = True)
        Frm.TxtCmntNote.Text = "Shared note."
        Leave(Frm.TxtCmntNote)
        Frm.TsmSave.PerformClick()
        Dim Rows = QueryDatabaseData("SELECT station, buyer, pgng, avgage, stationdesc FROM stndet WHERE buyer = 'Pat' ORDER BY station", _StrDADSQLCon).Rows
        Same(2, Rows.Count, "rows edited")
        Same("WABC|Pat|9.000|33|Shared note.", String.Join("|", Rows(1).ItemArray), "WABC after the edit")
        ' The Save's reload leaves no row picked, so leaving the emptied editor a second on changes none.
        Pump(1100)
        Leave(Frm.CboBuyer)
        Frm.TsmSave.PerformClick()
        Same(2, QueryDatabaseData("SELECT station FROM stndet WHERE buyer = 'Pat'", _StrDADSQLCon).Rows.Count, "rows of Pat after another Save")
        CloseScreen(Frm)
    End Sub

    ''' <summary>S4: a new logo is made from an image file (resized PNG in the logo folder), shown, and copied to the clipboard.</summary>
    Public Sub NewLogoFromImageFile()
        Dim Frm = OpenScreen()
        Dim Source = Path.Combine(Frm.TslSaveDir.Text, "wide.png")
        Using Wide As New Bitmap(400, 100)
            Wide.Save(Source, Imaging.ImageFormat.Png)
        End Using
        File.Delete("/fileserver.example/stnlogo/wide.png")
        Dim Dialog As New FileAnswer("wide.png")
        Frm.CmdOpenImage.PerformClick()
        Using Logo = Image.FromFile("/fileserver.example/stnlogo/wide.png")
            Same(New Size(200, 50), Logo.Size, "the logo's size")
        End Using
        Same(150, Frm.PicStnLogo.Image.Width, "the logo shown")
        Check(Frm.CboStnLogo.Text.EndsWith("wide.png"), "the logo picked: " & Frm.CboStnLogo.Text)
        ' A cancelled dialog keeps the logo shown.
        Dialog = New FileAnswer(CStr(Nothing))
        Frm.CmdOpenImage.PerformClick()
        Same(150, Frm.PicStnLogo.Image.Width, "the logo kept")
        Frm.TsmCopy.PerformClick()
        Check(Clipboard.ContainsImage(), "the logo on the clipboard")
        Dim Shown = Frm.PicStnLogo.Image
        Frm.PicStnLogo.Image = Nothing
        Frm.TsmCopy.PerformClick() ' no logo: nothing to copy
        Frm.PicStnLogo.Image = Shown
        Frm.TsmSave.PerformClick()
        Same(Directory.GetFiles("/fileserver.example/stnlogo").Length, Frm.CboStnLogo.Items.Count, "logos listed after a Save")
        CloseScreen(Frm)
    End Sub
End Module
