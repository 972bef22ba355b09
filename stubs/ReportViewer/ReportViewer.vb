' Stand-in for Microsoft.Reporting.WinForms.ReportViewer. It renders no pages: it shows the first
' table of the report definition as a grid, one column for each cell of its detail row, headed by
' the header row's text, with the current rows of the matching data source.
Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .BackgroundColor = Drawing.Color.White,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly ErrorLabel As New Label With {.Dock = DockStyle.Fill, .Visible = False}

    Public ReadOnly Property LocalReport As New LocalReport
    ''' <summary>
    ''' These three switches are only stored here and change nothing on screen. The real
    ''' ReportViewer shows or hides its toolbar's back button, document map button and find controls
    ''' according to them.
    ''' </summary>
    Public Property ShowBackButton As Boolean = True
    Public Property ShowDocumentMapButton As Boolean = True
    Public Property ShowFindControls As Boolean = True

    Public Sub New()
        Controls.Add(Grid)
        Controls.Add(ErrorLabel)
    End Sub

    Public Sub RefreshReport()
        Grid.Rows.Clear()
        Grid.Columns.Clear()
        Try
            Dim definition = LocalReport.LoadDefinition()
            Dim ns = definition.Root.Name.Namespace
            Dim dataSet = definition.Descendants(ns + "DataSet").First()
            Dim dataFields = dataSet.Descendants(ns + "Field").ToDictionary(Function(f) f.Attribute("Name").Value, Function(f) f.Element(ns + "DataField").Value)
            Dim tableRows = definition.Descendants(ns + "TablixRow").ToList()
            Dim headers = tableRows(0).Descendants(ns + "Value").ToList()
            Dim cells = tableRows(1).Descendants(ns + "TextRun").ToList()
            For i = 0 To cells.Count - 1
                ' A detail cell holds an expression such as =Fields!Average.Value.
                Dim field = cells(i).Element(ns + "Value").Value.Split("!"c)(1).Split("."c)(0)
                Dim column = Grid.Columns(Grid.Columns.Add(dataFields(field), headers(i).Value))
                column.DefaultCellStyle.Format = cells(i).Descendants(ns + "Format").Select(Function(f) f.Value).FirstOrDefault()
            Next

            Dim source = LocalReport.DataSources.First(Function(d) d.Name = dataSet.Attribute("Name").Value)
            For Each item In DirectCast(source.Value, IEnumerable)
                Dim properties = ComponentModel.TypeDescriptor.GetProperties(item)
                Grid.Rows.Add(Grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) properties(c.Name).GetValue(item)).ToArray())
            Next
            Grid.Visible = True
            ErrorLabel.Visible = False
        Catch ex As Exception
            ErrorLabel.Text = "An error occurred during local report processing." & Environment.NewLine & ex.Message
            ErrorLabel.Visible = True
            Grid.Visible = False
        End Try
    End Sub
End Class
