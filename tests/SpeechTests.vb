''' <summary>
''' Speaking the display, with "Eneable Text To Speech" on and a folder of silent wav files.
''' </summary>
Public Class SpeechTests

    <Fact>
    Public Sub ADirectoryEntryIsReadAloudByTheSpeechEngine()
        ' The speech timer is ticked before the player timer, and only then is the entry line
        ' looked for in iPD_Speech.txt.
        Start(Konf("19=1", "20=" & Wavs))
        Show(Screen("directory.xml"))
        Tick(Function() Forms.BigDisp.TTStimer)
        Tick(Function() Forms.BigDisp.TTSplayer)
        Assert.Contains("Miller Ann           w", File.ReadAllLines("iPD_Speech.txt"))
    End Sub

    <Fact>
    Public Sub ADialledNumberIsSpokenDigitByDigit()
        Start(Konf("19=1", "20=" & Wavs))
        ' The player timer is stopped so that only the explicit ticks below move through the
        ' digits.
        OnUI(Sub() Forms.BigDisp.TTSplayer.Enabled = False)
        ' Swapping the control name and number turns the directory screen into a dialling screen,
        ' and "Mil" is then replaced by the dialled digits.
        Dim dialling As String = Screen("directory.xml").Replace("name=""search-(combined)"" ctrl-nr=""3""", "name=""indirect-dialling"" ctrl-nr=""0""")
        Show(dialling.Replace("Mil", "030"))
        Tick(Function() Forms.BigDisp.TTStimer)
        ' For "030", each player tick raises the count by one, so it reads 1, 2 and 3.
        For digit As Integer = 1 To 3
            Tick(Function() Forms.BigDisp.TTSplayer)
            Assert.Equal(digit, BigDisplay.BigDisp.TTSDialoutCNT)
        Next
        ' One more digit dialled: only the new one is spoken.
        Show(dialling.Replace("Mil", "0301"))
        ' With "0301" the speech tick leaves the count at 3, and one player tick takes it to 4.
        Tick(Function() Forms.BigDisp.TTStimer)
        Assert.Equal(3, BigDisplay.BigDisp.TTSDialoutCNT)
        Tick(Function() Forms.BigDisp.TTSplayer)
        Assert.Equal(4, BigDisplay.BigDisp.TTSDialoutCNT)
        OnUI(Sub() Forms.BigDisp.TTSplayer.Enabled = True)
        ' The check fails only if the log exists and holds a player error.
        Assert.DoesNotContain("<Error in Player", If(File.Exists("iPD_Log.txt"), File.ReadAllText("iPD_Log.txt"), ""))
    End Sub

    <Fact>
    Public Sub AChangedWaitingCallCountPlaysItsCue()
        Start(Konf("19=1", "20=" & Wavs))
        Dim waiting As String = Screen("idle.xml")
        ' Four queued calls appear as ">3" in Ncw.
        Show(waiting.Replace("queued-calls=""0""", "queued-calls=""4"""))
        Assert.Equal(">3", Text("Ncw"))
        ' The count of 5 shows that a changed waiting-call count resets it to 0.
        BigDisplay.BigDisp.TTSDialoutCNT = 5
        Show(waiting.Replace("queued-calls=""0""", "queued-calls=""1"""))
        Assert.Equal(0, BigDisplay.BigDisp.TTSDialoutCNT)
        Assert.Equal("1", Text("Ncw"))
    End Sub

End Class
