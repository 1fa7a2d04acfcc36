' Plain stand-ins for the programs BRILATIA starts and that are not here: Windows Explorer
' (explorer.exe: shows the files of the folder it is given), and the maker's other programs,
' the updater (GARDEZOUpdater.exe) and Network Mapping (NetworkMapping.exe), which only say that
' they were started. The same program is copied under each name and acts by the name it runs under.
Module StandIn
    Sub Main(args As String())
        Dim Name = Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0))
        Dim Frm As New Form With {.Width = 500, .Height = 400}
        Dim List As New ListBox With {.Dock = DockStyle.Fill}
        Frm.Controls.Add(List)
        If Name.ToLowerInvariant() = "explorer" Then
            Dim Folder = If(args.Length > 0, String.Join(" ", args).Replace("\", "/"), Environment.CurrentDirectory)
            Frm.Text = "Explorer stand-in - " & Folder
            If Directory.Exists(Folder) Then
                For Each Entry In Directory.GetFileSystemEntries(Folder)
                    List.Items.Add(Path.GetFileName(Entry))
                Next
            Else
                List.Items.Add("The folder does not exist.")
            End If
        Else
            Frm.Text = Name & " stand-in"
            List.Items.Add(Name & " is another program of the maker; this stand-in only shows that it was started.")
        End If
        Application.Run(Frm)
    End Sub
End Module
