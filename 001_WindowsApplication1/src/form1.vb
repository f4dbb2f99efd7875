' Shows random lines from a word file, one per Timer1 tick, while a separate display program runs
' alongside. On load, readsettings fills the boxes from a five-line settings file, and LinesInFile
' loads the words into wordArr and sets numLines. Button1 toggles between running and stopped:
' starting saves the settings, reads them back, enables Timer1 and starts the display program,
' while stopping disables the timer and kills that program. Timer2 periodically restarts the
' program, Timer3 stops a run and shows a message, and closing the form kills the program after a
' confirmation.
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Public Class form1

    Private Declare Function SetCapture Lib "user32" _
(ByVal hWnd As Long) As Long

    Private Declare Function ReleaseCapture Lib "user32" () As Long
    Private Declare Function GetCapture Lib "user32" () As Long

    Dim number As Integer
    Dim sLineOfText As String
    ''' <summary>
    ''' Count of usable entries in wordArr, and Timer1_Tick picks indices below it. Both LinesInFile
    ''' and the fourth settings line set it, so whichever runs last wins.
    ''' </summary>
    Dim numLines As Long
    Dim MyFileName As String
    ''' <summary>
    ''' Holds 1001 lines, indices 0 to 1000, to begin with; LinesInFile grows it for a longer file.
    ''' </summary>
    Dim wordArr(1000) 'Array to hold our words
    Dim started As Boolean

    ''' <summary>
    ''' Seconds a word stays on Label1 before Timer1_Tick clears it.
    ''' </summary>
    Dim displayTime As Single
    ''' <summary>
    ''' Hold the third and fifth settings lines, and "1" means checked.
    ''' </summary>
    Dim isDelay As String
    Dim autoStart As String
    Private RandomClass As New Random
    Dim RandomNumber As Integer

    Private myProcess As Process

    Private Declare Function SetWindowPos Lib "user32" _
(ByVal hwnd As Long, _
 ByVal hWndInsertAfter As Long, _
 ByVal x As Long, _
 ByVal y As Long, _
 ByVal cx As Long, _
 ByVal cy As Long, _
 ByVal wFlags As Long) As Long
    Const HWND_TOPMOST = -1
    Const HWND_NOTOPMOST = -2
    Const SWP_NOMOVE = &H2
    Const SWP_NOSIZE = &H1
    Const SWP_NOACTIVATE = &H10
    Const SWP_SHOWWINDOW = &H40
    ''' <summary>
    ''' With both no-size and no-move set, a SetWindowPos call using these flags changes only the
    ''' window's z-order.
    ''' </summary>
    Const FLAGS = SWP_NOSIZE Or SWP_NOMOVE

    Private Sub Label3_Click(ByVal Index As Integer)
        On Error Resume Next

        Dim ie As Object = CreateObject("InternetExplorer.Application")

        ie.Navigate2("http://www.vendor.example")
        ie.Visible = True

    End Sub

    ''' <summary>
    ''' Reads MyWords.txt from the startup folder line by line into wordArr and returns how many
    ''' lines were read. File number 1 is shared with readsettings, which is safe only because the
    ''' two never run at the same time.
    ''' </summary>
    Private Function LinesInFile(ByVal file_name As String) As Long
        ' Return the number of lines in a file.
        Dim i As Integer 'For counting, etc.

        MyFileName = Application.StartupPath + "\MyWords.txt"
        FileOpen(1, MyFileName, OpenMode.Input)

        i = 0
        Do Until EOF(1)
            If i > UBound(wordArr) Then ReDim Preserve wordArr(i)
            wordArr(i) = LineInput(1)
            i += 1
        Loop
        FileClose(1)
        Return i


    End Function
    Private Sub form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        started = False

        readsettings()

        ' With no settings file the interval box is empty, and an interval of 0 would throw.
        If Val(Text1.Text) > 0 Then Timer1.Interval = Val(Text1.Text) * 1000
        displayTime = Val(Text2.Text)

        Timer1.Enabled = False
        started = False


        ' This runs after readsettings, so the count from the words file replaces the one stored
        ' in the settings file.
        numLines = LinesInFile(Application.StartupPath + "\MyWords.txt")


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next

        If (started = True) Then
            started = False
            Button1.BackColor = Color.LightGray
            Timer1.Enabled = False
            Label1.Text = "Ready..."
            ' The program is killed only when exactly one instance is running.
            If ProcessesRunning("GarraVex") = 1 Then myProcess.Kill()
            Exit Sub
        End If

        ' The display time must be shorter than the interval. For example, Text2 = 3 and Text1 = 5
        ' gives -2 and the run starts, while 5 and 5 gives 0 and the run is refused.
        If Val(Text2.Text) - Val(Text1.Text) >= 0.0 Then
            MsgBox("Please enter Interval time greater than Window time!")
            Exit Sub
        End If

        started = True
        ' The boxes hold seconds and the timer takes milliseconds, so "5" becomes 5000.
        Timer1.Interval = Val(Text1.Text) * 1000
        displayTime = Val(Text2.Text)

        Button1.BackColor = Color.DarkOrange
        ' The settings are saved first and then read back, so the registry step in readsettings
        ' follows the CheckBox2 state that was just written.
        updateDisplaySettings()
        readsettings()

        Timer1.Enabled = True

        If ProcessesRunning("GarraVex") = 1 Then
            myProcess.Kill()
            myProcess = Process.Start("GarraVex.exe")
        Else
            myProcess = Process.Start("GarraVex.exe")
        End If
    End Sub

    ' Returns Number of Instances of ProcessName that are running
    Public Function ProcessesRunning(ByVal ProcessName As String) As Integer
        Try
            ' GetUpperBound(0) + 1 is the array length: an empty result has upper bound -1 and
            ' yields 0.
            Return Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1
        Catch
            Return 0
        End Try
    End Function

    Private Sub readsettings()
        On Error Resume Next
        ' Open diffrent Textfile and load the path


        MyFileName = Application.StartupPath + "\displaysetting.txt"
        FileOpen(1, MyFileName, OpenMode.Input)

        ' Each pass reads five lines. Later groups of five overwrite earlier ones. A file that failed
        ' to open or ran short ends the reading, as Resume Next would go on into the loop.
        Do Until Err.Number <> 0 OrElse EOF(1)
            Text1.Text = LineInput(1)
            Text2.Text = LineInput(1)
            isDelay = LineInput(1)
            ' The count is stored as text and turned back into a number with Val.
            numLines = Val(LineInput(1))
            autoStart = LineInput(1)
        Loop


        FileClose(1)

        If isDelay = "1" Then

            CheckBox1.CheckState = CheckState.Checked

        End If

        ' With autostart on, the executable path goes into the machine-wide Run key; otherwise the
        ' value is removed. Under Resume Next, a failure here, such as deleting a value that is
        ' absent, passes silently.
        If autoStart = "1" Then

            CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked

            Dim TheKey As Microsoft.Win32.RegistryKey

            ' Point it to the right key
            TheKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

            ' Finally, set the value of the keys to be
            TheKey.SetValue("PrivoRix.exe", Application.ExecutablePath)

            ' Close the key and flush to disk
            TheKey.Close()

        Else

            CheckBox2.CheckState = System.Windows.Forms.CheckState.Unchecked

            Dim RegKey As Microsoft.Win32.RegistryKey

            ' Point it to the right key
            RegKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

            RegKey.DeleteValue("PrivoRix.exe")

            ' Close the key and flush to disk
            RegKey.Close()

        End If


    End Sub

    Private Sub updateDisplaySettings()

        MyFileName = Application.StartupPath + "\displaysetting.txt"
        ' Writes the five lines in the order readsettings reads them. Interval 5000 is stored as
        ' "5", and a checked CheckState converts to "1", the value readsettings tests for.
        SaveTextToFile(Timer1.Interval / 1000, displayTime, CheckBox1.CheckState, numLines, CheckBox2.CheckState, MyFileName)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next

        ' Genereate subliminal text!
        RandomNumber = RandomClass.Next(0, numLines)
        Label1.Text = wordArr(RandomNumber)

        ' Pumping messages before the wait lets Label1 repaint with the new word.
        Application.DoEvents()
        Delay(displayTime)
        Application.DoEvents()

        ' A pause during the delay has set "Ready...", which stays.
        If started Then Label1.Text = ""
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Busy-waits until Now passes the target time and pumps messages on each pass. The form
    ''' therefore stays responsive, and Button1 can stop a run mid-display.
    ''' </summary>
    Sub Delay(ByVal dblSecs As Double)
        Const OneSec As Double = 1 / 86400
        Dim dblWaitTil As Date

        Now.AddSeconds(OneSec)
        dblWaitTil = Now.AddSeconds(OneSec).AddSeconds(dblSecs)

        Do Until Now > dblWaitTil
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next

        Dim ie As Object = CreateObject("InternetExplorer.Application")

        ie.Navigate2("http://www.vendor.example")
        ie.Visible = True

    End Sub

    Public Function SaveTextToFile(ByVal strData1 As String, ByVal strData2 As String, ByVal strData3 As String, ByVal strData4 As String, ByVal strData5 As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As System.IO.StreamWriter
        Try
            objWriter = New System.IO.StreamWriter(FullPath)
            objWriter.WriteLine(strData1)
            objWriter.WriteLine(strData2)
            objWriter.WriteLine(strData3)
            objWriter.WriteLine(strData4)
            objWriter.WriteLine(strData5)
            ' Returns True only when all five lines were written; on an exception, ErrInfo
            ' receives the message and the result stays False.
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message

        End Try
        Return bAns
    End Function

    Private Sub form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Dim Reply As Integer = MessageBox.Show("Are you sure to close this application?", "Close", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Reply = DialogResult.Yes Then
            ' Under Resume Next, a kill that fails, for example when no program was started, does
            ' not block the close.
            myProcess.Kill()

        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        On Error Resume Next
        Process.Start("MyWords.txt")
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Every 60 s this restarts the display program that this form started, but only when exactly
        ' one instance is running.
        If ProcessesRunning("GarraVex") = 1 AndAlso myProcess IsNot Nothing AndAlso Not myProcess.HasExited Then
            myProcess.Kill()
            myProcess = Process.Start("GarraVex.exe")
        End If

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Process.Start("readme.txt")
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If (started = True) Then
            ' Calling the button handler while started is True takes its stop path, so the run
            ' ends before the message appears.
            Button1_Click(sender, New EventArgs)
            MsgBox("Please download unrestricted version of Cyveria tool from www.vendor.example. ( Less than $4.99 ) Release version optmimizes graphical memory for a pleasant display! Go www.vendor.example to download!")

        End If

    End Sub
End Class
