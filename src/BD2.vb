''' <summary>
''' The large display, in the colours chosen in setup. BigDisp mirrors every line of BD1 onto it.
''' </summary>
Public Class BD2

End Class
