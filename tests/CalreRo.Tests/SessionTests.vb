Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Checks that solve times survive a restart and that the statistics dialog groups recorded
''' sessions by day within each date range. Times are made through the main window, and Restart
''' brings up a new window that must show them again. Older sessions are written straight into
''' SessionData with BinaryFormatter, with their creation time overwritten, so the 30- and 60-day
''' ranges have something to include or leave out.
''' </summary>
Public Class SessionTests

    <Fact>
    Public Sub TimesSavedOnClosingComeBackAtTheNextStart()
        Dim main = StartMain()
        Solve(main, 60)
        Solve(main, 30)
        Solve(main, 90)
        Dim times = main.Times.Values.ToList()
        ' The label texts are captured so the restarted window must show the same best, total
        ' average and solve count, not just the same times.
        Dim labels = {main.Bestlbl.Text, main.Totalavlbl.Text, main.Numsolveslbl.Text}

        main = Restart()
        Assert.Equal(times, main.Times.Values)
        Assert.Equal(3, TimeControls(main).Count)
        Assert.Equal(labels, {main.Bestlbl.Text, main.Totalavlbl.Text, main.Numsolveslbl.Text})
        Assert.True(main.Resetbtn.Enabled)

        ' Deleting every time before restarting checks that removals are saved too: the next start
        ' must load an empty Times.
        For Each time In TimeControls(main)
            Click(time.CloseButton)
        Next
        main = Restart()
        Assert.Empty(main.Times)
        main.Close()
    End Sub

    <Fact>
    Public Sub StatisticsReportAverageAndBestByDayForEachRange()
        Dim main = StartMain()
        ' Recording is switched on before any solve, so both runs' times are expected in today's
        ' statistics row.
        CalreRo.My.Settings.RecordStats = True
        Solve(main, 60)
        Solve(main, 30)
        Solve(main, 90)
        Dim today = main.Times.Values.ToList()
        main = Restart()
        Solve(main, 120)
        Solve(main, 50)
        ' Today's list holds the first run's three times and the second run's two, so two sessions
        ' made on the same day must merge into one row.
        today.AddRange(main.Times.Values)
        ' Worked numbers: this session gives a row 20 days back with average (4000 + 6000) / 2 /
        ' 1000 = 5.0 s and best 4.0 s. It falls inside both the 30- and 60-day ranges.
        RecordSession(Date.Today.AddDays(-20), 4000, 6000)
        ' 45 days back lies outside 30 days but inside 60, so the 30-day range has two rows and
        ' the 60-day range has three.
        RecordSession(Date.Today.AddDays(-45), 9000)
        For i = 1 To 3
            ' These files follow the session file naming but hold plain text. The statistics
            ' window must report a load error and still show the good sessions.
            File.WriteAllText(Path.Combine(AppData, "SessionData", "SessionFileJunk" & i & ".bin"), "no session here")
        Next

        Dim week, days30, days60 As List(Of CalreRo.TimesReport)
        Dim customShown As Boolean
        Dim message As String = Nothing
        Dim loadMessage As String = Nothing
        Answer(Sub() main.StatsToolStripMenuItem.PerformClick(),
               Sub(box)
                   loadMessage = MessageText(box)
                   ClickButton(box, "OK")
               End Sub,
               Sub(dialog)
                   Dim stats = DirectCast(dialog, CalreRo.StatsDialog)
                   week = Rows(stats)
                   stats.Last30rd.Checked = True
                   days30 = Rows(stats)
                   stats.Last60rd.Checked = True
                   days60 = Rows(stats)
                   stats.Customrd.Checked = True
                   ' No session falls between 40 and 30 days ago (only today, 20 and 45 days back
                   ' exist), so the report viewer is expected to stay hidden.
                   stats.DateTimePicker1.Value = Date.Today.AddDays(-40)
                   stats.DateTimePicker2.Value = Date.Today.AddDays(-30)
                   stats.Gobtn.PerformClick()
                   customShown = stats.ReportViewer.Visible
                   ' A first date after the last date must be refused with a message box instead
                   ' of running the report.
                   stats.DateTimePicker1.Value = Date.Today
                   stats.DateTimePicker2.Value = Date.Today.AddDays(-1)
                   Answer(Sub() stats.Gobtn.PerformClick(),
                          Sub(box)
                              message = MessageText(box)
                              ClickButton(box, "OK")
                          End Sub)
                   ClickButton(stats, "Close")
               End Sub)

        Assert.StartsWith("There was an error loading the session files.", loadMessage)
        Dim row = week.Single()
        Assert.Equal(Date.Today, row.RepDate)
        ' The row holds seconds. The average is rounded to two places, while the best is compared
        ' unrounded, e.g. 50 ms becomes 0.05.
        Assert.Equal(Math.Round(today.Average() / 1000, 2), row.Average)
        Assert.Equal(today.Min() / 1000, row.BestTime)
        ' Row order is not relied on; dates are sorted newest first before comparing.
        Assert.Equal({Date.Today, Date.Today.AddDays(-20)}, days30.Select(Function(r) r.RepDate).OrderByDescending(Function(d) d))
        Assert.Equal({5.0, 4.0}, days30.Where(Function(r) r.RepDate < Date.Today).Select(Function(r) {r.Average, r.BestTime}).Single())
        Assert.Equal(3, days60.Count)
        Assert.False(customShown)
        Assert.Equal("The first date must be before the last date.", message)
        main.Close()
    End Sub

    <Fact>
    Public Sub StatisticsWithNoSessionShowNoData()
        StartMain()
        CalreRo.My.Settings.RecordStats = True
        ' Restarting with recording on but no solves leaves no session, so every range control
        ' must be disabled.
        Dim main = Restart()
        Dim shown As Boolean() = Nothing
        Answer(Sub() main.StatsToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   Dim stats = DirectCast(dialog, CalreRo.StatsDialog)
                   shown = {stats.ReportViewer.Visible, stats.LastWeekrd.Enabled, stats.Customrd.Enabled, stats.Gobtn.Enabled}
                   ClickButton(stats, "Close")
               End Sub)
        Assert.Equal({False, False, False, False}, shown)
        main.Close()
    End Sub

    Private Shared Function Rows(ByVal stats As CalreRo.StatsDialog) As List(Of CalreRo.TimesReport)
        ' The rows are read from the dialog's BindingSource, which reflects whichever range radio
        ' button was last checked.
        Return stats.BindingSource.List.Cast(Of CalreRo.TimesReport).ToList()
    End Function

    ''' <summary>
    ''' Leaves a session file as the program records it, made on the given day.
    ''' </summary>
    Private Shared Sub RecordSession(ByVal day As Date, ByVal ParamArray times() As Double)
        Dim session As New CalreRo.Session(times.ToList())
        ' m_TDate is private and set to Now on construction, so reflection is the only way to
        ' back-date it. Noon keeps the stored time well inside the intended day.
        GetType(CalreRo.Session).GetField("m_TDate", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(session, day.AddHours(12))
        ' Using the day's ticks gives each back-dated session its own file name in the
        ' SessionFile*.bin pattern.
        Using stream = File.Create(Path.Combine(AppData, "SessionData", "SessionFile" & day.Ticks & ".bin"))
            Call New BinaryFormatter().Serialize(stream, session)
        End Using
    End Sub
End Class
