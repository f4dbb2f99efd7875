Imports System.Reflection
Imports Microsoft.Win32
Imports WindowsApplication1

' The control panel (form1) as its Main runs it: loaded on Show, its buttons clicked, its timers ticking.
Public Class ControlPanelTests
    Implements IDisposable

    ''' <summary>
    ''' Three lines, so the form's count of words in MyWords.txt is expected to be 3.
    ''' </summary>
    Private ReadOnly words() As String = {"I am calm.", "I am kind.", "I am brave."}
    Private ReadOnly settings As String = Path.Combine(Application.StartupPath, "displaysetting.txt")
    Private ReadOnly panel As form1

    Public Sub New()
        ' form1 starts "GarraVex.exe" from the current folder: the start's folder holds the native one.
        Environment.CurrentDirectory = Path.Combine(Application.StartupPath, "../../../../001_WindowsApplication1/src/bin/Debug/net48")
        Save("MyWords.txt", words)
        ' The fourth value, 9, does not survive loading: numLines reads 3, the count of words in
        ' MyWords.txt, so the saved count is replaced by the real one.
        Save("displaysetting.txt", "4", "2", "1", "9", "0")
        panel = New form1()
        ' Show runs the form's Load, which reads both files written above, so both must exist
        ' before this line.
        panel.Show()
    End Sub

    ''' <summary>
    ''' Kills every display program that the tests started, including ones left running by a failed
    ''' assertion, so the next test can count its own.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In Process.GetProcessesByName("GarraVex")
            p.Kill()
        Next
        panel.Dispose()
    End Sub

    Private Sub Tick(ByVal timer As Timer)
        Raise(timer, "OnTick", EventArgs.Empty)
    End Sub

    <Fact>
    Sub OpensWithTheSavedSettingsAndCountsTheWords()
        Assert.Equal("4", panel.Text1.Text)
        Assert.Equal("2", panel.Text2.Text)
        Assert.True(panel.CheckBox1.Checked)
        Assert.False(panel.CheckBox2.Checked)
        ' The count is read from a private field, so renaming numLines in form1 breaks this test.
        Assert.Equal(3L, Field(panel, "numLines"))
        Assert.Equal("Ready...", panel.Label1.Text)

        ' First run: no settings file yet. A failed load would close the form and ask the close question.
        File.Delete(settings)
        Using firstRun As New form1()
            ' Nothing means no message box appeared, so a missing settings file is not treated as
            ' a failed load.
            Assert.Null(Answer(AddressOf firstRun.Show))
            Assert.Equal("", firstRun.Text1.Text)
            Assert.Equal("Ready...", firstRun.Label1.Text)
        End Using
    End Sub

    <Fact>
    Sub StartSavesTheSettingsFlashesAWordAndStartsTheDisplayProgram()
        panel.Text1.Text = "3"
        panel.Text2.Text = "1"
        panel.Button1.PerformClick()
        ' The fourth line is rewritten with the word count, 3, not the 9 saved in the constructor.
        Assert.Equal({"3", "1", "1", "3", "0"}, File.ReadAllLines(settings))
        ' The interval is Text1 in seconds times 1000: "3" gives 3000 ms.
        Assert.Equal(3000, panel.Timer1.Interval)
        Assert.Equal(Drawing.Color.DarkOrange, panel.Button1.BackColor)
        Assert.Single(DisplayPrograms(1))

        Dim shown As New List(Of String)
        AddHandler panel.Label1.TextChanged, Sub() shown.Add(panel.Label1.Text)
        Tick(panel.Timer1)
        ' One tick changes the label twice, first to a word from the list and then back to empty
        ' text.
        Assert.Equal(2, shown.Count)
        Assert.Contains(shown(0), words)
        Assert.Equal("", shown(1))
    End Sub

    <Fact>
    Sub StartIsRefusedWhenTheWindowTimeIsNotBelowTheInterval()
        Dim saved = File.ReadAllText(settings)
        panel.Text1.Text = "5"
        panel.Text2.Text = "5"
        ' Equal times are refused as well as a longer window, so 5 and 5 get the warning.
        Assert.Equal("Please enter Interval time greater than Window time!", Answer(AddressOf panel.Button1.PerformClick))
        Assert.False(panel.Timer1.Enabled)
        Assert.Empty(DisplayPrograms(0))
        ' A refused start leaves the settings file untouched.
        Assert.Equal(saved, File.ReadAllText(settings))
    End Sub

    <Fact>
    Sub PauseStopsTheFlashingAndTheDisplayProgram()
        panel.Button1.PerformClick()
        Assert.Single(DisplayPrograms(1))
        ' A second click on the same button pauses, so Button1 toggles between start and pause.
        panel.Button1.PerformClick()
        Assert.False(panel.Timer1.Enabled)
        Assert.Equal(Drawing.Color.LightGray, panel.Button1.BackColor)
        Assert.Equal("Ready...", panel.Label1.Text)
        Assert.Empty(DisplayPrograms(0))
    End Sub

    <Fact>
    Sub AutoStartWritesAndRemovesTheRunValue()
        Const run = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        panel.CheckBox2.Checked = True
        panel.Button1.PerformClick()
        ' The session that writes the Run value is paused next, and starting again with the box
        ' unticked removes it.
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(run).GetValue("PrivoRix.exe"))
        panel.Button1.PerformClick()
        panel.CheckBox2.Checked = False
        panel.Button1.PerformClick()
        Assert.Null(Registry.LocalMachine.OpenSubKey(run).GetValue("PrivoRix.exe"))
    End Sub

    <Fact>
    Sub WebsiteLinkShowsTheWebsite()
        Dim console0 = Console.Out, out As New StringWriter
        Console.SetOut(out)
        ' Browser reports the opened page on standard output, so the console is captured around
        ' the click and restored before the check.
        Raise(panel.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Console.SetOut(console0)
        Assert.Contains("http://www.vendor.example", out.ToString())
    End Sub

    ' Mono cannot open a document through the shell (README): the two links reach Process.Start and stop there.
    <Fact>
    Sub AffirmationsLinkSkipsTheShellError()
        Raise(panel.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
    End Sub

    <Fact>
    Sub ReadmeLinkRaisesTheShellError()
        ' Raise calls through reflection, so the shell error from Process.Start arrives wrapped in
        ' TargetInvocationException.
        Dim e = Assert.Throws(Of TargetInvocationException)(Sub() Raise(panel.Label5, "OnClick", EventArgs.Empty))
        Assert.IsType(Of ComponentModel.Win32Exception)(e.InnerException)
    End Sub

    <Fact>
    Sub WatchdogRestartsTheDisplayProgramOnlyWhenOneRuns()
        Tick(panel.Timer2)
        ' With no display program running, a Timer2 tick starts none.
        Assert.Empty(DisplayPrograms(0))
        Dim other = Process.Start("GarraVex.exe").Id
        Assert.Equal({other}, DisplayPrograms(1))
        ' A display program started elsewhere is left alone, with no second copy started.
        Tick(panel.Timer2)
        Assert.Equal({other}, DisplayPrograms(1))
        Process.GetProcessById(other).Kill()
        Assert.Empty(DisplayPrograms(0))
        panel.Button1.PerformClick()
        Dim first = DisplayPrograms(1)(0)
        Tick(panel.Timer2)
        ' The wait ends only when one program runs and its id differs from first, so the tick
        ' replaced the program that Start had launched.
        Assert.Single(DisplayPrograms(1, first))
    End Sub

    <Fact>
    Sub TrialReminderPausesARunningSession()
        ' With no session running, the Timer3 reminder shows no box.
        Assert.Null(Answer(Sub() Tick(panel.Timer3)))
        panel.Button1.PerformClick()
        Assert.StartsWith("Please download unrestricted version", Answer(Sub() Tick(panel.Timer3)))
        Assert.False(panel.Timer1.Enabled)
        Assert.Equal("Ready...", panel.Label1.Text)
        Assert.Empty(DisplayPrograms(0))
    End Sub

    <Fact>
    Sub ClosingAsksAndYesStopsTheDisplayProgram()
        panel.Button1.PerformClick()
        ' Answering No cancels the close, and the form stays visible with its display program
        ' running.
        Assert.Equal("Are you sure to close this application?", Answer(AddressOf panel.Close, DialogResult.No))
        Assert.True(panel.Visible)
        Answer(AddressOf panel.Close, DialogResult.Yes)
        Assert.True(panel.IsDisposed)
        Assert.Empty(DisplayPrograms(0))
    End Sub

End Class
