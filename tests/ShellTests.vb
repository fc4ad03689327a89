Imports MyRadiomatismeFinale.Controls

Public Class ShellTests

    <Fact>
    Public Sub ProgressBarKeepsValueWithinRange()
        Dim bar As New MRMProgressBar With {.Maximum = 32768}
        bar.Value = -5
        Assert.Equal(0L, bar.Value)
        bar.Value = 40000
        Assert.Equal(32768L, bar.Value)
        bar.Maximum = 1000
        Assert.Equal(1000L, bar.Value)
    End Sub

    <Fact>
    Public Sub SplashShowsTheStateItIsGiven()
        Using splash As New SplashLoading
            splash.UpdateState(25, "Ouverture de la base de données...")
            Assert.Equal(25, splash.PbState.Value)
            Assert.Equal("Ouverture de la base de données...", splash.LblState.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramStartsToItsMainWindow()
        Dim main As Frm_Main = Program()
        Assert.True(WaitFor(Function() main.Visible AndAlso main.LblDay.Text <> ""))
        Assert.Contains(MyRadiomatismeFinale.Constants.Days(Now.DayOfWeek), main.LblDay.Text)
    End Sub

End Class
