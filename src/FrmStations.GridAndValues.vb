Partial Public Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Function ResizeImage(StrImageFile As String, IntScale As Integer, Optional BolNewImage As Boolean = False) As Bitmap
        Dim imgFleStream As System.IO.FileStream
        Dim ImgNewImage As Image
        Dim DecRatio As Double

        StrImageFile = Replace(StrImageFile, "\\logoserver.example\STNLOGO\", StrLogoDir)
        imgFleStream = New System.IO.FileStream(StrImageFile, IO.FileMode.Open, IO.FileAccess.Read)
        ' A copy, so the image no longer needs the stream closed below.
        ImgNewImage = New Bitmap(Image.FromStream(imgFleStream))

        imgFleStream.Close()
        imgFleStream.Dispose()

        If ImgNewImage.Width > IntScale Then
            DecRatio = ImgNewImage.Width / IntScale
            ImgNewImage = New Bitmap(ImgNewImage, CInt(ImgNewImage.Width / DecRatio), CInt(ImgNewImage.Height / DecRatio))
        End If
        If ImgNewImage.Height > IntScale Then
            DecRatio = ImgNewImage.Height / IntScale
            ImgNewImage = New Bitmap(ImgNewImage, CInt(ImgNewImage.Width / DecRatio), CInt(ImgNewImage.Height / DecRatio))
        End If

        If BolNewImage Then
            StrImageFile = IO.Path.GetFileName(StrImageFile)
            StrImageFile = StrLogoDir & StrImageFile
            imgFleStream = New System.IO.FileStream(StrImageFile, IO.FileMode.Create)
            ImgNewImage.Save(imgFleStream, System.Drawing.Imaging.ImageFormat.Png)
            imgFleStream.Close()
            imgFleStream.Dispose()


            CheckDupComboValue(CboStnLogo, StrImageFile)
            CboStnLogo.Text = StrImageFile
        End If
        Return ImgNewImage
    End Function

    Private Sub SetStationGrid(DgvStationsPass As Nevron.UI.WinForm.Controls.NDataGridView, Optional ByVal StrWhere As String = "")
        Dim StrSQL As String
        Dim IntX As Integer

        StrSQL = "SELECT tblid,stationlogo,bltype,dma,localflag,station,stanetprg,subscribers,avgage,avgincome,male,female,buyer,stationdesc,notes,simulcast,Representative,dmarank,state,affilate,directio,pgng,spend,reach,pmp,pgf,length,moddate FROM stndet"
        If StrWhere <> "" Then StrSQL = StrSQL & " WHERE " & StrWhere

        DtStations = QueryDatabaseData(StrSQL, _StrDADSQLCon, "SELECT", Nothing)

        DgvStations.Rows.Clear()
        TxtCmntNote.Visible = False

        For IntX = 0 To DtStations.Rows.Count - 1

            UpdateStatus("Updating Status Grid", IntX + 1, DtStations.Rows.Count)

            DgvStations.Rows.Add(DtStations.Rows(IntX).ItemArray)
        Next
        DgvStations.ClearSelection()

        UpdateStatus("")
    End Sub

    Private Sub SaveFilters()
        Dim StrFilePath As String = _StrProgShareDirectory & "Station_Filters.txt"
        Dim IntX As Integer
        Dim IntY As Integer
        Dim StrFilterName As String = Trim(TsCboFilter.Text)
        Dim IntFile As Integer = FreeFile()
        Dim IntPos As Integer = -1
        Dim IntCount As Integer

        If DgvQryFltrs.RowCount <> 0 And StrFilterName <> "" Then

            If Not IsNothing(AStrFilters) Then
                For IntX = 0 To AStrFilters.Length - 1
                    If Split(AStrFilters(IntX), ",")(0) = StrFilterName Then
                        IntPos = IntX
                        Exit For
                    End If
                Next
            Else
                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
                ReDim Preserve AStrFilters(0)
                IntPos = 0
            End If

            If IntPos = -1 Then
                ReDim Preserve AStrFilters(AStrFilters.Length)
                IntPos = AStrFilters.Length - 1

                TsCboFilter.Items.Add(Trim(TsCboFilter.Text))
            End If

            For IntX = 0 To DgvQryFltrs.RowCount - 1
                For IntY = 0 To DgvQryFltrs.ColumnCount - 1
                    StrFilterName = StrFilterName & ",""" & Replace(Trim(DgvQryFltrs.Rows(IntX).Cells(IntY).Value.ToString), """", "") & """"
                Next
            Next

            AStrFilters(IntPos) = StrFilterName
        End If

        FileOpen(IntFile, StrFilePath, OpenMode.Output)


        TsCboFilter.Items.Clear()
        For IntCount = 0 To AStrFilters.Length - 1
            TsCboFilter.Items.Add(Split(AStrFilters(IntCount), ",")(0))
            Print(IntFile, AStrFilters(IntCount) & vbNewLine)
        Next

        FileClose(IntFile)


    End Sub
    Private Sub SetControlValues(CboControl As ComboBox, e As System.EventArgs)
        Dim IntX As Integer

        If BolUpdating Then Exit Sub
        If Trim(CboControl.Text) = "" Then Exit Sub

        If CboControl.Name = "CboMarkets" Then
            If InStr(CboControl.Text, "OVER THE TOP") Then
                PnlLinear.Visible = False
                PnlDigital.Visible = True
            Else
                PnlLinear.Visible = True
                PnlDigital.Visible = False
            End If

            UpdateStationDGVCells(CboControl.Tag, CboControl.Text)
        Else
            Dim BolStationExists As Boolean = False
            StrLastStation = CboControl.Text
            For IntX = 0 To DgvStations.RowCount - 1
                If DgvStations.Rows(IntX).Cells("station").Value.ToString = CboControl.Text Then
                    DgvStations.ClearSelection()
                    DgvStations.Rows(IntX).Selected = True
                    DgvStations_RowHeaderMouseClick(DgvStations, New DataGridViewCellMouseEventArgs(0, IntX, 0, 0, New MouseEventArgs(Nothing, 0, 0, 0, 0)))
                    DgvStations.FirstDisplayedScrollingRowIndex = IntX

                    BolStationExists = True
                    Exit For
                End If
            Next

            If Not BolStationExists Then
                If DgvStations.SelectedRows.Count > 1 And CboControl.Name = "CboStations" Then Exit Sub

                UpdateStationDGVCells(CboControl.Tag, CboControl.Text)
            End If
        End If

    End Sub


    Private Sub UpdateStationDGVCells(StrParamName As String, StrValue As String)
        Dim DgvMultRows As DataGridViewSelectedRowCollection
        Dim IntX As Integer

        If StrUserPerm = "USER" Then Exit Sub
        DgvMultRows = DgvStations.SelectedRows
        If DgvMultRows.Count < 1 Then Exit Sub

        For IntX = 0 To DgvMultRows.Count - 1
            If Trim(LCase(DgvMultRows(IntX).Cells(StrParamName).Value)) <> Trim(LCase(StrValue)) Then
                DgvMultRows(IntX).Cells(StrParamName).Value = StrValue
                DgvMultRows(IntX).Cells("moddate").Value = Now
            End If
        Next
    End Sub
    Private Sub UpdateStatus(StrMsg As String, Optional IntCurIndex As Integer = 0, Optional IntMaxIndex As Integer = 0)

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
        Application.DoEvents()

    End Sub
    Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
        If BolUpdating Then Exit Sub
        If StrLastValue = sender.Text And sender.Text <> "" Then Exit Sub
        BolUpdating = True
        StrLastValue = sender.Text
        UpdateStationDGVCells(sender.Tag, Trim(sender.Text))
        BolUpdating = False
    End Sub

    Private Sub ComboBox_KeyDown(sender As Object, e As KeyEventArgs)
        If Trim(sender.Text) = "" Then Exit Sub
        If StrLastValue = sender.Text Then Exit Sub
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Enter Then
            StrLastValue = sender.Text
            UpdateStationDGVCells(sender.Tag, Trim(sender.Text))
        End If
    End Sub

    Private Sub CboStnLogo_ValueChanged(sender As Object, e As EventArgs)
        If BolUpdating Then Exit Sub
        If FileIO.FileSystem.FileExists(CboStnLogo.Text) Then
            If Not IsNothing(PicStnLogo.Image) Then PicStnLogo.Image.Dispose()
            PicStnLogo.Image = ResizeImage(CboStnLogo.Text, 150)
            UpdateStationDGVCells(CboStnLogo.Tag, CboStnLogo.Text)
        Else
            MsgBox("File does not exists, Reseting to blank image.", MsgBoxStyle.Information, "GARDEZO Information Message")
            UpdateStationDGVCells(CboStnLogo.Tag, StrDefLogoFile)
        End If
    End Sub

    Private Sub Control_ValueChanges(sender As Object, e As EventArgs)
        UpdateStationDGVCells(sender.Tag, Trim(sender.Text))
    End Sub

    Private Sub Textbox_ValueChanges(sender As Object, e As EventArgs)
        If Trim(sender.Text) = "" Then sender.Text = "-1"
        UpdateStationDGVCells(sender.Tag, Trim(sender.Text))
    End Sub


    Private Sub TsCboParameters_ValueChanged(sender As Object, e As EventArgs)
        Dim StrSearchParam As String

        If TsCboParameters.Text = "" Then Exit Sub
        If StrLastValue = sender.Text Then Exit Sub
        StrLastValue = sender.Text

        Dim CboTmpCombo As ComboBox

        TsCboSelections.Width = 225
        TsCboSelections.Visible = True
        TsTxtValue.Visible = False
        TsCboSelections.Items.Clear()
        TsTxtValue.Text = ""

        StrSearchParam = Trim(TsCboParameters.Text.Substring(0, InStr(TsCboParameters.Text, "(") - 1))

        Select Case StrSearchParam
            Case Is = "Market"
                CboTmpCombo = CboMarkets
            Case Is = "Station"
                CboTmpCombo = CboStations
            Case Is = "Buyer"
                CboTmpCombo = CboBuyer
            Case Is = "DMA"
                CboTmpCombo = CboDMA
            Case Is = "Language"
                CboTmpCombo = CboLanguage
            Case Is = "Affilate"
                CboTmpCombo = CboAffilate
            Case Is = "State"
                CboTmpCombo = CboState
            Case Is = "Representive"
                CboTmpCombo = CboRep
            Case Else
                TsTxtValue.Width = 225
                TsTxtValue.Visible = True
                TsCboSelections.Visible = False
        End Select

        If Not IsNothing(CboTmpCombo) Then
            For IntX As Integer = 0 To CboTmpCombo.Items.Count - 1
                TsCboSelections.Items.Add(CboTmpCombo.Items(IntX))
            Next
        End If

        TsQuery.Refresh()
    End Sub

    Private Sub TsCboFilter_ValueChanged(sender As Object, e As EventArgs)
        Dim BolDupItem As Boolean
        Dim StrFilterList As String
        Dim IntX As Integer


        If Trim(TsCboFilter.Text) = "" Then Exit Sub
        If StrLastValue = TsCboFilter.Text Then Exit Sub
        StrLastValue = TsCboFilter.Text
        BolDupItem = CheckDupComboValue(TsCboFilter, TsCboFilter.Text)

        If DgvQryFltrs.Rows.Count <> 0 And InStr(StrfltrList, TsCboFilter.Text & ",") = 0 And BolDupItem Then
            If MsgBox("Append Filters to list?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = MsgBoxResult.No Then
                DgvQryFltrs.Rows.Clear()
                StrfltrList = ""
            End If
        End If

        If InStr(StrfltrList, TsCboFilter.Text & ",") = 0 And BolDupItem Then
            StrfltrList &= TsCboFilter.Text & ","
            For IntX = 0 To AStrFilters.GetUpperBound(0)
                StrFilterList = AStrFilters(IntX)
                Dim IntY As Integer
                ' Values are quoted, so a comma inside one does not split it.
                Dim StrFilterValues As String() = SplitQuotedLine(If(StrFilterList, ""))


                If StrFilterValues(0) = Trim(TsCboFilter.Text) Then
                    For IntY = 1 To StrFilterValues.GetUpperBound(0) Step 3
                        DgvQryFltrs.Rows.Add()
                        Dim IntCol As Integer = 0
                        For IntZ As Integer = IntY To IntY + 2
                            DgvQryFltrs.Rows(DgvQryFltrs.RowCount - 1).Cells(IntCol).Value = StrFilterValues(IntZ)
                            IntCol += 1
                        Next
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub TslDir_Click(sender As Object, e As EventArgs) Handles TslOpenDir.Click
        Process.Start("explorer.exe", sender.Text)
    End Sub

End Class
