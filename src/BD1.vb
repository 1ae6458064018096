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

End Class
