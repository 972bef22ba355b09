''' <summary>
''' Basic event argument for the TimeControl close buttons 
''' </summary>
Public Class CloseEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Name carries the raising control's Name, and Time carries its label text.
    ''' </summary>
    Public Name As String
    Public Time As String
End Class
