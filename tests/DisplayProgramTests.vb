Imports GarraVex

' The display program's Form1, loaded from the tests' folder as the program loads it from its own.
Public Class DisplayProgramTests
    Implements IDisposable

    Private ReadOnly words() As String = {"I am calm.", "I am kind.", "I am brave."}
    Private ReadOnly display As New Form1()

    Public Sub New()
        Save("MyWords.txt", words)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        display.Dispose()
    End Sub

    <Fact>
    Sub LoadsTheSettings()
        Save("displaysetting.txt", "2.5", "1", "1", "3", "0")
        display.Show()
        Assert.Equal(2500, display.Timer1.Interval)
        Assert.True(display.Timer1.Enabled)
        Assert.Equal(1.0F, Field(display, "isDelay"))

        ' A longer word list, a short last group of settings, no settings file: each still loads.
        Save("MyWords.txt", Enumerable.Range(1, 1100).Select(Function(n) CStr(n)).ToArray())
        Save("displaysetting.txt", "2.5", "1", "1", "3", "0", "4", "2")
        Using longer As New Form1()
            longer.Show()
            Assert.Equal(1100L, Field(longer, "numLines"))
            Assert.Equal(4000, longer.Timer1.Interval)
            Assert.Equal(1.0F, Field(longer, "isDelay"))
        End Using
        File.Delete(Path.Combine(Application.StartupPath, "displaysetting.txt"))
        Using firstRun As New Form1()
            firstRun.Show()
            Assert.True(firstRun.Timer1.Enabled)
        End Using
    End Sub

    ' The saved line count is above the words now in MyWords.txt: the words are counted after the settings.
    <Fact>
    Sub EveryTickShowsOneOfTheWords()
        Save("displaysetting.txt", "5", "0.001", "0", "9", "0")
        display.Show()
        For i = 1 To 20
            Raise(display.Timer1, "OnTick", EventArgs.Empty)
            Assert.Contains(display.Label1.Text, words)
        Next
    End Sub

    <Fact>
    Sub InitConfiguresTheDisplayAndShowsIt()
        Save("displaysetting.txt", "5", "0.001", "0", "3", "0")
        display.Show()
        display.Hide()
        display.init(4000, 1, 1, 2)
        Assert.Equal(4000, display.Timer1.Interval)
        Assert.Equal(1.0F, Field(display, "displayTime"))
        Assert.Equal(1.0F, Field(display, "isDelay"))
        Assert.Equal(2L, Field(display, "numLines"))
        Assert.True(display.Visible)
    End Sub

End Class
