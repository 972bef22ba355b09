''' <summary>
''' Shows a dialog for picking a time as minutes and seconds, copied into public fields only when OK
''' is pressed. The seconds floor is 4 while minutes is zero and 0 otherwise, so the time can never
''' be under four seconds.
''' </summary>
Public Class CustInspection

    Public Minutes, Seconds As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Minutes = MinutesN.Value
        Seconds = SecondsN.Value
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MinutesN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesN.ValueChanged
        If MinutesN.Value = 0 Then

            ' For example, 0:02 becomes 0:04.
            If SecondsN.Value < 5 Then SecondsN.Value = 4
            SecondsN.Minimum = 4

        Else
            SecondsN.Minimum = 0

        End If
    End Sub

    Private Sub CustInspection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The dialog opens at 0:04, the smallest allowed time.
        SecondsN.Minimum = 4
        SecondsN.Value = 4
        MinutesN.Value = 0
    End Sub
End Class
