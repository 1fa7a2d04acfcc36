Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ListView
Imports Microsoft.Office.Interop
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports Nevron.UI.WinForm.Controls

Public Class FrmMailer
    Inherits NForm

    Dim StrUserPerm As String
    Dim StrFolders As String
    ''' <summary>
    ''' Shared between GetCheckedFolders and its callers; each entry is "code,addr,addr".
    ''' </summary>
    Dim AStrFolders() As String
    Dim IntEMailGrpCount As Integer = 0
    Dim DtClientAddr As New DataTable
    Dim DtStationAddr As New DataTable
    Dim DtProcDet As DataTable
    ''' <summary>
    ''' Creating the Outlook application object starts or attaches to Outlook when the form is
    ''' constructed, before Load runs.
    ''' </summary>
    Dim AppOutlook As New Outlook.Application
    Dim DrProcDet() As DataRow
    Dim DLastUpdate As Date = Now

    Private Sub FrmMailer_Load(sender As Object, e As EventArgs) Handles Me.Load
        'verifies that the specified machine can be pinged.
        If Not My.Computer.Network.Ping(My.Settings.MailerPingHost) Then
            ' End stops the whole application at once, without running FrmMailer_Closing.
            MsgBox("Cannot connect to CORE SQL database. Please notify the developer.")
            End
        End If

        SetFormLoc(Me)
        InitControls() 'initializes the tv
        AddHandler TsmLogType.Click, AddressOf InsertFieldStamp
        AddHandler TsmStationName.Click, AddressOf InsertFieldStamp
        AddHandler TsmStationCode.Click, AddressOf InsertFieldStamp
        AddHandler TsmWeekOf.Click, AddressOf InsertFieldStamp
        AddHandler tsmTable.Click, AddressOf InsertFieldStamp
        AddHandler TslSaveDir.Click, AddressOf TslDir_Click


        ' LostFocus is wired as well, so a typed name loads its template when the user leaves the
        ' box.
        AddHandler CboProcName.LostFocus, AddressOf CboProcName_ValueChanged
        AddHandler CboProcName.SelectedIndexChanged, AddressOf CboProcName_ValueChanged
    End Sub

    Private Sub FrmMailer_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        SaveFormLoc(Me)

        ' Each collection is written as one line: "name|code,addr,addr|code,addr". InitControls
        ' reads it back by splitting on "|" and then on ",". Line breaks and tabs are stripped
        ' because a break inside a field would start a new record.
        Dim NodCurNode As NTreeNodeCollection = TvEMailAddr.Nodes(3).Nodes
        Dim StrCurFile As String = _StrProgShareDirectory & "Mailer_myCols.txt"
        Dim IntCurFile As Integer = FreeFile()
        Dim IntLoop As Integer
        Dim StrTemp As String

        ' Output mode truncates, so the file holds only the collections present at close.
        FileOpen(IntCurFile, StrCurFile, OpenMode.Output)
        For IntLoop = 0 To NodCurNode.Count - 1
            ' The collection is checked so that GetCheckedFolders visits all of its children.
            NodCurNode(IntLoop).CheckState = ItemCheckState.Checked
            ' Each walk starts clean, as TsmAddCollection_Click's does, so that nothing pending
            ' from an earlier walk joins this collection.
            IntEMailGrpCount = 0
            StrFolders = ""
            ReDim AStrFolders(0)
            GetCheckedFolders(NodCurNode(IntLoop).Nodes)
            StrTemp = CType(NodCurNode(IntLoop), NLightUIItem).Text
            For IntLooper As Integer = 0 To AStrFolders.Length - 1
                StrTemp = StrTemp & "|" & Replace(Replace(Replace(Replace(AStrFolders(IntLooper), vbCrLf, ""), vbLf, ""), vbCr, ""), vbTab, "")
            Next
            ' Print adds no line terminator of its own, hence the explicit vbCrLf.
            Print(IntCurFile, StrTemp & vbCrLf)
        Next
        FileClose(IntCurFile)
    End Sub

    Private Sub FrmMailer_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' DateDiff by day counts calendar-day boundaries, so 23:59 to 00:01 already counts as one
        ' day. The lists refresh at most once per calendar day, and only when the form is
        ' activated.
        If DateDiff(DateInterval.Day, DLastUpdate, Now) >= 1 Then
            DLastUpdate = Now
            UpdateEMailLists("", "")
        End If
    End Sub

    Private Sub CmdProcSave_Click(sender As Object, e As EventArgs) Handles CmdProcSave.Click
        ' All four fields must be filled; otherwise nothing is saved and no message is shown.
        If RtbBody.Rtf <> "" And CboProcName.Text <> "" And TxtFrom.Text <> "" And TxtSubject.Text <> "" Then
            Dim StrParameters(14) As String
            ClearStringArray(StrParameters, "")
            ' The existence check uses DtProcDet as loaded in InitControls; it is not reloaded
            ' after a save.
            Dim DrProcDetNew() As DataRow = DtProcDet.Select("procname = '" & Replace(CboProcName.Text, "'", "''") & "'")
            Dim StrQuery As String = ""

            If DrProcDetNew.Length <> 0 Then
                'record already exists let user know
                If MsgBox("update process " & CboProcName.Text & "?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = vbNo Then Exit Sub
                ' The name is both the key and a set column, so an update cannot rename a process.
                StrQuery = "UPDATE mailproc SET procname='{0}',sendfrom='{1}',cc='{2}',bcc='{3}',rtftext='{4}',attcfilename='{5}',bulksend={6},autosend={7},htmlfrmt={8},param1='{9}',param2='{10}',param3='{11}',param4='{12}',param5='{13}',subject='{14}' WHERE procname='{0}'"
            Else
                'new record
                StrQuery = "INSERT INTO mailproc (procname,sendfrom,cc,bcc,rtftext,attcfilename,bulksend,autosend,htmlfrmt,param1,param2,param3,param4,param5,subject) VALUES('{0}','{1}','{2}','{3}','{4}','{5}',{6},{7},{8},'{9}','{10}','{11}','{12}','{13}','{14}')"
            End If

            StrParameters(0) = CboProcName.Text
            StrParameters(1) = TxtFrom.Text
            StrParameters(2) = TxtCC.Text
            StrParameters(3) = TxtBCC.Text
            StrParameters(4) = Replace(Replace(Replace(RtbBody.Rtf, vbCrLf, " "), vbLf, " "), vbCr, " ") 'this is to prevent the rtf field from being broken
            StrParameters(5) = CboAttachments.Text
            ' These flags go into the statement as unquoted 1 or 0.
            StrParameters(6) = IIf(ChkBulkSend.Checked, "1", "0")
            StrParameters(7) = IIf(ChkAutoSend.Checked, "1", "0")
            StrParameters(8) = IIf(ChkHTMLFrmt.Checked, "1", "0")
            ' Indexes 9 to 13 (param1 to param5) are not filled from the form.
            StrParameters(14) = TxtSubject.Text

            'quotes are doubled so the values stay inside their literals
            For IntParam As Integer = 0 To StrParameters.Length - 1
                StrParameters(IntParam) = Replace(StrParameters(IntParam), "'", "''")
            Next

            QueryDatabaseData(String.Format(StrQuery, StrParameters), _StrDADSQLCon, "SELECT", Nothing)

        End If

    End Sub

    Private Sub CmdShowDateDlg_Click(sender As Object, e As EventArgs) Handles CmdShowDateDlg.Click
        'show date range dialog for statuses 
        CboOptDateRange.Items.Clear()
        ' The list is emptied first, so only ranges added through the dialog remain for
        ' CmdProcess.
        CFrmDateRange.ShowAsDialog(Me, NuiPanel2, CboOptDateRange)
    End Sub

    Private Sub CmdProcess_Click(sender As Object, e As EventArgs) Handles CmdProcess.Click
        Dim ADateRange(1, 0) As String
        ADateRange = GetDateRange(CboOptDateRange)

        If IsNothing(ADateRange) Then
            MsgBox("No date range selected selected", MsgBoxStyle.Information, "GARDEZO Information Message")
            Exit Sub
        End If

        ' GetCheckedFolders appends to this shared state, so it is reset before each run.
        StrFolders = ""
        IntEMailGrpCount = 0
        ReDim AStrFolders(0)
        If TvEMailAddr.Nodes(2).CheckState = ItemCheckState.Checked Then
            If MsgBox("All stations have been selected. Are you sure you want to send to all station contacts?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = vbNo Then
                Exit Sub
            End If
        ElseIf TvEMailAddr.Nodes(3).CheckState = ItemCheckState.Checked Then
            If MsgBox("All collections have been selected. Are you sure you want to send to all collections contacts?", MsgBoxStyle.YesNo, "GARDEZO Information Message") = vbNo Then
                Exit Sub
            End If
        End If



        ' Stations take precedence: when that root is checked or partly checked, collections are
        ' not walked. The client and address roots never supply recipients here. With neither
        ' Stations nor collections checked, the method returns without a message.
        If TvEMailAddr.Nodes(2).CheckState = ItemCheckState.Checked Or TvEMailAddr.Nodes(2).CheckState = ItemCheckState.Intermediate Then
            GetCheckedFolders(TvEMailAddr.Nodes(2).Nodes)
        ElseIf TvEMailAddr.Nodes(3).CheckState = ItemCheckState.Checked Or TvEMailAddr.Nodes(3).CheckState = ItemCheckState.Intermediate Then
            GetCheckedFolders(TvEMailAddr.Nodes(3).Nodes)
        Else
            Exit Sub
        End If

        If AStrFolders.Length <> 0 Then
            Dim IntFileNum As Integer = FreeFile()
            Dim DCurWeek As Date = GetWeekOf(Now, "")
            Dim StrLogType As String = "Pre-Logs"
            Dim StrEBody As String = "<meta http-equiv='Content-Type' content='text/html; charset=us-ascii'><html><body> {MSG} </html></body>"
            Dim StrMsgTmp As String = ""

            Dim DTSSchedTmp As DataTable

            Dim DCurDate As Date = GetWeekOf(CDate(ADateRange(0, 0)), "")

            ' Both dates pass through GetWeekOf, so they are compared by week. A range starting in
            ' a week before the current one is labelled "Post-Logs"; otherwise it is "Pre-Logs".
            ' The label fills [LOGTYPE].
            If DCurWeek > DCurDate Then StrLogType = "Post-Logs"

            ' Only buy lines lying wholly inside the range are included: they must start on or
            ' after the range start and end on or before the range end. The LEFT JOIN keeps buys
            ' with no tape assignment; their phone and ISCI cells come out empty. Rows are ordered
            ' by station.
            DTSSchedTmp = QueryDatabaseData(Replace(Replace("SELECT DISTINCT bh.cclient,'clntname' = clnt.cname,bh.cproduct,bh.caccess,'accname' = acc.cname,bh.cstation,'stnname' = stn.cname,ta.cphone,
                                                ta.tapecd FROM buyhead AS bh 
                                                JOIN buydet AS bd ON bd.nbuyid = bh.nbuyid 
                                                JOIN client AS clnt ON clnt.cmedia=bh.cmedia AND clnt.cclient=bh.cclient 
                                                JOIN station AS stn ON stn.cmedia=bh.cmedia AND stn.cstation=bh.cstation AND stn.cmarket=bh.cmarket
                                                JOIN access AS acc ON acc.cmedia=bh.cmedia AND acc.cclient=bh.cclient AND acc.cproduct=bh.cproduct AND acc.cestimate=bh.cestimate AND acc.caccess=bh.caccess
                                                LEFT JOIN tapeasgn AS ta ON ta.nbuyid = bd.nbuyid and bd.dstartdate >= ta.dstartdate and bd.denddate <= ta.denddate  WHERE bd.dstartdate >= '{SDATE}' AND bd.denddate <= '{EDATE}' 
                                                ORDER BY bh.cstation", "{SDATE}", Replace(ADateRange(0, 0), "'", "''")), "{EDATE}", Replace(ADateRange(1, 0), "'", "''")), _StrCORESQLCon, "SELECT", Nothing)

            If DTSSchedTmp.Rows.Count <> 0 And AStrFolders.Length <> 0 Then
                Dim StrSubject As String = TxtSubject.Text
                Dim StrBody As String = RtbBody.Rtf
                Dim StrTableHead As String = "<table cellspacing='10'><tr><td><b>Week Of</b></td><td><b>Phone</b></td><td><b>Client Name</b></td><td><b>Product</b></td><td><b>Access Code</b></td><td><b>Access Name</b></td><td><b>ISCI</b></td></tr>"
                ' Every table row shows the same week, the week of the range start, whatever the
                ' buy's own dates.
                Dim StrTableRow As String = "<tr><td>" & DCurDate & "</td><td>{PHONE}</td><td>{CLNNAME}</td><td>{PROD}</td><td>{ACC}</td><td>{ACCNAME}</td><td>{TAPENAME}</td></tr>"
                Dim StrTableEnd As String = "</table><br><br>" & vbCrLf
                Dim IntLoop As Integer

                'gets only the body text: what follows the font size (\fs20 for 9.75 points on Windows, \fs19 under
                'Mono, which cuts half points where Windows rounds them) up to the closing brace of the RTF
                StrBody = System.Text.RegularExpressions.Regex.Match(StrBody, "\\fs\d+ (.*)}", System.Text.RegularExpressions.RegexOptions.Singleline).Groups(1).Value

                ' "\b0" must be replaced before "\b". In the other order, "\b0" would become
                ' "<b>0" instead of "</b>".
                Dim ARtfMarks() As String = Split("\b0,\b,\par", ",")
                Dim AHtmlMarks() As String = Nothing

                ' In both branches the message still goes out as HTML. Plain mode only changes
                ' what the three RTF markers turn into: nothing, nothing, and CRLF.
                If ChkHTMLFrmt.Checked Then
                    'takes the rtf and converts it to html text
                    AHtmlMarks = Split("</b>,<b>,<br>", ",")
                Else
                    'only strips out the RTF tages and uses the plain text
                    AHtmlMarks = Split(",," & vbCrLf, ",")
                End If

                For IntLop As Integer = 0 To ARtfMarks.GetUpperBound(0)
                    'replaces all of the RTF delimiters with HTML delimiters
                    StrBody = Replace(StrBody, ARtfMarks(IntLop), AHtmlMarks(IntLop))
                Next

                For IntLoop = 0 To AStrFolders.Length - 1
                    'creates a delimited array file of emails stations for email distribution
                    Dim AStrGroup() As String = Split(AStrFolders(IntLoop), ",")
                    'finds the criteria of which station this email is associated for content
                    Dim DrStationRows() As DataRow = DTSSchedTmp.Select("cstation = '" & Replace(Trim(AStrGroup(0)), "'", "''") & "'")
                    Dim StrSubjectText As String = ""
                    Dim StrBodyText As String = ""

                    StrMsgTmp = ""

                    If DrStationRows.Count <> 0 Then
                        ' The station name used for the placeholders comes from the first matching
                        ' row.
                        StrSubjectText = Replace(Replace(Replace(Replace(StrSubject, "[LOGTYPE]", StrLogType), "[WEEK]", DCurDate), "[STNNAME]", Trim(DrStationRows(0).Item("stnname").ToString)), "[STNCD]", Trim(AStrGroup(0)))
                        StrBodyText = Replace(Replace(Replace(Replace(StrBody, "[LOGTYPE]", StrLogType), "[WEEK]", DCurDate), "[STNNAME]", Trim(DrStationRows(0).Item("stnname").ToString)), "[STNCD]", Trim(AStrGroup(0)))

                        'build data to process Outlook based on station address
                        For IntLooper As Integer = 0 To DrStationRows.Count - 1
                            'updates the table with the access information
                            StrMsgTmp = StrMsgTmp & Replace(Replace(Replace(Replace(Replace(Replace(StrTableRow, "{PHONE}", Trim(DrStationRows(IntLooper).Item("cphone").ToString)), "{CLNNAME}", Trim(DrStationRows(IntLooper).Item("clntname").ToString)), "{PROD}", Trim(DrStationRows(IntLooper).Item("cproduct").ToString)), "{ACC}", Trim(DrStationRows(IntLooper).Item("caccess").ToString)), "{ACCNAME}", Trim(DrStationRows(IntLooper).Item("accname").ToString)), "{TAPENAME}", Trim(DrStationRows(IntLooper).Item("tapecd").ToString))
                        Next

                        UpdateStatus("Sending E-Mail To " & Trim(DrStationRows(0).Item("stnname").ToString), IntLoop + 1, AStrFolders.Length)
                        Dim OMailItem As Outlook.MailItem = Nothing

                        For IntLooper As Integer = 1 To AStrGroup.Length - 1
                            ' A sent item cannot be changed or sent again, so without bulk send every
                            ' address gets a mail item of its own.
                            If OMailItem Is Nothing Then
                                OMailItem = AppOutlook.CreateItem(Outlook.OlItemType.olMailItem)
                                OMailItem.Subject = StrSubjectText
                                OMailItem.BodyFormat = Outlook.OlBodyFormat.olFormatHTML
                                OMailItem.HTMLBody = Replace(StrEBody, "{MSG}", Replace(StrBodyText, "[TABLE]", StrTableHead & StrMsgTmp & StrTableEnd))

                                OMailItem.CC = TxtCC.Text
                                OMailItem.BCC = TxtBCC.Text
                            End If

                            'build the looper based on either bulk send or individual send
                            OMailItem.Recipients.Add(AStrGroup(IntLooper))

                            ' With bulk send, all addresses go on one message, which is resolved
                            ' and sent or shown after the last address is added. Without it,
                            ' resolving and sending run after every added address, each on its own
                            ' mail item.
                            If ChkBulkSend.Checked = False Or (ChkBulkSend.Checked = True And IntLooper = AStrGroup.Length - 1) Then
                                ' If any recipient fails to resolve, nothing is sent for this
                                ' station and the user is told.
                                If OMailItem.Recipients.ResolveAll = True Then
                                    If ChkAutoSend.Checked Then
                                        OMailItem.Send()
                                    Else
                                        OMailItem.Display()
                                    End If

                                Else
                                    Dim StrError As String = " Unable to send E-Mail for Station: " & Trim(AStrGroup(0)) & vbCrLf & OMailItem.To & vbCrLf & "Please check the above e-mail adresses."
                                    MsgBox(StrError, vbInformation, "GARDEZO Information Message")
                                End If
                                OMailItem = Nothing
                            End If


                        Next

                        OMailItem = Nothing
                    End If
                Next

            Else
                MsgBox("No Outlook records found", MsgBoxStyle.Information, "GARDEZO Information Message")
            End If

        Else
            MsgBox("No Outlook folders selected", MsgBoxStyle.Information, "GARDEZO Information Message")
            Exit Sub
        End If

    End Sub

    Private Sub TsbUnderline_Click(sender As Object, e As EventArgs) Handles TsbUnderline.Click
        SetFontStyle(FontStyle.Underline)
    End Sub

    Private Sub TsbBold_Click(sender As Object, e As EventArgs) Handles TsbBold.Click
        SetFontStyle(FontStyle.Bold)
    End Sub

    Private Sub TsbItalic_Click(sender As Object, e As EventArgs) Handles TsbItalic.Click
        SetFontStyle(FontStyle.Italic)
    End Sub

    Private Sub TsbBullet_Click(sender As Object, e As EventArgs) Handles TsbBullet.Click
        ' The indent is in pixels and is set before the bullet is applied.
        RtbBody.SelectionIndent = 15
        RtbBody.SelectionBullet = True
    End Sub

    ''' <summary>
    ''' Under each station whose Tag matches a value in the chosen CSV column, checks the child
    ''' whose text equals the chosen mail type. Only the first matching station is changed per CSV
    ''' row.
    ''' </summary>
    Private Sub TsCboMailType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboMailType.SelectedIndexChanged
        Dim StrMailType As String = TsCboMailType.Text
        CmsSelClrMenu.Visible = False
        Dim FDlgEMailList As New OpenFileDialog With {
            .InitialDirectory = TslSaveDir.Text,
            .DefaultExt = "csv",
            .Filter = _StrFltrTestFile
        }

        FDlgEMailList.ShowDialog()
        Dim StrFile As String = FDlgEMailList.FileName
        Dim ICol As Integer = 0

        If StrFile <> "" Then
            Dim NodSelNode As NTreeNodeCollection = TvEMailAddr.SelectedNodes(0).Nodes
            Dim DtdEmailCat As New DataTable


            ReadFileToTable(StrFile, DtdEmailCat, 1, ",", False, 0, Nothing)
            If DtdEmailCat.Columns.Count > 1 Then
                ' Val turns a non-numeric answer into 0, so the first column is used. The number
                ' is a 0-based column index. With a single-column file no prompt appears and
                ' column 0 is used.
                ICol = Val(InputBox("Enter the column for the " & CType(TvEMailAddr.SelectedNodes(0), NLightUIItem).Text, "GARDEZO Information"))
            End If

            For IRow As Integer = 0 To DtdEmailCat.Rows.Count - 1
                For IntLoop As Integer = 0 To NodSelNode.Count - 1
                    If DtdEmailCat.Rows(IRow).Item(ICol).ToString = CType(NodSelNode(IntLoop), NLightUIObject).Tag Then
                        Dim BlnFound As Boolean = False
                        Dim NodSubNode As NTreeNodeCollection = NodSelNode(IntLoop).Nodes
                        For IntSubLoop As Integer = 0 To NodSubNode.Count - 1
                            If CType(NodSubNode(IntSubLoop), NLightUIItem).Text = StrMailType Then
                                CType(NodSubNode(IntSubLoop), NLightUIItem).CheckState = ItemCheckState.Checked
                                BlnFound = True
                                Exit For
                            End If
                        Next
                        If BlnFound Then Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub TsCboMailType1_Click(sender As Object, e As EventArgs) Handles TsCboMailType1.Click
        If TvEMailAddr.SelectedNodes.Length = 0 Then Exit Sub
        If CType(TvEMailAddr.SelectedNodes(0), NLightUIItem).Index = 2 Then
            Dim StrMailType As String = TsCboMailType1.Text
            ' Picks stations whose buy lines lie wholly within 15 days either side of today. A
            ' line that started 20 days ago, or ends 16 days ahead, does not count.
            Dim DtStationAddr As DataTable = QueryDatabaseData("SELECT DISTINCT cstation FROM buyhead JOIN buydet ON buydet.nbuyid = buyhead.nbuyid WHERE dstartdate >= '" & Format(Now.AddDays(-15), "yyyy-MM-dd") & "' AND denddate <= '" & Format(Now.AddDays(15), "yyyy-MM-dd") & "'", _StrCORESQLCon, "SELECT", Nothing)
            Dim NodSelNode As NTreeNodeCollection = TvEMailAddr.Nodes(2).Nodes
            For IRow As Integer = 0 To DtStationAddr.Rows.Count - 1
                For IntLoop As Integer = 0 To NodSelNode.Count - 1
                    If Trim(DtStationAddr.Rows(IRow).Item(0).ToString) = CType(NodSelNode(IntLoop), NLightUIObject).Tag Then
                        Dim BlnFound As Boolean = False
                        Dim NodSubNode As NTreeNodeCollection = NodSelNode(IntLoop).Nodes
                        For IntSubLoop As Integer = 0 To NodSubNode.Count - 1
                            If CType(NodSubNode(IntSubLoop), NLightUIItem).Text = StrMailType Then
                                CType(NodSubNode(IntSubLoop), NLightUIItem).CheckState = ItemCheckState.Checked
                                BlnFound = True
                                Exit For
                            End If
                        Next
                        If BlnFound Then Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub TsmSelectActive_Click(sender As Object, e As EventArgs) Handles TsmSelectActive.Click

    End Sub

    Private Sub TsmSelectAll_Click(sender As Object, e As EventArgs) Handles TsmSelectAll.Click
        ' Acts on whichever root is selected. If a child node is selected, or nothing is, all four
        ' roots are checked.
        If CType(TvEMailAddr.Nodes(0), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(0), NLightUIItem).CheckState = ItemCheckState.Checked

        ElseIf CType(TvEMailAddr.Nodes(1), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(1), NLightUIItem).CheckState = ItemCheckState.Checked

        ElseIf CType(TvEMailAddr.Nodes(2), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(2), NLightUIItem).CheckState = ItemCheckState.Checked

        ElseIf CType(TvEMailAddr.Nodes(3), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(3), NLightUIItem).CheckState = ItemCheckState.Checked

        Else
            CType(TvEMailAddr.Nodes(0), NLightUIItem).CheckState = ItemCheckState.Checked
            CType(TvEMailAddr.Nodes(1), NLightUIItem).CheckState = ItemCheckState.Checked
            CType(TvEMailAddr.Nodes(2), NLightUIItem).CheckState = ItemCheckState.Checked
            CType(TvEMailAddr.Nodes(3), NLightUIItem).CheckState = ItemCheckState.Checked

        End If
    End Sub

    Private Sub TsmUnSelectAll_Click(sender As Object, e As EventArgs) Handles TsmUnSelectAll.Click
        ' Same rule as TsmSelectAll_Click, but unchecking.
        If CType(TvEMailAddr.Nodes(0), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(0), NLightUIItem).CheckState = ItemCheckState.Unchecked

        ElseIf CType(TvEMailAddr.Nodes(1), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(1), NLightUIItem).CheckState = ItemCheckState.Unchecked

        ElseIf CType(TvEMailAddr.Nodes(2), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(2), NLightUIItem).CheckState = ItemCheckState.Unchecked

        ElseIf CType(TvEMailAddr.Nodes(3), NLightUIItem).Selected Then
            CType(TvEMailAddr.Nodes(3), NLightUIItem).CheckState = ItemCheckState.Unchecked

        Else
            CType(TvEMailAddr.Nodes(0), NLightUIItem).CheckState = ItemCheckState.Unchecked
            CType(TvEMailAddr.Nodes(1), NLightUIItem).CheckState = ItemCheckState.Unchecked
            CType(TvEMailAddr.Nodes(2), NLightUIItem).CheckState = ItemCheckState.Unchecked
            CType(TvEMailAddr.Nodes(3), NLightUIItem).CheckState = ItemCheckState.Unchecked

        End If
    End Sub

    Private Sub TsmAddCollection_Click(sender As Object, e As EventArgs) Handles TsmAddCollection.Click
        IntEMailGrpCount = 0
        StrFolders = ""
        ReDim AStrFolders(0)
        ' Collections are built from the Stations root only, in the same "code,addr" group format
        ' that FrmMailer_Closing saves.
        GetCheckedFolders(TvEMailAddr.Nodes(2).Nodes)
        Dim StrCName As String = InputBox("Enter the name to add to your collection.", "ZenbeTor Interface Prompt")

        If StrCName <> "" And AStrFolders.Length <> 0 Then

            ' Name is the entered text with spaces removed; Text keeps it as typed.
            Dim NodNewNode As New NTreeNode With {
                .Name = Replace(StrCName, Space(1), ""),
                .Text = StrCName,
                .CheckStyle = ItemCheckStyle.CheckBox
            }

            Dim IntLoop As Integer = TvEMailAddr.Nodes(3).Nodes.Add(NodNewNode)
            Dim NodParNode As NTreeNode = TvEMailAddr.Nodes(3).Nodes(IntLoop)

            For IntFLoop As Integer = 0 To AStrFolders.Length - 1
                Dim AStrGroup() As String = Split(AStrFolders(IntFLoop), ",")
                ' Station nodes in a collection carry the code in Name, Text and Tag; their
                ' address children carry it in Tag as well.
                Dim NodChildNode As New NTreeNode With {
                    .Name = AStrGroup(0),
                    .Text = AStrGroup(0),
                    .Tag = AStrGroup(0),
                    .CheckStyle = ItemCheckStyle.CheckBox
                }

                Dim IntLoop1 As Integer = NodParNode.Nodes.Add(NodChildNode)

                For IntPLoop As Integer = 1 To AStrGroup.Length - 1
                    NodChildNode = New NTreeNode With {
                        .Text = AStrGroup(IntPLoop),
                        .Tag = AStrGroup(0),
                        .CheckStyle = ItemCheckStyle.CheckBox
                    }
                    NodParNode.Nodes(IntLoop1).Nodes.Add(NodChildNode)
                Next

            Next
        End If
    End Sub

    Private Sub TsmSelectFile_Click(sender As Object, e As EventArgs) Handles TsmSelectFile.Click
        ' Acts only when root 0 is the selected node; matches the client codes held in each client
        ' node's Tag.
        If CType(TvEMailAddr.SelectedNodes(0), NLightUIItem).Index <> 0 Then Exit Sub

        CmsSelClrMenu.Visible = False
        Dim FDlgEMailList As New OpenFileDialog With {
            .InitialDirectory = TslSaveDir.Text,
            .DefaultExt = "csv",
            .Filter = _StrFltrTestFile
        }

        FDlgEMailList.ShowDialog()
        Dim StrFile As String = FDlgEMailList.FileName
        Dim ICol As Integer = 0

        If StrFile <> "" Then
            Dim NodSelNode As NTreeNodeCollection = TvEMailAddr.SelectedNodes(0).Nodes
            Dim DtdEmailCat As New DataTable


            ReadFileToTable(StrFile, DtdEmailCat, 1, ",", False, 0, Nothing)
            If DtdEmailCat.Columns.Count > 1 Then
                ICol = Val(InputBox("Enter the column for the " & CType(TvEMailAddr.SelectedNodes(0), NLightUIItem).Text, "GARDEZO Information"))
            End If

            For IntLoop As Integer = 0 To NodSelNode.Count - 1
                For IRow As Integer = 0 To DtdEmailCat.Rows.Count - 1
                    If DtdEmailCat.Rows(IRow).Item(ICol).ToString = CType(NodSelNode(IntLoop), NLightUIObject).Tag Then
                        CType(NodSelNode(IntLoop), NLightUIItem).CheckState = ItemCheckState.Checked
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub TxtSubject_Enter(sender As Object, e As EventArgs) Handles TxtSubject.Enter
        'subject field is in focus, body formatting is not available
        tsmTable.Enabled = False
        TsbBold.Enabled = False
        TsbBullet.Enabled = False
        TsbItalic.Enabled = False
        TsbUnderline.Enabled = False

    End Sub

    Private Sub RtbBody_Enter(sender As Object, e As EventArgs) Handles RtbBody.Enter
        'class rtb body is in focus. Update the other fields
        tsmTable.Enabled = True
        TsbBold.Enabled = True
        TsbBullet.Enabled = True
        TsbItalic.Enabled = True
        TsbUnderline.Enabled = True

    End Sub

    Private Sub InitControls()
        'gets the user permissions for the form
        StrUserPerm = _DrUserInfo.Item(Me.Name & "_perm")
        TslOpenDir.Text = _DrUserInfo.Item(Me.Name & "_open") 'used when manually selecting a csv file 
        TslSaveDir.Text = _DrUserInfo.Item(Me.Name & "_save") 'possible used for saving files generated
        TslStatus.Visible = True

        UpdateEMailLists("", "")

        Dim StrCurFile As String
        Dim AStrTemp() As String
        Dim NodBuyFolderNode As NTreeNode
        Dim IntLoop As Integer

        CboProcName.Items.Clear()
        DtProcDet = QueryDatabaseData("SELECT * FROM mailproc", _StrDADSQLCon, "SELECT", Nothing)
        For IntLoop = 0 To DtProcDet.Rows.Count - 1
            CboProcName.Items.Add(DtProcDet.Rows(IntLoop).Item("procname").ToString)
        Next

        StrCurFile = _StrProgShareDirectory & "Mailer_myCols.txt"

        If FileIO.FileSystem.FileExists(StrCurFile) Then
            Dim NodParentNode As NTreeNode = TvEMailAddr.Nodes(3)
            Dim Tfp As New FileIO.TextFieldParser(StrCurFile, System.Text.Encoding.ASCII, True)

            Tfp.SetDelimiters("|") 'Make sure you set the delimter before the file is opened.
            Tfp.HasFieldsEnclosedInQuotes = True

            ' Each line becomes one collection node. Each further field becomes a station node
            ' whose first comma item is the code and whose remaining items are addresses. This is
            ' the layout FrmMailer_Closing writes.
            While Not Tfp.EndOfData
                Dim StrTmp() As String = Tfp.ReadFields

                Dim NodCollNode As New NTreeNode With {
                    .Text = StrTmp(0),
                    .Tag = StrTmp(0),
                    .CheckStyle = ItemCheckStyle.CheckBox
                }

                For IntFLoop As Integer = 1 To StrTmp.Length - 1
                    AStrTemp = Split(StrTmp(IntFLoop), ",")
                    NodBuyFolderNode = New NTreeNode With {
                        .Text = AStrTemp(0),
                        .Tag = AStrTemp(0),
                        .CheckStyle = ItemCheckStyle.CheckBox
                    }

                    For IntPLoop As Integer = 1 To AStrTemp.Length - 1
                        Dim NodAddrNode As New NTreeNode With {
                            .Text = AStrTemp(IntPLoop),
                            .Tag = AStrTemp(IntPLoop),
                            .CheckStyle = ItemCheckStyle.CheckBox
                        }
                        NodBuyFolderNode.Nodes.Add(NodAddrNode)

                    Next
                    NodCollNode.Nodes.Add(NodBuyFolderNode)

                Next

                NodParentNode.Nodes.Add(NodCollNode)
            End While
            Tfp.Close()
            Tfp.Dispose()
        End If
    End Sub

    Private Sub UpdateEMailLists(Optional StrClntWhere As String = "", Optional StrStnWhere As String = "")
        '   This should be used to populate the EMail Address treeview control
        '   The datatable for client addresses and station addresses should also be populated
        Dim NodEMaster As NTreeNode = TvEMailAddr.Nodes(0)
        Dim NodFolderNode As New NTreeNode
        Dim NodAddNode As New NTreeNode
        Dim StrLastStation As String = "" 'string will be used as temp holder for which station name is it
        Dim StrLastClient As String = ""
        Dim StrLastAddrType As String = ""
        Dim IntFolderIndex As Integer = 0

        NodEMaster.Nodes.Clear()

        ' Only clients with a non-empty e-mail are listed; the name shown is "name (code)".
        DtClientAddr = QueryDatabaseData("SELECT cclient,'clntname' = trim(' '  FROM cname) + ' (' + trim(' '  FROM cclient) + ')',ccontact,cemail FROM client WHERE cemail <> '' ORDER BY cclient", _StrCORESQLCon, "SELECT", Nothing)
        ' Only default contacts (ldefault = 1) with an e-mail are loaded. Ordering by station name
        ' and then address type lets the loop below start a new folder whenever either value
        ' changes.
        DtStationAddr = QueryDatabaseData("SELECT DISTINCT CODES.ccode,'addrtype' = trim(' '  FROM CODES.cname) + ' (' + trim(' '  FROM CODES.ccode) + ')',cstation,station.cname,'stnname' = trim(' '  FROM station.cname) + ' (' + trim(' '  FROM station.cstation) + ')',ldefault,caddrtype,contact.cname,cemail FROM contact JOIN station ON station.naddrlink = contact.naddrlink JOIN CODES ON CODES.cclass = 'ADDRTYPE' AND contact.caddrtype = CODES.ccode WHERE cemail <> '' AND ldefault = 1 order by station.cname,caddrtype", _StrCORESQLCon, "SELECT", Nothing)



        ' Rows arrive ordered by client code, and a new client folder starts whenever the name
        ' changes. Rows for one client must therefore be adjacent.
        For IntLoop As Integer = 0 To DtClientAddr.Rows.Count - 1
            UpdateStatus("Updating Client list", IntLoop, DtClientAddr.Rows.Count)
            If StrLastClient <> Trim(DtClientAddr.Rows(IntLoop).Item("clntname").ToString) Then
                StrLastClient = Trim(DtClientAddr.Rows(IntLoop).Item("clntname").ToString)
                NodFolderNode = New NTreeNode With {
                    .Text = StrLastClient,
                    .CheckStyle = ItemCheckStyle.CheckBox,
                    .Tag = Trim(DtClientAddr.Rows(IntLoop).Item("cclient").ToString)
                }

                NodAddNode = NodFolderNode
                IntFolderIndex = NodEMaster.Nodes.Add(NodAddNode)
                NodFolderNode = NodEMaster.Nodes(IntFolderIndex)
            End If

            NodAddNode = New NTreeNode With {
                .Text = Trim(DtClientAddr.Rows(IntLoop).Item("cemail").ToString),
                .CheckStyle = ItemCheckStyle.CheckBox
            }

            NodFolderNode.Nodes.Add(NodAddNode)
        Next



        NodEMaster = TvEMailAddr.Nodes(1)
        NodEMaster.Nodes.Clear()

        Dim OAddrEntries As Outlook.AddressEntries = AppOutlook.GetNamespace("Mapi").AddressLists("Global Address List").AddressEntries

        If OAddrEntries.Count <> 0 Then
            NodFolderNode = New NTreeNode With {
                .Text = "Internal",
                .CheckStyle = ItemCheckStyle.CheckBox
            }
            NodAddNode = NodFolderNode
            IntFolderIndex = NodEMaster.Nodes.Add(NodAddNode)
            NodFolderNode = NodEMaster.Nodes(IntFolderIndex)

            ' Entries whose address lookup throws are skipped by the Catch.
            For IntLoop As Integer = 1 To OAddrEntries.Count
                UpdateStatus("Updating Address list", IntLoop, OAddrEntries.Count)
                Try
                    Dim StrGlobalAddr As String = OAddrEntries.Item(IntLoop).GetExchangeUser().PrimarySmtpAddress.ToString

                    ' Only addresses containing the fixed domain text are listed under "Internal".
                    If InStr(StrGlobalAddr, "@corp.example") <> 0 Then

                        NodAddNode = New NTreeNode With {
                            .Text = StrGlobalAddr,
                            .CheckStyle = ItemCheckStyle.CheckBox
                        }
                        NodFolderNode.Nodes.Add(NodAddNode)
                    End If
                Catch exVar As Exception
                    If exVar.Message <> "" Then
                        Continue For
                    End If
                End Try

            Next
        End If

        Dim OMailItems As Outlook.Items = AppOutlook.GetNamespace("Mapi").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts).Items

        If OMailItems.Count <> 0 Then
            NodFolderNode = New NTreeNode With {
                .Text = "Main",
                .CheckStyle = ItemCheckStyle.CheckBox
            }
            NodAddNode = NodFolderNode
            IntFolderIndex = NodEMaster.Nodes.Add(NodAddNode)
            NodFolderNode = NodEMaster.Nodes(IntFolderIndex)

            For IntLoop As Integer = 1 To OMailItems.Count
                If OMailItems.Item(IntLoop).Email1Address <> "" Then
                    NodAddNode = New NTreeNode With {
                        .Text = OMailItems.Item(IntLoop).Email1Address,
                        .CheckStyle = ItemCheckStyle.CheckBox
                    }
                    NodFolderNode.Nodes.Add(NodAddNode)
                End If
            Next
        End If

        NodEMaster = TvEMailAddr.Nodes(2)
        NodEMaster.Nodes.Clear()

        ' The resulting shape is station (Tag = station code) > address type (Tag = type code) >
        ' e-mail. GetCheckedFolders and the selection handlers rely on these tags.
        For IntLoop As Integer = 0 To DtStationAddr.Rows.Count - 1
            UpdateStatus("Updating Station list", IntLoop, DtStationAddr.Rows.Count)
            If StrLastStation <> Trim(DtStationAddr.Rows(IntLoop).Item("stnname").ToString) Then
                StrLastStation = Trim(DtStationAddr.Rows(IntLoop).Item("stnname").ToString)
                NodFolderNode = New NTreeNode With {
                    .Text = StrLastStation,
                    .CheckStyle = ItemCheckStyle.CheckBox,
                    .Tag = Trim(DtStationAddr.Rows(IntLoop).Item("cstation").ToString)
                }

                NodAddNode = NodFolderNode
                IntFolderIndex = NodEMaster.Nodes.Add(NodAddNode)

                StrLastAddrType = Trim(DtStationAddr.Rows(IntLoop).Item("addrtype").ToString)

                NodFolderNode = New NTreeNode With {
                    .Text = StrLastAddrType,
                    .CheckStyle = ItemCheckStyle.CheckBox,
                    .Tag = Trim(DtStationAddr.Rows(IntLoop).Item("ccode").ToString)
                }

                NodAddNode = NodFolderNode
                Dim IntTypeIndex As Integer = NodEMaster.Nodes(IntFolderIndex).Nodes.Add(NodAddNode)
                NodFolderNode = NodEMaster.Nodes(IntFolderIndex).Nodes(IntTypeIndex)
            Else
                If StrLastAddrType <> Trim(DtStationAddr.Rows(IntLoop).Item("addrtype").ToString) Then
                    StrLastAddrType = Trim(DtStationAddr.Rows(IntLoop).Item("addrtype").ToString)
                    NodFolderNode = New NTreeNode With {
                        .Text = StrLastAddrType,
                        .CheckStyle = ItemCheckStyle.CheckBox,
                        .Tag = Trim(DtStationAddr.Rows(IntLoop).Item("ccode").ToString)
                    }

                    NodAddNode = NodFolderNode
                    Dim IntTypeIndex As Integer = NodEMaster.Nodes(IntFolderIndex).Nodes.Add(NodAddNode)
                    NodFolderNode = NodEMaster.Nodes(IntFolderIndex).Nodes(IntTypeIndex)
                End If
            End If

            NodAddNode = New NTreeNode With {
                .Text = Trim(DtStationAddr.Rows(IntLoop).Item("cemail").ToString),
                .CheckStyle = ItemCheckStyle.CheckBox
            }
            NodFolderNode.Nodes.Add(NodAddNode)
        Next

        UpdateStatus("")
    End Sub

    ''' <summary>
    ''' Toggles by whole style. If the selection's style equals the requested one, it reverts to
    ''' Regular; otherwise it is replaced. So Bold then Italic gives italic only, not bold italic.
    ''' Family and size come from the control's font, not the selection's.
    ''' </summary>
    Private Sub SetFontStyle(FsFontType As FontStyle)
        'highlight text syle
        If RtbBody.SelectionFont.Style = FsFontType Then
            RtbBody.SelectionFont = New Font(RtbBody.Font.FontFamily, RtbBody.Font.Size, FontStyle.Regular)
        Else
            RtbBody.SelectionFont = New Font(RtbBody.Font.FontFamily, RtbBody.Font.Size, FsFontType)
        End If
    End Sub

    Private Sub TsmDeleteSelected_Click(sender As Object, e As EventArgs) Handles TsmDeleteSelected.Click
        Dim NodChecked As NTreeNodeCollection = TvEMailAddr.Nodes(3).Nodes

        ' Counting down means a removal only shifts items that have already been visited.
        For IntLoop As Integer = NodChecked.Count - 1 To 0 Step -1
            If CType(NodChecked(IntLoop), NLightUIItem).CheckState = ItemCheckState.Checked Then
                ' Do not call Remove inside of a NodeCollection ForEach.
                NodChecked.Remove(NodChecked(IntLoop))

            End If
        Next
    End Sub

    Private Sub CmdClearDates_Click(sender As Object, e As EventArgs) Handles CmdClearDates.Click
        ' Empties the date ranges that CmdProcess reads.
        CboOptDateRange.Items.Clear()
    End Sub

    Private Sub InsertFieldStamp(sender As Object, e As EventArgs)
        Dim IntFind As Integer = 1
        Dim IntStart As Integer = 1
        Dim StrStamp As String = ""

        ' Matching is on the sender's Name, so renaming one of these menu items needs the matching
        ' case changed here.
        Select Case sender.name.ToString
            Case "TsmLogType"
                StrStamp = "[LOGTYPE]"

            Case "TsmStationName"
                StrStamp = "[STNNAME]"

            Case "TsmStationCode"
                StrStamp = "[STNCD]"

            Case "TsmWeekOf"
                StrStamp = "[WEEK]"

            Case "tsmTable"
                StrStamp = "[TABLE]"

        End Select

        If RtbBody.Focused = True Then
            'replaces any returns in the body text with a single space
            Dim StrBodyText As String = Trim(Replace(Replace(Replace(RtbBody.Text, vbCr, " "), vbCrLf, " "), vbLf, " "))
            Dim IntCurPos As Integer = RtbBody.SelectionStart
            Dim IntTextLoc As Integer = 0

            ' Maps the caret in plain text to a spot in the raw RTF by walking the words and
            ' finding each one in the RTF after the previous hit. The stamp lands one character
            ' past the end of the last whole word before the caret, never inside a word. Example:
            ' in "Hello world" with the caret after "wor", the stamp goes in after "Hello ".
            For Each StrText As String In Split(StrBodyText, Space(1))
                IntTextLoc = IntTextLoc + (Len(Trim(StrText)) + 1) '+1 for space
                If IntCurPos <= IntTextLoc Then
                    RtbBody.Rtf = RtbBody.Rtf.Insert(IntStart, StrStamp)
                    Exit For
                Else
                    If Trim(StrText) <> "" Then
                        IntFind = InStr(IntFind, RtbBody.Rtf, Trim(StrText))
                        IntStart = IntFind + Len(Trim(StrText))
                    End If
                End If
            Next
            ' Assigning Rtf resets the selection, so the caret is put back after the inserted
            ' stamp.
            RtbBody.SelectionStart = IntCurPos + Len(StrStamp)
        Else
            IntFind = TxtSubject.SelectionStart + Len(StrStamp)
            TxtSubject.Text = TxtSubject.Text.Insert(TxtSubject.SelectionStart, StrStamp)
            TxtSubject.SelectionStart = IntFind
        End If
    End Sub

    Private Sub GetCheckedFolders(NodParent As NTreeNodeCollection)
        Dim IntLoop As Integer
        TvEMailAddr.Enabled = False

        For IntLoop = 0 To NodParent.Count - 1

            ' A pending group gets its own slot when the walk reaches the next station folder (a
            ' node with children and a 4 or 5 character tag), under "Stations" or a collection.
            ' This is what keeps one station's addresses apart from the next station's.
            If NodParent(IntLoop).Nodes.Count <> 0 And Len(CType(NodParent(IntLoop), NLightUIObject).Tag) > 3 And Len(CType(NodParent(IntLoop), NLightUIObject).Tag) < 6 And StrFolders <> "" Then
                ReDim Preserve AStrFolders(IntEMailGrpCount)
                AStrFolders(IntEMailGrpCount) = StrFolders
                IntEMailGrpCount += 1
                StrFolders = ""
            End If

            If CType(NodParent(IntLoop), NLightUIItem).CheckState = ItemCheckState.Checked Or CType(NodParent(IntLoop), NLightUIItem).CheckState = ItemCheckState.Intermediate Then
                If NodParent(IntLoop).Nodes.Count <> 0 Then
                    ' Only a tag 4 or 5 characters long becomes the head of the pending group. A
                    ' checked folder with a tag of any other length adds its leaves to whatever
                    ' head is already pending.
                    If Len(CType(NodParent(IntLoop), NLightUIObject).Tag) > 3 And Len(CType(NodParent(IntLoop), NLightUIObject).Tag) < 6 Then
                        StrFolders = CType(NodParent(IntLoop), NLightUIObject).Tag
                    End If
                    GetCheckedFolders(NodParent(IntLoop).Nodes)
                Else
                    ' The test includes the leading comma, so an address already in the pending
                    ' group is not added twice. Because it is a substring test, it also matches
                    ' text that is the start of an address already there.
                    If InStr(StrFolders, "," & CType(NodParent(IntLoop), NLightUIItem).Text) = 0 Then
                        StrFolders += "," & CType(NodParent(IntLoop), NLightUIItem).Text
                    End If
                End If
            End If
        Next

        ' The last group is written at the current count without incrementing it. A later write in
        ' the same walk overwrites this slot until the next station flush moves the count on.
        If StrFolders <> "" Then
            ReDim Preserve AStrFolders(IntEMailGrpCount)
            AStrFolders(IntEMailGrpCount) = StrFolders
        End If

        TvEMailAddr.Enabled = True
    End Sub

    Private Sub TsCboMailType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsCboMailType1.SelectedIndexChanged
        Dim StrMailType As String = TsCboMailType1.Text

        If CType(TvEMailAddr.SelectedNodes(0), NLightUIItem).Index = 2 Then
            ' Same 15-day window as TsCboMailType1_Click.
            Dim DtStationAddr As DataTable = QueryDatabaseData("SELECT DISTINCT cstation FROM buyhead JOIN buydet ON buydet.nbuyid = buyhead.nbuyid WHERE dstartdate >= '" & Format(Now.AddDays(-15), "yyyy-MM-dd") & "' AND denddate <= '" & Format(Now.AddDays(15), "yyyy-MM-dd") & "'", _StrCORESQLCon, "SELECT", Nothing)
            Dim NodSelNode As NTreeNodeCollection = TvEMailAddr.Nodes(2).Nodes
            For IRow As Integer = 0 To DtStationAddr.Rows.Count - 1
                For IntLoop As Integer = 0 To NodSelNode.Count - 1
                    If Trim(DtStationAddr.Rows(IRow).Item(0).ToString) = CType(NodSelNode(IntLoop), NLightUIObject).Tag Then
                        Dim BlnFound As Boolean = False
                        Dim NodSubNode As NTreeNodeCollection = NodSelNode(IntLoop).Nodes
                        For IntSubLoop As Integer = 0 To NodSubNode.Count - 1
                            If CType(NodSubNode(IntSubLoop), NLightUIItem).Text = StrMailType Then
                                CType(NodSubNode(IntSubLoop), NLightUIItem).CheckState = ItemCheckState.Checked
                                BlnFound = True
                                Exit For
                            End If
                        Next
                        If BlnFound Then Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' An empty message hides and resets the label and the bar. Value must not exceed Maximum:
    ''' callers pass either a zero-based index with the count, or index + 1 with the length.
    ''' </summary>
    Private Sub UpdateStatus(StrMsg As String, Optional IntCurIndex As Integer = 0, Optional IntMaxIndex As Integer = 0)
        'Updates the status bar with the message text status
        If StrMsg <> "" Then
            If TslStatus.Visible = False Then
                TslStatus.Visible = True
            End If
            TslStatus.Text = StrMsg

            If IntMaxIndex <> 0 Then
                If TspStatus.Maximum <> IntMaxIndex Then
                    TspStatus.Maximum = IntMaxIndex
                    ' The bar becomes visible only when the maximum changes.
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
        ' DoEvents lets the form repaint during long loops. It also lets other handlers run before
        ' the calling loop finishes.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A name with no stored template leaves all fields as they are.
    ''' </summary>
    Private Sub CboProcName_ValueChanged(sender As Object, e As EventArgs)
        DrProcDet = DtProcDet.Select("procname = '" & Replace(CboProcName.Text, "'", "''") & "'")

        If DrProcDet.Count <> 0 Then
            CboProcName.Text = DrProcDet(0).Item("procname").ToString
            TxtFrom.Text = DrProcDet(0).Item("sendfrom").ToString
            TxtCC.Text = DrProcDet(0).Item("cc").ToString
            TxtBCC.Text = DrProcDet(0).Item("bcc").ToString
            TxtSubject.Text = DrProcDet(0).Item("subject").ToString
            RtbBody.Rtf = DrProcDet(0).Item("rtftext").ToString
            ' The attachment list is not cleared here, so each load adds another entry.
            CboAttachments.Items.Add(DrProcDet(0).Item("attcfilename").ToString)
            ' CBool accepts both "1"/"0" and "True"/"False" text.
            ChkBulkSend.Checked = CBool(DrProcDet(0).Item("bulksend").ToString)
            ChkAutoSend.Checked = CBool(DrProcDet(0).Item("autosend").ToString)
            ChkHTMLFrmt.Checked = CBool(DrProcDet(0).Item("htmlfrmt").ToString)
        End If

    End Sub

    Private Sub TslDir_Click(sender As Object, e As EventArgs) Handles TslOpenDir.Click
        ' Opens Explorer at the directory held in the label's text.
        System.Diagnostics.Process.Start("explorer.exe", sender.Text)
    End Sub

End Class
