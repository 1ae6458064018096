''' <summary>
''' Keeps BD1.Helpfenster True while this form is shown or active and sets it False when it is
''' deactivated; ShowWithoutActivation lets it appear without taking focus from the active window.
''' </summary>
Public Class KebLO

    Private Sub KebLO_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        BD1.Helpfenster = True
    End Sub

    Private Sub KebLO_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        BD1.Helpfenster = False
    End Sub

    Private Sub KebLO_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        BD1.Helpfenster = True
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
