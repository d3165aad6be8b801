' Stand-in for Windows speech (SAPI): there is no speech device here, so the text that
' would be spoken is written to standard output. CreateObject("SAPI.spvoice") finds this
' class by its ProgId in the program's folder.
Imports System.Runtime.InteropServices

<ProgId("SAPI.SpVoice")>
Public Class SpVoice
    Public Sub Speak(ByVal text As String)
        Console.WriteLine(text)
    End Sub
End Class
