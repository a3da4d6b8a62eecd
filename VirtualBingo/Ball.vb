' Models a numbered ball that bounces inside a rectangle and paints itself as a coloured circle
' with its number centred on it. The constructor sets the travel bounds, a random speed and
' heading, a start on the bottom edge, and a colour from a shared counter. Each AdvanceAndDrawBall
' call moves the ball one step, bounces it off the edges and repaints it. DrawBall with Winning
' set paints the ball enlarged at the centre instead, and both paths go through the shared
' PaintBall.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Ball
    ''' <summary>
    ''' Shared by all Ball instances, so it counts every ball ever constructed and drives the colour
    ''' cycle below.
    ''' </summary>
    Private Shared lBallID As Integer
    Private sNumber As String = ""
    Private lSize As Integer
    Private lWinningSize As Integer

    Private lMinXTravel As Integer
    Private lMinYTravel As Integer
    Private lMaxXTravel As Integer
    Private lMaxYTravel As Integer
    Private lCenterX As Integer
    Private lCenterY As Integer
    Private lX As Integer
    Private lY As Integer
    ''' <summary>
    ''' Heading in whole radians, because it is an Integer; it starts between 0 and 6.
    ''' </summary>
    Private lAngle As Integer
    Private rRect As Rectangle
    Private lVelocity As Integer
    Private cColor As Color
    Private bDrawEnabled As Boolean = False

    Public Sub New(ByVal Number As Integer, ByVal Height As Integer, ByVal Width As Integer, ByVal Size As Integer, ByVal WinningSize As Integer)
        'generate the initial values for the ball
        sNumber = CStr(Number)
        Randomize()
        lVelocity = CInt(5 + 5 * Rnd())
        lBallID += 1

        ' Top-left corner that centres the enlarged winning ball; for example, Width 400 and
        ' WinningSize 200 give 100.
        lCenterX = CInt((Width - WinningSize) / 2)
        lCenterY = CInt((Height - WinningSize) / 2)
        lMaxXTravel = Width - Size
        lMaxYTravel = Height - Size
        lMinXTravel = 0
        lMinYTravel = 0
        lAngle = CInt(Rnd() * 2 * Math.PI)
        lX = CInt(Rnd() * lMaxXTravel)
        lY = lMaxYTravel

        lSize = Size
        lWinningSize = WinningSize

        ' The counter is incremented before this test, so the first ball gets 1 and DeepSkyBlue,
        ' the ninth gets 0 and Red, and the colours repeat every nine balls.
        Select Case lBallID Mod 9
            Case 0 : cColor = Color.Red
            Case 1 : cColor = Color.DeepSkyBlue
            Case 2 : cColor = Color.Lime
            Case 3 : cColor = Color.Aqua
            Case 4 : cColor = Color.LightCoral
            Case 5 : cColor = Color.Yellow
            Case 6 : cColor = Color.Magenta
            Case 7 : cColor = Color.White
            Case Else : cColor = Color.Orange
        End Select
    End Sub

	Public Property DrawEnabled() As Boolean
		Get
			Return bDrawEnabled
		End Get
		Set(ByVal Value As Boolean)
			bDrawEnabled = Value
		End Set
	End Property

    Public ReadOnly Property Rectangle() As Rectangle
        Get
            Return rRect
        End Get
    End Property

    Public ReadOnly Property Number() As String
        Get
            Return sNumber
        End Get
    End Property

    Public ReadOnly Property Size() As Integer
        Get
            Return lSize
        End Get
    End Property

    Public Sub AdvanceAndDrawBall(ByRef g As Graphics)
        'compute new x and y
        Dim dx As Integer = CInt(lVelocity * Math.Cos(lAngle))
        Dim dy As Integer = CInt(lVelocity * Math.Sin(lAngle))
        lX += dx
        lY += dy

        'detect colisions with the Bounds and reverse direction if necessary
        Dim quarterturn As Integer = CInt(2 * Math.PI / 4)

        ' Each edge hit clamps the position back inside the bounds and turns the heading by
        ' quarterturn, which CInt rounds from pi/2 to 2 radians; at a corner two tests fire and
        ' the heading turns by 4. For example, heading 0 at speed 8 steps (8, 0); after the right
        ' edge, heading 2 steps (CInt(-3.33), CInt(7.27)) = (-3, 7).
        If lX <= lMinXTravel Then lAngle += quarterturn : lX = lMinXTravel
        If lX >= lMaxXTravel Then lAngle += quarterturn : lX = lMaxXTravel
        If lY <= lMinYTravel Then lAngle += quarterturn : lY = lMinYTravel
        If lY >= lMaxYTravel Then lAngle += quarterturn : lY = lMaxYTravel

        'draw the ball
        DrawBall(g, False)
    End Sub

    ''' <summary>
    ''' Draws the moving ball at lX, lY, or, when Winning, the large winning ball at lCenterX,
    ''' lCenterY; rRect keeps the bounds drawn.
    ''' </summary>
    Public Sub DrawBall(ByVal g As Graphics, ByVal Winning As Boolean)
        If Winning Then
            rRect = PaintBall(g, cColor, sNumber, New Rectangle(lCenterX, lCenterY, lWinningSize, lWinningSize), lWinningFontSize)
        Else
            rRect = PaintBall(g, cColor, sNumber, New Rectangle(lX, lY, lSize, lSize), lFontSize)
        End If
    End Sub

    ''' <summary>
    ''' Fills a circle in BallColor and centres Text on it in Arial, as the caller board writes.
    ''' </summary>
    Friend Shared Function PaintBall(ByVal g As Graphics, ByVal BallColor As Color, ByVal Text As String, ByVal r As Rectangle, ByVal FontSize As Integer) As Rectangle
        Using oBrush As New SolidBrush(BallColor), oFont As New Font("Arial", FontSize, FontStyle.Bold)
            ' The text is measured first so its top-left can be offset by half of r's leftover
            ' width and height, which centres it on the circle.
            Dim textsize As SizeF = g.MeasureString(Text, oFont)
            g.FillEllipse(oBrush, r)
            g.DrawString(Text, oFont, Brushes.Black, CSng(r.Left + (r.Width - textsize.Width) / 2), CSng(r.Top + (r.Height - textsize.Height) / 2))
        End Using
        ' Returned unchanged so DrawBall can store the painted bounds in rRect.
        Return r
    End Function
End Class
