' Routes each selected order file to a client's shared input folder and names the copy after the
' reporting day range. Files whose name contains "orders_export" are read as comma-separated and
' copied unchanged once a row's Vendor value exactly matches a known name. Other files are read as
' tab-separated and rewritten as a comma-separated file beside the original. The original is then
' deleted and its list entry pointed at the new file before copying. The destination comes from
' the first row that matches, and files that match nothing are not copied.
Imports System.Diagnostics.Eventing.Reader
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime
Imports System.Threading.Thread
Imports BRILATIA.ModFunctions
Imports BRILATIA.ModSubs
Imports Google.Apis.Analytics.v3.Data
Imports BRILATIA.modFileManager
Imports Google.Apis.Sheets.v4

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    ''' <summary>
    ''' Walks ClstSelectedFiles by index and may overwrite entries, so afterwards the array holds
    ''' the new .csv paths for converted tab files.
    ''' </summary>
    Private Sub SaveOrderFiles()
        ' An empty path means no destination has been found yet, and the check before FileCopy
        ' relies on that to skip the copy.
        Dim strMasterPath As String = ""
        Dim strVendor As String = "Vendor"
        ' Day range in yyMMdd_yyMMdd form used in every destination name; on most days both halves
        ' are yesterday, e.g. a run on Wednesday gives Tuesday_Tuesday.
        Dim days = Format(Now.AddDays(-1), "yyMMdd") & "_" & Format(Now.AddDays(-1), "yyMMdd")
        ' On Monday the range widens to cover the weekend: the start goes three days back to
        ' Friday and the end stays at Sunday.
        If Now.DayOfWeek = DayOfWeek.Monday Then
            days = Format(Now.AddDays(-3), "yyMMdd") & "_" & Format(Now.AddDays(-1), "yyMMdd")
        End If
        For i As Integer = 0 To ClstSelectedFiles.Length - 1
            ' Reports progress as the current index out of the total file count.
            UpdateStatus("Saving Order Files", i, ClstSelectedFiles.Length)
            Dim TBFile As New DataTable
            ' Reset for each file so one file's destination is never reused for the next.
            strMasterPath = ""
            ' InStr returns 0 when the name lacks "orders_export"; such files are tab-delimited
            ' and keyed by product-name, while export files are comma-delimited and keyed by
            ' Vendor.
            If InStr(ClstSelectedFiles(i), "orders_export") = 0 Then
                strVendor = "product-name"
                ReadFileToTable(ClstSelectedFiles(i), TBFile, 1, vbTab, False, 0, Nothing)
            Else
                strVendor = "Vendor"
                ReadFileToTable(ClstSelectedFiles(i), TBFile, 1, ",", False, 0, Nothing)
            End If
            ' Export files with rows only need a destination; their content is copied as it was
            ' read from disk.
            If TBFile.Rows.Count <> 0 And InStr(ClstSelectedFiles(i), "orders_export") <> 0 Then
                For k = 0 To TBFile.Rows.Count - 1
                    ' Whole-value match on the vendor, with several spellings mapped to the same
                    ' folder (three Grillbots variants, for instance); every name except Sea Foam
                    ' puts today's date before the day range.
                    Select Case TBFile(k).Item(strVendor).ToString
                        Case "Scoop"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\alpha\input_data\response\shopify\" & Format(Now, "yyMMdd") & "_alpha_Shopify_" & days
                        Case "The Scoop"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\alpha\input_data\response\shopify\" & Format(Now, "yyMMdd") & "_alpha_Shopify_" & days
                        Case "Sea Foam"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\bravo\input_data\response\Shopify\Shopify_Bravo_" & days
                        Case "Stoko Design"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\charlie\input_data\response\shopify\" & Format(Now, "yyMMdd") & "_charlie_Shopify_" & days
                        Case "Grillbots"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\delta\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_delta_Shopify_" & days
                        Case "GRILLBOTS"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\delta\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_delta_Shopify_" & days
                        Case "Grillbot, LLC"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\delta\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_delta_Shopify_" & days
                        Case "Zadro"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\echo\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Echo_Shopify_" & days
                        Case "Echelon Fit US"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\foxtrot\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Foxtrot_Shopify_" & days
                        Case "CustomCat"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\foxtrot\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Foxtrot_Shopify_" & days
                        Case "Leno's Garage"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Golf\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Golf_Shopify_" & days
                        Case "QC Kinetix"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\hotel\input_data\response\shopify\" & Format(Now, "yyMMdd") & "_hotel_Shopify_" & days
                        Case "FLIP LOK"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\India\input_data\response\shopify\" & Format(Now, "yyMMdd") & "_India_Shopify_" & days
                        Case "zMax"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\juliet\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_juliet_Shopify_" & days
                        Case "Grotrax Grass"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Kilo\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Kilo_Shopify_" & days
                        Case "Vapore LLC"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\lima\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Lima_Shopify_" & days
                        Case "DIME Beauty"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Mike\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Mike_Shopify_" & days
                        Case "Mypurskin.com"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\november\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_november_Shopify_" & days
                        Case "Nature's Lab"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\oscar\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_oscar_Shopify_" & days
                        Case "Nuturna"
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Papa\input_data\response\Shopify\" & Format(Now, "yyMMdd") & "_Papa_Shopify_" & days
                    End Select
                    ' Stops at the first row with a known vendor, so later rows cannot change the
                    ' destination; if none match, the path stays empty and nothing is copied.
                    If strMasterPath <> "" Then Exit For
                Next


            ElseIf TBFile.Rows.Count Then
                ' Reached only for non-export files with at least one row, since Rows.Count acts
                ' as a Boolean; the new file keeps the old name plus ".csv", e.g. "report.txt"
                ' becomes "report.txt.csv".
                Dim pathFile = ClstSelectedFiles(i) & ".csv"
                ' FreeFile supplies an unused number for the FileOpen, Print and FileClose calls
                ' that follow.
                Dim iFileNumber As Integer = FreeFile()
                ' Open file
                FileOpen(iFileNumber, pathFile, OpenMode.Output)
                ' Write header to file
                Dim strcolumn As String = ""
                For col = 0 To TBFile.Columns.Count - 1
                    ' Commas are removed rather than quoted so each column name stays one field;
                    ' the trailing comma is trimmed by the Substring when the header is printed.
                    strcolumn &= Replace(TBFile.Columns(col).ColumnName, ",", "") & ","
                Next
                Print(iFileNumber, strcolumn.Substring(0, Len(strcolumn) - 1) & vbCrLf)

                ' Loop to copy rows from data table to csv file
                For row = 0 To TBFile.Rows.Count - 1
                    strcolumn = ""
                    ' Only the first row whose product-name contains a keyword sets the
                    ' destination; keywords are tested in order, so a name containing two of them
                    ' goes to the earlier one, and every row is still written.
                    If strMasterPath = "" Then
                        If InStr(TBFile(row).Item(strVendor).ToString, "RESPeRATE") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\quebec\input_data\response\Amazon\" & days & "_quebec_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Stoko") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\charlie\input_data\response\Amazon\" & days & "_charlie_amazon_order"
                        ElseIf InStr(UCase(TBFile(row).Item(strVendor).ToString), "GRILLBOT") Then
                            ' This destination is the only one in this branch that also puts
                            ' today's date before the day range.
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\delta\input_data\response\Amazon\" & Format(Now, "yyMMdd") & "_delta_" & days
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "FlipLok") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\India\input_data\response\Amazon\" & days & "_india_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "FIGS") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\romeo\input_data\response\Amazon\" & days & "_Romeo_Amazon_Orders_UTC"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "SCOOP") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\alpha\input_data\response\Amazon\" & days & "_alpha_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Grotrax") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\kilo\input_data\response\Amazon\" & days & "_kilo_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Mypurmist") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\lima\input_data\response\Amazon\" & days & "_Lima_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "MyPurMist") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\lima\input_data\response\Amazon\" & days & "_Lima_amazon_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Dime Beauty") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Mike\input_data\response\Amazon\" & days & "_Mike_order"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Almased") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Sierra\input_data\response\Amazon\" & days & "_Sierra_Amazon_Orders_UTC"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Nature's Lab") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\oscar\input_data\response\Amazon\" & days & "_oscar_Amazon_Orders"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Neuropathy") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Papa\input_data\response\Amazon\" & days & "_Papa_Amazon_Orders"
                        ElseIf InStr(TBFile(row).Item(strVendor).ToString, "Roe Wellness") Then
                            strMasterPath = "\\fileserver.example\D\Production\analytics\clients\Tango\input_data\response\Amazon\" & days & "_Tango_Amazon_Orders"
                        End If
                    End If
                    For col = 0 To TBFile.Columns.Count - 1
                        ' Commas inside values are dropped to keep the column count fixed, e.g.
                        ' "1,299.00" is written as "1299.00".
                        strcolumn &= Replace(TBFile.Rows(row).Item(col).ToString, ",", "") & ","
                    Next
                    Print(iFileNumber, strcolumn.Substring(0, Len(strcolumn) - 1) & vbCrLf)
                Next
                ' Close file
                FileClose(iFileNumber)
                ' The original tab file is deleted only after the CSV is written and closed, so
                ' from here on only the .csv exists.
                FileIO.FileSystem.DeleteFile(ClstSelectedFiles(i))
                ' Swapping the entry makes the copy below take the converted CSV rather than the
                ' deleted original.
                ClstSelectedFiles(i) = pathFile
            End If
            If strMasterPath <> "" Then
                ' The destination always gets ".csv" appended; for export files this copies the
                ' original comma file unchanged.
                FileCopy(ClstSelectedFiles(i), strMasterPath & ".csv")
            End If
        Next
        ' Clears the status display once every file has been handled.
        UpdateStatus("", 0, 0)
    End Sub

End Class
