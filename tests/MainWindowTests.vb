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
End Module
