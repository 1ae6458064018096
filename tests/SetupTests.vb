''' <summary>
''' The setup form's own buttons and options, pressed as a user presses them.
''' </summary>
Public Class SetupTests

    Private Sub OpenSetup()
        OnUI(Sub() Forms.BigDisp.Show())
    End Sub

    ''' <summary>
    ''' The control is fetched inside OnUI and clicked late-bound, so any button can be passed as
    ''' Object.
    ''' </summary>
    Private Sub Press(ByVal button As Func(Of Object))
        OnUI(Sub() button().PerformClick())
    End Sub

    <Fact>
    Public Sub ExitAndSaveWritesTheSettingsAndAppliesThem()
        Start(Konf())
        OpenSetup()
        OnUI(Sub()
                 ' No key count is chosen yet on a first start.
                 Forms.BigDisp.keys30.Checked = False
                 Forms.BigDisp.PathTTS.Text = "/tmp/wav"
             End Sub)
        Press(Function() Forms.BigDisp.Display1)
        Press(Function() Forms.BigDisp.ExitAndStart)

        Dim saved() As String = File.ReadAllLines("iPDKonf.txt")
        Assert.Equal({"1", "30", "/tmp/wav"}, {saved(2), saved(17), saved(19)})
        Assert.True(OnUI(Function() Forms.BD2.Visible AndAlso Not Forms.BD1.Visible AndAlso Not Forms.BigDisp.Visible))
        Assert.Equal("/tmp/wav", Text("PathTTS", "BigDisp"))
    End Sub

    <Fact>
    Public Sub ExitEscReloadsWithoutSaving()
        Start(Konf())
        OpenSetup()
        OnUI(Sub() Forms.BigDisp.PhoneUser.Text = "someone")
        Press(Function() Forms.BigDisp.Escape)
        Assert.Equal("admin", Text("PhoneUser", "BigDisp"))
        Assert.Equal("admin", File.ReadAllLines("iPDKonf.txt")(8))
        Assert.Equal("", OnUI(Function() Forms.BD1.Konfig.Tag))
    End Sub

    <Fact>
    Public Sub ResetDspPosPutsTheWindowsBack()
        Start(Konf("16=1"))
        OnUI(Sub() Forms.BD1.Location = New Point(700, 420))
        ' Timer1's tick handles the move before the reset, so the reset has a moved window to put
        ' back.
        Poll()
        OpenSetup()
        Press(Function() Forms.BigDisp.ResetDSP)
        Poll()
        Press(Function() Forms.BigDisp.Escape)
        Assert.Equal({New Point(100, 100), New Point(100, 100), New Point(100, 100)},
                     OnUI(Function() {Forms.BD1.Location, Forms.BD2.Location, Forms.TTS.Location}))
        For Each saved As String In {"iPDDisp0Pos.txt", "iPDDisp1Pos.txt", "iPDTTS.txt"}
            ' Lines are trimmed so that only the numbers are compared, whatever padding surrounds
            ' them.
            Assert.Equal({"100", "100"}, File.ReadAllLines(saved).Select(Function(l) l.Trim()).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub ColoursOfTheLargeDisplayAreChosenSavedAndReset()
        Start(Konf("3=1"))
        OpenSetup()
        ' CloseMessages puts Answer into each colour dialog and presses OK, so Answer must be set
        ' before each button.
        Answer = Color.Blue
        Press(Function() Forms.BigDisp.DB2Forecolor)
        Answer = Color.Yellow
        Press(Function() Forms.BigDisp.DB2Backcolor)
        Answer = Color.Red
        Press(Function() Forms.BigDisp.DB2Cursor)
        Assert.Equal(Color.Red, Colour("Ctest", "BigDisp"))
        Press(Function() Forms.BigDisp.ExitAndStart)
        Show(Screen("call.xml"))
        ' Colours are compared by ToArgb because Color equality also compares whether a colour is
        ' named, so Color.Blue would not equal the same value read back.
        Assert.Equal({Color.Blue.ToArgb(), Color.Yellow.ToArgb(), Color.Red.ToArgb()},
                     OnUI(Function() {Forms.BD2.Zeile1.ForeColor.ToArgb(), Forms.BD2.Zeile1.BackColor.ToArgb(), Forms.BD2.CL1.BackColor.ToArgb()}))

        OpenSetup()
        Press(Function() Forms.BigDisp.DB2Reset)
        Press(Function() Forms.BigDisp.ExitAndStart)
        Assert.Equal({"-16777216", "-1", "-16777216"}, File.ReadAllLines("iPDKonf.txt").Skip(4).Take(3).ToArray())
        Assert.Equal(Color.Black.ToArgb(), OnUI(Function() Forms.BD2.Zeile1.ForeColor.ToArgb()))
    End Sub

    <Fact>
    Public Sub SmallAndLargeDisplaySwitchTheColourPanelAndPopup()
        Start(Konf("2=1"))
        OpenSetup()
        ' Display1 is expected to enable the colour panel and to clear and disable Popup. Display0
        ' disables the panel and enables Popup again.
        Press(Function() Forms.BigDisp.Display1)
        Assert.True(OnUI(Function() Forms.BigDisp.Panel1.Enabled AndAlso Not Forms.BigDisp.Popup.Enabled AndAlso Not Forms.BigDisp.Popup.Checked))
        Press(Function() Forms.BigDisp.Display0)
        Assert.True(OnUI(Function() Not Forms.BigDisp.Panel1.Enabled AndAlso Forms.BigDisp.Popup.Enabled))
    End Sub

    <Fact>
    Public Sub PopupCountsIdlePollsAndRestoresTheDisplayOnACall()
        ' Xvfb has no window manager to minimise a window, so the idle count that decides it is
        ' read: it starts over once it has passed 30, when BD1 is minimised.
        Start(Konf())
        OnUI(Sub()
                 Forms.BigDisp.Popup.Checked = True
                 ' Timer1 is stopped so only the test's polls move the shared count, which is
                 ' zeroed next. Thirty polls reach 30, the 31st starts it over at 0, and the call
                 ' poll counts 1.
                 Forms.BigDisp.Timer1.Enabled = False
             End Sub)
        BigDisplay.BigDisp.popdelay = 0
        For i As Integer = 1 To 30
            Poll()
        Next
        Assert.Equal(30, BigDisplay.BigDisp.popdelay)
        Poll()
        Assert.Equal(0, BigDisplay.BigDisp.popdelay)
        ' The count is taken before the phone is asked, so the poll that sees the call counts once.
        Show(Screen("call.xml"))
        Poll()
        Assert.Equal(1, BigDisplay.BigDisp.popdelay)
        Assert.Equal(FormWindowState.Normal, OnUI(Function() Forms.BD1.WindowState))
    End Sub

    <Fact>
    Public Sub BrowseChoosesTheTTSFolder()
        Start(Konf())
        OpenSetup()
        Answer = "/tmp/voices"
        ' With Answer set to Nothing, the folder dialog is cancelled and the chosen path stays.
        Press(Function() Forms.BigDisp.TTSbut)
        Assert.Equal("/tmp/voices", Text("PathTTS", "BigDisp"))
        Answer = Nothing
        Press(Function() Forms.BigDisp.TTSbut)
        Assert.Equal("/tmp/voices", Text("PathTTS", "BigDisp"))
    End Sub

End Class
