Imports System.IO

''' <summary>
''' Drives the Options, About and Documentation menu items of a freshly started main window and
''' checks what each leaves behind. For Options, that is My.Settings and the main window's state
''' after OK, and again after Cancel. For About, it is the label texts. For Documentation, it is the
''' message box text and one new line in the error log. Each test starts its own main window and
''' closes it at the end.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub OptionsReachSettingsAndTheMainWindowAndCancelChangesNothing()
        Dim main = StartMain()
        Assert.True(main.Scramblelbl.Visible)
        ' The Stats menu starts disabled, matching RecordStats being off. Ticking Record stats in
        ' the dialog below must enable it.
        Assert.False(main.StatsToolStripMenuItem.Enabled)
        Dim font As New Font(FontFamily.GenericMonospace, 14)

        Answer(Sub() main.OptionsToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   Dim options = DirectCast(dialog, CalreRo.OptionsDialog)
                   Assert.True(options.ShowScramblechk.Checked)
                   Assert.True(options.SaveTimeschk.Checked)
                   ' The font is put on the label directly, skipping the font dialog, because OK
                   ' copies ScrambleFontlbl.Font into My.Settings.ScrambleFont. The main window is
                   ' then expected to draw its scramble in that same font.
                   options.ScrambleFontlbl.Font = font
                   options.SaveTimeschk.Checked = False
                   options.RecordStatschk.Checked = True
                   ClickButton(options, "OK")
               End Sub)
        Assert.False(CalreRo.My.Settings.SaveTimes)
        Assert.True(CalreRo.My.Settings.RecordStats)
        ' Font.Equals compares family, size, style and unit, so this passes for an equal font and
        ' does not need the same object.
        Assert.Equal(font, main.Scramblelbl.Font)
        Assert.True(main.StatsToolStripMenuItem.Enabled)

        Answer(Sub() main.OptionsToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   DirectCast(dialog, CalreRo.OptionsDialog).ShowScramblechk.Checked = False
                   ClickButton(dialog, "OK")
               End Sub)
        Assert.False(CalreRo.My.Settings.ShowScramble)
        Assert.False(main.Scramblelbl.Visible)

        Answer(Sub() main.OptionsToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   Dim options = DirectCast(dialog, CalreRo.OptionsDialog)
                   Assert.False(options.ShowScramblechk.Checked)
                   options.ShowScramblechk.Checked = True
                   options.RecordStatschk.Checked = False
                   ' Both boxes are changed and then cancelled. Cancel_Button_Click writes
                   ' nothing, so the scramble must stay hidden and Stats must stay enabled from
                   ' the first OK.
                   ClickButton(options, "Cancel")
               End Sub)
        Assert.False(main.Scramblelbl.Visible)
        Assert.True(main.StatsToolStripMenuItem.Enabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsInformation()
        Dim main = StartMain()
        Dim lines As String() = Nothing
        Answer(Sub() main.AboutToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   Dim about = DirectCast(dialog, CalreRo.AboutBox)
                   lines = {about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCopyright.Text, about.LabelCompanyName.Text}
                   ClickButton(about, "OK")
               End Sub)
        Assert.Equal({"Northwind Labs Cube Timer", "Version 1.0.0.0", "Copyright © Northwind Labs", "Northwind Labs"}, lines)
        main.Close()
    End Sub

    <Fact>
    Public Sub DocumentationThatCannotOpenShowsItsMessageAndLogsTheError()
        ' The PDF is present beside the program's assembly, so the failure this test expects is
        ' not caused by a missing file.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(New Uri(GetType(CalreRo.Main).Assembly.CodeBase).LocalPath), "Documentation.pdf")))
        Dim main = StartMain()
        Dim log = Path.Combine(AppData, "ErrorLog.txt")
        ' The line count is taken before the click so that the error log must grow by exactly one
        ' line, whatever earlier tests wrote to it.
        Dim lines = File.ReadAllLines(log).Length
        Dim message As String = Nothing

        Answer(Sub() main.DocumentationToolStripMenuItem.PerformClick(),
               Sub(box)
                   message = MessageText(box)
                   ClickButton(box, "OK")
               End Sub)
        Assert.StartsWith("The documentation failed to open.", message)
        Assert.Equal(lines + 1, File.ReadAllLines(log).Length)
        main.Close()
    End Sub
End Class
