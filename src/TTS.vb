''' <summary>
''' The external function keys: keysets 3 to 5 of the phone, 30 buttons each, so keyset k, key n
''' is btnArray((k - 3) * 30 + n - 1), shown in three columns of ten per keyset.
''' </summary>
Public Class TTS

    Public btnArray(89) As Button

    Private Sub TTS_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        For i = 0 To 89
            btnArray(i) = New Button
            btnArray(i).Location = New Point(4 + (i \ 10) * 100, 4 + (i Mod 10) * 24)
            btnArray(i).Size = New Size(96, 22)
            Controls.Add(btnArray(i))
        Next
    End Sub

End Class
