' Runs file-processing jobs from the form's checked file list, dispatched by RunProcess on the
' current process row's prgcnst code. CorebuyExport finds the highest-numbered Python folder under
' the user's profile, asks for an input and an output workbook, writes a batch file into the
' shared program directory and starts it. LogImpressionUpdate writes impression values from CSV
' rows into the posttime table. CompareFiles sorts the checked CSVs into labelled tables by column
' count and file name, then writes the rows of one table that find no match in the others to a
' dated CSV in the save directory. Progress is reported through UpdateStatus inside each row loop.
Imports System.Collections.ObjectModel

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

#Region "Corebuy file export"
    ''' <summary>
    ''' BolShowCMDWin drives the redirect and CreateNoWindow settings together, and only when it is
    ''' True is the script's output read back after start.
    ''' </summary>
    Private Sub CorebuyExport(Optional BolShowCMDWin As Boolean = True)
        Dim StrFileName As String = _StrProgShareDirectory & "RunScript.bat"
        Dim StrCMDText As String
        ' The file number is taken before any dialog opens and is used once, for writing the batch
        ' file.
        Dim IntTempFileNo As Integer = FreeFile()
        Dim IntMaxPythonVersion As Integer
        Dim IntTempPythonVersion As Integer
        Dim PrsScript As System.Diagnostics.Process = New Process()
        Dim PYTHONFOLDER As String

        IntMaxPythonVersion = 0
        ' The roaming Python folder is tried first and the local Programs folder only if it is
        ' absent. If neither exists, nothing else runs.
        PYTHONFOLDER = Replace("C:\Users\{USER}\AppData\Roaming\Python", "{USER}", Environment.UserName)

        If FileIO.FileSystem.DirectoryExists(PYTHONFOLDER) = False Then
            PYTHONFOLDER = Replace("C:\Users\{USER}\AppData\Local\Programs\Python", "{USER}", Environment.UserName)
            If FileIO.FileSystem.DirectoryExists(PYTHONFOLDER) = False Then
                MsgBox("Cannot Find Python", MsgBoxStyle.Information, "GARDEZO Error Message")
                Return
            End If
        End If
        Dim strdirs As ReadOnlyCollection(Of String) = FileIO.FileSystem.GetDirectories(PYTHONFOLDER)

        ' Each subfolder name is reduced to its trailing number, and the largest is kept. Example:
        ' Python39 and Python311 give Val 39 and 311, so 311 wins. Folders with no leading digits
        ' after "\Python" give 0 and are never chosen over a real version.
        For i As Integer = 0 To strdirs.Count - 1
            If IntMaxPythonVersion <= Val(Replace(Replace(strdirs(i), PYTHONFOLDER, ""), "\Python", "")) Then
                IntMaxPythonVersion = Val(Replace(Replace(strdirs(i), PYTHONFOLDER, ""), "\Python", ""))
            End If
        Next
        ' A zero maximum means no versioned subfolder was found. That case stops here rather than
        ' building a path such as "\Python0".
        If IntMaxPythonVersion = 0 Then
            MsgBox("Cannot Find Python", MsgBoxStyle.Information, "GARDEZO Error Message")
            Return
        Else
            PYTHONFOLDER = PYTHONFOLDER & "\Python" & Trim(IntMaxPythonVersion) & "\Scripts"

        End If
        ' The command is written with single quotes and the placeholders arg1 and arg2. The real
        ' quoting and the paths are put in only after both files have been chosen.
        StrCMDText = "cd '" & PYTHONFOLDER & "'" & vbCrLf &
                     "python '\\fileserver.example\Planning\FileRestored\corebuy_format_code_v4.4_230613.py' 'arg1' 'arg2'"

        Dim ofdImportFile As New OpenFileDialog
        ofdImportFile.CheckFileExists = True
        ofdImportFile.Filter = "(*.xlsx)|*.xlsx"
        ofdImportFile.DefaultExt = "xlsx"
        ofdImportFile.InitialDirectory = _DrUserInfo(Name & "_open").ToString
        ofdImportFile.Title = "Open Corebuy import File"
        ' A cancelled dialog leaves FileName empty, and the test before the batch file is written
        ' then skips the whole run.
        ofdImportFile.ShowDialog()
        Dim StrImportFile As String = ofdImportFile.FileName

        Dim sfdOutputFile As New SaveFileDialog
        sfdOutputFile.Filter = "(*.xlsx)|*.xlsx"
        sfdOutputFile.DefaultExt = "xlsx"
        sfdOutputFile.InitialDirectory = _DrUserInfo(Name & "_open").ToString
        sfdOutputFile.Title = "Save formatted Output File"
        sfdOutputFile.ShowDialog()
        Dim StrOutPutFile As String = sfdOutputFile.FileName

        Try

            If StrImportFile <> "" And StrOutPutFile <> "" Then
                ' Single quotes become double quotes before the paths are inserted, so an
                ' apostrophe inside a chosen path is left alone. Each % in a path is doubled so
                ' the batch interpreter does not read it as a variable reference.
                StrCMDText = Replace(Replace(Replace(StrCMDText, "'", Chr(34)), "arg1", Replace(StrImportFile, "%", "%%")), "arg2", Replace(StrOutPutFile, "%", "%%"))

                ' OpenMode.Output truncates RunScript.bat, so every run replaces the previous
                ' script.
                FileOpen(IntTempFileNo, StrFileName, OpenMode.Output)
                Print(IntTempFileNo, StrCMDText)
                FileClose(IntTempFileNo)

                PrsScript.StartInfo.WorkingDirectory = PYTHONFOLDER
                PrsScript.StartInfo.FileName = StrFileName
                ' UseShellExecute must be False for stream redirection, and it is set that way for
                ' both values of BolShowCMDWin.
                PrsScript.StartInfo.RedirectStandardOutput = BolShowCMDWin
                PrsScript.StartInfo.RedirectStandardError = BolShowCMDWin
                PrsScript.StartInfo.UseShellExecute = False
                PrsScript.StartInfo.CreateNoWindow = BolShowCMDWin

                PrsScript.Start()
                If BolShowCMDWin Then

                    ' The redirected output of the started process is handed to ReadProcessDetail.
                    Dim StrResponse As String = ReadProcessDetail(PrsScript)

                    If InStr(StrResponse, "SQLAlc") = 0 Then

                    End If
                End If
            End If
        Catch ex As Exception
            ' The exception is both shown to the user and mailed. The mailed text also carries the
            ' Python folder that was resolved, to help trace path problems.
            MsgBox("Error Detail: " & vbCrLf & ex.Message & vbCrLf & ex.Data.ToString & vbCrLf & ex.Source, MsgBoxStyle.Information, "GARDEZO Error Message")
            MailAdministator(ex.Message & vbCrLf & ex.Source & vbCrLf & vbCrLf & ex.Data.ToString & PYTHONFOLDER, "")

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The save directory comes from the status label only when it is still empty. Jobs in the
    ''' first Select need checked files and a loaded process row. CBE runs only when that test
    ''' fails.
    ''' </summary>
    Private Sub RunProcess()
        If StrSaveDir = "" Then StrSaveDir = TslSaveDir.Text
        ' ClstSelectedFiles is the shared list that CompareFiles and several other jobs read, so
        ' it must be refreshed here before any job in the Select runs.
        ClstSelectedFiles = ClstFiles.CheckedItems

        ' Both conditions are evaluated because And does not short-circuit, so DrCurProc must
        ' exist even when no file is checked.
        If ClstSelectedFiles.Length <> 0 And DrCurProc.ItemArray.Length <> 0 Then
            Select Case DrCurProc("prgcnst").ToString
                Case "CONCAT"
                    ConcatenateFiles()
                Case "UPDRD"
                    For i As Integer = 0 To ClstSelectedFiles.Length - 1
                        UpdateRespdetIdDetail(ClstSelectedFiles(i).ToString)
                    Next
                Case "ASLD"
                    Source_PassLead()
                Case "ULP"
                    UpdateLogsProgramming()
                Case "URI"
                    ImportPostRtgFile()
                Case "TVSIF"
                    ' Only the first checked file is passed to this job, and any others are
                    ' ignored.
                    TVSCoreImport(ClstSelectedFiles(0).ToString)
                Case "ASM"
                    For i As Integer = 0 To ClstSelectedFiles.Length - 1
                        ActiveStyleReport(ClstSelectedFiles(i).ToString)
                    Next
                Case "SOF"
                    SaveOrderFiles()
                Case "CF"
                    CompareFiles()
                Case "LIU"
                    LogImpressionUpdate()
                Case "FRAF"
                    ReadWebRawAccess()
                Case "DATGM"
                    DATagGeoMapping()
                Case "CSF"
                    COREStandardFeed()
                Case "QBIF"
                    FormatQBImportFile()
            End Select
        Else
            Select Case DrCurProc("prgcnst").ToString
                Case "CBE"
                    ' CBE does not need checked files, because CorebuyExport picks its input and
                    ' output through its own dialogs.
                    CorebuyExport(True)
            End Select
        End If

    End Sub
#Region "Update Logs Impression"
    Private Sub LogImpressionUpdate()

        Dim SelectedItems As Object()

        Dim StrQueryString As String
        ' The checked items are read directly from ClstFiles here, not from ClstSelectedFiles.
        SelectedItems = ClstFiles.CheckedItems

        Dim DtLogFileTemp As DataTable
        Dim DrLogFile As DataRowCollection
        For i As Integer = 0 To SelectedItems.Length - 1
            ' Checked entries that are not existing paths are skipped silently.
            If FileIO.FileSystem.FileExists(SelectedItems(i)) Then
                DtLogFileTemp = New DataTable
                ReadFileToTable(SelectedItems(i), DtLogFileTemp, 1, ",", False, 0, Nothing)
                DrLogFile = DtLogFileTemp.Rows
                For j As Integer = 0 To DrLogFile.Count - 1
                    UpdateStatus("Updating Logs Impressions", j, DrLogFile.Count)

                    ' The statement is built by plain concatenation, so the guard below decides
                    ' whether it is sent at all.
                    StrQueryString = "UPDATE posttime SET novernightimp1 = " & DrLogFile(j)("Impression_final").ToString & _
                                    " WHERE ntimeid = " & DrLogFile(j)("id").ToString
                    ' A row is sent only when the statement contains no "N/A" and both
                    ' Impression_final and id are numeric. As a result, only numbers are placed in
                    ' the statement.
                    If InStr(StrQueryString, "N/A") = 0 And IsNumeric(DrLogFile(j)("Impression_final").ToString) And IsNumeric(DrLogFile(j)("id").ToString) Then
                        QueryDatabaseData(StrQueryString, _CONSTR_PROD, "SELECT", Nothing)
                    End If
                Next
            End If
        Next
        ' Clears the progress display once every file has been processed.
        UpdateStatus("", 0, 0)

    End Sub

#End Region

#Region "Compare Files"
    ''' <summary>
    ''' Works in one of two modes. In the first, an MC table and an SF table are loaded and SF rows
    ''' are checked against MC. In the second, an SAIMC table is checked against SFMC1, SFMC2 and
    ''' SFMC3, and account and contact ids are added to each unmatched row.
    ''' </summary>
    Private Sub CompareFiles()
        If ClstSelectedFiles.Length <> 0 Then
            Dim StrHeader As String = "First Name,Last Name,Email,Account Name,Title,Industry"
            Dim StrFileLabel As String = ""
            ' These defaults apply to the SF-against-MC mode. A 129-column file replaces them with
            ' the SAIMC settings.
            Dim fileSaveOutput As String = TslSaveDir.Text & "SF_Compare_MC_" & Format(Now, "yyyyMMdd") & ".csv"

            Dim strCompareLeadArray As String() = "firstname,lastname,emailaddress".Split(",")
            Dim strCompareLeadCondition As String() = "firstname,lastname,email".Split(",")
            Dim StrOutputLeadsIndex As String() = "0,1,2,3,4,5".Split(",")

            Dim StrCheckTable As String = "SF"

            Dim DsLogFile As New DataSet
            Dim DrLogfile As DataRowCollection

            Dim DtSFAccount As DataTable = New DataTable
            Dim DtSFContact As DataTable = New DataTable
            Dim bolmultiCompare As Boolean
            Dim dtCompareFile As DataTable
            ' The account and contact lists are loaded on every call, but they are read only in
            ' the SAIMC mode.
            ReadFileToTable(_StrNetworkShareDirectory & "sfaccounts.csv", DtSFAccount, 1, ",", False, 0, Nothing)
            ReadFileToTable(_StrNetworkShareDirectory & "sfcontacts.csv", DtSFContact, 1, ",", False, 0, Nothing)

            For i As Integer = 0 To ClstSelectedFiles.Length - 1
                dtCompareFile = New DataTable

                ReadFileToTable(ClstSelectedFiles(i).ToString, dtCompareFile, 1, ",", False, 0, Nothing)
                ' Cases are tested in order, so a 129-column file is caught before the ">= 25"
                ' case. A label from one mode rejects files that belong to the other mode.
                Select Case dtCompareFile.Columns.Count
                    Case 129
                        If StrFileLabel <> "MC" And StrFileLabel <> "SF" Then
                            StrHeader = "First Name,Last Name,Title,Company,Website,Primary E-Mail,Phone,Account ID, Contact ID"
                            fileSaveOutput = TslSaveDir.Text & "SAI_Compare_MC_" & Format(Now, "yyyyMMdd") & ".csv"

                            StrFileLabel = "SAIMC"

                            strCompareLeadArray = "firstname,lastname,emailaddress".Split(",")
                            strCompareLeadCondition = "firstname,lastname,primaryemail|email1|email2|email3|email4".Split(",")
                            StrCheckTable = StrFileLabel
                            StrOutputLeadsIndex = "3,5,6,9,11,13,55".Split(",")
                        Else
                            MsgBox("Unknown File Type", MsgBoxStyle.Information, "GARDEZO Information Message")
                            Exit Sub
                        End If
                    Case Is >= 25
                        If StrFileLabel <> "MC" And StrFileLabel <> "SF" Then
                            ' UNSUBS is tested before SUBS because "UNSUBS" also contains "SUBS".
                            If InStr(UCase(ClstSelectedFiles(i).ToString), "CLEANED") <> 0 Then
                                StrFileLabel = "SFMC1"
                            ElseIf InStr(UCase(ClstSelectedFiles(i).ToString), "UNSUBS") <> 0 Then
                                StrFileLabel = "SFMC3"
                            ElseIf InStr(UCase(ClstSelectedFiles(i).ToString), "SUBS") <> 0 Then
                                StrFileLabel = "SFMC2"
                            Else
                                MsgBox("Unknown File Type", MsgBoxStyle.Information, "GARDEZO Information Message")
                                Exit Sub
                            End If
                        Else
                            MsgBox("Unknown File Type", MsgBoxStyle.Information, "GARDEZO Information Message")
                            Exit Sub
                        End If
                    Case Is >= 6
                        If StrFileLabel <> "SAIMC" And StrFileLabel <> "SFMC1" And StrFileLabel <> "SFMC2" And StrFileLabel <> "SFMC3" Then

                            ' In this case "MC" in the file name takes precedence over "SF".
                            If InStr(UCase(ClstSelectedFiles(i).ToString), "MC") <> 0 Then
                                StrFileLabel = "MC"
                            ElseIf InStr(UCase(ClstSelectedFiles(i).ToString), "SF") <> 0 Then
                                StrFileLabel = "SF"
                            End If
                        Else
                            MsgBox("Unknown File Type", MsgBoxStyle.Information, "GARDEZO Information Message")
                            Exit Sub
                        End If
                    Case Else
                        MsgBox("Unknown File Type", MsgBoxStyle.Information, "GARDEZO Information Message")
                        Exit Sub
                End Select
                ' The label becomes the table name, which the later lookups by "MC", "SF", "SAIMC"
                ' and SFMC1 to SFMC3 depend on.
                dtCompareFile.TableName = StrFileLabel
                DsLogFile.Tables.Add(dtCompareFile)
            Next
            DrLogfile = DsLogFile.Tables(StrCheckTable).Rows
            Dim IntFN As Integer = FreeFile()
            FileOpen(IntFN, fileSaveOutput, OpenMode.Output)
            Print(IntFN, StrHeader & vbCrLf)
            Dim StrCompareCondition As String
            Dim StrMatchingResult As String

            For i As Integer = 0 To DrLogfile.Count - 1
                StrCompareCondition = ""
                StrMatchingResult = ""
                UpdateStatus("Processing File ", i, DrLogfile.Count)
                Application.DoEvents()

                ' Builds a DataTable.Select filter. The column names on the left come from
                ' strCompareLeadArray, and the values come from the matching column of the checked
                ' row, with double quotes removed and apostrophes doubled. Example: Ann, O'Neil,
                ' a@x gives firstname = 'Ann' AND lastname = 'O''Neil' AND emailaddress = 'a@x'.
                For j As Integer = 0 To strCompareLeadArray.Length - 1
                    If InStr(strCompareLeadCondition(j), "|") = 0 Then
                        StrCompareCondition &= strCompareLeadArray(j) & " = '" & Replace(Replace(Trim(DrLogfile(i)(strCompareLeadCondition(j)).ToString), Chr(34), ""), "'", "''") & "'"
                        If j < strCompareLeadArray.Length - 1 Then StrCompareCondition &= " AND "
                    Else
                        ' A pipe-separated entry turns into one OR group, so an SAIMC row matches
                        ' if any of its five email columns equals emailaddress.
                        Dim strEmailArray As String() = Split(strCompareLeadCondition(j), "|")
                        StrCompareCondition &= "("
                        For k As Integer = 0 To strEmailArray.Length - 1
                            StrCompareCondition &= strCompareLeadArray(j) & " = '" & Replace(Replace(Trim(DrLogfile(i)(strEmailArray(k)).ToString), Chr(34), ""), "'", "''") & "'"
                            If k < strEmailArray.Length - 1 Then StrCompareCondition &= " OR "
                        Next
                        StrCompareCondition &= ")"
                    End If
                Next

                ' Exactly two tables means the SF-against-MC mode.
                If DsLogFile.Tables.Count = 2 Then
                    Dim DrMatchFile As DataRow() = DsLogFile.Tables("MC").Select(StrCompareCondition)
                    If DrMatchFile.Length = 0 Then
                        For k = 0 To StrOutputLeadsIndex.Length - 1
                            ' Only rows with no match are output. Values are quoted and
                            ' comma-joined in the order given by StrOutputLeadsIndex: 0 to 5 here,
                            ' which matches the six header columns.
                            StrMatchingResult &= Chr(34) & Trim(DrLogfile(i)(CInt(StrOutputLeadsIndex(k))).ToString) & Chr(34)
                            If k < StrOutputLeadsIndex.Length - 1 Then StrMatchingResult &= ","
                        Next
                    End If
                Else
                    ' The SFMC tables are checked in order, and the search stops at the first one
                    ' that has a match.
                    Dim StrPool As String() = Split("SFMC1,SFMC2,SFMC3", ",")
                    Dim IndexMatched As Integer = -1
                    For k As Integer = 0 To StrPool.Length - 1
                        Dim DrMatchFile As DataRow() = DsLogFile.Tables(StrPool(k)).Select(StrCompareCondition)
                        If DrMatchFile.Length >= 1 Then
                            IndexMatched = k
                            Exit For
                        End If
                    Next
                    If IndexMatched = -1 Then
                        For k As Integer = 0 To StrOutputLeadsIndex.Length - 1
                            ' Every value here gets a trailing comma, so the account id and
                            ' contact id can be appended. That gives seven values plus the two
                            ' ids, which fits the nine-column SAIMC header.
                            StrMatchingResult &= Chr(34) & Trim(DrLogfile(i)(CInt(StrOutputLeadsIndex(k))).ToString) & Chr(34) & ","
                        Next
                    End If
                End If

                ' More than two tables means the SAIMC mode. The account is looked up by
                ' CompanyName or CompanyName-Cleaned with apostrophes removed, and "None" is
                ' written when nothing matches.
                If StrMatchingResult <> "" And DsLogFile.Tables.Count > 2 Then
                    Dim DrAccountdetails As DataRow() = DtSFAccount.Select("name = '" & Replace(Trim(DrLogfile(i)("CompanyName").ToString), "'", "") & "' OR name = '" & Replace(Trim(DrLogfile(i)("CompanyName-Cleaned").ToString), "'", "") & "'")
                    If DrAccountdetails.Length <> 0 Then
                        StrMatchingResult &= DrAccountdetails(0)("id").ToString & ","
                    Else
                        StrMatchingResult &= "None" & ","
                    End If
                    ' The contact is matched on any of the five email columns. Only the first
                    ' match's id is used, and "None" is written when there is none.
                    Dim DrContactDetails As DataRow() = DtSFContact.Select("email = '" & Replace(Trim(DrLogfile(i)("PrimaryEmail").ToString), "'", "") & "' OR email = '" & Replace(Trim(DrLogfile(i)("email1").ToString), "'", "") & "' OR email = '" & Replace(Trim(DrLogfile(i)("email2").ToString), "'", "") & "' OR email = '" & Replace(Trim(DrLogfile(i)("email3").ToString), "'", "") & "' OR email = '" & Replace(Trim(DrLogfile(i)("email4").ToString), "'", "") & "'")
                    If DrContactDetails.Length <> 0 Then
                        StrMatchingResult &= DrContactDetails(0)("id").ToString
                    Else
                        StrMatchingResult &= "None"
                    End If
                    Print(IntFN, (StrMatchingResult & vbCrLf))
                ElseIf StrMatchingResult <> "" Then
                    Print(IntFN, StrMatchingResult & vbCrLf)
                End If
            Next
            ' The output file stays open for the whole loop and is closed only here, after the
            ' last row.
            FileClose(IntFN)
        End If


    End Sub

#End Region

End Class
