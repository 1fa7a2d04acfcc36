' The main window's jobs (M1, M3, M4, M6, M7, M8) against the databases of stubs/services.

Public Module MainWindowTests
    ''' <summary>M1: the start loads the account and opens the main window with its greeting and version.</summary>
    Public Sub StartGreetsTheAccount()
        My.MyProject.Forms.FrmMain.Show()
        Pump()
        Same("Welcome Back Local Account", My.MyProject.Forms.FrmMain.TslStatus.Text, "status")
        Same("ZenbeTor Interface Version(" & Application.ProductVersion & ")", My.MyProject.Forms.FrmMain.Text, "title")
        Same(Environment.UserName, _DrUserInfo("usrname").ToString, "account")
        My.MyProject.Forms.FrmMain.Close()
    End Sub

    ''' <summary>M3: a VERSION row that differs from this build offers the update.</summary>
    Public Sub OtherVersionOffersUpdate()
        QueryDatabaseData("UPDATE prgdet SET disptext = '0.9.0.0' WHERE type = 'VERSION'", _StrDADSQLCon)
        Try
            Dim Prompt As New MessageAnswer(DialogResult.No)
            My.MyProject.Forms.FrmMain.Show()
            Pump()
            Check(Prompt.Seen, "the update prompt")
            Same("A new version is ready, would you like to update?", Prompt.Text, "prompt")
            Same("ZenbeTor Interface Version(Update Available!!!)", My.MyProject.Forms.FrmMain.Text, "title")
            My.MyProject.Forms.FrmMain.Close()
        Finally
            QueryDatabaseData("UPDATE prgdet SET disptext = '" & Application.ProductVersion & "' WHERE type = 'VERSION'", _StrDADSQLCon)
        End Try
    End Sub

    ''' <summary>M4: each enabled Interfaces item opens its screen.</summary>
    Public Sub InterfacesMenuOpensEachScreen()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        For Each Item In {Main.TsmData, Main.TsmDatabases, Main.TsmFile, Main.TsmReport, Main.TsmMailer, Main.TsmStations}
            Item.PerformClick()
            Pump(500)
            Dim Opened = Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Main AndAlso f.Visible AndAlso f.Text.StartsWith("ZenbeTor")).ToList()
            Same(1, Opened.Count, "screens open after " & Item.Text)
            Same("", Main.TslStatus.Text, "status after " & Item.Text)
            Console.WriteLine("opened " & Opened(0).Name)
            Opened(0).Close()
            Pump()
        Next
        Main.Close()
    End Sub

    ''' <summary>M6: the options panel saves one interface's folders and position, or all of them, and the theme.</summary>
    Public Sub OptionsSaveFoldersPositionAndTheme()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Main.TsmUser.PerformClick()
        Main.CboInterfaces.Text = "Nothing" ' an interface that is not listed, typed and left, shows nothing
        Leave(Main.CboInterfaces)
        Main.CboInterfaces.SelectedIndex = Main.CboInterfaces.Items.Cast(Of Object).ToList().FindIndex(Function(i) i.Text = "File")
        Same(_DrUserInfo("frmfile_open").ToString, Main.TxtOpenDirectory.Text, "the open folder shown for File")
        Directory.CreateDirectory("/tmp/brilatia/files/file/in/")
        Main.TxtOpenDirectory.Text = "/tmp/brilatia/files/file/in/"
        Main.NudTopLoc.Value = 40
        Main.NudLeftLoc.Value = 30
        Main.CboTheme.SelectedIndex = 1
        Dim Done As New MessageAnswer(DialogResult.OK)
        Main.CmdSave.PerformClick()
        Same("Changes will take effect after program restart.", Done.Text, "message")
        Dim Row = QueryDatabaseData("SELECT * FROM _user", _StrDADSQLCon).Rows(0)
        Same("/tmp/brilatia/files/file/in/", Row("frmfile_open"), "frmfile_open")
        Same("40,30,0", Row("frmfile_loc"), "frmfile_loc")
        Same("/tmp/brilatia/files/main/open/", Row("frmmain_open"), "another interface's folder")

        ' All offers to close an open screen first, so that its close does not overwrite the new position.
        Main.TsmFile.PerformClick()
        Pump()
        Dim Screen = My.MyProject.Forms.FrmFile
        Screen.Location = New Point(300, 200)
        Main.CboInterfaces.SelectedIndex = 0
        Directory.CreateDirectory("/tmp/brilatia/files/out/")
        Main.TxtSaveDirectory.Text = "/tmp/brilatia/files/out/"
        Dim CloseIt As New MessageAnswer(DialogResult.Yes)
        Done = New MessageAnswer(DialogResult.Yes)
        Main.CmdSave.PerformClick()
        Check(Screen.IsDisposed, "the open File screen closed")
        Row = QueryDatabaseData("SELECT * FROM _user", _StrDADSQLCon).Rows(0)
        Same("40,30,0", Row("frmfile_loc"), "frmfile_loc after All")
        For Each Name In {"buyer", "campaign", "data", "database", "file", "report", "viewer", "mailer", "stations"}
            Same("/tmp/brilatia/files/out/", Row("frm" & Name & "_save"), "frm" & Name & "_save after All")
        Next
        Main.Close()

        ' The theme chosen is the theme read back at the next start.
        Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Same(1, Main.CboTheme.SelectedIndex, "theme after a restart")
        Main.Close()
    End Sub

    ''' <summary>M7: a screen saves its position on close and opens there again.</summary>
    Public Sub ScreenPositionIsKept()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Main.TsmData.PerformClick()
        Pump()
        Dim Data = My.MyProject.Forms.FrmData
        Data.Location = New Point(120, 80)
        Data.Close()
        Same("120,80,0", QueryDatabaseData("SELECT frmdata_loc FROM _user", _StrDADSQLCon).Rows(0)(0), "saved position")
        Main.TsmData.PerformClick()
        Pump()
        Same(New Point(120, 80), My.MyProject.Forms.FrmData.Location, "position on reopening")
        My.MyProject.Forms.FrmData.Close()
        ' A position saved while minimized lies far off the screen: the screen opens at 0,0.
        UpdateUserInfo("frmdata_loc", "-32000,-32000,0")
        Main.TsmData.PerformClick()
        Pump()
        Check(My.MyProject.Forms.FrmData.Location = New Point(0, 0), "position 0,0 after a minimized close: " & My.MyProject.Forms.FrmData.Location.ToString())
        My.MyProject.Forms.FrmData.Close()
        Main.Close()
    End Sub

    ''' <summary>M8: a failed query mails the administrator (the mail server stand-in keeps it) and gives an empty table.</summary>
    Public Sub FailedQueryMailsTheAdministrator()
        Dim MailDir = "/tmp/brilatia/mail"
        Dim Before = If(Directory.Exists(MailDir), Directory.GetFiles(MailDir).Length, 0)
        Dim Result = QueryDatabaseData("SELECT * FROM no_such_table", _StrDADSQLCon)
        Same(0, Result.Rows.Count + Result.Columns.Count, "rows and columns")
        Dim Mails = Directory.GetFiles(MailDir).OrderBy(Function(f) f).ToList()
        Same(Before + 1, Mails.Count, "mails kept")
        Dim Text = File.ReadAllText(Mails.Last())
        Check(Text.Contains("RCPT TO:<admin@company.example>"), "sent to the administrator: " & Text)
        Check(Text.Contains("Subject: Attention DA Interface Error"), "the subject")
        Check(Text.Contains("Critical Error") AndAlso Text.Contains("no_such_table"), "the error and the query")
    End Sub
End Module
