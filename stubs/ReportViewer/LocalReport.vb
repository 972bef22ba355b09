' Stand-in for Microsoft.Reporting.WinForms.LocalReport: a report definition (.rdlc) and its data sources.
Imports System.Runtime.CompilerServices

Public Class LocalReport
    Private m_ReportEmbeddedResource As String
    Private m_ResourceAssembly As System.Reflection.Assembly

    Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)

    ''' <summary>
    ''' The manifest name of the report definition, read from the assembly that sets it.
    ''' </summary>
    Public Property ReportEmbeddedResource As String
        Get
            Return m_ReportEmbeddedResource
        End Get
        <MethodImpl(MethodImplOptions.NoInlining)>
        Set(ByVal value As String)
            m_ReportEmbeddedResource = value
            m_ResourceAssembly = System.Reflection.Assembly.GetCallingAssembly()
        End Set
    End Property

    Friend Function LoadDefinition() As XDocument
        Dim stream = If(m_ResourceAssembly Is Nothing, Nothing, m_ResourceAssembly.GetManifestResourceStream(m_ReportEmbeddedResource))
        If stream Is Nothing Then
            Throw New InvalidOperationException("The report definition for report '" & m_ReportEmbeddedResource & "' has not been specified or could not be found.")
        End If
        Using stream
            Return XDocument.Load(stream)
        End Using
    End Function
End Class
