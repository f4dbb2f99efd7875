' Stand-in for the browser that form1 drives through CreateObject("InternetExplorer.Application").
' There is no COM here: the VB run-time creates this class by its ProgId when the DLL lies beside the
' program. It keeps the page it is told to open, and when made visible reports it on standard output.
Imports System.Runtime.InteropServices

<ProgId("InternetExplorer.Application")>
Public Class Browser

    Private url As String

    Public Sub Navigate2(ByVal address As String)
        url = address
    End Sub

    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            If value Then Console.WriteLine("Navigated to " & url)
        End Set
    End Property

End Class
