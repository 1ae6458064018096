' Mirrors text, label, indicator and lamp updates onto two matching sets of form controls, BD1 and
' BD2, through one entry point driven by a job code and a line number. Each call first records
' speech text from certain lines, then applies the job, then scans BD1's CL indicators from CL6
' down to CL1 to pick the line text handed to TTSMonitor.Tag and TTStimer. Most text jobs write
' BD1 first and copy the result to BD2, so both show the same text; BD2 only differs where it uses
' the BD2C colour. Hidden line buffers live in BD1's Zeile Tag properties and are filled and shown
' by separate jobs, so callers must fill them before asking for them to be shown. Any exception is
' logged to a text file and swallowed.
Option Strict On
Imports System.Math
Imports System.Drawing.Color
Imports Microsoft.VisualBasic.FileIO
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The job argument selects the action and zeile selects the line; zeile is ignored by the
    ''' clear-all job and the whole-buffer jobs 12, 13 and 14. Job numbers with no branch, and line
    ''' numbers outside a branch's range, change nothing, but the trailing RegPointer copy and
    ''' indicator scan still run.
    ''' </summary>
    Private Sub WrDsp(ByVal Text As String, ByVal zeile As Integer, ByVal job As Integer)
        Try
            If zeile = 8 Then
                If Text = "Indirect dialing" Then
                    BD1.TTSMonitor.Tag = BD1.Zeile7.Text
                    TTStimer.Enabled = True
                End If
            End If

            ' This runs before the job is applied and whatever the job is, so even a clear request
            ' (job 9) that carries a Text argument replaces TTSline.
            If TTSIndirect = True And zeile = 7 Then TTSline = Text

            If TTSAnruf = True Then
                If zeile = 2 Then TTSline = Text
                If zeile = 3 Then TTSline += Text
            End If
            Select Case job
                ' Clears the texts of Zeile1 to Zeile10 and Lab1 to Lab7 on both sets. The Ncw
                ' text, the CL and Lamp colours and the Zeile Tag buffers are left as they are.
                Case 1
                    BD1.Zeile1.Text = ""
                    BD1.Lab1.Text = ""
                    BD1.Zeile2.Text = ""
                    BD1.Lab2.Text = ""
                    BD1.Zeile3.Text = ""
                    BD1.Lab3.Text = ""
                    BD1.Zeile4.Text = ""
                    BD1.Lab4.Text = ""
                    BD1.Zeile5.Text = ""
                    BD1.Lab5.Text = ""
                    BD1.Zeile6.Text = ""
                    BD1.Lab6.Text = ""
                    BD1.Zeile7.Text = ""
                    BD1.Lab7.Text = ""
                    BD1.Zeile8.Text = ""

                    BD2.Zeile1.Text = ""
                    BD2.Lab1.Text = ""
                    BD2.Zeile2.Text = ""
                    BD2.Lab2.Text = ""
                    BD2.Zeile3.Text = ""
                    BD2.Lab3.Text = ""
                    BD2.Zeile4.Text = ""
                    BD2.Lab4.Text = ""
                    BD2.Zeile5.Text = ""
                    BD2.Lab5.Text = ""
                    BD2.Zeile6.Text = ""
                    BD2.Lab6.Text = ""
                    BD2.Zeile7.Text = ""
                    BD2.Lab7.Text = ""
                    BD2.Zeile8.Text = ""

                    ' Zeile9 and Zeile10 are the targets of line numbers 11 and 12 in jobs 2 and
                    ' 8.
                    BD1.Zeile9.Text = ""
                    BD2.Zeile9.Text = ""
                    BD1.Zeile10.Text = ""
                    BD2.Zeile10.Text = ""

                Case 2
                    Call Regional(Text) 'does kanji check
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Text = Text
                            BD2.Zeile1.Text = BD1.Zeile1.Text
                        Case 2
                            BD1.Zeile2.Text = Text
                            BD2.Zeile2.Text = BD1.Zeile2.Text
                        Case 3
                            BD1.Zeile3.Text = Text
                            BD2.Zeile3.Text = BD1.Zeile3.Text
                        Case 4
                            BD1.Zeile4.Text = Text
                            BD2.Zeile4.Text = BD1.Zeile4.Text
                        Case 5
                            BD1.Zeile5.Text = Text
                            BD2.Zeile5.Text = BD1.Zeile5.Text
                        Case 6
                            BD1.Zeile6.Text = Text
                            BD2.Zeile6.Text = BD1.Zeile6.Text
                        Case 7
                            BD1.Zeile7.Text = Text
                            BD2.Zeile7.Text = BD1.Zeile7.Text
                        Case 8
                            BD1.Zeile8.Text = Text
                            BD2.Zeile8.Text = BD1.Zeile8.Text
                        ' Only "4" is rewritten, so it is shown as ">3" and played with C4.wav.
                        ' Other counts such as "5" are shown unchanged and play no sound.
                        Case 9 ' NCW on
                            If Text = "4" Then Text = ">3"
                            ' Nothing happens when the value is unchanged, so a repeated count
                            ' neither replays its sound nor rewrites Ncw. For example, sending "2"
                            ' twice plays C2.wav once.
                            If BD1.Ncw.Text <> Text Then
                                ' AudioPlayMode.WaitToComplete blocks this call until the wav file
                                ' ends, so Ncw on both sets is updated only after the sound has
                                ' played.
                                If TTSein.Checked = True Then
                                    Select Case Text
                                        ' A count of 1 also resets TTSDialOut, TTSDialoutCNT and
                                        ' the visible TTSMonitor text.
                                        Case "1"
                                            My.Computer.Audio.Play(TTSdirectory & "\C1.wav", AudioPlayMode.WaitToComplete)
                                            TTSDialOut = ""
                                            TTSDialoutCNT = 0
                                            BD1.TTSMonitor.Text = ""
                                        Case "2"
                                            My.Computer.Audio.Play(TTSdirectory & "\C2.wav", AudioPlayMode.WaitToComplete)
                                        Case "3"
                                            My.Computer.Audio.Play(TTSdirectory & "\C3.wav", AudioPlayMode.WaitToComplete)
                                        Case ">3"
                                            My.Computer.Audio.Play(TTSdirectory & "\C4.wav", AudioPlayMode.WaitToComplete)

                                    End Select
                                End If
                                BD1.Ncw.Text = Text
                                BD2.Ncw.Text = BD1.Ncw.Text
                            End If

                        Case 10
                        Case 11 ' clock
                            BD1.Zeile9.Text = Text
                            BD2.Zeile9.Text = BD1.Zeile9.Text
                        Case 12 ' Datum
                            BD1.Zeile10.Text = Text
                            BD2.Zeile10.Text = BD1.Zeile10.Text

                        Case Else
                    End Select

                ' Jobs 3 and 4 change nothing in this switch but still run the RegPointer copy and
                ' the indicator scan below.
                Case 3

                Case 4

                ' Turns one of CL1 to CL6 white on both sets. A white CL is passed over by the
                ' scan at the end.
                Case 5
                    Select Case zeile
                        Case 1
                            BD1.CL1.BackColor = White
                            BD2.CL1.BackColor = White
                        Case 2
                            BD1.CL2.BackColor = White
                            BD2.CL2.BackColor = White
                        Case 3
                            BD1.CL3.BackColor = White
                            BD2.CL3.BackColor = White
                        Case 4
                            BD1.CL4.BackColor = White
                            BD2.CL4.BackColor = White
                        Case 5
                            BD1.CL5.BackColor = White
                            BD2.CL5.BackColor = White
                        Case 6
                            BD1.CL6.BackColor = White
                            BD2.CL6.BackColor = White
                        Case Else
                    End Select

                ' Turns one CL black on BD1 and BD2C on BD2. Only BD1's colour is tested by the
                ' scan at the end, so this is what makes a line eligible for TTSMonitor.Tag.
                Case 6
                    Select Case zeile
                        Case 1
                            BD1.CL1.BackColor = Black
                            BD2.CL1.BackColor = BD2C
                        Case 2
                            BD1.CL2.BackColor = Black
                            BD2.CL2.BackColor = BD2C
                        Case 3
                            BD1.CL3.BackColor = Black
                            BD2.CL3.BackColor = BD2C
                        Case 4
                            BD1.CL4.BackColor = Black
                            BD2.CL4.BackColor = BD2C
                        Case 5
                            BD1.CL5.BackColor = Black
                            BD2.CL5.BackColor = BD2C
                        Case 6
                            BD1.CL6.BackColor = Black
                            BD2.CL6.BackColor = BD2C
                        Case Else
                    End Select

                ' rechtsb receives the new text and the line's current text. Its result, passed
                ' through CStr, replaces the line on BD1 and is then copied to BD2.
                Case 7 'right justified
                    Call Regional(Text) 'does kanji check
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Text = CStr(rechtsb(Text, BD1.Zeile1.Text))
                            BD2.Zeile1.Text = BD1.Zeile1.Text
                        Case 2
                            BD1.Zeile2.Text = CStr(rechtsb(Text, BD1.Zeile2.Text))
                            BD2.Zeile2.Text = BD1.Zeile2.Text
                        Case 3
                            BD1.Zeile3.Text = CStr(rechtsb(Text, BD1.Zeile3.Text))
                            BD2.Zeile3.Text = BD1.Zeile3.Text
                        Case 4
                            BD1.Zeile4.Text = CStr(rechtsb(Text, BD1.Zeile4.Text))
                            BD2.Zeile4.Text = BD1.Zeile4.Text
                        Case 5
                            BD1.Zeile5.Text = CStr(rechtsb(Text, BD1.Zeile5.Text))
                            BD2.Zeile5.Text = BD1.Zeile5.Text
                        Case 6
                            BD1.Zeile6.Text = CStr(rechtsb(Text, BD1.Zeile6.Text))
                            BD2.Zeile6.Text = BD1.Zeile6.Text
                        Case 7
                            BD1.Zeile7.Text = CStr(rechtsb(Text, BD1.Zeile7.Text))
                            BD2.Zeile7.Text = BD1.Zeile7.Text
                        Case 8
                            BD1.Zeile8.Text = CStr(rechtsb(Text, BD1.Zeile8.Text))
                            BD2.Zeile8.Text = BD1.Zeile8.Text
                        Case Else
                    End Select

                Case 8
                    Call Regional(Text) 'does kanji check
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Text += Text
                            BD2.Zeile1.Text = BD1.Zeile1.Text
                        Case 2
                            BD1.Zeile2.Text += Text
                            BD2.Zeile2.Text = BD1.Zeile2.Text
                        Case 3
                            BD1.Zeile3.Text += Text
                            BD2.Zeile3.Text = BD1.Zeile3.Text
                        Case 4
                            BD1.Zeile4.Text += Text
                            BD2.Zeile4.Text = BD1.Zeile4.Text
                        Case 5
                            BD1.Zeile5.Text += Text
                            BD2.Zeile5.Text = BD1.Zeile5.Text
                        Case 6
                            BD1.Zeile6.Text += Text
                            BD2.Zeile6.Text = BD1.Zeile6.Text
                        Case 7
                            BD1.Zeile7.Text += Text
                            BD2.Zeile7.Text = BD1.Zeile7.Text
                        Case 8
                            BD1.Zeile8.Text += Text
                            BD2.Zeile8.Text = BD1.Zeile8.Text

                        Case 11 ' display 9
                            BD1.Zeile9.Text += Text
                            BD2.Zeile9.Text = BD1.Zeile9.Text
                        Case 12 ' display 10
                            BD1.Zeile10.Text += Text
                            BD2.Zeile10.Text = BD1.Zeile10.Text

                        Case Else
                    End Select

                ' Clears one line from 1 to 8 on both sets without calling Regional. Lab labels
                ' and Tag buffers are untouched.
                Case 9
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Text = ""
                            BD2.Zeile1.Text = ""
                        Case 2
                            BD1.Zeile2.Text = ""
                            BD2.Zeile2.Text = ""
                        Case 3
                            BD1.Zeile3.Text = ""
                            BD2.Zeile3.Text = ""
                        Case 4
                            BD1.Zeile4.Text = ""
                            BD2.Zeile4.Text = ""
                        Case 5
                            BD1.Zeile5.Text = ""
                            BD2.Zeile5.Text = ""
                        Case 6
                            BD1.Zeile6.Text = ""
                            BD2.Zeile6.Text = ""
                        Case 7
                            BD1.Zeile7.Text = ""
                            BD2.Zeile7.Text = ""
                        Case 8
                            BD1.Zeile8.Text = ""
                            BD2.Zeile8.Text = ""
                        Case Else
                    End Select
                ' Stores text in one BD1 Zeile Tag without showing it. Nothing appears until job
                ' 11 copies the Tag to the line, and BD2 has no buffer of its own.
                Case 10
                    Call Regional(Text) 'does kanji check
                    ' Mid keeps at most the first 22 characters, so a 30-character text keeps
                    ' characters 1 to 22 and a shorter text is kept whole.
                    Text = Mid(Text, 1, 22)
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Tag = Text
                        Case 2
                            BD1.Zeile2.Tag = Text
                        Case 3
                            BD1.Zeile3.Tag = Text
                        Case 4
                            BD1.Zeile4.Tag = Text
                        Case 5
                            BD1.Zeile5.Tag = Text
                        Case 6
                            BD1.Zeile6.Tag = Text
                        Case 7
                            BD1.Zeile7.Tag = Text
                        Case 8
                            BD1.Zeile8.Tag = Text
                        Case Else
                    End Select
                ' Shows one line's buffered Tag on BD1 and copies it to BD2. CStr is required
                ' because Tag is an Object and Option Strict On forbids an implicit conversion.
                Case 11
                    Select Case zeile
                        Case 1
                            BD1.Zeile1.Text = CStr(BD1.Zeile1.Tag)
                            BD2.Zeile1.Text = BD1.Zeile1.Text
                        Case 2
                            BD1.Zeile2.Text = CStr(BD1.Zeile2.Tag)
                            BD2.Zeile2.Text = BD1.Zeile2.Text
                        Case 3
                            BD1.Zeile3.Text = CStr(BD1.Zeile3.Tag)
                            BD2.Zeile3.Text = BD1.Zeile3.Text
                        Case 4
                            BD1.Zeile4.Text = CStr(BD1.Zeile4.Tag)
                            BD2.Zeile4.Text = BD1.Zeile4.Text
                        Case 5
                            BD1.Zeile5.Text = CStr(BD1.Zeile5.Tag)
                            BD2.Zeile5.Text = BD1.Zeile5.Text
                        Case 6
                            BD1.Zeile6.Text = CStr(BD1.Zeile6.Tag)
                            BD2.Zeile6.Text = BD1.Zeile6.Text
                        Case 7
                            BD1.Zeile7.Text = CStr(BD1.Zeile7.Tag)
                            BD2.Zeile7.Text = BD1.Zeile7.Text
                        Case 8
                            BD1.Zeile8.Text = CStr(BD1.Zeile8.Tag)
                            BD2.Zeile8.Text = BD1.Zeile8.Text

                        Case Else
                    End Select
                ' Empties all eight Tag buffers without touching visible text, so a later job 11
                ' shows an empty line.
                Case 12
                    BD1.Zeile1.Tag = ""
                    BD1.Zeile2.Tag = ""
                    BD1.Zeile3.Tag = ""
                    BD1.Zeile4.Tag = ""
                    BD1.Zeile5.Tag = ""
                    BD1.Zeile6.Tag = ""
                    BD1.Zeile7.Tag = ""
                    BD1.Zeile8.Tag = ""

                Case 13
                    Call Regional(Text) 'does kanji check
                    BD1.Zeile2.Tag = Mid(Text, 1, 21)
                    BD1.Zeile3.Tag = Mid(Text, 22, 21)
                    BD1.Zeile4.Tag = Mid(Text, 43, 21)
                    BD1.Zeile5.Tag = Mid(Text, 64, 21)
                    BD1.Zeile6.Tag = Mid(Text, 85, 21)
                Case 14
                    Call Regional(Text) 'does kanji check
                    BD1.Zeile1.Tag = Mid(Text, 1, 21)
                    BD1.Zeile2.Tag = Mid(Text, 22, 21)
                    BD1.Zeile3.Tag = Mid(Text, 43, 21)
                    BD1.Zeile4.Tag = Mid(Text, 64, 21)
                    BD1.Zeile5.Tag = Mid(Text, 85, 21)
                ' Sets lamp 1 to 7 from Text. Exactly "off" turns it white on both sets; any other
                ' value turns it black on BD1 and BD2C on BD2.
                Case 15
                    Select Case zeile 'lights
                        Case 1
                            If Text = "off" Then
                                BD1.Lamp1.BackColor = White
                                BD2.Lamp1.BackColor = BD1.Lamp1.BackColor
                            Else
                                BD1.Lamp1.BackColor = Black
                                BD2.Lamp1.BackColor = BD2C
                            End If

                        Case 2
                            If Text = "off" Then
                                BD1.Lamp2.BackColor = White
                                BD2.Lamp2.BackColor = BD1.Lamp2.BackColor
                            Else
                                BD1.Lamp2.BackColor = Black
                                BD2.Lamp2.BackColor = BD2C
                            End If
                        Case 3
                            If Text = "off" Then
                                BD1.Lamp3.BackColor = White
                                BD2.Lamp3.BackColor = BD1.Lamp3.BackColor
                            Else
                                BD1.Lamp3.BackColor = Black
                                BD2.Lamp3.BackColor = BD2C
                            End If
                        Case 4
                            If Text = "off" Then
                                BD1.Lamp4.BackColor = White
                                BD2.Lamp4.BackColor = BD1.Lamp4.BackColor
                            Else
                                BD1.Lamp4.BackColor = Black
                                BD2.Lamp4.BackColor = BD2C
                            End If
                        Case 5
                            If Text = "off" Then
                                BD1.Lamp5.BackColor = White
                                BD2.Lamp5.BackColor = BD1.Lamp5.BackColor
                            Else
                                BD1.Lamp5.BackColor = Black
                                BD2.Lamp5.BackColor = BD2C
                            End If
                        Case 6
                            If Text = "off" Then
                                BD1.Lamp6.BackColor = White
                                BD2.Lamp6.BackColor = BD1.Lamp6.BackColor
                            Else
                                BD1.Lamp6.BackColor = Black
                                BD2.Lamp6.BackColor = BD2C
                            End If
                        Case 7
                            If Text = "off" Then
                                BD1.Lamp7.BackColor = White
                                BD2.Lamp7.BackColor = BD1.Lamp7.BackColor
                            Else
                                BD1.Lamp7.BackColor = Black
                                BD2.Lamp7.BackColor = BD2C
                            End If
                        Case Else
                    End Select

                Case 16
                    Text = Mid(Text, 1, 8)
                    Select Case zeile
                        Case 1
                            BD1.Lab1.Text = Text
                            BD2.Lab1.Text = BD1.Lab1.Text
                        Case 2
                            BD1.Lab2.Text = Text
                            BD2.Lab2.Text = BD1.Lab2.Text
                        Case 3
                            BD1.Lab3.Text = Text
                            BD2.Lab3.Text = BD1.Lab3.Text
                        Case 4
                            BD1.Lab4.Text = Text
                            BD2.Lab4.Text = BD1.Lab4.Text
                        Case 5
                            BD1.Lab5.Text = Text
                            BD2.Lab5.Text = BD1.Lab5.Text
                        Case 6
                            BD1.Lab6.Text = Text
                            BD2.Lab6.Text = BD1.Lab6.Text
                        Case 7
                            BD1.Lab7.Text = Text
                            BD2.Lab7.Text = BD1.Lab7.Text
                        Case Else
                    End Select
            End Select
            ' RegPointerMem follows RegPointer only while RegPointer is nonzero, so a zero leaves
            ' the last nonzero value in place.
            If RegPointer <> 0 Then
                If RegPointer <> RegPointerMem Then
                    RegPointerMem = RegPointer
                End If
            End If

            ' The scan runs after every job and checks CL6 first, down to CL1. The first black
            ' indicator on BD1 wins: its line text becomes TTSMonitor.Tag, TTStimer is enabled and
            ' the method returns. For example, with CL2 and CL5 black, Zeile5's text is queued; if
            ' no CL is black, the timer is not touched here.
            If BD1.CL6.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile6.Text
                TTStimer.Enabled = True
                Exit Sub
            End If
            If BD1.CL5.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile5.Text
                TTStimer.Enabled = True
                Exit Sub
            End If

            If BD1.CL4.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile4.Text
                TTStimer.Enabled = True
                Exit Sub
            End If
            If BD1.CL3.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile3.Text
                TTStimer.Enabled = True
                Exit Sub
            End If
            If BD1.CL2.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile2.Text
                ' Myhold is consumed once. The first scan that reaches CL2 or CL1 while it is set
                ' queues an empty Tag instead of the line text and clears the flag, yet still
                ' enables the timer.
                If Myhold = True Then
                    Myhold = False
                    BD1.TTSMonitor.Tag = ""
                End If
                TTStimer.Enabled = True
                Exit Sub
            End If
            If BD1.CL1.BackColor = Black Then
                BD1.TTSMonitor.Tag = BD1.Zeile1.Text
                If Myhold = True Then
                    Myhold = False
                    BD1.TTSMonitor.Tag = ""
                End If
                TTStimer.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
            ' Inside a Catch block VB fills Err from the caught exception. The error is written to
            ' the log and not rethrown, so both display sets can be left partly updated.
            If Err.Number <> 0 Then
                ' The relative file name resolves against the process's current directory. File
                ' number 99 is opened, written and closed within these three lines, so FileOpen
                ' fails if that number is already open elsewhere.
                FileOpen(99, "iPD_Log.txt", OpenMode.Append)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in WrDsp>")
                FileClose(99)
            End If
        End Try
    End Sub
End Class
