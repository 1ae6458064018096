' Adds a shared two-column string table to the BigDisp form.
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bounds are inclusive, so this is 101 rows by two columns.
    ''' </summary>
    Public Shared RegText(100, 1) As String
End Class
