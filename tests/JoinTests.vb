''' <summary>
''' The setup's timers and options joined to the display windows.
''' </summary>
Public Class JoinTests

    ''' <summary>
    ''' Each Tick raises GSPDauer once, so 65 ticks during the call give 65 seconds, shown as 01:05
    ''' on both displays. One more tick on the idle screen leaves it at 01:05.
    ''' </summary>
    <Fact>
    Public Sub CallDurationCountsWhileThePhoneIsNotIdle()
        Start(Konf())
        Assert.Equal("00:00", Text("GZeit"))
        Show(Screen("call.xml"))
        For i As Integer = 1 To 65
            Tick(Function() Forms.BigDisp.GSPDauer)
        Next
        Assert.Equal({"01:05", "01:05"}, {Text("GZeit"), Text("GZeit", "BD2")})

        Show(Screen("idle.xml"))
        Tick(Function() Forms.BigDisp.GSPDauer)
        Assert.Equal("01:05", Text("GZeit"))

        ' The clock and date keep their form under a regional format that writes 12/16/2026 2:05:09 PM.
        Dim regional As Globalization.CultureInfo = OnUI(Function() Threading.Thread.CurrentThread.CurrentCulture)
        ' The culture is changed on the program's thread, where the poll runs. It is set back
        ' after that one poll so later tests keep the thread's own culture.
        OnUI(Sub()
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                 Forms.BD1.Zeit.Tag = -1
             End Sub)
        Poll()
        OnUI(Sub() Threading.Thread.CurrentThread.CurrentCulture = regional)
        Assert.Matches("^\d\d:\d\d$", Text("Zeit"))
        Assert.Equal(Now.ToString("dd.MM.yy"), Text("Datum", "BD2"))
    End Sub

    ''' <summary>
    ''' Each move is followed by a poll, since a move only marks the position and Timer1 saves it on
    ''' its next tick. The last move to (5, 5) is never polled, so the restart in the same folder
    ''' must bring back the saved points.
    ''' </summary>
    <Fact>
    Public Sub MovedWindowsComeBackAfterARestart()
        Start(Konf("16=1"))
        OnUI(Sub() Forms.BD1.Location = New Point(210, 120))
        Poll()
        OnUI(Sub() Forms.BD2.Location = New Point(220, 130))
        Poll()
        OnUI(Sub() Forms.TTS.Location = New Point(230, 140))
        Poll()
        OnUI(Sub()
                 Forms.BD1.Location = New Point(5, 5)
                 Forms.BD2.Location = New Point(5, 5)
                 Forms.TTS.Location = New Point(5, 5)
             End Sub)

        Start(Konf("16=1"), sameFolder:=True)
        Assert.Equal({New Point(210, 120), New Point(220, 130), New Point(230, 140)},
                     OnUI(Function() {Forms.BD1.Location, Forms.BD2.Location, Forms.TTS.Location}))
    End Sub

    <Fact>
    Public Sub TheKonfigButtonOpensTheSetup()
        Start(Konf())
        OnUI(Sub() Forms.BigDisp.Hide())
        ' Konfig on the small display is expected to show the hidden setup and leave "1" in the
        ' button's Tag.
        OnUI(Sub() Forms.BD1.Konfig.PerformClick())
        Assert.True(OnUI(Function() Forms.BigDisp.Visible))
        Assert.Equal("1", OnUI(Function() Forms.BD1.Konfig.Tag))
    End Sub

    <Fact>
    Public Sub TheTraceButtonWritesEachChangedScreen()
        Start(Konf("11=1"))
        Assert.True(OnUI(Function() Forms.BD1.TraceGroup.Visible))
        OnUI(Sub() Forms.BD1.TraceButton.PerformClick())
        Show(Screen("call.xml"))
        ' TraceFlag is Shared, so it is cleared once the call screen is traced, which keeps later
        ' tests from writing trace files.
        BigDisplay.BigDisp.TraceFlag = False

        Assert.Single(Directory.GetFiles(".", "iPD_TrDis1_*.xml"))
        Assert.Contains("<ctrl type=""call""", File.ReadAllText(Directory.GetFiles(".", "iPD_TrDis2_*.xml").Single()))
        Assert.Equal({" 2", " 2"}, {Text("DspCNT"), Text("DspCNT", "BD2")})
    End Sub

    <Fact>
    Public Sub TheKeyCountShowsThatManyExternalKeys()
        For Each keys As Integer In {30, 60, 90}
            Start(Konf("16=1", "18=" & keys))
            Assert.Equal(keys, OnUI(Function() Forms.TTS.btnArray.Count(Function(b) b.Visible)))
        Next
    End Sub

    <Fact>
    Public Sub HoldInForegroundKeepsTheDisplaysOnTop()
        Start(Konf("13=1"))
        Assert.True(OnUI(Function() Forms.BD1.TopMost AndAlso Forms.BD2.TopMost))
        ' The second Start goes through KonfigLoad, so topmost must be turned off again by
        ' reapplied settings.
        Start(Konf())
        Assert.False(OnUI(Function() Forms.BD1.TopMost OrElse Forms.BD2.TopMost))
    End Sub

End Class
