Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class Main
    Dim CurrentTheme As Theme 'The current theme

    Dim TimerRunning As Boolean 'Is the timer running
    Dim Stopwatch As New Stopwatch 'The stopwatch that is used
    Dim AllSolves As Integer 'The number of solves that have been made
    Dim BestTime As Double 'The best time so far
    Dim InspectionTime As Double 'Wheather there is an inspection time and if so how long
    Dim CountDown As Boolean 'Should a countdown be used?
    Dim CountSound As Boolean 'Is countdown sound on?
    Public Times As New Dictionary(Of String, Double) 'The times that the cube has been solved in

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        'Updates to stopwatch display.
        Counterlbl.Text = FormatTime(Stopwatch.Elapsed)
    End Sub

    ''' <summary>
    ''' Hundredths come from flooring the millisecond part. For example, 75.437 s gives "01:15.43".
    ''' </summary>
    Private Function FormatTime(ByVal time As TimeSpan) As String
        'Formats the standard TimeSpan string into the format 00:00.00
        Return String.Format("{0:00}:{1:00}.{2:00}", time.Minutes, time.Seconds, Math.Floor(time.Milliseconds / 10))
    End Function

    ''' <summary>
    ''' Order matters here. SetProgramOptions disables Reset before LoadSavedTimes re-enables it for
    ''' loaded times. Selecting index 0 afterwards raises SelectedIndexChanged, which sets
    ''' InspectionTime to 0 and the counter to 00:00.00.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\SessionData")
        'Load the theme
        CurrentTheme = GetCurrentTheme()

        'Apply the theme
        SetTheme()

        'Get options
        SetProgramOptions()

        'Set the previously saved times
        If My.Settings.SaveTimes = True Then
            LoadSavedTimes()
        End If

        'Setup the controls
        Inspectioncmb.SelectedIndex = 0

        SplitContainer.SplitterDistance = 605

        Statuslbl.Text = "Press the space bar to start/stop the timer"

        'Generate scramble
        If My.Settings.ShowScramble = True Then
            Scramblelbl.Text = GenerateScramble()
        End If
    End Sub

    Private Sub WriteError(ByVal ErrObj As Exception)
        ' This appends one tab-separated line per error to ErrorLog.txt in the user's application
        ' data folder.
        My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\ErrorLog.txt", Now.ToString + vbTab + ErrObj.Message + vbCrLf, True)
    End Sub

    Private Function GetPlainTheme() As Theme
        'Gets the plain theme
        Dim plainTheme As New Theme
        plainTheme.TimerColor = Color.Black
        plainTheme.TimerFont = New Font("Verdana", 72, FontStyle.Regular, GraphicsUnit.Point)
        ' There is one colour for each of the 3, 2 and 1 countdown ticks.
        plainTheme.CountDownColours = {Color.Black, Color.Black, Color.Black}
        plainTheme.BackgroundI = New SolidColour(Color.White)
        Return plainTheme
    End Function

    ''' <summary>
    ''' Space starts a solve when idle and stops it when running. While an inspection countdown
    ''' runs, space is swallowed so the countdown cannot be cut short. Once DownTimer reaches zero,
    ''' InspectionTime is 0 and space stops the stopwatch. KeyPreview on the form lets this see keys
    ''' before the child controls do.
    ''' </summary>
    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Start and stop timers with the space bar
        If e.KeyCode <> Keys.Space Or (TimerRunning And InspectionTime > 0) Then
            If TimerRunning And InspectionTime > 0 Then

                e.SuppressKeyPress = True
            End If
            Exit Sub
        End If

        If TimerRunning Then
            StopTimer()
        Else
            If CountDown Then
                ' The 3-2-1 option reuses the inspection path with a 3-second countdown. The sound
                ' and first colour are set here because DownTimer's first tick already lands on 2,
                ' so its "= 3" branch is never reached in this case.
                InspectionTime = 3
                If CountSound Then
                    My.Computer.Audio.Play(My.Resources.CountDownSounds, AudioPlayMode.Background)
                End If
                Counterlbl.ForeColor = CurrentTheme.CountDownColours(0)
            End If
            StartTimer()
        End If
        e.SuppressKeyPress = True
    End Sub

    Private Sub AddTime(ByVal Time As TimeSpan)
        'Adds a time to the list
        Dim Control As New TimeControl() 'The time control that is going to be added

        ' AllSolves only ever increases, so names stay unique after deletions. The name is also
        ' the key in Times and the control key used by DeleteTime and SetBestTime.
        Control.Name = "TimeControl" & AllSolves.ToString 'Creates a new name for the control
        Control.Time = FormatTime(Time) 'Assigns the time

        ' BestTime holds floored milliseconds, and 0 means no best yet. With 0 this test is always
        ' false, so the first time falls through to the ElseIf.
        If Time.TotalMilliseconds < BestTime Then
            ' If the time is a new best time then proceeed through these commands:
            ' 1. Change old best time control from bold
            ' 2. Replace best time variable
            ' 3. Make new time bold
            ' 4. Update the best time label
            ' 5. Update the status label

            Dim oldBestTimeName = From i In Times
                Where i.Value = BestTime
                Select i.Key '1

            ' The old best control is found by matching its stored value against BestTime. Both
            ' are floored the same way, so they compare equal.
            Dim OldBestTimeControl As TimeControl = TimesFlowLayoutPanel.Controls.Item(oldBestTimeName.First())
            OldBestTimeControl.IsBest = False


            BestTime = Math.Floor(Time.TotalMilliseconds) '2
            Control.IsBest = True '3
            Bestlbl.Text = "Best: " & Control.Time '4
            Statuslbl.Text = "New best time! " & Control.Time '5
        ElseIf BestTime = 0 Then
            ' If best time hasn't been set
            ' 1. Set the best time variable
            ' 2. Make time bold
            ' 3. Update the best time label
            BestTime = Math.Floor(Time.TotalMilliseconds) '1
            Control.IsBest = True '2
            Bestlbl.Text = "Best: " & Control.Time '3
        End If

        AddHandler Control.CloseClicked, AddressOf DeleteTime ' Adds a click handler to the close clicked event
        Times.Add(Control.Name, Math.Floor(Time.TotalMilliseconds)) 'Adds the time to the times record
        AllSolves += 1

        TimesFlowLayoutPanel.Controls.Add(Control)

        TimesFlowLayoutPanel.ScrollControlIntoView(Control)
        ' This clears the stopwatch for the next solve. StopTimer has already read Elapsed.
        Stopwatch.Reset()
    End Sub

    Private Sub CalculateAverages()
        Dim TotalAverage As Double = Times.Values.Average() 'The total average
        ' Averages are in milliseconds. For example, 12345.6 rounds to 12346 ms and shows as
        ' 00:12.34.
        Dim TotalAverageTS As New TimeSpan(0, 0, 0, 0, Math.Round(TotalAverage)) 'The total average as a timespan
        Totalavlbl.Text = "Total Average: " & FormatTime(TotalAverageTS) 'The total average in the GUI

        ' With fewer than 5 times, Skip gets a negative count and skips nothing, so the figure is
        ' the average of all times. Average throws on an empty sequence, so callers must ensure
        ' Times is not empty.
        Dim Average5Solves As Double = Times.Values.Skip(Times.Count - 5).Average() 'The total average of the last 5 solves
        Dim Average5SolvesTS As New TimeSpan(0, 0, 0, 0, Math.Round(Average5Solves)) 'The average as a timespan
        Avfivelbl.Text = "Average of 5: " & FormatTime(Average5SolvesTS) 'The average in the GUI

        Dim Average10Solves As Double = Times.Values.Skip(Times.Count - 10).Average() 'The total average of the last 10 solves
        Dim Average10SolvesTS As New TimeSpan(0, 0, 0, 0, Math.Round(Average10Solves)) 'The average as a timespan
        Avtenlbl.Text = "Average of 10: " & FormatTime(Average10SolvesTS) 'The average in the GUI

        Dim Average20Solves As Double = Times.Values.Skip(Times.Count - 20).Average() 'The total average of the last 20 solves
        Dim Average20SolvesTS As New TimeSpan(0, 0, 0, 0, Math.Round(Average20Solves)) 'The average as a timespan
        Avtwentylbl.Text = "Average of 20: " & FormatTime(Average20SolvesTS) 'The average in the GUI

        Numsolveslbl.Text = String.Format("Total Number of " & vbCrLf & "Solves: {0}", Times.Count)
    End Sub

    Private Sub DeleteTime(ByVal sender As Object, ByVal e As CloseEventArgs)
        'Deletes an individual time
        TimesFlowLayoutPanel.Controls.RemoveByKey(e.Name)
        Times.Remove(e.Name)
        ' A Dictionary fills the freed slot with the next time it is given, which would then no
        ' longer come last. A copy has no freed slot, so the times stay in the order of the solves.
        Times = Times.ToDictionary(Function(i) i.Key, Function(i) i.Value)
        'If there is no time left in the control reset everything else
        If Times.Count = 0 Then
            ResetControls()
            BestTime = 0
        Else
            CalculateAverages()
            SetBestTime()
            Counterlbl.Text = "00:00.00"
        End If
        Statuslbl.Text = "Press the space bar to start/stop the timer"
    End Sub

    Private Sub SetBestTime()

        'Find the best time
        Dim bestTimeName = From i In Times
                    Order By i.Value Ascending
                    Take 1
                    Select i.Key '1
        Dim BestTimeControl As TimeControl = TimesFlowLayoutPanel.Controls.Item(bestTimeName.First())
        ' If the lowest time is still bold, the deleted time was not the best and nothing changes.
        If BestTimeControl.IsBest = False Then 'If the time isn't already best make it best
            BestTimeControl.IsBest = True
            BestTime = Times.Values.Min()
            Bestlbl.Text = "Best: " & BestTimeControl.Time
        End If

    End Sub

    Private Sub Resetbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Resetbtn.Click
        Dim result = MessageBox.Show("This will clear all of the solve times and averages for this session." + vbCrLf + "Do you wish to continue?", "Reset", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If result = Windows.Forms.DialogResult.Yes Then
            'Reset everything to default
            Times.Clear()
            BestTime = 0
            ResetControls()
        End If
    End Sub

    Private Sub ResetControls()
        'Reset all the controls to their default positions.
        TimesFlowLayoutPanel.Controls.Clear()
        Totalavlbl.Text = "Total Average: 00:00.00"
        Avfivelbl.Text = "Average of 5: 00:00.00"
        Avtenlbl.Text = "Average of 10: 00:00.00"
        Avtwentylbl.Text = "Average of 20: 00:00.00"
        ' This shows Times.Count, so callers clear Times before calling.
        Numsolveslbl.Text = String.Format("Total Number of " & vbCrLf & "Solves: {0}", Times.Count)
        Bestlbl.Text = "Best: 00:00.00"
        Counterlbl.Text = "00:00.00"
        Resetbtn.Enabled = False
    End Sub

    Private Sub Inspectioncmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inspectioncmb.SelectedIndexChanged
        'Set the inspection time
        Select Case Inspectioncmb.Text
            Case "None" 'No inspection time so set the inspection time variable and the label to 0
                InspectionTime = 0
                Counterlbl.Text = "00:00.00"
                Countdownchk.Enabled = True
            Case "5" 'Inspection time of 5 seconds
                InspectionTime = 5
                Counterlbl.Text = "00:05.00"
                Countdownchk.Enabled = False
            Case "10" 'Inspection time of 10 seconds
                InspectionTime = 10
                Counterlbl.Text = "00:10.00"
                Countdownchk.Enabled = False
            Case "15" 'Inspection time of 15 seconds
                InspectionTime = 15
                Counterlbl.Text = "00:15.00"
                Countdownchk.Enabled = False
            Case "20" 'Inspection time of 20 seconds
                InspectionTime = 20
                Counterlbl.Text = "00:20.00"
                Countdownchk.Enabled = False
            Case "30" 'Inspection time of 30 seconds
                InspectionTime = 30
                Counterlbl.Text = "00:30.00"
                Countdownchk.Enabled = False
            Case "Custom" 'Custom inspection time
                ' Selecting the added item, or index 0 below, raises SelectedIndexChanged again.
                ' The numeric item is then handled by Case Else, which sets the counter text.
                If CustInspection.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'Call the custom inspection time dialog and assign the result to the variable
                    InspectionTime = (CustInspection.Minutes * 60) + CustInspection.Seconds
                    ' A zero custom time is treated as choosing None.
                    If InspectionTime = 0 Then
                        Inspectioncmb.SelectedIndex = 0
                        Countdownchk.Enabled = True
                        Exit Sub
                    End If
                    If Inspectioncmb.Items.Contains(InspectionTime) Then
                        Inspectioncmb.SelectedItem = InspectionTime
                    Else
                        Inspectioncmb.Items.Add(InspectionTime)
                        Inspectioncmb.SelectedItem = InspectionTime
                    End If
                    Countdownchk.Enabled = False
                Else
                    InspectionTime = 0
                    Inspectioncmb.SelectedIndex = 0
                    Countdownchk.Enabled = True
                End If
            Case Else
                'If a custom inspection time has been set then InspectionTime is a number!
                InspectionTime = Double.Parse(Inspectioncmb.Text)
                ' For example, 90 gives "01:30.00".
                Counterlbl.Text = String.Format("{0}:{1}.00", Math.Floor(InspectionTime / 60).ToString("00"), (InspectionTime Mod 60).ToString("00"))
                Countdownchk.Enabled = False
        End Select
        ' The sound option is offered whenever an inspection or 3-2-1 countdown will run.
        If Inspectioncmb.Text <> "None" Or Countdownchk.Checked = True Then
            Countdownsoundchk.Enabled = True
            If Countdownsoundchk.Checked Then
                CountSound = True
            End If
        Else
            Countdownsoundchk.Enabled = False
            CountSound = False
        End If
    End Sub

    Private Sub Countdownsoundchk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Countdownsoundchk.CheckedChanged
        ' This toggles instead of reading Checked, so CountSound must stay in step with the box.
        ' The other handlers only set it true when the box is checked.
        CountSound = Not CountSound
    End Sub

    Private Sub Countdownchk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Countdownchk.CheckedChanged
        CountDown = Not CountDown
        If CountDown Then
            Countdownsoundchk.Enabled = True
            If Countdownsoundchk.Checked Then
                CountSound = True
            End If
        Else
            Countdownsoundchk.Enabled = False
            CountSound = False
        End If
    End Sub

    Private Sub DownTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownTimer.Tick
        ' This runs once a second (Interval 1000), so each tick is one second of inspection. From
        ' 3 down, the counter colour steps through the three theme countdown colours, and reaching
        ' 0 hands over to the stopwatch.
        InspectionTime -= 1
        'Set changes to display.
        Counterlbl.Text = String.Format("{0}:{1}.00", Math.Floor(InspectionTime / 60).ToString("00"), (InspectionTime Mod 60).ToString("00"))
        If InspectionTime = 0 Then
            'When countdown has finished then start the normal timer
            DownTimer.Enabled = False
            Counterlbl.ForeColor = CurrentTheme.TimerColor
            StartTimer()
        ElseIf InspectionTime = 3 Then
            If CountSound Then
                My.Computer.Audio.Play(My.Resources.CountDownSounds, AudioPlayMode.Background)
            End If
            Counterlbl.ForeColor = CurrentTheme.CountDownColours(0)
        ElseIf InspectionTime = 2 Then
            Counterlbl.ForeColor = CurrentTheme.CountDownColours(1)
        ElseIf InspectionTime = 1 Then
            Counterlbl.ForeColor = CurrentTheme.CountDownColours(2)
        End If
    End Sub

    Private Sub StartTimer()
        'Start timer code
        ' 1. Disable user input 
        ' 2. Set the status update
        ' 3. Check if countdown is taking place
        '   - Then decrement the countdown
        ' 4. Else start standard stopwatch
        Inspectioncmb.Enabled = False '1
        ' Settings stay locked while timing so InspectionTime and CountDown cannot change
        ' mid-solve.
        Countdownchk.Enabled = False
        Countdownsoundchk.Enabled = False
        Resetbtn.Enabled = False

        Statuslbl.Text = "Press the space bar to start/stop the timer" '2

        If InspectionTime > 0 Then '3
            If InspectionTime < 60 Then
                Counterlbl.Text = "00:" & InspectionTime.ToString("00") & ".00"
            Else
                Counterlbl.Text = Math.Floor(InspectionTime / 60).ToString("00") & ":" & (InspectionTime Mod 60).ToString("00") & ".00"
            End If
            DownTimer.Enabled = True
            TimerRunning = True
        Else '4
            Stopwatch.Start()
            Timer.Enabled = True
            TimerRunning = True
        End If
    End Sub

    Private Sub StopTimer()
        Stopwatch.Stop()
        Timer.Enabled = False
        TimerRunning = False

        ' This is set before AddTime, which resets the stopwatch.
        Counterlbl.Text = FormatTime(Stopwatch.Elapsed)

        AddTime(Stopwatch.Elapsed)

        CalculateAverages()

        If IsNumeric(Inspectioncmb.Text) Then
            ' DownTimer counts InspectionTime down to 0, so it is restored from the combo box
            ' before the next solve. "None" and "Custom" are not numeric and give 0.
            InspectionTime = Double.Parse(Inspectioncmb.Text)
        Else
            InspectionTime = 0
        End If

        Inspectioncmb.Enabled = True
        If Inspectioncmb.Text = "None" Then
            Countdownchk.Enabled = True
        End If
        If Inspectioncmb.Text <> "None" Or (Countdownchk.Enabled = True And Countdownchk.Checked = True) Then
            Countdownsoundchk.Enabled = True
        End If
        Resetbtn.Enabled = True

        If My.Settings.ShowScramble = True Then
            Scramblelbl.Text = GenerateScramble()
        End If
    End Sub

    ''' <summary>
    ''' The 3-2-1 countdown is only available with no inspection time. Disabling the box turns it
    ''' off, and re-enabling it restores the value from the check state.
    ''' </summary>
    Private Sub Countdownchk_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Countdownchk.EnabledChanged
        If Countdownchk.Enabled = False Then
            CountDown = False
        ElseIf Countdownchk.Checked = True Then
            CountDown = True
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Exit the program
        Application.Exit()
    End Sub

    Private Sub ThemesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThemesToolStripMenuItem.Click
        'If the new theme is created set it and apply it
        If ThemesDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CurrentTheme = GetCurrentTheme()
            SetTheme()
        End If
    End Sub

    Private Sub SetTheme()
        'Given a theme set it and apply it
        SplitContainer.Panel1.BackgroundImage = CurrentTheme.BackgroundI.GetBackgroundImage()
        SplitContainer.Panel1.BackgroundImageLayout = CurrentTheme.BackgroundI.BackgroundImageLayout
        Counterlbl.Font = CurrentTheme.TimerFont
        Counterlbl.ForeColor = CurrentTheme.TimerColor
        Scramblelbl.ForeColor = CurrentTheme.TimerColor
    End Sub

    Private Sub StatsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatsToolStripMenuItem.Click
        StatsDialog.ShowDialog()
    End Sub

    Private Sub SaveSession()
        Dim serializer As New BinaryFormatter

        ' With RecordStats on, each session goes to its own timestamped file under SessionData,
        ' and an empty session writes nothing. Otherwise SavedTimes.bin is deleted first, so an
        ' empty session leaves no file for LoadSavedTimes to restore.
        If My.Settings.RecordStats Then
            If Times.Count = 0 Then
                Exit Sub
            End If
            Dim newSession = New Session(Times.Values.ToList)
            Dim fs As FileStream
            Try
                fs = System.IO.File.Create(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\SessionData\SessionFile" & Now.Date.Day & Now.Date.Month & Now.Date.Year & Now.Hour & Now.Minute & Now.Second & ".bin")
                serializer.Serialize(fs, newSession)
                fs.Close()
            Catch ex As Exception
                WriteError(ex)
            End Try
        Else
            Dim File As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\SavedTimes.bin"
            If My.Computer.FileSystem.FileExists(File) Then
                My.Computer.FileSystem.DeleteFile(File)
            End If
            If Times.Count <> 0 Then
                Dim fs As FileStream
                Try
                    fs = System.IO.File.Create(File)
                    ' Only the values are saved. Names and the best time are rebuilt by AddTime on
                    ' load.
                    serializer.Serialize(fs, Times.Values.ToList)
                    fs.Close()
                Catch ex As Exception
                    WriteError(ex)
                End Try
            End If

        End If


    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveSession()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Private Sub PeldeRioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeldeRioToolStripMenuItem.Click
        Process.Start("http://www.northwindlabs.example")
    End Sub


    Private Function GenerateScramble() As String
        'Generates a scramble for the cube

        Dim Scramble = "Scramble: "
        Dim Moves() As String = {"F", "F'", "R", "R'", "L", "L'", "B", "B'", "U", "U'", "D", "D'", "U2", "R2", "D2", "B2", "L2"} 'A list of the possible moves
        Dim RandomNumber As Integer 'The chosen move
        Dim MoveNumber As Integer 'The number of the move being chosen
        Dim PrevLetter As String = "" 'The first letter of the prior move

        Randomize()
        Dim r As New Random
        ' MoveNumber is the loop counter, and decrementing it repeats the iteration. The scramble
        ' therefore always has 25 moves, and no move turns the same face as the one before. For
        ' example, after "R", both "R'" and "R2" are rejected.
        For MoveNumber = 0 To 24
            RandomNumber = r.Next(Moves.Length)
            If MoveNumber = 0 Then
                'If there is no restriction yet
                Scramble &= Moves(RandomNumber) & " "
                PrevLetter = Moves(RandomNumber)
            Else
                ' On the first pass PrevLetter holds the whole move (for example "U2"), so only
                ' its first letter is compared.
                If (Moves(RandomNumber).Contains(PrevLetter.Substring(0, 1))) Then
                    MoveNumber -= 1
                Else

                    Scramble &= Moves(RandomNumber) & " "
                    PrevLetter = Moves(RandomNumber).Substring(0, 1)
                End If
            End If
        Next
        Return Scramble
    End Function

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        OptionsDialog.ShowDialog()
        SetProgramOptions()
    End Sub

    Private Sub SetProgramOptions()
        'Set the program options

        Resetbtn.Enabled = False

        If My.Settings.ShowScramble = True Then
            Scramblelbl.Visible = True
            Scramblelbl.Font = My.Settings.ScrambleFont
            Scramblelbl.Text = GenerateScramble()
        Else
            Scramblelbl.Visible = False
        End If

        If My.Settings.RecordStats Then
            StatsToolStripMenuItem.Enabled = True
        Else
            StatsToolStripMenuItem.Enabled = False
        End If


    End Sub

    Private Sub LoadSavedTimes()
        ' If there are saved times from before, then load them.
        Dim File As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\SavedTimes.bin"
        If My.Computer.FileSystem.FileExists(File) = False Then
            'No previous saved session
            Exit Sub
        End If
        Try
            Dim Deserializer As New BinaryFormatter
            Dim savedTimes As New List(Of Double)
            Using fs As FileStream = System.IO.File.Open(File, FileMode.Open)
                savedTimes = Deserializer.Deserialize(fs)
            End Using
            For Each Time In savedTimes
                ' Saved values are whole milliseconds, so rounding leaves them unchanged.
                AddTime(New TimeSpan(0, 0, 0, 0, Math.Round(Time)))
            Next
            CalculateAverages()
            If Times.Count <> 0 Then
                Resetbtn.Enabled = True
            End If
        Catch ex As Exception
            WriteError(ex)
        End Try
    End Sub

    Private Sub DocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentationToolStripMenuItem.Click
        Try
            Process.Start(My.Application.Info.DirectoryPath + "\Documentation.pdf")
        Catch ex As Exception
            MessageBox.Show("The documentation failed to open. Make sure you have a PDF reader installed." + vbCrLf + "Alternatively download another copy of the documentation from the Northwind Labs website.", "Documentation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Any failure to open or read the theme file falls back to the plain theme and records this in
    ''' UsingNoTheme.
    ''' </summary>
    Private Function GetCurrentTheme() As Theme
        'Get the current themes details from the file
        Try
            Dim formatter = New BinaryFormatter
            Using fs = New FileStream(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\CurrentTheme.rcctt", FileMode.Open) 'Set the open stream
                Return formatter.Deserialize(fs) 'Set the theme returned by deserialization
            End Using
        Catch ex As Exception
            WriteError(ex) 'Write to error log
            My.Settings.UsingNoTheme = True
            Return GetPlainTheme() 'If file missing use plain theme
        End Try
    End Function

End Class
