''' <summary>
''' Each kind of screen that Mencoding reads, served by the stand-in phone and polled as Timer1
''' polls it.
''' </summary>
Public Class ScreenTests

    <Fact>
    Public Sub IdlePhoneShowsNumberCountsKeysAndFunctionKeys()
        Start(Konf("16=1"))
        ' queued-calls goes from 0 to 2, and two labels are appended. Keyset 2 key 9 lands on FT9,
        ' and keyset 4 key 5 on btnArray((4 - 3) * 30 + 5 - 1), which is 34.
        Show(Screen("idle.xml").Replace("queued-calls=""0""", "queued-calls=""2""").Replace("</screen>",
             "<ctrl type=""label"" keyset=""2"" keynum=""9"" lamp=""on"" label=""Nine""/>" &
             "<ctrl type=""label"" keyset=""4"" keynum=""5"" lamp=""on"" label=""Room 5""/></screen>"))

        ' The name is padded with spaces so the extension ends the row.
        Assert.Equal("Anna              201", Text("Zeile1"))
        Assert.Equal("Calls 2 CB 1", Text("Zeile5"))
        Assert.Equal("Idle", Text("Zeile8"))
        Assert.Equal("Idle", Text("Zeile8", "BD2"))
        Assert.Equal("2", Text("Ncw"))
        Assert.Equal({"Line 1", "Line 2"}, {Text("Lab1"), Text("Lab2")})
        Assert.Equal({Color.Black, Color.White}, {Colour("Lamp1"), Colour("Lamp2")})
        Assert.Equal({"Boss", "Team", "Desk", "Nine"}, {Text("FT1"), Text("FT2"), Text("FT3"), Text("FT9")})
        Assert.Equal({Color.Transparent, Color.White, Color.Red}, {Colour("FT1"), Colour("FT2"), Colour("FT3")})
        ' FT9, filled by the added label, is expected visible while FT10 stays hidden.
        Assert.True(OnUI(Function() Forms.BD1.FT9.Visible AndAlso Not Forms.BD1.FT10.Visible))
        Assert.Equal("Room 5", OnUI(Function() Forms.TTS.btnArray(34).Text))
    End Sub

    <Fact>
    Public Sub CallsShowBothPartiesCursorAndWaitingCall()
        Start(Konf("7=-65536"))
        Show(Screen("call.xml"))

        Assert.Equal({"Anna              201", "Bob               305", "Anna              201", "Carl              306"},
                     {Text("Zeile1"), Text("Zeile2"), Text("Zeile3"), Text("Zeile4")})
        Assert.Equal("Handsfree", Text("Zeile8"))
        ' Row 9 holds the waiting call, number before name, on both displays.
        Assert.Equal("306 Carl", Text("Zeile9"))
        Assert.Equal("306 Carl", Text("Zeile9", "BD2"))
        Assert.Equal("1", Text("Ncw"))
        Assert.Equal({Color.Black, Color.Black, Color.White}, {Colour("CL1"), Colour("CL2"), Colour("CL5")})
        Assert.Equal(Color.FromArgb(-65536), Colour("CL1", "BD2"))
    End Sub

    ''' <summary>
    ''' Each Show changes one attribute of the same call screen, and row 8 must name the mode:
    ''' ringing, handset when off hook, headset or mute. A remote hold adds r.hold to the mode word
    ''' and turns the first two cursors white.
    ''' </summary>
    <Fact>
    Public Sub PhoneModesShowOnRowEight()
        Start(Konf())
        Dim c As String = Screen("call.xml")
        Show(c.Replace("mode=""handsfree""", "mode=""ring"""))
        Assert.Equal("Ringing", Text("Zeile8"))
        Show(c.Replace("onhook=""true""", "onhook=""false"""))
        Assert.Equal("Handset", Text("Zeile8"))
        Show(c.Replace("mode=""handsfree""", "mode=""headset"""))
        Assert.Equal("Headphone", Text("Zeile8"))
        Show(c.Replace("mute=""false""", "mute=""true"""))
        Assert.Equal("Mute", Text("Zeile8"))
        Show(c.Replace("disp=""speaking"" state=""connected""", "disp=""holding"" onholdremote=""true"""))
        Assert.Equal("Handsfree r.hold", Text("Zeile8"))
        Assert.Equal({Color.White, Color.White}, {Colour("CL1"), Colour("CL2")})
    End Sub

    <Fact>
    Public Sub DiversionDivertedCallAndClosedCall()
        Start(Konf())
        ' An active diversion control, followed by an idle call, is placed before the labels, and
        ' rows 3 and 4 are expected to show where calls go.
        Show(Screen("idle.xml").Replace("<ctrl type=""label""",
             "<ctrl type=""diversion"" visible=""true"" proc=""cfu"" active=""true"" e164=""400""/><ctrl type=""call"" disp=""idle""></ctrl><ctrl type=""label"""))
        Assert.Equal({"diverted to", "400"}, {Text("Zeile3"), Text("Zeile4")})

        Dim c As String = Screen("call.xml")
        ' The diverted call gains a userX endpoint, which row 5 shows behind a ">" mark.
        Show(c.Replace("connected=""true"">", "connected=""true"" diverted=""true""><ep type=""userX"" e164=""402"" h323=""Dora""/>"))
        Assert.Equal(">Dora             402", Text("Zeile5"))
        ' With state closing, row 1 reads Call closed and the cursor turns white.
        Show(c.Replace("state=""connected""", "state=""closing"""))
        Assert.Equal("Call closed", Text("Zeile1"))
        Assert.Equal(Color.White, Colour("CL1"))
    End Sub

    <Fact>
    Public Sub SetupFormsAskForThePhone()
        Start(Konf())
        For Each form As String In {"phone-setup", "user-setup"}
            ' Both setup forms are sent bare, with no screen element, and each must leave only the
            ' note to use the phone.
            Show("<forms cform=""" & form & """><form name=""" & form & """ visible=""true""></form></forms>")
            Assert.Equal({"Use Phone display", "for this operation"}, {Text("Zeile1"), Text("Zeile2")})
        Next
    End Sub

    <Fact>
    Public Sub MenuAndMessagesShowTheActivePage()
        Start(Konf())
        Show(Screen("menu.xml"))
        Assert.Equal({"Call forwarding", "Administration........", "", "main-menu"},
                     {Text("Zeile1"), Text("Zeile2"), Text("Zeile3"), Text("Zeile7")})
        Assert.Equal({Color.White, Color.Black}, {Colour("CL1"), Colour("CL2")})

        ' Both cform and the form's name become messages, and the same page is still expected to
        ' show.
        Show(Screen("menu.xml").Replace("cform=""menu""", "cform=""messages""").Replace("name=""menu""", "name=""messages"""))
        Assert.Equal("Administration........", Text("Zeile2"))
    End Sub

    <Fact>
    Public Sub DirectoriesListInputAndIndirectDialling()
        Start(Konf())
        Show(Screen("directory.xml"))
        Assert.Equal({"Miller Ann           w", "Milano", "Mil", "Directory"},
                     {Text("Zeile1"), Text("Zeile2"), Text("Zeile6"), Text("Zeile7")})
        Assert.Equal({Color.Black, Color.White}, {Colour("CL1"), Colour("CL2")})

        ' Renaming the search form to directory-input turns the rows into the note to use the
        ' phone.
        Show(Screen("directory.xml").Replace("search-(combined)", "directory-input"))
        Assert.Equal("Use Phone display", Text("Zeile1"))

        ' The form becomes indirect-dialling at control 0, and the search text becomes dialled
        ' digits, which are shown on row 7 with the label on row 8.
        Show(Screen("directory.xml").Replace("name=""search-(combined)"" ctrl-nr=""3""", "name=""indirect-dialling"" ctrl-nr=""0""").Replace("Mil", "0301234"))
        Assert.Equal({"0301234", "Indirect dialing"}, {Text("Zeile7"), Text("Zeile8")})
    End Sub

    <Fact>
    Public Sub CallListsMarkMessagesAndConnectedCalls()
        Start(Konf())
        ' Each call-list entry takes two rows: number and time ending in M or R, then name and
        ' extension. Only the first entry is under a white cursor.
        Show(Screen("calllist.xml"))
        Assert.Equal({"1 10:15             M", "Bob 305", "2 11:30             R", "Carl 306", "Calls-(inbound)"},
                     {Text("Zeile1"), Text("Zeile2"), Text("Zeile3"), Text("Zeile4"), Text("Zeile7")})
        Assert.Equal({Color.White, Color.Black, Color.Black}, {Colour("CL1"), Colour("CL3"), Colour("CL4")})
    End Sub

    <Fact>
    Public Sub AppDialogAndLongMessages()
        Start(Konf())
        Show(Screen("app.xml"))
        Assert.Equal({"Volume:high level", "Redial................", "Settings"}, {Text("Zeile1"), Text("Zeile2"), Text("Zeile8")})
        Assert.Equal({Color.White, Color.Black}, {Colour("CL1"), Colour("CL2")})

        ' The long message is cut every 21 characters, even inside a word, so please splits over
        ' rows 3 and 4.
        Show(Screen("appmsg.xml"))
        Assert.Equal({"from:Bob", "The meeting moves to ", "room 4 at three, plea", "se bring the slides", "Notice"},
                     {Text("Zeile1"), Text("Zeile2"), Text("Zeile3"), Text("Zeile4"), Text("Zeile7")})
    End Sub

    <Fact>
    Public Sub TheChosenLanguageReplacesWords()
        Start(Konf("12=Deutsch"))
        Assert.True(File.Exists("iPD_Regional.txt"))
        Assert.Equal({"Default", "Deutsch", "Italiano", "Norsk"}, OnUI(Function() Forms.BigDisp.Sprache.Items.Cast(Of String).ToArray()))
        Show(Screen("idle.xml"))
        Assert.Equal({"frei", "Rufe 2 CB 1"}, {Text("Zeile8"), Text("Zeile5")})
        Start(Konf("12=Norsk"))
        Show(Screen("calllist.xml"))
        Assert.Equal("Samtaler (inng.)", Text("Zeile7"))
    End Sub

    <Fact>
    Public Sub AFailedLoginKeepsTheSetupOpenAndDoesNotPoll()
        Start(Konf())
        Said.Clear()
        Start(Konf("10=wrong"))
        Assert.Contains("Warning - NO LOGIN", Said)
        Assert.True(OnUI(Function() Forms.BigDisp.Visible AndAlso Not Forms.BD1.Keytimer.Enabled))
        Dim before As String = Text("Zeile1")
        ' The screen with 999 is served, yet row 1 must stay as it was, since no login took place.
        Show(Screen("idle.xml").Replace("201", "999"))
        Assert.Equal(before, Text("Zeile1"))
    End Sub

End Class
