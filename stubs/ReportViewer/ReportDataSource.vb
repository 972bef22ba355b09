' Stand-in for Microsoft.Reporting.WinForms.ReportDataSource: the rows that a report's data set reads.
Public Class ReportDataSource
    ''' <summary>
    ''' The name of the report definition's DataSet that these rows fill.
    ''' </summary>
    Public Property Name As String

    ''' <summary>
    ''' The rows: any list, such as a BindingSource, whose items have the fields as properties.
    ''' </summary>
    Public Property Value As Object
End Class
