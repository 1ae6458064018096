' A timer drives a polling loop for the display windows BD1 and BD2. On each tick it saves any
' window position flagged through Timer1.Tag, refreshes the clock once per minute and may minimize
' BD1 after idle ticks. While LinkOK holds, it fetches the phone's page with Basic credentials and
' passes changed content to Mencoding. TimerRekur keeps ticks from overlapping. Load logs start-up
' and either prompts for a first configuration or calls KonfigLoad, and closing the form logs and
' ends the process.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Threading
Imports System.ComponentModel


Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form


    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' TimerRekur blocks re-entry, because Application.DoEvents below can dispatch another Tick
        ' while a request is running; the flag is cleared at the end of the Try or in the error
        ' path.
        If TimerRekur = True Then Exit Sub
        TimerRekur = True
        Dim objResponse As System.Net.HttpWebResponse = Nothing
        Dim req As System.Net.WebRequest
        Dim Daten As String
        Dim mystream As Stream
        Dim cred As System.Net.CredentialCache
        Dim Creds As System.Net.NetworkCredential
        Dim Reader As StreamReader

        Try
            ' Tag values "1", "2" and "3" ask for the position of BD1, BD2 or TTS to be written to
            ' its own file as two lines, X then Y; when AllwaysLeftUp is checked, both displays
            ' are moved to (1,1) instead.
            If Timer1.Tag = "1" Then
                Timer1.Tag = ""
                If AllwaysLeftUp.Checked Then
                    BD1.Location = New Point(1, 1)
                    BD2.Location = New Point(1, 1)
                Else
                    ' File number 88 is closed first so that FileOpen does not find it still open.
                    FileClose(88)
                    FileOpen(88, "iPDDisp0Pos.txt", OpenMode.Output)
                    PrintLine(88, Str(BD1.Location.X))
                    PrintLine(88, Str(BD1.Location.Y))
                    FileClose(88)
                End If
            End If

            If Timer1.Tag = "2" Then
                If AllwaysLeftUp.Checked Then
                    BD1.Location = New Point(1, 1)
                    BD2.Location = New Point(1, 1)
                Else
                    Timer1.Tag = ""
                    FileClose(88)
                    FileOpen(88, "iPDDisp1Pos.txt", OpenMode.Output)
                    PrintLine(88, Str(BD2.Location.X))
                    PrintLine(88, Str(BD2.Location.Y))
                    FileClose(88)
                End If
            End If

            If Timer1.Tag = "3" Then
                Timer1.Tag = ""
                FileClose(88)
                FileOpen(88, "iPDTTS.txt", OpenMode.Output)
                PrintLine(88, Str(TTS.Location.X))
                PrintLine(88, Str(TTS.Location.Y))
                FileClose(88)
            End If

            ' Zeit.Tag holds the minute last shown, so the texts change only when the minute
            ' changes: at 10:05 Tag becomes 5, and the next update comes at 10:06.
            If BD1.Zeit.Tag <> Minute(Now()) Then
                BD1.Zeit.Tag = Minute(Now)
                ' The clock shows HH:mm and the date dd.MM.yy, whatever the regional format.
                BD1.Zeit.Text = Format(Now, "HH:mm")
                BD1.Datum.Text = Format(Now, "dd.MM.yy")
                BD2.Datum.Text = BD1.Datum.Text
                BD2.Zeit.Text = BD1.Zeit.Text
            End If

            'Popup <==> Minimize support (only if phone IDLE in Keypad was detected)
            If Popup.Checked = True And PhIdle = True Then
                ' popdelay counts idle ticks; on the 31st it goes back to 0 and BD1 is minimized
                ' if Display0 is checked.
                popdelay = popdelay + 1
                If popdelay > 30 Then
                    popdelay = 0
                    If Display0.Checked = True Then BD1.WindowState = FormWindowState.Minimized
                End If
            End If

            If LinkOK = True Then
                ' The credentials are rebuilt each tick from the user and password boxes, so edits
                ' take effect on the next poll.
                Creds = New System.Net.NetworkCredential(PhoneUser.Text, PhonePw.Text, "")
                cred = New System.Net.CredentialCache
                cred.Add(New System.Uri(MeineAdresse), "Basic", Creds)

                'Login auf Phone
                req = System.Net.WebRequest.Create(MeineAdresse)
                req.Credentials = cred
                objResponse = CType(req.GetResponse, System.Net.HttpWebResponse)

                'Datenquelle lesen
                mystream = objResponse.GetResponseStream
                Reader = New StreamReader(mystream)

                Daten = Reader.ReadToEnd()
                Application.DoEvents()
                ' Only a change in the page text leads to decoding, and DeltaXML keeps the last
                ' reply for the next comparison.
                If DeltaXML <> Daten Then
                    DeltaXML = Daten
                    sQ1 = String.Copy(DeltaXML)
                    If TraceFlag = True Then
                        ' The trace number is the value shown in DspCNT plus one; afterwards
                        ' DeltaXML is restored from sQ1, so Mencoding always sees the text as
                        ' received.
                        WriteTrace(Val(BD1.DspCNT.Text) + 1)
                        DeltaXML = String.Copy(sQ1)
                    End If
                    Mencoding()
                End If
                objResponse.Close()
                mystream.Close()
                Reader.Close()
            End If


            ' LoopCnt goes back to 0 after passing 1,000,000 and is written into each error log
            ' line.
            LoopCnt = LoopCnt + 1
            If LoopCnt > 1000000 Then LoopCnt = 0

            TimerRekur = False
        Catch ex As Exception
            ' A reply that fails while it is read is closed too, so its connection is freed.
            If Not objResponse Is Nothing Then objResponse.Close()
            ' Error 5 is treated as a lost connection: the user is warned, LinkOK stops further
            ' polling and this configuration form is shown.
            If Err.Number <> 0 Then
                If Err.Number = 5 Then
                    MsgBox("connection to phone failed during communication - please check plug, IP-adress, phone user and phone password", MsgBoxStyle.OkOnly, "Warning - NO LOGIN")
                    LinkOK = False
                    Me.Show()
                End If
                FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in Timer1Tick> LoopCnt=" & Str(LoopCnt))
                FileClose(99)
                ' The timer is re-enabled and TimerRekur cleared so polling resumes on the next
                ' tick.
                Timer1.Enabled = True
                TimerRekur = False
            End If
        End Try
    End Sub

    Private Sub BigDisp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' KonfigFenster is true only while this configuration form is the active window.
        BD1.KonfigFenster = True

    End Sub
    Private Sub BigDisp_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        BD1.KonfigFenster = False
    End Sub

    Private Sub BigDisp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Log lines are appended with a timestamp to iPD_Log.txt, the file that Load and the tick
        ' error path also write.
        FileClose(99)
        FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
        PrintLine(99, Now & " Event: <application stopped manually in config>")
        FileClose(99)
        End
    End Sub

    Private Sub BigDisp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are skipped during start-up; if iPDKonf.txt is missing, FileLen fails, L stays 0
        ' and the first-start prompt appears.
        On Error Resume Next
        Dim L As Long
        sQ1 = ""
        WrDsp("", 0, 1)
        FileClose(99)
        FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
        PrintLine(99, Now & " Event: <application start-up>")
        FileClose(99)
        BD1.Text = "pelvovo Desktop Display v3.0 RC3"
        BD2.Text = BD1.Text
        debugFlag = False
        ' A length of zero means no configuration has been saved yet.
        L = FileLen("iPDKonf.txt")
        If L = 0 Then
            MsgBox("Welcome to the pelvovo PhoneDesktop utility. Please enter the IP address and user/password of your IP-Phone!", MsgBoxStyle.OkOnly, "First Start-up")
            Me.Show()
        Else
            KonfigLoad()
        End If
    End Sub

End Class
