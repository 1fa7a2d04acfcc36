' M2 and M11: the program's start without a database, and the date-range popup.
Imports Nevron.UI.WinForm.Controls

Public Module StartTests
    ''' <summary>M2: with the database down (its port closed), the start shows the not-authorized message and the program ends.</summary>
    Public Sub UnknownUserIsRefusedAndProgramEnds()
        Dim Config = Path.Combine(Home, "ZenbeTor Interface.exe.config")
        File.WriteAllText(Config, File.ReadAllText(Config).Replace("127.0.0.1,14330", "127.0.0.1,9"))
        Dim Prog = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Home, "ZenbeTor Interface.exe") & """") With {.UseShellExecute = False})
        Dim Window = ""
        For Try1 = 1 To 120
            Window = Run("xdotool", "search --name ""GARDEZO Information Message""")
            If Window <> "" OrElse Prog.HasExited Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Check(Window <> "", "the message box of Main")
        Run("xdotool", "key --window " & Window.Split(CChar(vbLf))(0) & " Return")
        ' The program ends here; Mono may still report its own finalizers' errors on the way out.
        Check(Prog.WaitForExit(30000), "the program ends after the message")
        File.Copy(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile, Config, True)
    End Sub

    ''' <summary>M11: the popup opens on the current week and adds "start-end" to the caller's list once.</summary>
    Public Sub DateRangeIsAddedOnce()
        Dim Caller As New NForm
        Dim Panel As New NUIPanel
        Dim Combo As New NComboBox
        Panel.Controls.Add(Combo)
        Caller.Controls.Add(Panel)
        Caller.Show()
        Dim Popup As New CFrmDateRange
        Popup.ShowAsDialog(Caller, Panel, Combo)
        Pump()
        Dim Start = Popup.MonthCalendar1.SelectionRange.Start
        Same(GetWeekOf(Now, ""), Start, "the week the popup opens on")
        Same(Start.AddDays(6), Popup.MonthCalendar1.SelectionRange.End, "the week's end")
        Popup.CmdAddDateRange.PerformClick()
        Popup.CmdAddDateRange.PerformClick()
        Same(1, Combo.Items.Count, "ranges in the caller's list")
        Same(Start & "-" & Start.AddDays(6), Combo.Items(0).Text, "the range's text")
        ' Where the system's week starts on Monday, the week of a Thursday still starts on the Monday before.
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Same(#12/7/2026#, GetWeekOf(#12/10/2026#, ""), "the week of Thursday 12/10/2026")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub
End Module
