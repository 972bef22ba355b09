''' <summary>
''' Fills the about window's caption and labels from the running application's assembly information
''' when the form loads, putting "About " before the title and "Version " before the version number,
''' and closes the form when OK is clicked.
''' </summary>
Public NotInheritable Class AboutBox

    ''' <summary>
    ''' The figures come from the assembly information set in the project's properties.
    ''' </summary>
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.Title
        Me.LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
