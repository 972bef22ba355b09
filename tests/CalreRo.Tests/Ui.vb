Imports System.IO
Imports System.Reflection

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
    ''' Closes the main window, if open, and opens it again, keeping the saved files.
    ''' </summary>
    Public Function Restart() As CalreRo.Main
        For Each open In Application.OpenForms.OfType(Of CalreRo.Main)().ToList()
            open.Close()
        Next
        Dim main = CalreRo.My.MyProject.Forms.Main
        main.Show()
        Pump(50)
        Return main
    End Function

    Public Sub Press(ByVal form As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New KeyEventArgs(key)})
        Pump(20)
    End Sub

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

    ''' <summary>
    ''' Runs the given answer on the next dialog or message box that opens.
    ''' </summary>
    Public Sub OnDialog(ByVal answer As Action(Of Form))
        Dim known = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not known.Contains(f) AndAlso f.Visible)
                               If opened IsNot Nothing Then
                                   t.Stop()
                                   answer(opened)
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button with the given text in a form, such as "OK" or "Yes".
    ''' </summary>
    Public Sub ClickButton(ByVal form As Control, ByVal text As String)
        Dim buttons = New List(Of Control) From {form}
        Dim i = 0
        Do While i < buttons.Count
            buttons.AddRange(buttons(i).Controls.Cast(Of Control))
            i += 1
        Loop
        DirectCast(buttons.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text), Button).PerformClick()
    End Sub
End Module
