Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class Form1

    Declare Function BlockInput Lib "user32" (ByVal fBlockIt As Boolean) As Boolean
    Dim displayTime As Single
    Dim RandomClass As New Random
    Dim RandomNumber As Integer
    Dim numLines As Long
    Dim isDelay As Single
    Dim autoStart As Single

    Dim args As System.EventArgs
    Dim obj As Object

    ''' <summary>
    ''' This holds indices 0 to 1000 to begin with; LinesInFile grows it when MyWords.txt has more lines.
    ''' </summary>
    Dim wordArr(1000)

    Const HWND_TOPMOST = -1
    Const HWND_NOTOPMOST = -2

    Const SWP_NOMOVE = &H2
    Const SWP_NOSIZE = &H1
    Const SWP_NOACTIVATE = &H10
    Const SWP_SHOWWINDOW = &H40

    Const FLAGS = SWP_NOMOVE Or SWP_NOSIZE
 
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Long, _
                                                       ByVal hWndInsertAfter As Long, _
                                                       ByVal x As Long, ByVal y As Long, _
                                                       ByVal cx As Long, ByVal cy As Long, _
                                                       ByVal wFlags As Long) As Long

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        BlockInput(True)
        'set transparency 
        Me.TransparencyKey = Me.BackColor
        Label1.BackColor = Color.Transparent


        'call the read settings
        readsettings()
        ' The words are counted after readsettings, so the actual word count replaces the saved count.
        numLines = LinesInFile(Application.StartupPath + "\MyWords.txt")


        Timer1.Enabled = True
        BlockInput(False)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Resume Next lets an error mid-tick carry on to the final BlockInput(False), so input is
        ' not left blocked.
        On Error Resume Next
        ' The delay pumps messages, so a tick that comes while a word shows is skipped, not nested.
        Static busy As Boolean
        If busy Then Exit Sub
        busy = True

        BlockInput(True)

        ' The upper bound is exclusive, so indices run from 0 to numLines - 1.
        RandomNumber = RandomClass.Next(0, numLines)
        Label1.Text = wordArr(RandomNumber)

        Application.DoEvents()

        Me.Show()
        Me.Visible = True


        Application.DoEvents()


        For counter As Integer = 1 To 100
        Next

        If isDelay = 1 Then
            Me.Delay(displayTime)
        End If

        Application.DoEvents()

        Me.Hide()

        BlockInput(False)
        busy = False
    End Sub

    Public Sub init(timerIntv As Integer, dispTime As Single, chk As Single, nlines As Integer)
        Timer1.Interval = timerIntv
        displayTime = dispTime
        numLines = nlines
        If chk = 1 Then
            isDelay = 1
        Else
            isDelay = 0
        End If
        Timer1.Enabled = True
        Me.Show()
        Me.Activate()
    End Sub

    ' Pass number of seconds measured as double 
    Public Sub Delay(ByVal dblSecs As Double)

        Dim Final As Date
        Dim Init As Date

        Init = Now()
        Init.AddSeconds(0.0000115740740740741)
        Init = Now()
        Final = Init.AddSeconds(0.0000115740740740741).AddSeconds(dblSecs)
        ' DoEvents keeps painting and messages flowing while waiting.
        Do Until Now() > Final
            Application.DoEvents()
        Loop

    End Sub

    Private Sub readsettings()
        ' A missing file or a short last group ends the reading, and the file is still closed and
        ' input unblocked.
        On Error Resume Next
        BlockInput(True)
        Dim sPath

        sPath = Application.StartupPath + "\displaysetting.txt"

        ' The file is read in groups of five lines: interval in seconds (5 gives 5000 ms), display
        ' time in seconds, delay flag, line count, auto-start.
        FileOpen(1, sPath, OpenMode.Input)
        Do While Err.Number = 0 AndAlso Not EOF(1)
            Timer1.Interval = Val(LineInput(1)) * 1000
            displayTime = Val(LineInput(1))
            isDelay = Val(LineInput(1))
            numLines = Val(LineInput(1))
            autoStart = Val(LineInput(1))
        Loop
        FileClose(1)
        BlockInput(False)
    End Sub

    Private Function LinesInFile(file_name As String) As Long
        BlockInput(True)
        Dim i As Integer
        i = 0
        Dim sPath
        sPath = Application.StartupPath + "\MyWords.txt"
        FileOpen(1, sPath, OpenMode.Input)
        While (Not EOF(1))
            If i > UBound(wordArr) Then ReDim Preserve wordArr(i)
            wordArr(i) = LineInput(1)
            i = i + 1
        End While
        FileClose(1)
        LinesInFile = i
        BlockInput(False)
    End Function
 
End Class
