Public Class OptionsTests

    <Fact>
    Public Sub OptionsReachSettingsAndMainWindow()
        Dim main = StartMain()
        Assert.True(main.Scramblelbl.Visible)
        Assert.False(main.StatsToolStripMenuItem.Enabled)

        OnDialog(Sub(dialog)
                     Dim options = DirectCast(dialog, CalreRo.OptionsDialog)
                     options.ShowScramblechk.Checked = False
                     options.SaveTimeschk.Checked = False
                     options.RecordStatschk.Checked = True
                     ClickButton(options, "OK")
                 End Sub)
        main.OptionsToolStripMenuItem.PerformClick()

        Assert.False(CalreRo.My.Settings.ShowScramble)
        Assert.False(CalreRo.My.Settings.SaveTimes)
        Assert.True(CalreRo.My.Settings.RecordStats)
        Assert.False(main.Scramblelbl.Visible)
        Assert.True(main.StatsToolStripMenuItem.Enabled)

        OnDialog(Sub(dialog)
                     DirectCast(dialog, CalreRo.OptionsDialog).ShowScramblechk.Checked = True
                     ClickButton(dialog, "Cancel")
                 End Sub)
        main.OptionsToolStripMenuItem.PerformClick()
        Assert.False(main.Scramblelbl.Visible)
        main.Close()
    End Sub
End Class
