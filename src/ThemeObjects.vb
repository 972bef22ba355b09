' Holds a named, serializable theme made of a timer font and colour, a countdown colour array and
' one background. Backgrounds derive from a MustInherit base, and each subclass builds its own
' Image through GetBackgroundImage: a solid fill, a linear or box gradient, or a stored picture.
' Callers assign a subclass to BackgroundI, then read GetBackgroundImage and BackgroundImageLayout
' from it to draw. BackgroundType fails until BackgroundI has been set.
Imports System.Drawing.Drawing2D
<Serializable()> _
Public Class Theme
    Private m_Name As String
    Private m_Author As String
    ''' <summary>
    ''' DateCreated has no setter, so this value is captured once when the Theme is constructed and
    ''' cannot be changed later.
    ''' </summary>
    Private m_DateCreated As Date = Now
    Private mB As Background
    Private m_AuthorEditable As Boolean = True
    Public Property IsAuthorEditable() As Boolean
        Get
            Return m_AuthorEditable
        End Get
        Set(ByVal value As Boolean)
            m_AuthorEditable = value
        End Set
    End Property
    Private m_TimerFont As Font
    Public Property TimerFont() As Font
        Get
            Return m_TimerFont
        End Get
        Set(ByVal value As Font)
            m_TimerFont = value
        End Set
    End Property
    Private m_TimerColor As Color

    Public Property TimerColor() As Color
        Get
            Return m_TimerColor
        End Get
        Set(ByVal value As Color)
            m_TimerColor = value
        End Set
    End Property
''' <summary>
''' The upper bound of 2 gives three slots, indexes 0 to 2, and each starts as Color.Empty. The
''' getter hands out this same array, so editing its elements changes the theme. The setter accepts
''' an array of any length.
''' </summary>
Dim m_CountDownColors(2) As Color
    Public Property CountDownColours() As Color()
        Get
            Return m_CountDownColors
        End Get
        Set(ByVal value As Color())
            m_CountDownColors = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
    Public Property Author() As String
        Get
            Return m_Author
        End Get
        Set(ByVal value As String)
            m_Author = value
        End Set
    End Property
    Public ReadOnly Property DateCreated() As Date
        Get
            Return m_DateCreated
        End Get
    End Property
    Public Property BackgroundI() As Background
        Get
            Return mB
        End Get
        Set(ByVal value As Background)
            mB = value
        End Set
    End Property
    ''' <summary>
    ''' Calls GetType on the stored background, so it throws a NullReferenceException while
    ''' BackgroundI is Nothing. For a gradient background it returns GetType(GradientBackground).
    ''' </summary>
    Public ReadOnly Property BackgroundType() As Type
        Get
            Return mB.GetType
        End Get
    End Property
    ''' <summary>
    ''' Lets list controls show the theme by its name; this returns Nothing if Name was never set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Name
    End Function
End Class
<Serializable()> _
Public MustInherit Class Background
    ''' <summary>
    ''' Stays ImageLayout.None (0) unless a constructor or caller sets it.
    ''' </summary>
    Private m_BackgroundImageLayoutMode As ImageLayout
    Public MustOverride Function GetBackgroundImage() As Image
    Public Property BackgroundImageLayout() As ImageLayout
        Get
            Return m_BackgroundImageLayoutMode
        End Get
        Set(ByVal value As ImageLayout)
            m_BackgroundImageLayoutMode = value
        End Set
    End Property
End Class
<Serializable()> _
Public Class SolidColour
    Inherits Background
    Private m_Colour As Color
    Public Property BackgroundColour() As Color
        Get
            Return m_Colour
        End Get
        Set(ByVal value As Color)
            m_Colour = value
        End Set
    End Property
    Public Overrides Function GetBackgroundImage() As System.Drawing.Image
        ' Each call builds a new 600 by 600 bitmap that the caller owns. The constructor picks
        ' Stretch so this small fill is scaled to cover any surface.
        Dim bmp As New Bitmap(600, 600)
        Using img As Graphics = Graphics.FromImage(bmp)
            img.Clear(m_Colour)
        End Using
        Return bmp
    End Function

    Public Sub New(ByVal Colour As Color)
        m_Colour = Colour
        Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
    End Sub
End Class
<Serializable()> _
Public Class GradientBackground
    Inherits Background
    Public Colour1 As Color
    Public Colour2 As Color
    Public GradientType As GType
    ''' <summary>
    ''' Only the linear branch reads this. The two-argument constructor leaves GradientType as
    ''' Linear (0) and the direction as Horizontal (0).
    ''' </summary>
    Public GradientDirection As Drawing2D.LinearGradientMode

    Public Overrides Function GetBackgroundImage() As System.Drawing.Image
        Dim bmp As New Bitmap(1024, 768)
        Using img As Graphics = Graphics.FromImage(bmp)

            ' The Box branch fills a rectangular path whose centre is Colour1 and whose four edges
            ' fade to Colour2.
            If GradientType = GType.Box Then
                Using gp As New GraphicsPath
                    gp.AddRectangle(New Rectangle(0, 0, 1024, 768))
                    Using b As New PathGradientBrush(gp)
                        b.CenterColor = Colour1
                        b.SurroundColors = {Colour2}
                        img.FillPath(b, gp)
                        ' Returning inside the Using blocks disposes the brush, the path and the
                        ' Graphics, but the returned bitmap stays usable.
                        Return bmp
                    End Using
                End Using
            Else
                Dim rect As RectangleF = New RectangleF(0, 0, 1024, 768)
                ' Blends Colour1 into Colour2 across 1024 by 768 pixels in the chosen mode. For
                ' example, Vertical runs the blend from top to bottom.
                Using b As New LinearGradientBrush(rect, Colour1, Colour2, GradientDirection)
                    img.FillRectangle(b, rect)
                    Return bmp
                End Using
            End If
        End Using
    End Function

    Public Sub New(ByVal Color1 As Color, ByVal color2 As Color)
        Me.Colour1 = Color1
        Me.Colour2 = color2
        Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
    End Sub
    Public Sub New(ByVal Color1 As Color, ByVal color2 As Color, ByVal GradientT As GradientBackground.GType, ByVal GradientD As Drawing2D.LinearGradientMode)
        Me.Colour1 = Color1
        Me.Colour2 = color2
        Me.GradientType = GradientT
        Me.GradientDirection = GradientD
        Me.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
    End Sub
    Public Enum GType
        Linear = 0
        Box = 1
    End Enum
End Class
<Serializable()> _
Public Class ImageBackground
    Inherits Background
    Private m_BackgroundImage As Image
    Public Property BackgroundImage() As Image
        Get
            Return m_BackgroundImage
        End Get
        Set(ByVal value As Image)
            m_BackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored Image object itself, or Nothing if none was set, so disposing it affects
    ''' this background.
    ''' </summary>
    Public Overrides Function GetBackgroundImage() As System.Drawing.Image
        Return m_BackgroundImage
    End Function

    ''' <summary>
    ''' Unlike the other subclasses, the layout mode comes from the caller instead of being fixed to
    ''' Stretch.
    ''' </summary>
    Public Sub New(ByVal Image As Image, ByVal ImageLayoutMode As ImageLayout)
        m_BackgroundImage = Image
        Me.BackgroundImageLayout = ImageLayoutMode
    End Sub
End Class
