' Stand-in for the host program's main window: only its message log, written to the console.
Public Class frmMain
    Public Shared Sub ProcessMessage(message As String, logLevel As eLogLevel, accessibility As eMessageAccessibilityLevel, id As Integer)
        Console.WriteLine("{0}: {1}", logLevel, message)
    End Sub
End Class
