' Settings chosen on this form (colors, display mode, key count, always-on-top, speech folder) are
' written as one value per line to iPDKonf.txt, then KonfigLoad runs and BD1.Konfig.Tag is
' cleared. Escape_Click takes the same two closing steps without writing anything. Timers drive
' the running display: GSPDauer counts call seconds into both GZeit labels, and TTStimer copies
' new text from BD1.TTSMonitor.Tag into TTSDialOut. TTSplayer then speaks TTSDialOut through SAPI
' or plays wav files from TTSdirectory, with TTSDialoutCNT shared by both TTS timers as the
' position already spoken. Caught errors are appended to iPD_Log.txt.
Imports System.IO
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until something assigns it; TTSplayer_Tick calls speak on it through late
    ''' binding, so a call while it is Nothing throws and is logged by that method's Catch.
    ''' </summary>
    Public Shared SAPI As Object

    ''' <summary>
    ''' Replaces text in place with the first non-empty replacement whose key matches, and records
    ''' that row in RegPointer; rows run 1 to RegWoerter, so row 0 is never checked.
    ''' </summary>
    Private Sub Regional(ByRef text As String)
        Try
            Dim x As Integer
            For x = 1 To RegWoerter
                ' The match ignores case: text "abc" matches RegText(2,0) "ABC", and if
                ' RegText(2,1) is "xyz" then text becomes "xyz" and RegPointer becomes 2.
                If UCase(text) = UCase(RegText(x, 0)) Then
                    ' A matching row with an empty replacement is passed over and the search
                    ' continues; with no usable match, text and RegPointer are left unchanged.
                    If RegText(x, 1) <> "" Then
                        text = RegText(x, 1)
                        RegPointer = x
                        Exit For
                    End If
                End If
            Next x
        Catch ex As Exception
            If Err.Number <> 0 Then
                ' Log writes use file number 99, opened in append mode and closed again each time,
                ' so no log handle stays open between errors.
                FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
                PrintLine(99, Now() & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in Regional>")
                FileClose(99)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes every setting to iPDKonf.txt, overwriting the old file.
    ''' </summary>
    Private Sub ExitAndStart_Click(sender As System.Object, e As System.EventArgs) Handles ExitAndStart.Click
        ' With On Error Resume Next, each later statement still runs when one write fails.
        On Error Resume Next
        ' File number 1 is also used by WriteTrace; closing it first keeps FileOpen from failing
        ' because that number is still open.
        FileClose(1)
        ' The line order is the file's only structure: each setting is known by its position, and
        ' checkboxes are stored as "1" or "0".
        FileOpen(1, "iPDKonf.txt", OpenMode.Output)
        PrintLine(1, IPadresse.Text)
        If Popup.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        ' This flag is inverted: a checked Display0 is written as "0".
        If Display0.Checked Then
            PrintLine(1, "0")
        Else
            PrintLine(1, "1")
        End If
        If Label.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        ' The three color fields hold ARGB integers as text, set by the color dialogs or by
        ' DB2Reset_Click.
        PrintLine(1, FarbeFC)
        PrintLine(1, FarbeBC)
        PrintLine(1, FarbeC)
        If Keymap.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        PrintLine(1, PhoneUser.Text)
        PrintLine(1, PhonePw.Text)
        If ShowTrace.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        PrintLine(1, Sprache.Text)
        If ImmerImVG.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        If AllwaysLeftUp.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        If Fkeys.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        If ExFuncKey.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        If HSD.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        ' 30 is written unless 60 or 90 is checked, also on a first start where none of the three
        ' is, so the key-count line is always there.
        If Not (keys60.Checked Or keys90.Checked) Then
            PrintLine(1, "30")
        End If
        If keys60.Checked Then
            PrintLine(1, "60")
        End If
        If keys90.Checked Then
            PrintLine(1, "90")
        End If
        If TTSein.Checked Then
            PrintLine(1, "1")
        Else
            PrintLine(1, "0")
        End If
        PrintLine(1, PathTTS.Text)
        PrintLine(1, ownWQ.Text)
        ' The file is closed before KonfigLoad runs, so everything written above is on disk by
        ' then.
        FileClose(1)
        KonfigLoad()
        BD1.Konfig.Tag = ""
    End Sub
    Private Sub ResetDSP_Click(sender As System.Object, e As System.EventArgs) Handles ResetDSP.Click
        ' Timer1 saves only the last moved window, so it saves each one before the next moves.
        BD1.Location = New Point(100, 100)
        Timer1_Tick(Timer1, e)
        BD2.Location = New Point(100, 100)
        Timer1_Tick(Timer1, e)
        TTS.Location = New Point(100, 100)
    End Sub
    Private Sub DB2Cursor_Click(sender As System.Object, e As System.EventArgs) Handles DB2Cursor.Click
        ' The dialog opens on the preview's current color; on Cancel nothing changes.
        Dim dlgColor As New System.Windows.Forms.ColorDialog()
        dlgColor.AllowFullOpen = True
        dlgColor.Color = Ctest.BackColor
        If (dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Ctest.BackColor = dlgColor.Color
            ' On OK the same color goes to the preview control, to BD2C, and as an ARGB number to
            ' FarbeC, which ExitAndStart_Click writes out.
            BD2C = dlgColor.Color()
            FarbeC = BD2C.ToArgb
        End If
    End Sub
    Private Sub DB2Reset_Click(sender As System.Object, e As System.EventArgs) Handles DB2Reset.Click
        Ctest.BackColor = Color.Black
        ' These strings are the ToArgb values of the colors set beside them: Black gives -16777216
        ' and White gives -1. BD2C, BD2FC and BD2BC are not changed here.
        FarbeC = "-16777216"
        DB2Sample.ForeColor = Color.Black
        FarbeFC = "-16777216"
        DB2Sample.BackColor = Color.White
        FarbeBC = "-1"
    End Sub
    Private Sub DB2Forecolor_Click(sender As System.Object, e As System.EventArgs) Handles DB2Forecolor.Click
        Dim dlgColor As New System.Windows.Forms.ColorDialog()


        dlgColor.AllowFullOpen = True

        ' Sets the initial color select to the current text color,
        ' and updates the text color if the user clicks OK
        dlgColor.Color = DB2Sample.ForeColor
        If (dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            DB2Sample.ForeColor = dlgColor.Color
            ' As with the cursor color, the choice is kept both as a Color in BD2FC and as an ARGB
            ' string in FarbeFC.
            BD2FC = dlgColor.Color()
            FarbeFC = BD2FC.ToArgb
        End If
    End Sub
    Private Sub DB2Backcolor_Click(sender As System.Object, e As System.EventArgs) Handles DB2Backcolor.Click
        Dim dlgColor As New System.Windows.Forms.ColorDialog()


        dlgColor.AllowFullOpen = True
        dlgColor.Color = DB2Sample.BackColor
        If (dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' The background color follows the same pattern, into BD2BC and FarbeBC.
            DB2Sample.BackColor = dlgColor.Color
            BD2BC = dlgColor.Color()
            FarbeBC = BD2BC.ToArgb
        End If
    End Sub
    ''' <summary>
    ''' With Display0, Panel1 is locked and the Popup option becomes available.
    ''' </summary>
    Private Sub Display0_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Display0.CheckedChanged
        Panel1.Enabled = False
        Popup.Enabled = True
    End Sub

    Private Sub Display1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Display1.CheckedChanged
        ' Display1 unlocks Panel1 and forces Popup off, so Popup can only be saved as "1" together
        ' with Display0.
        Panel1.Enabled = True
        Popup.Checked = False
        Popup.Enabled = False
    End Sub
    ''' <summary>
    ''' The TTS window shows as many of its keys as the key count chosen here.
    ''' </summary>
    Private Sub keys_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles keys30.CheckedChanged, keys60.CheckedChanged, keys90.CheckedChanged
        Dim i As Integer
        For i = 0 To 89
            ' The first 30 keys are always shown. keys60 adds indexes 30 to 59, and keys90 shows
            ' all 90, so TTS.btnArray needs at least 90 entries. The state is rebuilt from the
            ' current checks, so it makes no difference which of the three events fired.
            TTS.btnArray(i).Visible = i < 30 Or (i < 60 And keys60.Checked) Or keys90.Checked
        Next
    End Sub

    Private Sub ImmerImVG_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ImmerImVG.CheckedChanged
        ' Both display windows follow the one checkbox.
        BD1.TopMost = ImmerImVG.Checked
        BD2.TopMost = ImmerImVG.Checked
    End Sub

    ''' <summary>
    ''' Counts the call duration each second while the phone is not idle; Gz is set to 0 on idle
    ''' and when a call is connected.
    ''' </summary>
    Private Sub GSPDauer_Tick(sender As System.Object, e As System.EventArgs) Handles GSPDauer.Tick
        ' Nothing counts unless BD1.Gtimer is 1, so the displayed time stays frozen otherwise.
        If BD1.Gtimer = 1 Then
            Gz = Gz + 1
            ' Gz holds seconds: 125 gives "02:05" through integer division and Mod. From 100
            ' minutes on the minute part grows to three digits, so 6000 gives "100:00".
            BD1.GZeit.Text = Format(Gz \ 60, "00") & ":" & Format(Gz Mod 60, "00")
            BD2.GZeit.Text = BD1.GZeit.Text
        End If
    End Sub

    ''' <summary>
    ''' Turns tracing on and writes the first trace file, numbered 1, at once.
    ''' </summary>
    Public Sub TraceON()
        TraceFlag = True
        WriteTrace(1)
    End Sub
    ''' <summary>
    ''' Shows the screen number on both displays and saves DeltaXML to a file named after that
    ''' number.
    ''' </summary>
    Private Sub WriteTrace(screen As Integer)
        Try
            BD1.DspCNT.Text = Str(screen)
            BD2.DspCNT.Text = BD1.DspCNT.Text
            ' Everything up to the first ">" is cut off and a fresh XML declaration is put in
            ' front. DeltaXML itself is changed, so a later call cuts off that declaration and
            ' adds it again. Text with no ">" is written as it is.
            Dim letztesXML As Integer = InStr(DeltaXML, ">")
            If letztesXML > 0 Then
                DeltaXML = Mid(DeltaXML, letztesXML + 1)
                DeltaXML = "<?xml version=""1.0"" encoding=""iso-8859-1""?>" & DeltaXML
            End If
            ' Str gives positive numbers a leading space, and LTrim only trims the start of the
            ' whole name, so screen 1 at second 7 gives "iPD_TrDis1_ 7.xml". The same screen
            ' within the same second overwrites the earlier file.
            FileOpen(1, "iPD_TrDis" & LTrim(Str(screen) & "_" & Str(Second(Now)) & ".xml"), OpenMode.Output)
            Print(1, DeltaXML)
            FileClose(1)
            ' Tracing turns itself off once the screen number passes 98.
            If screen > 98 Then
                TraceFlag = False
            End If
        Catch ex As Exception
            FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
            PrintLine(99, Now() & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in WriteTrace>")
            FileClose(99)
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Escape_Click(sender As System.Object, e As System.EventArgs) Handles Escape.Click
        ' Unlike ExitAndStart_Click, nothing is written before KonfigLoad runs.
        KonfigLoad()
        BD1.Konfig.Tag = ""
    End Sub

    ''' <summary>
    ''' Runs once per enable, because it disables itself at the end. It copies new text from
    ''' TTSMonitor.Tag into TTSMonitor.Text and TTSDialOut.
    ''' </summary>
    Private Sub TTStimer_Tick(sender As System.Object, e As System.EventArgs) Handles TTStimer.Tick
        ' With TTSein unchecked the Tag is left as it is, and it is only handled after TTSein is
        ' checked.
        If TTSein.Checked Then
            If BD1.TTSMonitor.Tag <> "" Then
                If BD1.TTSMonitor.Tag <> BD1.TTSMonitor.Text Then
                    BD1.TTSMonitor.Text = BD1.TTSMonitor.Tag
                    If TTSDialOut <> BD1.TTSMonitor.Text Then
                        If Len(TTSDialOut) <> 0 Then
                            ' The spoken position survives only when the new text continues the
                            ' old one: old "12" and new "123" keep TTSDialoutCNT, while new "345"
                            ' resets it to 0.
                            If Mid(BD1.TTSMonitor.Text, 1, Len(TTSDialOut)) <> TTSDialOut Then
                                TTSDialoutCNT = 0
                            End If
                        Else
                            TTSDialoutCNT = 0
                        End If
                        TTSDialOut = BD1.TTSMonitor.Text
                    End If
                End If
                ' Clearing the Tag keeps the same value from being handled twice.
                BD1.TTSMonitor.Tag = ""
            End If
        End If
        TTStimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Each tick speaks or plays part of TTSDialOut. TTSDialoutCNT marks how far it has got, and
    ''' Len + 1 marks the text as fully spoken.
    ''' </summary>
    Private Sub TTSplayer_Tick(sender As System.Object, e As System.EventArgs) Handles TTSplayer.Tick
        Dim x As Integer
        Dim a As Integer
        Try
            If TTSDialOut <> "" Then
                If TTSCalls Then
                    ' The loop stops at the first digit character (ASCII 48 to 57); with no digit,
                    ' x ends at Len + 1.
                    For x = 1 To Len(TTSDialOut)
                        If Asc(Mid(TTSDialOut, x, 1)) > 47 And Asc(Mid(TTSDialOut, x, 1)) < 58 Then
                            Exit For
                        End If
                    Next x
                    ' A caller name needs at least two characters before the first digit. "Anna
                    ' 123" gives x = 6 and speaks "Anna ", and text with no digit is spoken whole.
                    ' Exit Sub then skips the rest of this tick.
                    If x > 2 Then
                        If Len(TTSDialOut) > TTSDialoutCNT Then
                            Satz = Mid(TTSDialOut, 1, x - 1)
                            SAPI.speak(Satz)
                            TTSDialoutCNT = Len(TTSDialOut) + 1
                            Exit Sub
                        End If
                    End If
                End If
                If TTSDir = False Then
                    ' These exact names play in the background and clear TTSDialOut, so the next
                    ' tick does nothing until new text arrives.
                    Select Case TTSDialOut
                        Case "idle.wav"
                            My.Computer.Audio.Play(TTSdirectory & "\idle.wav", AudioPlayMode.Background)
                            TTSDialOut = ""
                        Case "C1.wav"
                            My.Computer.Audio.Play(TTSdirectory & "\C1.wav", AudioPlayMode.Background)
                            TTSDialOut = ""
                        Case "C2.wav"
                            My.Computer.Audio.Play(TTSdirectory & "\C2.wav", AudioPlayMode.Background)
                            TTSDialOut = ""
                        Case "C3.wav"
                            My.Computer.Audio.Play(TTSdirectory & "\C3.wav", AudioPlayMode.Background)
                            TTSDialOut = ""
                        Case "C4.wav"
                            My.Computer.Audio.Play(TTSdirectory & "\C4.wav", AudioPlayMode.Background)
                            TTSDialOut = ""
                        Case Else
                            ' Words are played only once for each new text. LastItem keeps them
                            ' from being played again on every tick.
                            If LastItem <> TTSDialOut Then
                                LastItem = TTSDialOut
                                LNib = ""
                                For a = 1 To Len(TTSDialOut)
                                    TTSLastexpr = UCase(Mid(TTSDialOut, a, 1))
                                    If TTSLastexpr <> "" Then
                                        ' A word is played only when a space ends it. In "CALL
                                        ' FROM 123", CALL.wav and FROM.wav are tried, but "123" at
                                        ' the end is not.
                                        If Asc(TTSLastexpr) = 32 Then
                                            If LNib <> "" Then
                                                If File.Exists(TTSdirectory & "\" & LNib & ".wav") = True Then
                                                    My.Computer.Audio.Play(TTSdirectory & "\" & LNib & ".wav", AudioPlayMode.WaitToComplete)
                                                    ' Once any word file has played, the counter reaches
                                                    ' the text length, so the digit step below has
                                                    ' nothing left to speak.
                                                    TTSDialoutCNT = Len(TTSDialOut)
                                                End If
                                            End If
                                            LNib = ""
                                        Else
                                            LNib = LNib & TTSLastexpr
                                        End If
                                    End If
                                Next a
                            End If
                            ' Moves TTSDialoutCNT forward one character at a time until it lands
                            ' on a digit or the loop ends. Any character that is not a digit is
                            ' skipped without sound.
                            If Len(TTSDialOut) > TTSDialoutCNT Then
                                For a = 1 To Len(TTSDialoutCNT)
                                    TTSDialoutCNT = TTSDialoutCNT + 1
                                    TTSLastexpr = UCase(Mid(TTSDialOut, TTSDialoutCNT, 1))

                                    If Asc(TTSLastexpr) < 58 And Asc(TTSLastexpr) > 47 Then
                                        Exit For
                                    End If
                                Next a
                                TTSBuchst = ""
                                ' At most one digit file plays per tick, and it plays to the end,
                                ' so a number is read out one digit per timer tick.
                                Select Case Asc(TTSLastexpr)
                                    Case 48
                                        My.Computer.Audio.Play(TTSdirectory & "\0.wav", AudioPlayMode.WaitToComplete)
                                    Case 49
                                        My.Computer.Audio.Play(TTSdirectory & "\1.wav", AudioPlayMode.WaitToComplete)
                                    Case 50
                                        My.Computer.Audio.Play(TTSdirectory & "\2.wav", AudioPlayMode.WaitToComplete)
                                    Case 51
                                        My.Computer.Audio.Play(TTSdirectory & "\3.wav", AudioPlayMode.WaitToComplete)
                                    Case 52
                                        My.Computer.Audio.Play(TTSdirectory & "\4.wav", AudioPlayMode.WaitToComplete)
                                    Case 53
                                        My.Computer.Audio.Play(TTSdirectory & "\5.wav", AudioPlayMode.WaitToComplete)
                                    Case 54
                                        My.Computer.Audio.Play(TTSdirectory & "\6.wav", AudioPlayMode.WaitToComplete)
                                    Case 55
                                        My.Computer.Audio.Play(TTSdirectory & "\7.wav", AudioPlayMode.WaitToComplete)
                                    Case 56
                                        My.Computer.Audio.Play(TTSdirectory & "\8.wav", AudioPlayMode.WaitToComplete)
                                    Case 57
                                        My.Computer.Audio.Play(TTSdirectory & "\9.wav", AudioPlayMode.WaitToComplete)
                                End Select
                            End If
                    End Select
                Else
                    ' In this mode the whole text goes to SAPI at once, and only when it has not
                    ' been spoken yet.
                    If Len(TTSDialOut) > TTSDialoutCNT Then
                        SAPI.speak(TTSDialOut)
                        TTSDialoutCNT = Len(TTSDialOut) + 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' The log line includes the character being handled when the error occurred.
            FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
            PrintLine(99, Now() & " Event:" & Str(Err.Number) & " " & Err.Description & " <Error in Player with expression: " & TTSLastexpr & " >")
            FileClose(99)
        End Try
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub TTSbut_Click(sender As System.Object, e As System.EventArgs) Handles TTSbut.Click
        Try
            ' Choosing a folder only fills PathTTS; it reaches the config file when
            ' ExitAndStart_Click writes that line. A failing dialog is ignored.
            FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
            FolderBrowserDialog1.ShowNewFolderButton = False
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then PathTTS.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As Exception

        End Try

    End Sub


End Class
