Imports System.Reflection

' What the tests share: data files beside the test assembly (the programs' Application.StartupPath),
' events raised as Windows raises them, message boxes answered, and waiting for the display program.
Module Ui

    Sub Save(ByVal name As String, ByVal ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Application.StartupPath, name), lines)
    End Sub

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Raises an event of a control or timer through its protected On... method.
    Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ' Runs the action and answers the first message box it shows; returns its text, or Nothing when none showed.
    Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           timer.Stop()
                                           text = Field(box, "msgbox_text")
                                           box.DialogResult = reply
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    ' The ids of the running display programs, once they are as many as expected and the gone one
    ' is not among them (or after 10 s).
    Function DisplayPrograms(ByVal expected As Integer, Optional ByVal gone As Integer = 0) As Integer()
        Dim ids() As Integer = {}
        For i = 1 To 50
            ids = Array.ConvertAll(Process.GetProcessesByName("GarraVex"), Function(p) p.Id)
            If ids.Length = expected AndAlso Array.IndexOf(ids, gone) < 0 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return ids
    End Function

End Module
