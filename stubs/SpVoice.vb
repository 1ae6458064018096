''' <summary>
''' Stand-in for Windows' speech engine (stub), which can't be had here. The program makes it with
''' CreateObject("SAPI.spvoice"). It says nothing aloud: each sentence it is given is written to
''' the console and appended to iPD_Speech.txt in the current folder, beside iPD_Log.txt.
''' </summary>
<Runtime.InteropServices.ProgId("SAPI.spvoice")>
Public Class SpVoice

    Public Sub Speak(ByVal text As String)
        Console.WriteLine(text)
        IO.File.AppendAllText("iPD_Speech.txt", text & vbCrLf)
    End Sub

End Class
