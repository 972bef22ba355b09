''' <summary>
''' One session's solve times, in milliseconds, saved to its own file under SessionData when
''' statistics are recorded.
''' </summary>
<Serializable()> _
Public Class Session
    Private m_TDate As Date = Now
    Private m_Times As List(Of Double)

    Public Sub New(ByVal times As List(Of Double))
        m_Times = times
    End Sub

    ''' <summary>
    ''' When the session was made.
    ''' </summary>
    Public ReadOnly Property TDate() As Date
        Get
            Return m_TDate
        End Get
    End Property

    Public ReadOnly Property BestTime() As Double
        Get
            Return m_Times.Min()
        End Get
    End Property

    Public ReadOnly Property SumOfSolves() As Double
        Get
            Return m_Times.Sum()
        End Get
    End Property

    Public ReadOnly Property NumSolves() As Integer
        Get
            Return m_Times.Count
        End Get
    End Property
End Class
