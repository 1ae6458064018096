' Parses the phone's screen text held in sQ1, a nested markup of forms, screens and ctrls, and
' draws it onto display lines through WrDsp, onto the FT buttons and onto the TTS.btnArray grid.
' Mencoding picks a branch from the first five characters of the cform value, then uses cild to
' cut a fragment, read back from sQ2, and TaussQ2 to fetch one attribute value, read back from
' Nib1. Both helpers work through these shared fields, so the code copies sQ2 into sM4 before
' narrowing it and restores it afterwards, so that later lookups search the wider fragment again.
' Fields such as deltaKeys, Desp, regok and PhIdle persist between calls, which lets later screens
' skip work already done. Any exception is caught and appended to a log file.
Option Strict Off
Option Explicit On
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' In the phone branch this method replaces sQ1 with just the phone screen, so sQ1 no longer
    ''' holds the full text after a phone screen has been handled.
    ''' </summary>
    Private Sub Mencoding()
        Dim itemNr, itemMax, rowNr, lineNr, waitCount As Integer
        Dim ry1 As String
        Dim activeShown As Boolean
        Dim sM4 As String
        Dim labelNr, formPos, keyCode As Integer
        Try
            ' This WrDsp call runs on every call, before sQ1 is examined, even when no form is
            ' found.
            WrDsp("", 0, 1)
            If BD1.Ncw.Tag <> "1" Then
                BD1.Ncw.Tag = "1"
                For keyCode = 0 To 255
                    If BD1.GetAsyncKeyState(keyCode) <> 0 Then
                    End If
                Next
            End If
            ' InStr is 1-based and gives 0 when the marker is absent, in which case no branch
            ' runs. TTSDir and TTSCalls are cleared on every pass and set again only by the
            ' directory and call-list branches, so they describe only the screen parsed now.
            formPos = InStr(sQ1, "<forms cform=")
            TTSDir = False
            TTSCalls = False
            If formPos > 0 Then
                ' "<forms cform=" is 13 characters long, so formPos + 13 is the opening quote and
                ' formPos + 14 is the first character of the value. For cform="phone-setup" this
                ' takes "phone". For cform="menu" it takes menu plus the closing quote, which is
                ' why that case is written as "menu""".
                Select Case Mid(sQ1, formPos + 14, 5)
                    Case "phone"
                        sQ2 = sQ1
                        cild(sQ1, "<ctrl type=""label", "/screen>", 0)
                        ' deltaKeys holds the last label section. Key labels and lamps are parsed
                        ' again only when that text changes, so an unchanged key state costs one
                        ' string comparison.
                        If deltaKeys <> sQ2 Then
                            deltaKeys = sQ2
                            ' Up to 100 label ctrls are read from the cached section, and the loop
                            ' stops at the first index cild does not find.
                            For labelNr = 0 To 99
                                cild(deltaKeys, "<ctrl type=""label", "/", labelNr)
                                If sQ2 = "" Then Exit For
                                TaussQ2("keyset=""")
                                ' Keyset "1" labels are skipped here, because the keyset 1 keys
                                ' are written further down from the phone screen. Keyset "2" goes
                                ' to the FT buttons, and every other keyset goes to the
                                ' TTS.btnArray grid.
                                Select Case Nib1
                                    Case "1"
                                    Case "2"
                                        TaussQ2("label=""")
                                        FTlabel = Nib1
                                        TaussQ2("lamp=""")
                                        FTlamp = Nib1
                                        ' "off" gives a transparent lamp and "on" gives white. Any
                                        ' other value, including an empty one, gives red.
                                        Select Case FTlamp
                                            Case "off"
                                                FTcolor = Color.Transparent
                                            Case "on"
                                                FTcolor = Color.White
                                            Case Else
                                                FTcolor = Color.Red
                                        End Select
                                        TaussQ2("keynum=""")
                                        ' A keynum from 1 to 10 selects the button. FT9 and FT10
                                        ' are also made visible once they receive a label. Any
                                        ' other keynum leaves every FT button unchanged.
                                        Select Case Nib1
                                            Case "1"
                                                BD1.FT1.Text = FTlabel
                                                BD1.FT1.BackColor = FTcolor
                                            Case "2"
                                                BD1.FT2.Text = FTlabel
                                                BD1.FT2.BackColor = FTcolor
                                            Case "3"
                                                BD1.FT3.Text = FTlabel
                                                BD1.FT3.BackColor = FTcolor
                                            Case "4"
                                                BD1.FT4.Text = FTlabel
                                                BD1.FT4.BackColor = FTcolor
                                            Case "5"
                                                BD1.FT5.Text = FTlabel
                                                BD1.FT5.BackColor = FTcolor
                                            Case "6"
                                                BD1.FT6.Text = FTlabel
                                                BD1.FT6.BackColor = FTcolor
                                            Case "7"
                                                BD1.FT7.Text = FTlabel
                                                BD1.FT7.BackColor = FTcolor
                                            Case "8"
                                                BD1.FT8.Text = FTlabel
                                                BD1.FT8.BackColor = FTcolor
                                            Case "9"
                                                BD1.FT9.Visible = True
                                                BD1.FT9.Text = FTlabel
                                                BD1.FT9.BackColor = FTcolor
                                            Case "10"
                                                BD1.FT10.Visible = True
                                                BD1.FT10.Text = FTlabel
                                                BD1.FT10.BackColor = FTcolor
                                        End Select
                                    Case Else
                                        ' The grid is updated only while TTS is visible. deltaKeys
                                        ' has already been updated by this point, so labels that
                                        ' arrive while the grid is hidden are not applied when it
                                        ' opens, unless the label section changes again.
                                        If TTS.Visible Then
                                            ' Each keyset occupies 30 grid slots, starting at
                                            ' keyset 3. For example, keyset 4 with keynum 5 gives
                                            ' FTrow 30 and index 4 + 30 = 34.
                                            FTrow = (Val(Nib1) - 3) * 30
                                            TaussQ2("label=""")
                                            FTlabel = Nib1
                                            TaussQ2("lamp=""")
                                            FTlamp = Nib1
                                            Select Case FTlamp
                                                Case "off"
                                                    FTcolor = Color.Transparent
                                                Case "on"
                                                    FTcolor = Color.White
                                                Case Else
                                                    FTcolor = Color.Red
                                            End Select
                                            TaussQ2("keynum=""")
                                            ' A keynum of 0 or a non-numeric keynum gives 0 and is
                                            ' skipped, so the index never falls below FTrow.
                                            If Val(Nib1) > 0 Then
                                                TTS.btnArray(Val(Nib1 - 1) + FTrow).Text = FTlabel
                                                TTS.btnArray(Val(Nib1 - 1) + FTrow).BackColor = FTcolor
                                            End If
                                        End If
                                End Select
                            Next
                        End If

                        ' sQ2 is reset to the whole text so that the cform value is read from the
                        ' start.
                        sQ2 = sQ1
                        TaussQ2("<forms cform=""")
                        ' "phone-setup" also matches the "phone" case, so it is separated here and
                        ' handed to usePhone before any phone-screen parsing happens.
                        If Nib1 = "phone-setup" Then
                            usePhone()
                            GoTo Gout
                        End If
                        TaussQ2("queued-calls=""")
                        WrDsp(Nib1, 9, 2)
                        ' The gatekeeper state is read from the full text, before sQ1 is narrowed
                        ' to the phone screen further down.
                        cild(sQ1, "<ctrl type=""gatekeeper", "/>", 0)
                        If InStr(sQ2, "state=""done") > 0 Then
                            ' Because of regok, WrDsp(…, 0, 3) runs only on the change to the done
                            ' state. The not-done write runs on every pass.
                            If regok = False Then
                                regok = True
                                WrDsp("", 0, 3)
                            End If
                        Else
                            regok = False
                            WrDsp("", 0, 4)
                        End If
                        sQ2 = ""
                        ' sQ2 is cleared first so that a missing phone screen reads as empty and
                        ' ends parsing. After this, sQ1 holds only the phone screen, and every
                        ' later cild on sQ1 searches only inside it.
                        cild(sQ1, "<screen type=""phone", "/screen", 0)
                        If sQ2 = "" Then GoTo Gout
                        sQ1 = sQ2
                        cild(sQ1, "<ctrl type=""diversion", "/><ctrl type=""call", 0)
                        If sQ2 <> "" Then
                            If InStr(sQ2, "visible=""true"" proc=""cfu"" active=""true""") <> 0 Then
                                TaussQ2("e164=""")
                                WrDsp("diverted to", 3, 2)
                                WrDsp(Nib1, 4, 2)
                            End If
                        End If
                        ' Without a phone ctrl, parsing stops, and HeadSet, Ringing and the idle
                        ' state keep their values from the previous screen.
                        cild(sQ1, "<ctrl type=""phone", "/ctrl", 0)
                        If sQ2 = "" Then GoTo Gout
                        If InStr(sQ2, "headset=""true") > 0 Then
                            HeadSet = True
                        Else
                            HeadSet = False
                        End If

                        ' TTSein.Tag is recomputed on every phone screen. It is "1" only while the
                        ' status text contains "Please dial".
                        If InStr(sQ2, "status=""Please dial") > 0 Then
                            TTSein.Tag = "1"
                        Else
                            TTSein.Tag = ""
                        End If

                        If InStr(sQ2, "mode=""ring") > 0 Then
                            WrDsp("", 8, 9)
                            WrDsp("Ringing", 8, 2)
                            Ringing = True
                        Else
                            Ringing = False
                        End If

                        ' The idle branch resets the dial-out tracking (TTSDialoutCNT, Desp,
                        ' LastItem, TTSDialOut). For example, because Desp is cleared, the
                        ' diverted-call announcement further down plays again on the next call.
                        If InStr(sQ2, "mode=""idle") > 0 Then
                            BD1.TTSMonitor.Tag = "idle.wav"
                            TTSDialoutCNT = 0
                            Desp = ""
                            LastItem = ""
                            TTSDialOut = ""
                            TTStimer.Enabled = True
                            WrDsp("", 8, 9)
                            PhIdle = True
                            WrDsp("Idle", 8, 2)
                            BD1.Gtimer = 0
                            Gz = 0
                            WrDsp("", 10, 2)
                            cursorClear()
                            TaussQ2("e164=""")
                            WrDsp(Nib1, 1, 2)
                            TaussQ2("h323=""")
                            WrDsp(Nib1, 1, 7)
                            ry1 = ""
                            TaussQ2("missed-calls=""")
                            If Nib1 <> "0" Then
                                ry1 = "Calls "
                                Regional(ry1)
                                ry1 = ry1 & Nib1
                            End If
                            TaussQ2("missed-msg=""")
                            If Nib1 <> "0" Then
                                ry1 = ry1 & " Msg " & Nib1
                            End If
                            TaussQ2("waiting-callbacks=""")
                            If Nib1 <> "0" Then
                                ry1 = ry1 & " CB " & Nib1
                            End If
                            WrDsp(ry1, 5, 2)
                        Else
                            ' When the phone is busy and Display0 is checked, a minimized BD1 is
                            ' restored so that the call can be seen.
                            BD1.Gtimer = 1
                            PhIdle = False
                            If Display0.Checked = True Then
                                If BD1.WindowState = FormWindowState.Minimized Then
                                    BD1.WindowState = FormWindowState.Normal
                                End If
                            End If
                            ' Off-hook writes "Handset" and skips the headset and handsfree
                            ' checks. Mute is written after whichever of these applied.
                            If InStr(sQ2, "onhook=""false") > 0 Then
                                WrDsp("Handset", 8, 2)
                            Else
                                If InStr(sQ2, "mode=""headset") > 0 Then
                                    WrDsp("Headphone", 8, 2)
                                End If
                                If InStr(sQ2, "mode=""handsfree") > 0 Then
                                    WrDsp("Handsfree", 8, 2)
                                End If
                            End If
                            If InStr(sQ2, "mute=""true") > 0 Then
                                WrDsp("Mute", 8, 2)
                            End If
                        End If
                        ' A "connected" status sets Gz to 0. sM4 keeps the phone ctrl fragment,
                        ' because the key loop below overwrites sQ2.
                        TaussQ2("status=""")
                        If Nib1 = "connected" Then Gz = 0
                        sM4 = sQ2
                        ' This reads seven keyset 1 keys, itemNr 0 to 6. The keynum string becomes
                        ' the line argument through Val, so a key that is missing gives Val("") =
                        ' 0.
                        For itemNr = 0 To 6
                            cild(sQ1, "keyset=""1"" keynum=""", "/>", itemNr)
                            TaussQ2("keynum=""")
                            ry1 = Nib1
                            TaussQ2("lamp=""")
                            WrDsp(Nib1, Val(ry1), 15)
                            TaussQ2("label=""")
                            WrDsp(Nib1, Val(ry1), 16)
                        Next
                        sQ2 = sM4
                        If PhIdle = False Then
                            waitCount = 0
                            ' Up to four call ctrls are read from the phone screen, and the item
                            ' index decides which display lines each one uses.
                            For itemNr = 0 To 3
                                ' Didle tells whether this item's call ctrl is idle.
                                cild(sQ1, "<ctrl type=""call", "/ctrl", itemNr)
                                If InStr(sQ2, "disp=""idle") <> 0 Then
                                    Didle = True
                                Else
                                    Didle = False
                                End If
                                If InStr(sQ2, "disp=""waiting") <> 0 Then
                                    If InStr(sQ2, "state=""ringing") <> 0 Then
                                        TaussQ2("<ep type=""userB"" e164=""")
                                        If waitCount < 2 Then WrDsp(Nib1, 11 + waitCount, 2)
                                        TaussQ2("name=""")
                                        If waitCount < 2 Then WrDsp(" " & Nib1, 11 + waitCount, 8)
                                        waitCount += 1
                                    End If
                                End If
                                If InStr(sQ2, "disp=""reminding") <> 0 And InStr(sQ2, "state=""ringing") <> 0 Then
                                    sM4 = sQ2
                                    cild(sQ2, "<ep type=""userB", "/", 0)
                                    TaussQ2("e164=""")
                                    WrDsp(Nib1, 2, 2)
                                    TaussQ2("name=""")
                                    If Nib1 <> "" Then WrDsp(Nib1, 2, 7)
                                    sQ2 = sM4
                                End If
                                If itemNr = 0 Then
                                    If InStr(sQ2, "state=""closing") And InStr(sQ2, "disp=""speaking") <> 0 Then
                                        WrDsp("", 1, 5)
                                        WrDsp("", 2, 5)
                                        WrDsp("Call closed", 1, 2)
                                    Else
                                        If Not Didle Or InStr(sQ2, "connected=""true") <> 0 Then
                                            If InStr(sQ2, "disp=""holding") = 0 Then
                                                WrDsp("", 1, 6)
                                                WrDsp("", 2, 6)
                                            Else
                                                WrDsp("", 1, 5)
                                                WrDsp("", 2, 5)
                                            End If
                                            sM4 = sQ2
                                            cild(sQ2, "<ep type=""userB", "/", 0)
                                            TaussQ2("e164=""")
                                            WrDsp(Nib1, 2, 2)
                                            TaussQ2("name=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 2, 7)
                                            sQ2 = sM4
                                            cild(sQ2, "<ep type=""userA", "/", 0)
                                            TaussQ2("e164=""")
                                            WrDsp(Nib1, 1, 2)
                                            TaussQ2("h323=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 1, 7)
                                            sQ2 = sM4
                                            If InStr(sQ2, "onholdremote=""true") <> 0 Then WrDsp(" r.hold", 8, 8)
                                        Else
                                            WrDsp("", 2, 9)
                                        End If
                                        sM4 = sQ2
                                        If InStr(sQ2, "diverted=""true") <> 0 Then
                                            cild(sQ2, "<ep type=""userX", "/", 0)
                                            TaussQ2("e164=""")
                                            ry1 = Nib1
                                            TaussQ2("h323=""")
                                            If Nib1 <> "" Then
                                                WrDsp(ry1, 5, 2)
                                                WrDsp(">" & Nib1, 5, 7)
                                            Else
                                                WrDsp(">" & ry1, 5, 2)
                                            End If
                                            sQ2 = sM4
                                        End If
                                    End If
                                End If
                                If itemNr = 1 Then
                                    TaussQ2("message=""")
                                    If Nib1 <> "" Then
                                        If InStr(sQ2, "disp=""idle") = 0 Then
                                            WrDsp(Nib1, 4, 2)
                                            sM4 = sQ2
                                            cild(sQ2, "<ep type=""userA", "/", 0)
                                            TaussQ2("e164=""")
                                            WrDsp(Nib1, 3, 2)
                                            TaussQ2("h323=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 3, 7)
                                            sQ2 = sM4
                                        Else
                                            WrDsp("", 3, 5)
                                            WrDsp("", 4, 5)
                                        End If
                                    Else
                                        If InStr(sQ2, "disp=""idle") = 0 Then
                                            WrDsp("", 3, 6)
                                            WrDsp("", 4, 6)
                                            sM4 = sQ2
                                            cild(sQ2, "<ep type=""userB", "/", 0)
                                            TaussQ2("e164=""")
                                            WrDsp(Nib1, 4, 2)
                                            TaussQ2("name=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 4, 7)
                                            sQ2 = sM4
                                            cild(sQ2, "<ep type=""userA", "/", 0)
                                            TaussQ2("e164=""")
                                            WrDsp(Nib1, 3, 2)
                                            TaussQ2("h323=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 3, 7)
                                            sQ2 = sM4
                                            cild(sQ2, "<ep type=""userX", "/", 0)
                                            If sQ2 <> "" Then
                                                TaussQ2("e164=""")
                                                WrDsp(Nib1, 3, 2)
                                                TaussQ2("h323=""")
                                                If Nib1 <> "" Then WrDsp(Nib1, 3, 7)
                                            End If
                                            TaussQ2("message=""")
                                            If Nib1 <> "" Then WrDsp(Nib1, 4, 7)
                                            sQ2 = sM4
                                            If InStr(sQ2, "onholdremote=""true") <> 0 Then WrDsp(" r.hold", 8, 8)
                                        Else
                                            WrDsp("", 3, 5)
                                            WrDsp("", 4, 5)
                                            WrDsp("", 4, 9)
                                        End If
                                        If InStr(sQ2, "disp=""holding") <> 0 Then
                                            WrDsp("", 3, 5)
                                            WrDsp("", 4, 5)
                                        End If
                                    End If
                                End If
                                If itemNr = 2 And InStr(sQ2, "disp=""reminding") <> 0 Then
                                    If InStr(sQ2, "state=""ringing") <> 0 Or InStr(sQ2, "state=""ringback") <> 0 Then
                                        sM4 = sQ2
                                        cild(sQ2, "<ep type=""userB", "/", 0)
                                        TaussQ2("e164=""")
                                        WrDsp(Nib1, 2, 10)
                                        TaussQ2("name=""")
                                        If Nib1 <> "" Then
                                            WrDsp("", 2, 11)
                                            WrDsp(Nib1, 2, 7)
                                        Else
                                            WrDsp("", 2, 11)
                                        End If
                                        sQ2 = sM4
                                        cild(sQ2, "<ep type=""userA", "/", 0)
                                        TaussQ2("e164=""")
                                        ' The userA e164 is kept in BD1.Zeile1.Tag rather than
                                        ' being written to the display.
                                        BD1.Zeile1.Tag = Nib1
                                        TaussQ2("h323=""")
                                        If Nib1 <> "" Then
                                            WrDsp("", 1, 11)
                                            WrDsp(Nib1, 1, 7)
                                        Else
                                            WrDsp("", 1, 11)
                                        End If
                                        sQ2 = sM4
                                        If InStr(sQ2, "diverted=""true") <> 0 Then
                                            cild(sQ2, "<ep type=""userX", "/", 0)
                                            ' e164_2 is preferred, and e164 is read only when
                                            ' e164_2 is empty.
                                            TaussQ2("e164_2=""")
                                            If Nib1 = "" Then TaussQ2("e164=""")
                                            WrDsp(Nib1, 5, 10)
                                            ry1 = Nib1
                                            TaussQ2("h323=""")
                                            If Nib1 <> "" Then
                                                ' Desp remembers the last diverted ep fragment, so
                                                ' the announcement below plays only when that
                                                ' fragment changes and the number differs from oWQ.
                                                ' The idle branch clears Desp.
                                                If Desp <> sQ2 Then
                                                    Desp = sQ2
                                                    WrDsp("", 5, 11)
                                                    WrDsp(">" & Nib1, 5, 7)
                                                    If ry1 <> "" Then
                                                        If ry1 <> oWQ Then
                                                            ' WaitToComplete blocks this thread until the wav
                                                            ' has finished, so parsing pauses during playback.
                                                            My.Computer.Audio.Play(TTSdirectory & "\hold.wav", AudioPlayMode.WaitToComplete)
                                                            BD1.TTSMonitor.Tag = ry1
                                                            Myhold = True
                                                        End If
                                                    End If
                                                End If
                                            Else
                                                BD1.Zeile5.Text = ">"c + BD1.Zeile5.Tag
                                                BD2.Zeile5.Text = BD1.Zeile5.Text
                                                BD1.TTSMonitor.Tag = BD1.Zeile5.Text
                                            End If
                                            sQ2 = sM4
                                        End If
                                    Else
                                        cild(sQ2, "<ep type=""userB", "/", 0)
                                        TaussQ2("e164=""")
                                        WrDsp(Nib1, 6, 10)
                                        TaussQ2("name=""")
                                        If Nib1 <> "" Then BD1.Zeile6.Tag = rechtsb(Nib1, BD1.Zeile6.Tag)
                                        If BD1.Zeile6.Tag <> BD1.Zeile6.Text Then WrDsp("", 6, 11)
                                    End If
                                End If
                            Next
                        End If
                    Case "direc"
                        ' TTSDir becomes True only after the directory-input and indirect-dialling
                        ' screens have been ruled out.
                        TTSDir = False
                        WrDsp("Directory", 7, 2)
                        cild(sQ1, "<form name=""directories", "/form", 0)
                        If sQ2 = "" Then GoTo Gout
                        sM4 = sQ2
                        cild(sQ2, "<screen type=""ctrl", ">", 0)
                        If InStr(sQ2, "name=""directory-input") > 0 Then
                            usePhone()
                            GoTo Gout
                        End If
                        sQ2 = sM4
                        If InStr(sQ2, "indirect-dialling") > 0 Then
                            If InStr(sQ2, "ctrl-nr=""0") > 0 Then
                                TaussQ2("text=""")
                                WrDsp(Nib1, 7, 2)
                                WrDsp("Indirect dialing", 8, 2)
                            Else
                                usePhone()
                            End If
                            GoTo Gout
                        End If
                        TTSDir = True
                        sM4 = sQ2
                        cild(sQ2, "<ctrl type=""text", "/>", 0)
                        TaussQ2("text=""")
                        WrDsp(Nib1, 6, 2)
                        sQ2 = sM4
                        cild(sQ2, "<screen type=""ctrl", ">", 0)
                        If sQ2 = "" Then GoTo Gout
                        TaussQ2("ctrl-nr=""")
                        sQ2 = sM4
                        ' ctrl-nr gives the entry count. If it is 0 or missing, itemMax is -1 and
                        ' the loop does not run.
                        itemMax = Val(Nib1) - 1
                        WrDsp("", 1, 10)
                        WrDsp("", 2, 10)
                        WrDsp("", 3, 10)
                        WrDsp("", 4, 10)
                        WrDsp("", 5, 10)
                        activeShown = False
                        For itemNr = 0 To itemMax
                            rowNr = itemNr - Int(itemNr / 5) * 5
                            cild(sQ2, "<ctrl type=""button", "/>", itemNr)
                            If sQ2 = "" Then Exit For
                            TaussQ2("surname=""")
                            ry1 = Nib1
                            TaussQ2("givenname=""")
                            ry1 = ry1 & " " & Nib1
                            TaussQ2("organization=""")
                            ry1 = ry1 & " " & Nib1
                            TaussQ2("number-tag=""")
                            ' The name is padded to 21 characters, then its first 20 characters, a
                            ' space and the number-tag are cut to 22. So only the first character
                            ' of the tag remains. For example, "Smith John Acme" with the tag
                            ' "mobile" becomes the name padded to 20, then " m".
                            ry1 = Mid(ry1 & Space(22), 1, 21)
                            ry1 = Mid(Mid(ry1, 1, 20) & " " & Nib1, 1, 22)
                            TaussQ2("name=""")
                            ' The name attribute is used only when the text built so far is blank
                            ' after LTrim.
                            If Nib1 <> "" Then
                                If LTrim(ry1) = "" Then ry1 = Nib1
                            End If
                            TaussQ2("active=""")
                            ' For the active entry, cursorClear runs and its row is written with
                            ' mode 6.
                            If Nib1 = "true" Then
                                activeShown = True
                                cursorClear()
                                WrDsp("", rowNr + 1, 6)
                            End If
                            WrDsp(Mid(ry1, 1, 22), rowNr + 1, 10)
                            If activeShown Then
                                WrDsp("", 1, 11)
                                WrDsp("", 2, 11)
                                WrDsp("", 3, 11)
                                WrDsp("", 4, 11)
                                WrDsp("", 5, 11)
                            End If
                            sQ2 = sM4
                            If rowNr = 4 Then activeShown = False
                        Next
                    Case "menu"""
                        cild(sQ1, "<form name=""menu", "/form", 0)
                        ' The menu sound plays only when TTSein is checked, and it finishes before
                        ' MenESub runs.
                        If TTSein.Checked Then My.Computer.Audio.Play(TTSdirectory & "\menu.wav", AudioPlayMode.WaitToComplete)
                        MenESub()
                    Case "app_d"
                        cild(sQ1, "<form name=""app_dialog", "/form", 0)
                        sM4 = sQ2
                        cild(sQ2, "<screen type=""ctrl", ">", 0)
                        TaussQ2("name=""")
                        ' The first letter is upper-cased and the rest is kept up to 22
                        ' characters, so "settings" becomes "Settings".
                        Nib1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                        WrDsp(Nib1, 8, 2)
                        sQ2 = sM4
                        ' itemNr is set to 0 before it is passed to Doloop together with the saved
                        ' fragment.
                        itemNr = 0
                        Doloop(sM4, itemNr)
                    Case "call-"
                        TTSCalls = True
                        cild(sQ1, "<form name=""call-lists", "/form>", 0)
                        TaussQ2("visible=""")
                        If TTSein.Checked Then
                            ' The sound depends only on whether the fragment contains
                            ' "calls-(outbound)". It plays before the visible value is checked, so
                            ' it plays for hidden lists too.
                            If InStr(sQ2, "calls-(outbound)") > 0 Then
                                My.Computer.Audio.Play(TTSdirectory & "\redial.wav", AudioPlayMode.WaitToComplete)
                            Else
                                My.Computer.Audio.Play(TTSdirectory & "\incommingCall.wav", AudioPlayMode.WaitToComplete)
                            End If
                        End If
                        If Nib1 = "true" Then
                            sM4 = sQ2
                            cild(sQ2, "<screen type=""ctrl", ">", 0)
                            TaussQ2("name=""")
                            Nib1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                            WrDsp(Nib1, 7, 2)
                            itemNr = 0
                            activeShown = False
                            ' A list screen titled "Message" is drawn by MenESub instead of as a
                            ' list.
                            If Nib1 = "Message" Then
                                MenESub()
                            Else
                                TaussQ2("ctrl-nr=""")
                                itemMax = Val(Nib1) - 1
                                WrDsp("", 1, 10)
                                WrDsp("", 2, 10)
                                WrDsp("", 3, 10)
                                WrDsp("", 4, 10)
                                WrDsp("", 5, 10)
                                WrDsp("", 6, 10)
                                For itemNr = 0 To itemMax
                                    rowNr = itemNr - Int(itemNr / 3) * 3
                                    sQ2 = sM4
                                    cild(sQ2, "<screen type=", ">", 0)

                                    ' And binds tighter than Or, so this is true for an edit-list
                                    ' or call-list screen with scrollable 0, or for any action
                                    ' screen.
                                    If (InStr(sQ2, "name=""edit-list") <> 0 Or InStr(sQ2, "name=""call-list") <> 0) And InStr(sQ2, "scrollable=""0") <> 0 Or InStr(sQ2, "name=""action") <> 0 Then
                                        sQ2 = sM4
                                        cild(sQ2, "<form name=""call-list", "/screen>", itemNr)
                                        If sQ2 = "" Then Exit For
                                        sM4 = sQ2
                                        itemNr = 0
                                        Doloop(sM4, itemNr)
                                    Else
                                        sQ2 = sM4
                                        cild(sQ2, "<ctrl type=", "/ctrl>", itemNr)
                                        If sQ2 = "" Then Exit For
                                        TaussQ2("index=""")
                                        ry1 = Nib1
                                        TaussQ2("time=""")
                                        ry1 = ry1 & " " & Nib1
                                        TaussQ2("type2=""")
                                        ' A message entry is padded, cut to 20 characters and
                                        ' marked with "M" in column 21. For example, index "3" and
                                        ' time "10:15" give "3 10:15", padded to 20, followed by
                                        ' "M".
                                        If Nib1 = "msg-entry" Then
                                            ry1 = ry1 & Space(23)
                                            ry1 = Mid(ry1, 1, 20)
                                            ry1 = Mid(ry1 & "M", 1, 22)
                                        End If
                                        TaussQ2("disp-type=""")
                                        ' A connected entry is marked the same way with "R". If an
                                        ' entry has both marks, the cut to 20 characters removes
                                        ' the "M", so "R" remains.
                                        If InStr(Nib1, "connected") <> 0 Then
                                            TaussQ2("type2=""")
                                            ry1 = ry1 & Space(23)
                                            ry1 = Mid(ry1, 1, 20)
                                            ry1 = Mid(ry1 & "R", 1, 22)
                                        End If
                                        lineNr = rowNr * 2
                                        TaussQ2("active=""")
                                        If Nib1 = "true" Then
                                            activeShown = True
                                            cursorClear()
                                            WrDsp("", lineNr + 1, 6)
                                            WrDsp("", lineNr + 2, 6)
                                        End If
                                        WrDsp(ry1, lineNr + 1, 10)
                                        ' The first ep of the entry gives the second line: its
                                        ' name, a space and its e164, cut to 22 characters.
                                        cild(sQ2, "<ep type=""", "/", 0)
                                        TaussQ2("name=""")
                                        ry1 = Nib1
                                        TaussQ2("e164=""")
                                        ry1 = ry1 & " " & Nib1
                                        WrDsp(Mid(ry1, 1, 22), lineNr + 2, 10)
                                        TaussQ2("active=""")
                                        If activeShown Then
                                            WrDsp("", 1, 11)
                                            WrDsp("", 2, 11)
                                            WrDsp("", 3, 11)
                                            WrDsp("", 4, 11)
                                            WrDsp("", 5, 11)
                                            WrDsp("", 6, 11)
                                        End If
                                        sQ2 = sM4
                                        ' Row 2 ends a three-entry page, so the active flag does
                                        ' not carry over to the next page.
                                        If rowNr = 2 Then activeShown = False
                                    End If
                                Next
                            End If
                        End If
                    Case "app-m"
                        cild(sQ1, "<form name=""app-msg", "/screen", 0)
                        sM4 = sQ2
                        cild(sQ2, "<screen type=""ctrl", ">", 0)
                        TaussQ2("name=""")
                        Nib1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                        WrDsp(Nib1, 7, 2)
                        sQ2 = sM4
                        cild(sQ2, "<screen type=""ctrl", ">", 0)
                        If sQ2 = "" Then GoTo Gout
                        TaussQ2("ctrl-nr=""")
                        sQ2 = sM4
                        itemMax = Val(Nib1) - 1
                        WrDsp("", 1, 12)
                        cursorClear()
                        For itemNr = 0 To itemMax
                            rowNr = itemNr - Int(itemNr / 5) * 5
                            ' A text ctrl shows "name:text" and an editor ctrl shows only its
                            ' text. Any other ctrl type leaves the row empty.
                            cild(sQ2, "<ctrl type=""", "/>", itemNr)
                            TaussQ2("ctrl type=""")
                            ry1 = ""
                            If Nib1 = "text" Then
                                TaussQ2("name=""")
                                ry1 = Nib1
                                TaussQ2("text=""")
                                ry1 = ry1 & ":" & Nib1
                            End If
                            If Nib1 = "editor" Then
                                TaussQ2("text=""")
                                ry1 = Nib1
                            End If
                            ' Text longer than 22 characters is written with mode 13 instead of
                            ' mode 10.
                            If Len(ry1) > 22 Then
                                WrDsp(ry1, rowNr + 1, 13)
                            Else
                                WrDsp(ry1, rowNr + 1, 10)
                            End If
                            activeShown = True
                            If activeShown Then
                                WrDsp("", 1, 11)
                                WrDsp("", 2, 11)
                                WrDsp("", 3, 11)
                                WrDsp("", 4, 11)
                                WrDsp("", 5, 11)
                                WrDsp("", 6, 11)
                            End If
                            sQ2 = sM4
                        Next
                    Case "messa"
                        cild(sQ1, "<form name=""messages", "/form", 0)
                        MenESub()
                    Case "app_a"

                    Case "user-"
                        usePhone()
                End Select
            End If
' Early exits jump here, past the remaining parsing, so whatever was already written stays on the
' display.
Gout:
        Catch ex As Exception
            ' Errors are not passed on. The error number, its description and the method name are
            ' appended, with a timestamp, to iPD_Log.txt through file number 99. The path is
            ' relative, so the file lands in the current directory.
            If Err.Number <> 0 Then
                FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in Mencoding>")
                FileClose(99)
            End If
        End Try
    End Sub
End Class
