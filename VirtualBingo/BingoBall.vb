' Uses the same bouncing, clamping and painting logic as Ball, but each ball carries both an
' integer number and a display text. Its colour comes from the first letter of that text. Drawing
' goes through Ball.PaintBall, so both ball types share one look.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class BingoBall
    ''' <summary>
    ''' Counts constructed BingoBall instances across the type; unlike in Ball, the colour here does
    ''' not depend on it.
    ''' </summary>
    Private Shared lBallID As Integer
    Private sNumber As String = ""
    Private iNumber As Integer = 0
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
    Private lAngle As Integer
    Private rRect As Rectangle
    Private lVelocity As Integer
    Private cColor As Color

    Public Sub New(ByVal Number As Integer, ByVal NumberText As String, ByVal Height As Integer, ByVal Width As Integer, ByVal Size As Integer, ByVal WinningSize As Integer)
        'generate the initial values for the ball
        sNumber = NumberText
        iNumber = Number
        ' There is no Randomize call here, so values continue from the current Rnd sequence; the
        ' speed rounds to a value from 5 to 10.
        lVelocity = CInt(5 + 5 * Rnd())
        lBallID += 1

        lCenterX = CInt((Width - WinningSize) / 2)
        lCenterY = CInt((Height - WinningSize) / 2)
        lMaxXTravel = Width - Size
        lMaxYTravel = Height - Size
        lMinXTravel = 0
        lMinYTravel = 0
        ' The heading is in whole radians from 0 to 6, and the ball starts on the bottom edge at a
        ' random x.
        lAngle = CInt(Rnd() * 2 * Math.PI)
        lX = CInt(Rnd() * lMaxXTravel)
        lY = lMaxYTravel

        lSize = Size
        lWinningSize = WinningSize

        ' The colour follows the first character of NumberText, so "B12" gives DeepSkyBlue; text
        ' that starts with any other character, or empty text, matches no case and leaves cColor
        ' at the default Color value.
        Select Case Left(sNumber, 1)
            Case "B"
                cColor = Color.DeepSkyBlue
            Case "I"
                cColor = Color.Red
            Case "N"
                cColor = Color.White
            Case "G"
                cColor = Color.Lime
            Case "O"
                cColor = Color.Yellow
        End Select

    End Sub


    Public ReadOnly Property Rectangle() As Rectangle
        Get
            Return rRect
        End Get
    End Property

    ''' <summary>
    ''' This is the text painted on the ball, while Number holds the integer value passed to the
    ''' constructor.
    ''' </summary>
    Public ReadOnly Property NumberText() As String
        Get
            Return sNumber
        End Get
    End Property
	Public ReadOnly Property Number() As Integer
		Get
			Return iNumber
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

        ' As in Ball, quarterturn is 2, so each edge hit clamps the position and turns the heading
        ' by 2 radians, or by 4 at a corner.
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
            ' Uses Ball's shared painter, so text measuring and centring match Ball.
            rRect = Ball.PaintBall(g, cColor, sNumber, New Rectangle(lCenterX, lCenterY, lWinningSize, lWinningSize), lWinningFontSize)
        Else
            rRect = Ball.PaintBall(g, cColor, sNumber, New Rectangle(lX, lY, lSize, lSize), lFontSize)
        End If
    End Sub

End Class
