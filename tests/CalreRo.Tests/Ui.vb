Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: keys, clicks and answers to its dialogs.
''' </summary>
Public Module Ui
    Public ReadOnly AppData As String = Microsoft.VisualBasic.FileIO.SpecialDirectories.CurrentUserApplicationData

    ''' <summary>
    ''' Starts from a machine with no saved files and the default options, and gives the main
    ''' window as the program creates it.
    ''' </summary>
    Public Function StartMain() As CalreRo.Main
        For Each name In {"CurrentTheme.rcctt", "UserThemes.rcctt", "UserThemesTMP.rcctt", "SavedTimes.bin"}
            File.Delete(Path.Combine(AppData, name))
        Next
        If Directory.Exists(Path.Combine(AppData, "SessionData")) Then Directory.Delete(Path.Combine(AppData, "SessionData"), True)
        CalreRo.My.Settings.Reset()
        Return Restart()
    End Function

    ''' <summary>
    ''' Closes the main window, if open, and opens it again with new dialogs, keeping the saved
    ''' files, as a new run of the program does.
    ''' </summary>
    Public Function Restart() As CalreRo.Main
        For Each open In Application.OpenForms.OfType(Of CalreRo.Main)().ToList()
            open.Close()
        Next
        Dim forms = CalreRo.My.MyProject.Forms
        forms.ThemesDialog = Nothing
        forms.AddThemeDialog = Nothing
        forms.StatsDialog = Nothing
        forms.CustInspection = Nothing
        Dim main = forms.Main
        main.Show()
        Pump(50)
        Return main
    End Function

    Public Sub Press(ByVal form As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New KeyEventArgs(key)})
        Pump(20)
    End Sub

    Public Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Pump(20)
    End Sub

    ''' <summary>
    ''' Times one solve of about the given length with the space bar.
    ''' </summary>
    Public Sub Solve(ByVal main As CalreRo.Main, ByVal milliseconds As Integer)
        Press(main, Keys.Space)
        Pump(milliseconds)
        Press(main, Keys.Space)
    End Sub

    Public Function TimeControls(ByVal main As CalreRo.Main) As List(Of CalreRo.TimeControl)
        Return main.TimesFlowLayoutPanel.Controls.OfType(Of CalreRo.TimeControl).ToList()
    End Function

    ''' <summary>
    ''' A time in milliseconds as the main window shows it, such as 01:15.43.
    ''' </summary>
    Public Function Shown(ByVal milliseconds As Double) As String
        Dim time = TimeSpan.FromMilliseconds(Math.Round(milliseconds))
        Return String.Format("{0:00}:{1:00}.{2:00}", time.Minutes, time.Seconds, time.Milliseconds \ 10)
    End Function

    ''' <summary>
    ''' Lets the program's timers and messages run for the given time.
    ''' </summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    Private Depth As Integer

    ''' <summary>
    ''' Does what opens modal dialogs and gives each dialog that opens the next answer. A dialog
    ''' that opens with no answer left, or while an answer runs, fails the call, and then every
    ''' dialog that this call saw open is closed, so that a fault ends the test instead of
    ''' leaving it waiting.
    ''' </summary>
    Public Sub Answer(ByVal open As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim opened As New List(Of Form)
        Dim answered = 0
        Dim answering = False
        Dim failure As Exception = Nothing
        Depth += 1
        Dim mine = Depth
        Dim look = Sub()
                               If Depth <> mine Then Return
                               Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso HasLoaded(f) AndAlso Not before.Contains(f) AndAlso Not opened.Contains(f))
                               If dialog IsNot Nothing Then opened.Add(dialog)
                               If dialog IsNot Nothing AndAlso failure Is Nothing AndAlso (answering OrElse answered = answers.Length) Then
                                   failure = New InvalidOperationException("Unexpected dialog: " & dialog.Text & " " & MessageText(dialog))
                               End If
                               If failure IsNot Nothing Then
                                   opened.Where(Function(f) f.Visible).ToList().ForEach(Sub(f) f.Close())
                               ElseIf dialog IsNot Nothing Then
                                   answering = True
                                   answered += 1
                                   Try
                                       answers(answered - 1)(dialog)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   answering = False
                               End If
                           End Sub
        ' A timer does not tick again while its own tick runs, so a second one watches while an
        ' answer waits on a dialog.
        Dim timers = {New Timer With {.Interval = 50}, New Timer With {.Interval = 50}}
        For Each t In timers
            AddHandler t.Tick, Sub() look()
            t.Start()
        Next
        Try
            open()
        Finally
            Depth -= 1
            Array.ForEach(timers, Sub(t) t.Dispose())
        End Try
        If failure Is Nothing AndAlso answered < answers.Length Then failure = New InvalidOperationException(answers.Length - answered & " expected dialog(s) did not open")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Whether a form has finished loading and is on the screen, so that a dialog that shows a
    ''' message while it loads is answered after that message.
    ''' </summary>
    Private Function HasLoaded(ByVal form As Form) As Boolean
        Return CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
    End Function

    ''' <summary>
    ''' The text of a message box.
    ''' </summary>
    Public Function MessageText(ByVal box As Form) As String
        Dim field = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(box)))
    End Function

    ''' <summary>
    ''' Clicks the button with the given text in a form, such as "OK" or "Yes".
    ''' </summary>
    Public Sub ClickButton(ByVal form As Form, ByVal text As String)
        AllControls(form).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>
    ''' Types a path into a file dialog and clicks its Open or Save button.
    ''' </summary>
    Public Sub ChooseFile(ByVal dialog As Form, ByVal path As String, ByVal button As String)
        AllControls(dialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        ClickButton(dialog, button)
    End Sub

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found = New List(Of Control) From {parent}
        Dim i = 0
        Do While i < found.Count
            found.AddRange(found(i).Controls.Cast(Of Control))
            i += 1
        Loop
        Return found
    End Function
End Module
