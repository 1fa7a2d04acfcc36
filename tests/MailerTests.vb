' The mailer's jobs through the Outlook stand-in (stubs/Office), on the sample rows of stubs/data.

Public Module MailerTests
    Private ReadOnly Outlook As String = "/tmp/brilatia/outlook"

    Private Function OpenScreen() As FrmMailer
        Started()
        Environment.SetEnvironmentVariable("OUTLOOK_STANDIN", Outlook)
        Directory.CreateDirectory(Outlook)
        File.WriteAllText(Path.Combine(Outlook, "addresses.txt"), "gal,boss@corp.example" & vbLf & "gal,x@other.example" & vbLf & "gal,me@corp.example" & vbLf & "contact,friend@else.example" & vbLf & "contact,pal@else.example" & vbLf)
        Dim Frm = My.MyProject.Forms.FrmMailer
        Frm.Show()
        Pump()
        Return Frm
    End Function

    ''' <summary>ML1: the recipient tree has clients, Outlook's lists, stations by address type, and the templates are listed.</summary>
    Public Sub OpensWithRecipientsAndTemplates()
        QueryDatabaseData("INSERT INTO mailproc (procname, sendfrom, subject, rtftext, bulksend, autosend, htmlfrmt) VALUES ('Weekly', 'me@corp.example', 'Logs', '', 0, 1, 1)", _StrDADSQLCon)
        Dim Frm = OpenScreen()
        Dim Roots = Frm.TvEMailAddr.Nodes
        Same("Acme Corp (ACME)", Roots(0).Nodes(0).Text, "first client")
        Same("Internal", Roots(1).Nodes(0).Text, "Outlook's address list")
        Same("boss@corp.example,me@corp.example|friend@else.example,pal@else.example", String.Join("|", {0, 1}.Select(Function(i) String.Join(",", Roots(1).Nodes(i).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))), "Outlook's internal addresses and contacts, the last ones too")
        Same("ABC New York (WABC)", Roots(2).Nodes(0).Text, "first station")
        Same("Main (MN)", Roots(2).Nodes(0).Nodes(0).Text, "its first address type")
        Same("sales@wabc.example", Roots(2).Nodes(0).Nodes(0).Nodes(0).Text, "its address")
        Check(Frm.CboProcName.Items.Cast(Of Object).Any(Function(i) i.ToString = "Weekly"), "the template listed")
        Frm.Close()
    End Sub

    ''' <summary>ML2: a template is saved to mailproc and loaded back.</summary>
    Public Sub TemplateIsSavedAndLoaded()
        Dim Frm = OpenScreen()
        Frm.CboProcName.Text = "Reminder"
        Frm.TxtFrom.Text = "me@corp.example"
        Frm.TxtSubject.Text = "Logs for [STNNAME]"
        Frm.RtbBody.Text = "Please confirm."
        Frm.ChkAutoSend.Checked = True
        Frm.CmdProcSave.PerformClick()
        Frm.Close()
        Frm = OpenScreen()
        Frm.CboProcName.Text = "Reminder"
        Frm.CboProcName.SelectedIndex = Frm.CboProcName.Items.IndexOf("Reminder")
        Same("Logs for [STNNAME]", Frm.TxtSubject.Text, "subject loaded")
        Check(Frm.RtbBody.Text.Contains("Please confirm."), "body loaded: " & Frm.RtbBody.Text)
        Check(Frm.ChkAutoSend.Checked, "auto send loaded")
        Frm.Close()
    End Sub

    ''' <summary>ML4: one mail per checked station, its placeholders filled and its buy table, to its addresses.</summary>
    Public Sub SendsOneMailPerStation()
        Dim Outbox = Path.Combine(Outlook, "outbox")
        If Directory.Exists(Outbox) Then Directory.Delete(Outbox, True)
        Dim Frm = OpenScreen()
        Frm.TvEMailAddr.Nodes(2).Nodes(0).Nodes(1).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Frm.CboOptDateRange.Items.Add(#12/14/2026# & "-" & #12/20/2026#)
        Frm.TxtSubject.Text = "[LOGTYPE] for [STNNAME]"
        Frm.RtbBody.Text = "Station [STNCD] [TABLE]"
        Frm.ChkAutoSend.Checked = True
        Frm.CmdProcess.PerformClick()
        Dim Mails = Directory.GetFiles(Outbox, "*.txt")
        Same(1, Mails.Length, "mails sent")
        Dim Mail = File.ReadAllText(Mails(0))
        Check(Mail.Contains("To: traffic@wabc.example"), "to the station's traffic address: " & Mail)
        Check(Mail.Contains("-Logs for ABC New York"), "the subject's placeholders")
        Check(Mail.Contains("Station WABC") AndAlso Mail.Contains("800-555-0101") AndAlso Mail.Contains("Acme Corp"), "the body's placeholders and buy table: " & Mail)
        Check(Mail.Contains("<body> Station WABC <table") AndAlso Not Mail.Contains("\") AndAlso Not Mail.Contains("}"), "a body of the text alone: " & Mail)
        ' Without bulk send, each address of the station gets one mail of its own.
        Directory.Delete(Outbox, True)
        Frm.TvEMailAddr.Nodes(2).Nodes(0).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Frm.ChkBulkSend.Checked = False
        Frm.CmdProcess.PerformClick()
        Same("To: sales@wabc.example|To: traffic@wabc.example", String.Join("|", Directory.GetFiles(Outbox, "*.txt").Select(Function(m) File.ReadAllLines(m)(0)).OrderBy(Function(t) t)), "one mail per address")
        ' An address Outlook cannot resolve stops the station's mail, and the message names its recipients.
        Frm.TvEMailAddr.Nodes(2).Nodes(0).Nodes(0).Nodes(0).Text = "Sam Sales"
        Frm.ChkBulkSend.Checked = True
        Dim Answer As New MessageAnswer(DialogResult.OK)
        Frm.CmdProcess.PerformClick()
        Check(Answer.Text.Contains("Sam Sales") AndAlso Answer.Text.Contains("@wabc.example"), "the recipients named: " & Answer.Text)
        Frm.Close()
    End Sub

    ''' <summary>ML6: a collection of checked stations keeps every station's addresses, is saved at close and read back.</summary>
    Public Sub CollectionKeepsEveryStation()
        Started()
        File.Delete(_StrProgShareDirectory & "Mailer_myCols.txt")
        Dim Frm = OpenScreen()
        Dim Stations = Frm.TvEMailAddr.Nodes(2).Nodes
        Stations(0).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Stations(1).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Dim Name As New InputAnswer("West")
        Frm.TsmAddCollection.PerformClick()
        Dim Collection = Frm.TvEMailAddr.Nodes(3).Nodes(0)
        Same("West", Collection.Text, "the collection")
        Same("WABC,KTLA", String.Join(",", Enumerable.Range(0, Collection.Nodes.Count).Select(Function(i) Collection.Nodes(i).Text)), "its stations")
        Frm.Close()
        Dim Saved = File.ReadAllText(_StrProgShareDirectory & "Mailer_myCols.txt")
        Check(Saved.StartsWith("West|WABC,sales@wabc.example,traffic@wabc.example|KTLA,traffic@ktla.example"), "the saved line: " & Saved)
        Frm = OpenScreen()
        Same(2, Frm.TvEMailAddr.Nodes(3).Nodes(0).Nodes.Count, "stations read back")
        ' A second collection keeps only its own stations; deleting every collection sticks.
        Frm.TvEMailAddr.Nodes(2).Nodes(2).CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Name = New InputAnswer("East")
        Frm.TsmAddCollection.PerformClick()
        Frm.Close()
        Saved = File.ReadAllText(_StrProgShareDirectory & "Mailer_myCols.txt")
        Check(Saved.Contains(vbCrLf & "East|WNBC,traffic@wnbc.example" & vbCrLf), "the second collection's line: " & Saved)
        Frm = OpenScreen()
        For Each Collection In Frm.TvEMailAddr.Nodes(3).Nodes
            Collection.CheckState = Nevron.UI.WinForm.Controls.ItemCheckState.Checked
        Next
        Frm.TsmDeleteSelected.PerformClick()
        Frm.Close()
        Frm = OpenScreen()
        Same(0, Frm.TvEMailAddr.Nodes(3).Nodes.Count, "collections after deleting them all")
        Frm.Close()
    End Sub

    ''' <summary>ML3: bold, italic and underline toggle on the selection, bullets indent it, and a placeholder goes in at the caret.</summary>
    Public Sub ComposeFormatsAndPlaceholders()
        Dim Frm = OpenScreen()
        Frm.RtbBody.Text = "Hello world"
        Frm.RtbBody.Select(0, 5)
        Frm.TsbBold.PerformClick()
        Check(Frm.RtbBody.SelectionFont.Bold, "bold")
        Frm.TsbBold.PerformClick()
        Check(Not Frm.RtbBody.SelectionFont.Bold, "bold again makes it regular")
        Frm.TsbItalic.PerformClick()
        Check(Frm.RtbBody.SelectionFont.Italic, "italic")
        Frm.TsbUnderline.PerformClick()
        Check(Frm.RtbBody.SelectionFont.Underline AndAlso Not Frm.RtbBody.SelectionFont.Italic, "underline")
        Frm.TsbBullet.PerformClick()
        Check(Frm.RtbBody.SelectionBullet, "bullet")
        Frm.TxtSubject.Text = "Logs "
        Frm.TxtSubject.SelectionStart = 5
        Frm.TsmStationName.PerformClick()
        Same("Logs [STNNAME]", Frm.TxtSubject.Text, "placeholder in the subject")
        Frm.TsmStationCode.PerformClick()
        Same("Logs [STNNAME][STNCD]", Frm.TxtSubject.Text, "station code placeholder")
        Frm.tsmTable.PerformClick()
        Same("Logs [STNNAME][STNCD][TABLE]", Frm.TxtSubject.Text, "table placeholder")
        Frm.Close()
    End Sub

    ''' <summary>ML5: the tree menu selects a whole root and none, clients and mail types from a CSV file, and stations active within 15 days.</summary>
    Public Sub TreeMenuSelects()
        Dim Frm = OpenScreen()
        Dim Roots = Frm.TvEMailAddr.Nodes
        Roots(2).Selected = True
        Frm.TsmSelectAll.PerformClick()
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Checked, Roots(2).Nodes(1).Nodes(0).CheckState, "a station's address after Select All")
        Frm.TsmUnSelectAll.PerformClick()
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Unchecked, Roots(2).CheckState, "Stations after Select None")

        Dim List = Path.Combine(Frm.TslSaveDir.Text, "stations.csv")
        File.WriteAllText(List, "station" & vbCrLf & "KTLA" & vbCrLf & "WABC" & vbCrLf)
        Dim Dialog As New FileAnswer("stations.csv")
        Frm.TsCboMailType.SelectedIndex = Frm.TsCboMailType.Items.IndexOf("Main (MN)")
        Same("Main (MN)|Checked", Roots(2).Nodes(0).Nodes(0).Text & "|" & Roots(2).Nodes(0).Nodes(0).CheckState.ToString, "WABC's Main addresses from the file")
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Unchecked, Roots(2).Nodes(1).CheckState, "KTLA has no Main address")

        Roots(2).Selected = True
        Frm.TsCboMailType1.SelectedIndex = Frm.TsCboMailType1.Items.IndexOf("Shortform Instructions (TI)")
        Same("NBC New York (WNBC)|Checked", Roots(2).Nodes(2).Text & "|" & Roots(2).Nodes(2).Nodes(0).CheckState.ToString, "the station with a buy line this fortnight")
        Frm.TsmUnSelectAll.PerformClick()
        Frm.TsCboMailType1.PerformClick()
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Checked, Roots(2).Nodes(2).Nodes(0).CheckState, "a click on that combo picks by its own mail type")

        Dim Clients = Path.Combine(Frm.TslSaveDir.Text, "clients.csv")
        File.WriteAllText(Clients, "client" & vbCrLf & "BETA" & vbCrLf)
        Roots(0).Selected = True
        Dialog = New FileAnswer("clients.csv")
        Frm.TsmSelectFile.PerformClick()
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Checked, Roots(0).Nodes(1).CheckState, "the client from the file")
        Same(Nevron.UI.WinForm.Controls.ItemCheckState.Unchecked, Roots(0).Nodes(0).CheckState, "the client not in the file")
        Frm.Close()
    End Sub
End Module
