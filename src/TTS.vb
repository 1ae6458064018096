''' <summary>
''' The external function keys: keysets 3 to 5 of the phone, 30 buttons each, so keyset k, key n
''' is btnArray((k - 3) * 30 + n - 1), shown in three columns of ten per keyset.
''' </summary>
Public Class TTS

    Public btnArray(89) As Button

    Public Sub New()
        InitializeComponent()
        Dim i As Integer
        For i = 0 To 89
            btnArray(i) = New Button
            btnArray(i).Location = New Point(4 + (i \ 10) * 100, 4 + (i Mod 10) * 24)
            btnArray(i).Size = New Size(96, 22)
            Controls.Add(btnArray(i))
        Next
    End Sub

    ''' <summary>
    ''' Timer1 saves the new position to iPDTTS.txt on its next tick.
    ''' </summary>
    Private Sub TTS_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        BigDisp.Timer1.Tag = "3"
    End Sub

End Class
