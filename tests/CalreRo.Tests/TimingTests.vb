Public Class TimingTests

    <Fact>
    Public Sub SpaceBarTimesASolve()
        Dim main = StartMain()
        Press(main, Keys.Space)
        Pump(150)
        Press(main, Keys.Space)

        Dim times = main.TimesFlowLayoutPanel.Controls.OfType(Of CalreRo.TimeControl).ToList()
        Assert.Single(times)
        Assert.Equal(main.Counterlbl.Text, times(0).Time)
        Assert.NotEqual("00:00.00", times(0).Time)
        Assert.EndsWith("Solves: 1", main.Numsolveslbl.Text)
        main.Close()
    End Sub
End Class
