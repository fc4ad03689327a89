''' <summary>
''' Starts the program through the shared test environment and checks that its main window opens and
''' shows today's day name.
''' </summary>
Public Class ShellTests

    <Fact>
    Public Sub ProgramStartsToItsMainWindow()
        Dim main As Frm_Main = Program()
        Assert.True(WaitFor(Function() main.Visible AndAlso main.LblDay.Text <> ""))
        Assert.Contains(MyRadiomatismeFinale.Constants.Days(Now.DayOfWeek), main.LblDay.Text)
    End Sub

End Class
