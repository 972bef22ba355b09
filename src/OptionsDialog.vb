''' <summary>
''' Edits four user settings through a modal dialog. Load copies My.Settings into the check boxes
''' and the font label. OK writes the controls back and returns DialogResult.OK. Cancel returns
''' DialogResult.Cancel and writes nothing, so My.Settings changes only on OK. Both the Load handler
''' and the font button route the font through SetScrambleFont, so the label's text always names the
''' font it is drawn in.
''' </summary>
Public Class OptionsDialog

    ''' <summary>
    ''' OK stores the shown options in My.Settings; Cancel leaves them as they were.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.ShowScramble = ShowScramblechk.Checked
        My.Settings.ScrambleFont = ScrambleFontlbl.Font
        My.Settings.SaveTimes = SaveTimeschk.Checked
        My.Settings.RecordStats = RecordStatschk.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OptionsDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowScramblechk.Checked = My.Settings.ShowScramble
        SetScrambleFont(My.Settings.ScrambleFont)
        SaveTimeschk.Checked = My.Settings.SaveTimes
        RecordStatschk.Checked = My.Settings.RecordStats
    End Sub

    Private Sub ChangeFontbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFontbtn.Click
        ' Starting the font dialog on the label's font opens it on the current choice. A cancelled
        ' font dialog leaves the label, and so the later OK, unchanged.
        FontDialog.Font = ScrambleFontlbl.Font
        If FontDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SetScrambleFont(FontDialog.Font)
        End If
    End Sub

    ''' <summary>
    ''' The label shows the chosen font in that font, and holds it until OK.
    ''' </summary>
    Private Sub SetScrambleFont(ByVal ScrambleFont As Font)
        ScrambleFontlbl.Font = ScrambleFont
        ' SizeInPoints reports the size in points whatever unit the font was made with. A
        ' 10.5-point font therefore reads as its family name followed by ", 10.5 pt".
        ScrambleFontlbl.Text = ScrambleFont.Name & ", " & ScrambleFont.SizeInPoints & " pt"
    End Sub
End Class
