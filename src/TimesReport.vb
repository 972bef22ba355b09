Public Class TimesReport
    Private m_Date As Date
    Public Property RepDate() As Date
        Get
            Return m_Date
        End Get
        Set(ByVal value As Date)
            m_Date = value
        End Set
    End Property

    Private m_Average As Double
    Public Property Average() As Double
        Get
            ' The stored value is divided by 1000 and rounded to two decimals, so 11250 gives
            ' 11.25.
            Return Math.Round((m_Average / 1000), 2)
        End Get
        Set(ByVal value As Double)
            m_Average = value
        End Set
    End Property

    Private m_BestTime As Double
    Public Property BestTime() As Double
        Get
            ' Divided by 1000 like Average but not rounded.
            Return (m_BestTime / 1000)
        End Get
        Set(ByVal value As Double)
            m_BestTime = value
        End Set
    End Property

    Public Sub New(ByVal SessionList As System.Collections.Generic.IEnumerable(Of Session), ByVal RepDay As Date)
        m_Date = RepDay

        'Initial values of best time
        'This is done because the value of 0 for the BestTime would stay through the loop if applied there
        'and if any sessions are having best times below the original value then a complication
        'would happen with displaying 0
        Dim MyBestTime As Double
        'Default best to first then check for the lowest of the bunch
        MyBestTime = SessionList(0).BestTime

        'Iterate through the list for the specific day adding values to the environment
        Dim TotalSolves As Integer
        ' Under VB's default overflow checking, a total beyond Integer.MaxValue raises
        ' OverflowException.
        Dim TimeSum As Integer
        ' The first session is read before this loop, so the list needs at least one entry.
        For Each MySession As Session In SessionList

            'Increment variables
            TimeSum += MySession.SumOfSolves
            TotalSolves += MySession.NumSolves

            'Set the best time to the lower value
            If MySession.BestTime < MyBestTime Then
                'Store
                MyBestTime = MySession.BestTime
            End If

        Next

        m_BestTime = MyBestTime
        ' VB's / divides as Double, so zero solves gives NaN or Infinity instead of an exception.
        m_Average = TimeSum / TotalSolves
    End Sub
End Class
