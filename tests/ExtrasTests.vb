' The main window's extras and the smaller screens (M5, M9, M10, X1, X2).
Imports System.Reflection

Public Module ExtrasTests
    ''' <summary>M5: the Calculator menu shows and hides the calculator, and it calculates.</summary>
    Public Sub CalculatorShowsHidesAndCalculates()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Dim Shown = Main.Calc.Visible
        Main.TsmCalulator.PerformClick()
        Same(Not Shown, Main.Calc.Visible, "after one click")
        Main.TsmCalulator.PerformClick()
        Same(Shown, Main.Calc.Visible, "after two clicks")
        If Not Main.Calc.Visible Then Main.TsmCalulator.PerformClick()
        Dim Face = Main.Calc.RectangleToScreen(Main.Calc.ClientRectangle)
        Check(Main.Calc.Controls.Find("Key=", True).Concat(Main.Calc.Controls.Find("Key+", True)).All(Function(k) Face.Contains(k.RectangleToScreen(k.ClientRectangle))), "the keys inside the calculator")
        For Each Key In "12+30*2="
            CType(Main.Calc.Controls.Find("Key" & Key, True)(0), Button).PerformClick()
        Next
        Same("84", Main.Calc.Display.Text, "(12 + 30) * 2")
        Main.Close()
    End Sub

    ''' <summary>M9 and M3's Yes: the updater and Network Mapping start from the program's folder, and the update prompt starts the updater.</summary>
    Public Sub UpdaterAndNetworkMappingStart()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Main.TsmNetworkMapping.PerformClick()
        Check(WindowAppears("NetworkMapping stand-in"), "Network Mapping started")
        Main.TsmGARDEZOUpdater.PerformClick()
        Check(WindowAppears("GARDEZOUpdater stand-in"), "the updater started")
        Main.Close()
        EndStandIns()
        Pump(1000)
        QueryDatabaseData("UPDATE prgdet SET disptext = '0.9.0.0' WHERE type = 'VERSION'", _StrDADSQLCon)
        Try
            Dim Prompt As New MessageAnswer(DialogResult.Yes)
            My.MyProject.Forms.FrmMain.Show()
            Pump()
            Check(Prompt.Seen, "the update prompt")
            Check(WindowAppears("GARDEZOUpdater stand-in"), "the updater started from the prompt")
            My.MyProject.Forms.FrmMain.Close()
        Finally
            QueryDatabaseData("UPDATE prgdet SET disptext = '" & Application.ProductVersion & "' WHERE type = 'VERSION'", _StrDADSQLCon)
            EndStandIns()
        End Try
    End Sub

    ''' <summary>M10: the status-bar folder links of every screen open their folder in the file manager.</summary>
    Public Sub FolderLinksOpenTheFolder()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        For Each Item In {Main.TsmData, Main.TsmDatabases, Main.TsmFile, Main.TsmReport, Main.TsmViewer, Main.TsmMailer, Main.TsmStations}
            OpenAsTheMenuDoes(Main, Item)
            Dim Screen = Application.OpenForms.Cast(Of Form).First(Function(f) f IsNot Main AndAlso f.Visible AndAlso f.Text.StartsWith("ZenbeTor"))
            For Each Link In {"TslOpenDir", "TslSaveDir"}
                Dim Label = CType(Screen.GetType().GetProperty(Link, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Screen), ToolStripStatusLabel)
                Label.PerformClick()
                Check(WindowAppears("Explorer stand-in - " & Label.Text), Screen.Name & "." & Link & " opens " & Label.Text)
                Pump(2000)
                Same("1", Run("pgrep", "-fc explorer.exe"), Screen.Name & "." & Link & ": Explorers started by one click")
                EndStandIns()
            Next
            Screen.Close()
            Pump()
        Next
        Main.Close()
    End Sub

    ''' <summary>X2: the screens whose menu items are disabled open as the menu would open them, with their folders and position.</summary>
    Public Sub DisabledScreensOpenAsTheMenuWould()
        Dim Main = My.MyProject.Forms.FrmMain
        Main.Show()
        Pump()
        Check(Not Main.TsmViewer.Enabled, "the Viewer item stays disabled")
        QueryDatabaseData("UPDATE _user SET frmviewer_loc = '200,150,0'", _StrDADSQLCon)
        RefreshDataSetTbls()
        OpenAsTheMenuDoes(Main, Main.TsmViewer)
        Dim Viewer = My.MyProject.Forms.FrmViewer
        Same(_DrUserInfo("frmviewer_open").ToString, Viewer.TslOpenDir.Text, "Viewer's open folder")
        Same(New Point(200, 150), Viewer.Location, "Viewer's position")
        Viewer.Close()
        OpenAsTheMenuDoes(Main, Main.TsmBuyline)
        Check(My.MyProject.Forms.FrmBuyline.Visible, "Buyline opened")
        OpenAsTheMenuDoes(Main, Main.TsmCampaign)
        Check(My.MyProject.Forms.FrmCampaign.Visible, "Campaign opened")
        Main.Close()
    End Sub

    ''' <summary>Clicks an Interfaces item, through the menu's own handler when the item is disabled.</summary>
    Private Sub OpenAsTheMenuDoes(main As FrmMain, item As ToolStripMenuItem)
        If item.Enabled AndAlso (item.OwnerItem Is Nothing OrElse item.OwnerItem.Enabled) Then
            item.PerformClick()
        Else
            GetType(FrmMain).GetMethod("MsItemClicked_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, {item, EventArgs.Empty})
        End If
        Pump(500)
    End Sub
End Module
