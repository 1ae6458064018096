''' <summary>
''' The large display, in the colours chosen in setup. BigDisp mirrors every line of BD1 onto it.
''' </summary>
Public Class BD2

    Private Sub TraceButton_Click(sender As Object, e As System.EventArgs) Handles TraceButton.Click
        BigDisp.TraceON()
    End Sub

    ''' <summary>
    ''' Timer1 saves the new position to iPDDisp1Pos.txt on its next tick.
    ''' </summary>
    Private Sub BD2_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        BigDisp.Timer1.Tag = "2"
    End Sub

End Class
