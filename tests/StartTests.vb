''' <summary>
''' Starts the program with a default configuration and checks that only BD1 is visible. It then
''' sends the phone an idle screen with the number changed to 777, polls once, and expects BD1's
''' lines to show that number, the idle state and the call counts.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub KonfigLoadLogsInShowsTheChosenWindowAndFollowsThePhone()
        Start(Konf())
        Assert.True(OnUI(Function() Forms.BD1.Visible AndAlso Not Forms.BD2.Visible))

        Phone(Screen("idle.xml").Replace("e164=""201""", "e164=""777"""))
        Poll()

        Assert.Equal("Anna              777", OnUI(Function() Forms.BD1.Zeile1.Text))
        Assert.Equal("Idle", OnUI(Function() Forms.BD1.Zeile8.Text))
        Assert.Equal("Calls 2 CB 1", OnUI(Function() Forms.BD1.Zeile5.Text))
    End Sub

End Class
