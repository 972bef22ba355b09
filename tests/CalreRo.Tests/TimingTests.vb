Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Drives the timer through the main window and checks the results. It covers space-bar solves,
''' best-time marking and the rolling averages, deleting and resetting times, the inspection
''' countdown in the theme's colours, custom inspection times, the three-second countdown with
''' sound, and the scramble's shape. Solve, Press and Pump act on the window as a user would, and
''' the assertions read back its labels, its Times dictionary and its TimeControl list. The
''' countdown tests shorten DownTimer's interval so that a full countdown fits inside the pumped
''' time.
''' </summary>
Public Class TimingTests

    <Fact>
    Public Sub SpaceBarTimesASolve()
        Dim main = StartMain()
        Solve(main, 150)

        Dim times = TimeControls(main)
        Assert.Single(times)
        Assert.Equal(main.Counterlbl.Text, times(0).Time)
        ' The recorded time must equal the counter's final text and must not be zero.
        Assert.NotEqual("00:00.00", times(0).Time)
        Assert.EndsWith("Solves: 1", main.Numsolveslbl.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub BestTimeAndAveragesFollowEachSolve()
        Dim main = StartMain()
        Solve(main, 300)
        Solve(main, 40)
        ' The second solve is shorter than the first, so the status must announce a new best right
        ' away.
        Assert.StartsWith("New best time! ", main.Statuslbl.Text)
        For i = 1 To 4
            Solve(main, 150)
        Next

        Dim times = main.Times.Values.ToList()
        Dim controls = TimeControls(main)
        ' From times 300, 40, 150, 150, 150 and 150, only the second control, the 40 one, may be
        ' marked best.
        Assert.Equal({False, True, False, False, False, False}, controls.Select(Function(c) c.IsBest))
        Assert.Equal("Best: " & controls(1).Time, main.Bestlbl.Text)
        Assert.Equal("Total Average: " & Shown(times.Average()), main.Totalavlbl.Text)
        ' The average of 5 takes the latest five times, so Skip(1) drops the first solve. With
        ' only six solves, the averages of 10 and 20 fall back to the average of all of them.
        Assert.Equal("Average of 5: " & Shown(times.Skip(1).Average()), main.Avfivelbl.Text)
        Assert.Equal("Average of 10: " & Shown(times.Average()), main.Avtenlbl.Text)
        Assert.Equal("Average of 20: " & Shown(times.Average()), main.Avtwentylbl.Text)
        Assert.EndsWith("Solves: 6", main.Numsolveslbl.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub DeletingTheBestMarksTheNextLowestAndDeletingAllResets()
        Dim main = StartMain()
        Solve(main, 250)
        Solve(main, 40)
        Solve(main, 120)

        ' Removing the best time (40) leaves 250 and 120, so the 120 control at index 1 must
        ' become the new best.
        Click(TimeControls(main)(1).CloseButton)
        Dim left = TimeControls(main)
        Assert.Equal({False, True}, left.Select(Function(c) c.IsBest))
        Assert.Equal("Best: " & left(1).Time, main.Bestlbl.Text)
        Assert.Equal("Total Average: " & Shown(main.Times.Values.Average()), main.Totalavlbl.Text)
        Assert.EndsWith("Solves: 2", main.Numsolveslbl.Text)
        Solve(main, 60)
        ' After a deletion and a new solve, Times must stay keyed by the controls' names in the
        ' order the controls are listed.
        Assert.Equal(TimeControls(main).Select(Function(c) c.Name), main.Times.Keys)

        For Each time In TimeControls(main)
            Click(time.CloseButton)
        Next
        Assert.Empty(TimeControls(main))
        ' With no times left, every statistic returns to 00:00.00 instead of failing on an empty
        ' list.
        Assert.Equal("Best: 00:00.00", main.Bestlbl.Text)
        Assert.Equal("Total Average: 00:00.00", main.Totalavlbl.Text)
        Assert.EndsWith("Solves: 0", main.Numsolveslbl.Text)
        Solve(main, 300)
        ' The first solve after emptying the list is best by default.
        Assert.True(TimeControls(main)(0).IsBest)
        main.Close()

        Dim made As New CalreRo.TimeControl("00:12.34", True)
        Dim reported As String = Nothing
        ' The event must report the control's own time text.
        AddHandler made.CloseClicked, Sub(sender, e) reported = e.Time
        Click(made.CloseButton)
        ' A control made with True is expected to draw its time in Firebrick, and the one-argument
        ' constructor is checked only for its text.
        Assert.Equal({"00:12.34", "00:12.34", Color.Firebrick.Name, "00:05.00"}, {made.Timelbl.Text, reported, made.Timelbl.ForeColor.Name, New CalreRo.TimeControl("00:05.00").Timelbl.Text})
    End Sub

    <Fact>
    Public Sub ResetClearsTheSessionOnlyAfterYes()
        Dim main = StartMain()
        Solve(main, 40)
        Solve(main, 60)

        ' Answering No must keep every time and the solve count.
        Answer(Sub() main.Resetbtn.PerformClick(), Sub(box) ClickButton(box, "No"))
        Assert.Equal(2, TimeControls(main).Count)
        Assert.EndsWith("Solves: 2", main.Numsolveslbl.Text)

        Answer(Sub() main.Resetbtn.PerformClick(), Sub(box) ClickButton(box, "Yes"))
        Assert.Empty(TimeControls(main))
        Assert.Empty(main.Times)
        Assert.Equal("Best: 00:00.00", main.Bestlbl.Text)
        Assert.Equal("Average of 5: 00:00.00", main.Avfivelbl.Text)
        Assert.EndsWith("Solves: 0", main.Numsolveslbl.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub InspectionCountsDownInTheThemeColoursThenStartsTheStopwatch()
        StartMain()
        ' The theme is written straight to CurrentTheme.rcctt and the window restarted, so the
        ' countdown uses red, orange and yellow with a black timer.
        Dim theme As New CalreRo.Theme With {.Name = "Countdown", .TimerColor = Color.Black, .TimerFont = New Font(FontFamily.GenericSansSerif, 40),
            .CountDownColours = {Color.Red, Color.Orange, Color.Yellow}, .BackgroundI = New CalreRo.SolidColour(Color.White)}
        Using stream = File.Create(Path.Combine(AppData, "CurrentTheme.rcctt"))
            Call New BinaryFormatter().Serialize(stream, theme)
        End Using
        Dim main = Restart()
        ' Choosing "5" must show the inspection time on the counter before any key is pressed.
        main.Inspectioncmb.SelectedItem = "5"
        Assert.Equal("00:05.00", main.Counterlbl.Text)
        main.DownTimer.Interval = 100
        Dim seen As New List(Of String)
        ' Recording text and colour at each colour change shows exactly when each countdown colour
        ' appears.
        AddHandler main.Counterlbl.ForeColorChanged, Sub() seen.Add(main.Counterlbl.Text & " " & main.Counterlbl.ForeColor.Name)

        Press(main, Keys.Space)
        Assert.Equal("00:05.00", main.Counterlbl.Text)
        ' Only the second press starts the countdown; the first leaves the counter at 00:05.00.
        Press(main, Keys.Space)
        Pump(1000)
        ' From 5 seconds, nothing changes at 5 or 4, the first countdown colour appears at 3, the
        ' next at 2 and 1, and the timer colour returns at 0 as the stopwatch starts.
        Assert.Equal({"00:03.00 Red", "00:02.00 Orange", "00:01.00 Yellow", "00:00.00 Black"}, seen)
        Assert.True(main.Timer.Enabled)
        ' When inspection ends, the stopwatch is running but no time has been recorded yet.
        Assert.Empty(TimeControls(main))

        Press(main, Keys.Space)
        Assert.Single(TimeControls(main))
        ' The press after a solve starts a new inspection from the full 5 seconds instead of
        ' timing at once.
        Press(main, Keys.Space)
        Assert.Equal("00:05.00", main.Counterlbl.Text)
        Assert.True(main.DownTimer.Enabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub CustomInspectionAddsItsTimeOnceAndCancelGoesBackToNone()
        Dim main = StartMain()
        Dim startSeconds As New List(Of Decimal)
        Dim ninety = Sub(dialog As Form)
                         Dim custom = DirectCast(dialog, CalreRo.CustInspection)
                         startSeconds.Add(custom.SecondsN.Value)
                         ' One minute and thirty seconds is expected to become the numeric item
                         ' 90.0 and the counter text 01:30.00.
                         custom.MinutesN.Value = 1
                         custom.SecondsN.Value = 30
                         ClickButton(custom, "OK")
                     End Sub

        Answer(Sub() main.Inspectioncmb.SelectedItem = "Custom", ninety)
        Assert.Equal(90.0, main.Inspectioncmb.SelectedItem)
        Assert.Equal("01:30.00", main.Counterlbl.Text)
        Dim items = main.Inspectioncmb.Items.Count
        Answer(Sub() main.Inspectioncmb.SelectedItem = "Custom", ninety)
        ' Choosing the same custom time again must reuse its item, not add a second 90.
        Assert.Equal(items, main.Inspectioncmb.Items.Count)
        Assert.Equal(90.0, main.Inspectioncmb.SelectedItem)
        ' The seconds box opened at 4 both times, so the dialog does not remember the previous
        ' entry.
        Assert.Equal({4D, 4D}, startSeconds)

        ' Cancelling the custom dialog must leave no inspection time selected.
        Answer(Sub() main.Inspectioncmb.SelectedItem = "Custom", Sub(dialog) ClickButton(dialog, "Cancel"))
        Assert.Equal("None", main.Inspectioncmb.Text)
        Assert.Equal("00:00.00", main.Counterlbl.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub CountdownWithSoundRunsToItsEndAndStartsTheTimer()
        Dim main = StartMain()
        main.Countdownchk.Checked = True
        ' The sound option is expected to be usable once the countdown is ticked.
        Assert.True(main.Countdownsoundchk.Enabled)
        main.Countdownsoundchk.Checked = True
        main.DownTimer.Interval = 100

        Press(main, Keys.Space)
        ' The countdown starts from three seconds, and the stopwatch must not run until it ends.
        Assert.Equal("00:03.00", main.Counterlbl.Text)
        Assert.False(main.Timer.Enabled)
        Pump(700)
        Assert.True(main.Timer.Enabled)
        Press(main, Keys.Space)
        Assert.Single(TimeControls(main))

        main.Inspectioncmb.SelectedItem = "5"
        ' Selecting an inspection time must disable the countdown option.
        Assert.False(main.Countdownchk.Enabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub ScrambleHas25MovesNeverTheSameFaceTwiceAndChangesAfterEachSolve()
        Dim main = StartMain()
        For i = 1 To 20
            Dim scramble = main.Scramblelbl.Text
            ' The "Scramble: " prefix is removed before splitting, and empty entries are dropped
            ' in case of doubled spaces.
            Dim moves = scramble.Substring("Scramble: ".Length).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(25, moves.Length)
            ' Each move is one face letter, optionally followed by a prime mark or a 2.
            Assert.All(moves, Sub(move) Assert.Matches("^[FRLBUD]['2]?$", move))
            For j = 1 To 24
                ' Only neighbouring moves are compared, so the same face may come back after one
                ' move on another face.
                Assert.NotEqual(moves(j - 1)(0), moves(j)(0))
            Next
            Solve(main, 5)
            ' Twenty rounds give many random scrambles, and each solve must produce a new one.
            Assert.NotEqual(scramble, main.Scramblelbl.Text)
        Next
        main.Close()
    End Sub
End Class
