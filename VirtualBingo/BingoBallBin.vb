Option Strict Off
Option Explicit On 

''' <summary>
''' Control that animates 75 numbered balls and, after a set number of refresh ticks, picks one at
''' random and reports it through DrawingComplete.
''' </summary>
Public Class BingoBallBin

    Public Sub New(ByVal newsize As Size)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Size = newsize
        ' Double buffering with AllPaintingInWmPaint and UserPaint keeps the repaint on every
        ' timer tick from flickering.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Member Variables "

    Private bComplete As Boolean = False
    Private bInitialized As Boolean = False
    Private lTickCount As Integer = 0

#End Region

#Region " Events "

    Public Event DrawingComplete(ByRef WinningNumber As Integer, ByRef LastBall As Boolean)
    Public Event NoNumbers()

#End Region

#Region " Drawing "

    Private g As Graphics

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

        g = pe.Graphics()

        If bAntiAlias Then

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        End If

        If bComplete Then
            oWinningBall.DrawBall(g, True)
        Else
            'Enumerate through the balls and draw them.
            Dim i As Integer
            ' Drawing also advances each ball, so every paint moves the animation one step.
            For i = 0 To aBalls.Count - 1

                'Draw the ball.
                aBalls(i).AdvanceAndDrawBall(g)

                'Invalidate the ball's rectangle.
                Invalidate(System.Drawing.Rectangle.Inflate(aBalls(i).Rectangle, aBalls(i).Size, aBalls(i).Size))

            Next i
        End If

        ' The Graphics object is only valid during this paint call, so the reference is not kept.
        g = Nothing

    End Sub

#End Region

#Region " Initialization "

    Private aBalls As New ArrayList

    Private Sub Initialize()

        'Clear the arraylist
        aBalls.Clear()

        'Add balls to the arraylist.
        Dim i As Integer
        Dim sText As String

        'Enumerate through the values and create ball objects.
        For i = 0 To 74

            'Get the BINGO number
            sText = GetBingoNumber(i + 1)

            ' Balls are numbered 1 to 75, so index i holds ball i + 1 until winners are removed.
            aBalls.Add(New BingoBall(i + 1, sText, Height, Width, lBallSize, lWinningBallSize))

        Next i

        'Mark initialized
        bInitialized = True

    End Sub

#End Region

#Region " Animation "

    ''' <summary>
    ''' Both timers have SynchronizingObject set to this control, so their handlers run on the UI
    ''' thread; tmrRefresh ticks every 60 ms.
    ''' </summary>
    Private Sub tmrRefresh_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrRefresh.Elapsed

        'Initialize
        If Not bInitialized Then Initialize()

        If Not bComplete Then
            ' The draw ends once the count passes lBingoDrawingTime * 10. For example, a value of
            ' 3 ends it after 31 ticks, about 1.9 seconds at 60 ms.
            lTickCount += 1
            Refresh()
        End If

        'Continue drawing until upper limit.
        If Not bComplete And lTickCount > (lBingoDrawingTime * 10) Then

            'Indicate complete
            lWinningBallIndex = GetRandomNumber(0, aBalls.Count - 1)
            iWinningNumber = aBalls(lWinningBallIndex).Number
            ' The winner is kept here because RemoveWinningBall takes it out of aBalls, while
            ' OnPaint still draws it as long as bComplete is set.
            oWinningBall = aBalls(lWinningBallIndex)
            ' This is set before the Refresh so that paint shows only the winning ball. Later
            ' ticks do nothing until NextNumber clears it.
            bComplete = True

            'Repaint
            Refresh()

            'Turn off ticker sound.
            tmrSound.Enabled = False

            'Start removing.. move to next ball
            RemoveWinningBall()

        End If

    End Sub

    Private Sub tmrSound_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrSound.Elapsed
        ' Rnd returns a value from 0 up to but not including 1, so the next sound plays 150 to
        ' 1650 ms later.
        tmrSound.Interval = 150 + (Rnd() * 1500)
        PlayRandomSound()
    End Sub

    Private lWinningBallIndex As Integer
    Private iWinningNumber As Integer
    Private oWinningBall As BingoBall
    ''' <summary>
    ''' LastBall is True only when this removal empties the bin.
    ''' </summary>
    Public Sub RemoveWinningBall()

        'Remove the winner
        aBalls.RemoveAt(lWinningBallIndex)

        'Determine if done.
        If aBalls.Count = 0 Then
            'Raise the no balls event
            RaiseEvent DrawingComplete(iWinningNumber, True)
        Else
            'Just remove..
            RaiseEvent DrawingComplete(iWinningNumber, False)

        End If

    End Sub

    ''' <summary>
    ''' Starts a new draw. The sound timer follows bSound as it stands when this is called.
    ''' </summary>
    Public Sub NextNumber()

        'Prep
        lTickCount = 0
        bComplete = False

        tmrRefresh.Enabled = True
        If bSound Then
            tmrSound.Enabled = True
        Else
            tmrSound.Enabled = False
        End If

    End Sub

#End Region

End Class
