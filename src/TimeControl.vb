''' <summary>
''' A UserControl representing a time. The time is just text with a close icon on the 
''' right side, allowing the user to remove it from the parent control if desired
''' </summary>
Public Class TimeControl
    Public Delegate Sub CloseClickedEventHandler(ByVal sender As Object, ByVal e As CloseEventArgs)

    'Used to raise the event when the close button is clicked
    Public Event CloseClicked As CloseClickedEventHandler

    Private m_Time As String
    ''' <summary>
    ''' The time to be displayed. Setting the value also updates the displayed text
    ''' </summary>
    Public Property Time() As String
        Get
            Return m_Time
        End Get
        Set(ByVal value As String)
            ' Comparing with "" also catches Nothing in VB, so both an empty and a null time raise
            ' ArgumentException and the label is never blanked.
            If value <> "" Then
                m_Time = value
                Timelbl.Text = value
            Else
                Throw New ArgumentException
            End If
        End Set
    End Property

    Private m_IsBest As Boolean
    ''' <summary>
    ''' If true, application of formatting to the text automatically indicates this as a best time
    ''' </summary>
    Public Property IsBest() As Boolean
        Get
            Return m_IsBest
        End Get
        Set(ByVal value As Boolean)
            m_IsBest = value
            If value = True Then
                Timelbl.ForeColor = Color.Firebrick
            Else
                Timelbl.ForeColor = Color.Black
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        Me.m_Time = "00:00.000"
        Me.m_IsBest = False
    End Sub

    Public Sub New(ByVal Time As String)
        MyBase.New()

        Me.InitializeComponent()
        Me.Time = Time
        Me.m_IsBest = False
    End Sub

    Public Sub New(ByVal Time As String, ByVal Best As Boolean)
        MyBase.New()

        Me.InitializeComponent()
        Me.Time = Time
        Me.IsBest = Best
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Dim CloseArgs As New CloseEventArgs 'Create the new event argument
        CloseArgs.Name = Me.Name            'Set the name of the control failing
        CloseArgs.Time = Me.Timelbl.Text    'Set the text of the time for identification
        RaiseEvent CloseClicked(Me, CloseArgs)  'Raise the event to all parents and the calling class
    End Sub
End Class
