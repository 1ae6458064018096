' KonfigLoad reads the settings file iPDKonf.txt line by line and copies each value into this
' form's controls and into the BD1, BD2 and TTS forms. It then restores window positions from
' separate position files, shows the chosen display window and starts Loadregional and
' ErstWebStartup. Loadregional reads a semicolon-separated text table. It fills the Sprache list
' from the table's header and fills RegText with one row per later line. Sprache.Text must be set
' before Loadregional runs, because the language column is found by matching it. Both methods use
' On Error Resume Next, so any failing statement is skipped and loading carries on.
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each LineInput takes the next line of iPDKonf.txt, so the file's line order must match the
    ''' order of reads below exactly.
    ''' </summary>
    Public Sub KonfigLoad()


        ' If the file is missing or runs short, every read that fails is skipped. The resets of a
        ' to "" before each read mean a failed read gives Val("") = 0, so that setting falls to
        ' its Else branch.
        On Error Resume Next

        FileOpen(1, "iPDKonf.txt", OpenMode.Input)

        IPadr = LineInput(1)
        IPadresse.Text = IPadr

        Dim ab As Long
        Dim a As String

        a = LineInput(1)
        ' Val parses a leading number. Only 1 checks the box; empty text, 0 or other text unchecks
        ' it.
        If Val(a) = 1 Then
            Popup.Checked = True
        Else
            Popup.Checked = False
        End If
        a = ""

        a = LineInput(1)
        ' Only 0 selects display 0. Any other number selects display 1, and fenster keeps the
        ' choice for the show/hide step near the end.
        If Val(a) = 0 Then
            Display0.Checked = True
            Display1.Checked = False
            fenster = 0
        Else
            Display0.Checked = False
            Display1.Checked = True
            fenster = 1
        End If
        a = ""

        a = LineInput(1)
        If Val(a) = 1 Then
            Label.Checked = True

            ' The width set in this branch is later replaced by the function-key step, which sets
            ' 513 or 661.
            BD1.Width = 661
            BD1.Lamp1.Visible = True
            BD1.Lamp2.Visible = True
            BD1.Lamp3.Visible = True
            BD1.Lamp4.Visible = True
            BD1.Lamp5.Visible = True
            BD1.Lamp6.Visible = True
            BD1.Lamp7.Visible = True
            BD1.Datum.Visible = True
            BD1.Zeit.Visible = True

        Else
            Label.Checked = False
            BD1.Width = 307
            BD1.Lamp1.Visible = False
            BD1.Lamp2.Visible = False
            BD1.Lamp3.Visible = False
            BD1.Lamp4.Visible = False
            BD1.Lamp5.Visible = False
            BD1.Lamp6.Visible = False
            BD1.Lamp7.Visible = False
            BD1.Datum.Visible = False
            BD1.Zeit.Visible = False

        End If
        BD1.GZeit.Text = "00:00"

        a = ""
        ' The three colour lines hold signed ARGB integers as text. Empty values get defaults only
        ' after the file is closed.
        FarbeFC = LineInput(1)
        a = ""
        FarbeBC = LineInput(1)
        a = ""
        FarbeC = LineInput(1)
        a = ""

        a = LineInput(1)
        If Val(a) = 1 Then
            Keymap.Checked = True
        Else
            Keymap.Checked = False
        End If
        a = ""

        a = LineInput(1)
        PhoneUser.Text = a
        a = ""

        a = LineInput(1)
        PhonePw.Text = a
        a = ""

        a = LineInput(1)
        If Val(a) = 1 Then
            ShowTrace.Checked = True
            BD1.TraceGroup.Visible = True
            BD2.TraceGroup.Visible = True
            BD1.GroupBox1.Visible = True
        Else
            ShowTrace.Checked = False
            BD1.TraceGroup.Visible = False
            BD2.TraceGroup.Visible = False
            BD1.GroupBox1.Visible = False
        End If
        a = ""
        a = LineInput(1)
        ' An empty language line becomes "Default", which Loadregional then looks for in its
        ' header.
        If a = "" Then a = "Default"
        Sprache.Text = a
        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            ImmerImVG.Checked = True
        Else
            ImmerImVG.Checked = False
        End If
        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            AllwaysLeftUp.Checked = True
        Else
            AllwaysLeftUp.Checked = False
        End If

        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            Fkeys.Checked = True
        Else
            Fkeys.Checked = False
        End If

        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            ExFuncKey.Checked = True
        Else
            ExFuncKey.Checked = False
        End If

        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            HSD.Checked = True
        Else
            HSD.Checked = False
        End If


        a = ""
        a = LineInput(1)
        ' 60 and 90 pick their buttons. Anything else, including an empty or failed read, picks
        ' 30.
        Select Case Val(a)
            Case 60
                keys60.Checked = True
            Case 90
                keys90.Checked = True
            Case Else
                keys30.Checked = True
        End Select

        a = ""
        a = LineInput(1)
        If Val(a) = 1 Then
            TTSein.Checked = True
            BD1.TTSMonitor.Visible = True
            BD1.TTSlabel.Visible = True
            BD2.TTSlabel.Visible = True
        Else
            TTSein.Checked = False
            BD1.TTSMonitor.Visible = False
            BD1.TTSlabel.Visible = False
            BD2.TTSlabel.Visible = False
        End If

        a = ""
        a = LineInput(1)
        PathTTS.Text = a
        ' TTSdirectory is the folder used below to build the path of the welcome sound.
        TTSdirectory = PathTTS.Text
        a = ""
        a = LineInput(1)
        ownWQ.Text = a
        oWQ = ownWQ.Text

        ' Closing file number 1 here lets Loadregional reopen the same number for its own file.
        FileClose(1)

        If TTSein.Checked = True Then

            ' Plays in the background so loading continues. A missing file is skipped by On Error.
            My.Computer.Audio.Play(TTSdirectory & "\wellcome.wav", AudioPlayMode.Background)

        End If

        If FarbeFC = "" Then
            ' Color.FromArgb reads -16777216 (hex FF000000) as opaque black and -1 (hex FFFFFFFF)
            ' as opaque white.
            FarbeFC = "-16777216"
        End If

        If FarbeBC = "" Then
            FarbeBC = "-1"
        End If

        If FarbeC = "" Then
            FarbeC = "-16777216"
        End If

        ' CInt raises on non-numeric text. That statement is then skipped and the colour keeps its
        ' previous value.
        BD2FC = Color.FromArgb(CInt(FarbeFC))
        BD2BC = Color.FromArgb(CInt(FarbeBC))
        BD2C = Color.FromArgb(CInt(FarbeC))

        DB2Sample.ForeColor = BD2FC
        DB2Sample.BackColor = BD2BC
        Ctest.BackColor = BD2C


        ' The same fore/back pair is applied to every line, clock and label of BD2, so all of them
        ' stay uniform.
        BD2.Zeile1.ForeColor = BD2FC
        BD2.Zeile1.BackColor = BD2BC

        BD2.Zeile2.ForeColor = BD2FC
        BD2.Zeile2.BackColor = BD2BC

        BD2.Zeile3.ForeColor = BD2FC
        BD2.Zeile3.BackColor = BD2BC

        BD2.Zeile4.ForeColor = BD2FC
        BD2.Zeile4.BackColor = BD2BC

        BD2.Zeile5.ForeColor = BD2FC
        BD2.Zeile5.BackColor = BD2BC

        BD2.Zeile6.ForeColor = BD2FC
        BD2.Zeile6.BackColor = BD2BC

        BD2.Zeile7.ForeColor = BD2FC
        BD2.Zeile7.BackColor = BD2BC

        BD2.Zeile8.ForeColor = BD2FC
        BD2.Zeile8.BackColor = BD2BC

        BD2.Datum.ForeColor = BD2FC
        BD2.Datum.BackColor = BD2BC

        BD2.Zeit.ForeColor = BD2FC
        BD2.Zeit.BackColor = BD2BC

        BD2.GZeit.ForeColor = BD2FC
        BD2.GZeit.BackColor = BD2BC

        BD2.Ncw.ForeColor = BD2FC
        BD2.Ncw.BackColor = BD2BC

        BD2.Lab1.ForeColor = BD2FC
        BD2.Lab1.BackColor = BD2BC

        BD2.Lab2.ForeColor = BD2FC
        BD2.Lab2.BackColor = BD2BC

        BD2.Lab3.ForeColor = BD2FC
        BD2.Lab3.BackColor = BD2BC

        BD2.Lab4.ForeColor = BD2FC
        BD2.Lab4.BackColor = BD2BC

        BD2.Lab5.ForeColor = BD2FC
        BD2.Lab5.BackColor = BD2BC

        BD2.Lab6.ForeColor = BD2FC
        BD2.Lab6.BackColor = BD2BC

        BD2.Lab7.ForeColor = BD2FC
        BD2.Lab7.BackColor = BD2BC

        Dim locx As Integer
        Dim locy As Integer
        ' A position file that exists but is empty gives length 0, and the form is left at the
        ' Windows default location.
        ab = FileLen("iPDDisp0Pos.txt")
        If ab <> 0 Then
            BD1.StartPosition = FormStartPosition.Manual
            ' Closing number 88 first keeps FileOpen from failing if that number is still open.
            FileClose(88)
            FileOpen(88, "iPDDisp0Pos.txt", OpenMode.Input)
            locx = CInt(Val(LineInput(88)))
            locy = CInt(Val(LineInput(88)))
            ' Coordinates are clamped to 0..2500 horizontally and 0..800 vertically. For example,
            ' a saved (3000, -20) becomes (2500, 0).
            If locx < 0 Then locx = 0
            If locx > 2500 Then locx = 2500
            If locy < 0 Then locy = 0
            If locy > 800 Then locy = 800
            BD1.Location = New Point(locx, locy)
            FileClose(88)
        Else
            BD1.StartPosition = FormStartPosition.WindowsDefaultLocation
        End If
        ' A missing file fails FileLen, which On Error skips, so ab is cleared first.
        ab = 0
        ab = FileLen("iPDDisp1Pos.txt")
        If ab <> 0 Then
            BD2.StartPosition = FormStartPosition.Manual
            FileClose(88)
            FileOpen(88, "iPDDisp1Pos.txt", OpenMode.Input)
            locx = CInt(Val(LineInput(88)))
            locy = CInt(Val(LineInput(88)))
            If locx < 0 Then locx = 0
            If locx > 2500 Then locx = 2500
            If locy < 0 Then locy = 0
            If locy > 800 Then locy = 800

            BD2.Location = New Point(locx, locy)

            FileClose(88)
        Else
            BD2.StartPosition = FormStartPosition.WindowsDefaultLocation
        End If
        ab = 0
        ab = FileLen("iPDTTS.txt")
        If ab <> 0 Then
            TTS.StartPosition = FormStartPosition.Manual
            FileClose(88)
            FileOpen(88, "iPDTTS.txt", OpenMode.Input)

            locx = CInt(Val(LineInput(88)))
            locy = CInt(Val(LineInput(88)))
            If locx < 0 Then locx = 0
            If locx > 2500 Then locx = 2500
            If locy < 0 Then locy = 0
            If locy > 800 Then locy = 800

            TTS.Location = New Point(locx, locy)

            FileClose(88)
        Else
            TTS.StartPosition = FormStartPosition.WindowsDefaultLocation
        End If
        ' This runs after the label step, so its width of 513 or 661 is the one that stays.
        If Fkeys.Checked = False Then
            BD1.Width = 513
            BD1.FT1.Enabled = False
            BD1.FT2.Enabled = False
            BD1.FT3.Enabled = False
            BD1.FT4.Enabled = False
            BD1.FT5.Enabled = False
            BD1.FT6.Enabled = False
            BD1.FT7.Enabled = False
            BD1.FT8.Enabled = False
            BD1.FT9.Enabled = False
            BD1.FT10.Enabled = False
        Else
            BD1.Width = 661
            BD1.FT1.Enabled = True
            BD1.FT2.Enabled = True
            BD1.FT3.Enabled = True
            BD1.FT4.Enabled = True
            BD1.FT5.Enabled = True
            BD1.FT6.Enabled = True
            BD1.FT7.Enabled = True
            BD1.FT8.Enabled = True
            BD1.FT9.Enabled = True
            BD1.FT10.Enabled = True
        End If

        If ExFuncKey.Checked = True Then
            Call TTS.Show()

        Else
            Call TTS.Hide()

        End If

        ' The settings form hides and fenster picks the display. If HSD is checked, BD1 is hidden
        ' even when it was chosen, which leaves neither display shown for fenster 0.
        Call Me.Hide()
        If fenster = 0 Then
            BD1.Show()
            BD2.Hide()
        Else
            BD1.Hide()
            BD2.Show()
        End If
        If HSD.Checked = True Then

            BD1.Hide()
        End If

        ' Runs after Sprache.Text was set from the settings file, so the language lookup uses the
        ' saved choice.
        Call Loadregional()

        Call ErstWebStartup()


        ' Creates the speech voice through COM late binding.
        SAPI = CreateObject("SAPI.spvoice")
        ' When LinkOK is False, the settings form stays visible and BD1's key timer stays off.
        ' Otherwise the timers start and BD2 gets focus.
        If LinkOK = False Then
            Me.Visible = True
            BD1.Keytimer.Enabled = False
        Else
            Me.Visible = False

            BD1.Keytimer.Enabled = True
            Timer1.Enabled = True
            BD1.AkFenster = True
            BD2.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Loads the regional text table. The first line lists language names, and each later line
    ''' holds a key followed by one translation per language, all separated by semicolons.
    ''' </summary>
    Private Sub Loadregional()
        On Error Resume Next
        Dim aa As Integer
        ' A missing file makes FileLen fail, which is skipped, so aa stays 0. Both the missing
        ' case and an empty file call IniRegional before the open.
        aa = CInt(FileLen("iPD_Regional.txt"))
        If aa = 0 Then
            Call IniRegional()
        End If
        FileOpen(1, "iPD_Regional.txt", OpenMode.Input)
        Dim a As String
        Dim i, j As Integer
        Dim sx As String
        Dim sorig As String
        Dim sregional As Integer
        a = LineInput(1)
        Sprache.Items.Clear()
        sorig = a


        ' A field is taken only when its ";" is at position 3 or later. For example,
        ' "Default;English;Deutsch;" adds three items. A shorter field leaves a unchanged, so the
        ' remaining passes add nothing.
        For i = 0 To 9
            j = InStr(a, ";")
            If j > 2 Then
                sx = Mid(a, 1, j - 1)
                Sprache.Items.Add(sx)
                a = Mid(a, j + 1)
            End If
        Next

        a = sorig
        ' sregional becomes the index of Sprache.Text in the header, or stays 0 when there is no
        ' match.
        For i = 0 To 9
            j = InStr(a, ";")
            If j > 2 Then
                sx = Mid(a, 1, j - 1)
                If sx = Sprache.Text Then
                    sregional = i
                    Exit For
                End If
                a = Mid(a, j + 1)
            End If
        Next



        ' RegText rows start at 1. Column 0 holds the key and column 1 its translation, which
        ' defaults to the key itself.
        RegWoerter = 1
        ' The body reads a line before EOF is tested, so at least one row is always processed.
        Do
            a = LineInput(1)
            sx = a
            j = InStr(sx, ";")
            If j > 2 Then
                sx = Mid(sx, 1, j - 1)
                RegText(RegWoerter, 0) = sx
                RegText(RegWoerter, 1) = sx
                a = Mid(a, j + 1)
            End If

            ' Using the header above with "Deutsch" selected, sregional is 2. For the line
            ' "Hello;Hello;Hallo;", field 1 "Hello" is passed over and field 2 "Hallo" is stored.
            ' With sregional 0 nothing matches, and the key is kept as the translation.
            For i = 1 To 9
                j = InStr(a, ";")
                ' j is 0 when no ";" remains, and 1 when the next field is empty. Either one ends
                ' the scan for this line.
                If j < 2 Then Exit For
                If i = sregional Then
                    sx = Mid(a, 1, j - 1)
                    RegText(RegWoerter, 1) = sx
                    Exit For
                End If
                a = Mid(a, j + 1)
            Next

            ' After the loop, RegWoerter is one past the last row filled.
            RegWoerter = RegWoerter + 1
        Loop While EOF(1) = False

        FileClose(1)

    End Sub
End Class
