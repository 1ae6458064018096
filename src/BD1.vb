''' <summary>
''' The small display. BigDisp writes the phone's screen onto its lines, lights and keys.
''' </summary>
Public Class BD1

    ''' <summary>
    ''' Set by the setup and help windows while they are active, and by KonfigLoad once the phone is
    ''' reached; Gtimer is 1 while the phone is not idle; Sitzung is the open SOAP session, if any.
    ''' </summary>
    Public AkFenster As Boolean
    Public KonfigFenster As Boolean
    Public Helpfenster As Boolean
    Public Gtimer As Integer
    Public Sitzung As Integer
    Public PhonePoll As New phone600.Phone

    Public Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' Opens the setup; "Exit and SAVE" and "Exit (Esc)" set the Tag back to "".
    ''' </summary>
    Private Sub Konfig_Click(sender As Object, e As System.EventArgs) Handles Konfig.Click
        Konfig.Tag = "1"
        BigDisp.Show()
    End Sub

    Private Sub TraceButton_Click(sender As Object, e As System.EventArgs) Handles TraceButton.Click
        BigDisp.TraceON()
    End Sub

    ''' <summary>
    ''' Timer1 saves the new position to iPDDisp0Pos.txt on its next tick.
    ''' </summary>
    Private Sub BD1_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        BigDisp.Timer1.Tag = "1"
    End Sub

End Class
