' Runs every public Sub of the test modules in order, on this one UI thread, and closes with
' the line "N passed, N failed".
Imports System.Reflection

Module Runner
    ''' <summary>Where the built program and its folders sit: this test's own output folder.</summary>
    Public ReadOnly Home As String = AppDomain.CurrentDomain.BaseDirectory

    <STAThread>
    Function Main(args As String()) As Integer
        ' The program started as a child process reads the same settings as these tests.
        File.Copy(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile, Path.Combine(Home, "ZenbeTor Interface.exe.config"), True)
        Dim Passed = 0, Failed = 0
        For Each T In GetType(Runner).Assembly.GetTypes().Where(Function(x) x.Name.EndsWith("Tests")).OrderBy(Function(x) x.Name)
            For Each M In T.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                If args.Length > 0 AndAlso Not (T.Name & "." & M.Name).Contains(args(0)) Then Continue For
                Try
                    M.Invoke(Nothing, Nothing)
                    Passed += 1
                    Console.WriteLine("PASS " & T.Name & "." & M.Name)
                Catch ex As TargetInvocationException
                    Failed += 1
                    Console.WriteLine("FAIL " & T.Name & "." & M.Name & ": " & ex.InnerException.ToString())
                End Try
                MessageAnswer.CancelAll()
                For Each F In Application.OpenForms.Cast(Of Form).ToList()
                    F.Dispose()
                Next
            Next
        Next
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Return If(Failed = 0, 0, 1)
    End Function

    ''' <summary>Runs the program's start (ModSubMain.Main) once, for tests that open a screen by itself.</summary>
    Public Sub Started()
        If _DrUserInfo Is Nothing Then ModSubMain.Main()
    End Sub

    ' Leaves a field as a user does, raising its LostFocus.
    Public Sub Leave(field As Control)
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(field, {EventArgs.Empty})
    End Sub

    Public Sub Check(condition As Boolean, what As String)
        If Not condition Then Throw New Exception("expected: " & what)
    End Sub

    Public Sub Same(expected As Object, actual As Object, what As String)
        If Not Equals(expected, actual) Then Throw New Exception(what & ": expected <" & CStr(expected) & "> but was <" & CStr(actual) & ">")
    End Sub

    ''' <summary>Lets queued window messages run.</summary>
    Public Sub Pump(Optional ms As Integer = 200)
        Dim Until = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < Until
    End Sub

    ''' <summary>Runs a command and gives its standard output.</summary>
    Public Function Run(file As String, arguments As String) As String
        Dim P = Process.Start(New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Output = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return Output.Trim()
    End Function
End Module

''' <summary>Answers the next message box the program shows, and keeps what it said.</summary>
Public Class MessageAnswer
    Public Caption As String
    Public Text As String
    Private WithEvents Tick As New Timer With {.Interval = 100}
    Private ReadOnly Answer As DialogResult

    Private Shared ReadOnly Waiting As New List(Of MessageAnswer)

    Public Sub New(answer As DialogResult)
        Me.Answer = answer
        Tick.Start()
        Waiting.Add(Me)
    End Sub

    ' Stops waiting, when no message came.
    Public Sub Cancel()
        Tick.Stop()
    End Sub

    ' Stops every answer still waiting, so that none answers a later test's message.
    Public Shared Sub CancelAll()
        Waiting.ForEach(Sub(a) a.Cancel())
        Waiting.Clear()
    End Sub

    Public ReadOnly Property Seen As Boolean
        Get
            Return Caption IsNot Nothing
        End Get
    End Property

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each F As Form In Application.OpenForms
            If F.GetType().Name <> "MessageBoxForm" OrElse Not F.Visible OrElse F.DialogResult <> DialogResult.None Then Continue For
            Tick.Stop()
            Caption = F.Text
            Text = CStr(F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F))
            F.DialogResult = Answer
            Return
        Next
    End Sub
End Class

Public Module Windows
    ''' <summary>Waits up to 30 s for a window whose title holds the text (another program's too).</summary>
    Public Function WindowAppears(title As String) As Boolean
        For Attempt = 1 To 60
            If Run("xdotool", "search --name """ & title & """") <> "" Then Return True
            Pump(500)
        Next
        Return False
    End Function

    ''' <summary>Ends the stand-in programs that a test started.</summary>
    Public Sub EndStandIns()
        Run("pkill", "-f ""explorer.exe|GARDEZOUpdater.exe|NetworkMapping.exe""")
    End Sub
End Module

''' <summary>Answers the next file dialogs the program shows with a file name each; Nothing cancels the dialog.</summary>
Public Class FileAnswer
    Private WithEvents Tick As New Timer With {.Interval = 100}
    Private ReadOnly FileNames As Queue(Of String)
    Private Seen As Date = Date.MinValue
    Private Answered As Form

    Public Sub New(ParamArray fileNames As String())
        Me.FileNames = New Queue(Of String)(fileNames)
        Tick.Start()
    End Sub

    ' Stops answering, when no more dialogs came.
    Public Sub Cancel()
        Tick.Stop()
    End Sub

    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each F As Form In Application.OpenForms
            If Not F.Visible OrElse F Is Answered OrElse Not All(F).OfType(Of ComboBox).Any() OrElse F.Text.StartsWith("ZenbeTor") Then Continue For
            Dim Name = All(F).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            Dim Buttons = If(FileNames.Peek() Is Nothing, {"Cancel"}, {"Save", "Open"})
            Dim Accept = All(F).OfType(Of Button).FirstOrDefault(Function(b) Buttons.Contains(b.Text.Replace("&", "")))
            If Name Is Nothing OrElse Accept Is Nothing Then Continue For
            ' Mono's dialog draws thumbnails of images on another thread; answering before it is
            ' done deadlocks the dialog, so the answer waits a moment as a person would.
            If Seen = Date.MinValue Then Seen = Date.Now
            If Date.Now < Seen.AddSeconds(2) Then Return
            Name.Text = FileNames.Dequeue()
            If FileNames.Count = 0 Then Tick.Stop()
            Answered = F
            Seen = Date.MinValue
            Accept.PerformClick()
            Return
        Next
    End Sub
End Class

''' <summary>Answers the next input box the program shows with a text.</summary>
Public Class InputAnswer
    Private WithEvents Tick As New Timer With {.Interval = 100}
    Private ReadOnly Text As String

    Public Sub New(text As String)
        Me.Text = text
        Tick.Start()
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each F As Form In Application.OpenForms
            If Not F.Visible OrElse F.Text.StartsWith("ZenbeTor ") AndAlso F.Text.EndsWith("Interface") Then Continue For
            Dim Box = F.Controls.OfType(Of TextBox).FirstOrDefault()
            Dim Ok = F.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
            If Box Is Nothing OrElse Ok Is Nothing Then Continue For
            Tick.Stop()
            Box.Text = Text
            Ok.PerformClick()
            Return
        Next
    End Sub
End Class
