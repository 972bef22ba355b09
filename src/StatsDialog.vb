Imports Microsoft.Reporting.WinForms
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO


Public Class StatsDialog

    Dim Sessions As New List(Of Session)      ' list of times from saved session files as well as current session

    Dim ReportDSource As New List(Of TimesReport)      ' data source for the report from the TimesReport class

    Dim NoData As Boolean

    Private Sub StatsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sessions.Clear()                        ' clear any lists just in case
        ReportDSource.Clear()

        LoadDataFiles()                         ' load data from data files first
        LoadDataFromMain()                      ' add current session to data

        ' default to displaying last week
        ProcessData(Date.Today.Subtract(New TimeSpan(6, 0, 0, 0)), Date.Today)      ' data processes from last week date to today

        BindingSource.DataSource = ReportDSource    ' add data to the data source

        Me.ReportViewer.RefreshReport()             ' refresh the report

        LastWeekrd.Checked = True                    ' trigger event for last week radio button
        DateTimePicker1.Value = Date.Today.Subtract(New TimeSpan(1, 0, 0, 0, 0))

    End Sub
    Private Function LoadDataFiles()
        ' load in all the times from saved files
        Dim LoadError As Boolean                ' set when a file could not be loaded
        Dim binaryFormatter As New BinaryFormatter()    ' formatter for loading files
        Dim LoadedSession As Session            ' carrier to read session files into
        For Each sessionFile In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\SessionData\", FileIO.SearchOption.SearchTopLevelOnly, "SessionFile*.bin")     ' session data files
            Try
                Using reader As FileStream = File.OpenRead(sessionFile)                        ' read in files
                    LoadedSession = CType(binaryFormatter.Deserialize(reader), Session)                      ' read session data instance
                    Sessions.Add(LoadedSession)                                                             ' add to sessions list
                End Using

            Catch ex As Exception
                ' the file that failed is skipped and the rest are still loaded
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\ErrorLog.txt", (Now.ToString & ex.Message & ControlChars.NewLine), True)        ' write error log for error
                LoadError = True
            End Try
        Next

        If LoadError Then
            MessageBox.Show("There was an error loading the session files. The files affected have not been loaded." & ControlChars.NewLine & "If this error persists please look at the documentation.", "Load Error" _
                            , MessageBoxButtons.OK, MessageBoxIcon.Error)       ' inform user of the error
        End If
        Return LoadError                        ' true if a file could not be loaded, else false

    End Function

  
    Private Sub LoadDataFromMain()
        ' adds the time data from the main form into the new session class which can be handled easier
        If Not (Main.Times.Count = 0) Then
            Dim S As New Session(Main.Times.Values.ToList)
            Sessions.Add(S)                                         ' add to sessions
        End If
       
    End Sub


    Private Sub ProcessData(ByVal StartDate As Date, ByVal EndDate As Date)

        ' using the start and end date parameters for the times pick which times from the list of sessions to display
        ' sessions are then grouped by date

        If Sessions.Count = 0 Then
            ' if there is no session data hide the report viewer and display the no data message
            LastWeekrd.Enabled = False
            Last30rd.Enabled = False
            Last60rd.Enabled = False
            Customrd.Enabled = False
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            Gobtn.Enabled = False

            ReportViewer.Hide()
            Me.NoDatalbl.BringToFront()
        Else


            ' hide no data message
            LastWeekrd.Enabled = True
            Last30rd.Enabled = True
            Last60rd.Enabled = True
            Customrd.Enabled = True
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            Gobtn.Enabled = True

            ReportViewer.Show()
            Me.NoDatalbl.SendToBack()

            ' breakdown of report data
            ' using a date range filter session data by date
            ' the filtered sessions are grouped by the date of the session (ignoring times)
            ' each grouping is then selected as the day of the sessions and the list of sessions on that day
            Dim SelectedSessions = From S In Sessions Where S.TDate.Date >= StartDate.Date And S.TDate.Date <= EndDate.Date Group By Key = S.TDate.Date Into Group Select SessionDay = Key, TSessions = Group          ' query for selecting data and grouping

            If SelectedSessions.Count = 0 Then
                ' if there are no data matching the date range, hide the report and display a no data message
                ReportViewer.Hide()
                Me.NoDatalbl.BringToFront()
            Else
                ' display the report
                ReportViewer.Show()
                Me.NoDatalbl.SendToBack()
                For Each grouping In SelectedSessions
                    Dim ReportRecord As New TimesReport(grouping.TSessions, grouping.SessionDay)     ' loading the sessions data and the date of the sessions into a class instance
                    ReportDSource.Add(ReportRecord)                                 ' add classes to list
                Next

            End If
        End If

    End Sub

    Private Sub Closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closebtn.Click
        Me.Close()
    End Sub

    Private Sub Customrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Customrd.CheckedChanged
        If Customrd.Checked = True Then
            ' enable custom controls
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            Gobtn.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            Gobtn.Enabled = False
        End If
    End Sub

    Private Sub LastWeekrd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastWeekrd.CheckedChanged
        If LastWeekrd.Checked = True Then
            ' if selected, clear data and reprocess for data for last week
            Dim StartD As Date = Date.Today.Subtract(New TimeSpan(6, 0, 0, 0, 0))
            ReportDSource.Clear()
            ProcessData(StartD, Date.Today)
            ReportViewer.RefreshReport()
        End If
    End Sub

    Private Sub Last30rd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last30rd.CheckedChanged
        If Last30rd.Checked = True Then
            ' if selected, clear data and reprocess for data for last 30 days
            Dim StartD As Date = Date.Today.Subtract(New TimeSpan(29, 0, 0, 0, 0))
            ReportDSource.Clear()
            ProcessData(StartD, Date.Today)
            ReportViewer.RefreshReport()
        End If
    End Sub

    Private Sub Last60rd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last60rd.CheckedChanged
        If Last60rd.Checked = True Then
            ' if selected, clear data and reprocess for data for last 60 days
            Dim StartD As Date = Date.Today.Subtract(New TimeSpan(59, 0, 0, 0, 0))
            ReportDSource.Clear()
            ProcessData(StartD, Date.Today)
            ReportViewer.RefreshReport()
        End If
    End Sub

    Private Sub Gobtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gobtn.Click
        ' user selected custom date range
        If DateTimePicker1.Value < DateTimePicker2.Value Then
            ReportDSource.Clear()
            ProcessData(DateTimePicker1.Value, DateTimePicker2.Value)           ' process data for custom dates
            Customrd.Checked = True
            ReportViewer.RefreshReport()
        Else
            MessageBox.Show("The first date must be before the last date.", "Date Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


End Class
