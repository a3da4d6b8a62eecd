' Animates a random subset of balls and, after a set number of timer ticks, shows one of them as
' the winner. The first refresh tick builds the ball list from the number range minus the
' exclusions, and it raises NoNumbers if none remain. Each later tick repaints, and OnPaint moves
' and draws the subset. When the tick limit passes, the winner is chosen, shown enlarged,
' optionally removed and reported through DrawingComplete, and then NextNumber restarts the cycle.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class BallBin
    Inherits Control

    Private aBalls As New ArrayList
    Private aBallsSubset As New ArrayList
    Private iWinningNumber As Integer
    Private lWinningBallIndex As Integer
    Private oWinningBall As Ball
    Private bComplete As Boolean = False
    Private bInitialized As Boolean = False

    Private lTickCount As Integer = 0
    Public Event DrawingComplete(ByRef WinningNumber As Integer, ByRef LastBall As Boolean)
    Public Event NoNumbers()

    Private g As Graphics

    Public Sub New(ByVal newsize As System.Drawing.Size)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'set my size to the size passed to me
        Me.Size = newsize

        'control style changes to indicate use of double buffer in this control
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Public ReadOnly Property BallCount() As Integer
        Get
            Return aBalls.Count
        End Get
    End Property

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
        g = pe.Graphics

        'USE anti-aliasing
        If bAntiAlias Then
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            g.SmoothingMode = SmoothingMode.AntiAlias
        End If

        If bComplete Then
            oWinningBall.DrawBall(g, True)
        Else
            For t As Integer = 0 To aBallsSubset.Count - 1
                aBallsSubset(t).AdvanceAndDrawBall(g)
                ' Late-bound calls on ArrayList items compile because Option Strict is Off; this
                ' marks the ball's drawn bounds, grown by one ball size on every side, for
                ' repainting.
                Invalidate(Rectangle.Inflate(aBallsSubset(t).Rectangle, aBallsSubset(t).Size, aBallsSubset(t).Size))
            Next
        End If

        g = Nothing
    End Sub

    Private Sub Initialize()
        Dim oBall As Ball
        aBalls.Clear()

		' Creates one ball per number in the range, skipping numbers in aExclusionList; the
		' control's current Height and Width set each ball's bounds.
		For iNumber As Integer = lMinNumber To lMaxNumber
			If Not aExclusionList.Contains(iNumber) Then
				oBall = New Ball(iNumber, Height, Width, lBallSize, lWinningBallSize)
				aBalls.Add(oBall)
			End If
		Next

        ' With no balls, bInitialized stays False, so tmrRefresh_Elapsed stops both timers and
        ' raises NoNumbers.
        If aBalls.Count > 0 Then
            SetBallsToDraw()
            bInitialized = True
        End If
    End Sub

    Private Sub tmrRefresh_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrRefresh.Elapsed
        If Not bInitialized Then
            Initialize()
            If Not bInitialized Then
                tmrSound.Enabled = False
                tmrRefresh.Enabled = False
                RaiseEvent NoNumbers()
                Exit Sub
            End If
        End If

        If Not bComplete Then
            lTickCount += 1
            Refresh()
        End If

        ' Ends the drawing once the tick count passes lDrawingTime * 10; for example, lDrawingTime
        ' 3 picks a winner on tick 31. bComplete is set before Refresh so that OnPaint draws the
        ' enlarged winner. The subset is rebuilt after removal so that a removed ball is no longer
        ' animated.
        If Not bComplete And lTickCount > lDrawingTime * 10 Then
            lWinningBallIndex = GetRandomNumber(0, aBalls.Count - 1)
            oWinningBall = CType(aBalls.Item(lWinningBallIndex), Ball)
            iWinningNumber = CInt(oWinningBall.Number)
            bComplete = True
            Refresh()
            tmrSound.Enabled = False
            RemoveWinningBall()
            SetBallsToDraw()
        End If

    End Sub

    Private Sub tmrSound_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrSound.Elapsed
        ' Interval is in milliseconds, so the next sound comes 150 to 1650 ms later.
        tmrSound.Interval = 150 + Rnd() * 1500
        PlayRandomSound()
    End Sub

    Public Sub NextNumber()
        ' Resetting the tick count and bComplete lets the next refresh tick resume the animation
        ' and count toward a new draw.
        lTickCount = 0
        bComplete = False
        tmrRefresh.Enabled = True
        If bSound = True Then
            tmrSound.Enabled = True
        Else
            tmrSound.Enabled = False
        End If
    End Sub

    Private Sub RemoveWinningBall()
        Dim bLastBall As Boolean = False

        If bRemoveDrawnNumbers Then
            aBalls.RemoveAt(lWinningBallIndex)
            If bPermanentExclude Then
                AppendExclusionList(iWinningNumber)
            End If
        End If

        ' bLastBall can only be True after a removal, since Initialize sets bInitialized only when
        ' at least one ball exists.
        If aBalls.Count = 0 Then bLastBall = True
        RaiseEvent DrawingComplete(iWinningNumber, bLastBall)
    End Sub

    Private Sub SetBallsToDraw()
        Dim aList As New ArrayList
        Dim iRandomNumberIndex As Integer
        Dim t As Integer

        aList.Clear()
        aBallsSubset.Clear()
        For t = 0 To aBalls.Count - 1
            aList.Add(t)
        Next

        ' Picks up to lBallCount distinct balls by drawing random positions from a shrinking index
        ' list; with fewer balls than lBallCount, the loop ends when the list is empty.
        For t = 1 To lBallCount
            If aList.Count = 0 Then Exit For

            iRandomNumberIndex = GetRandomNumber(0, aList.Count - 1)
            aBallsSubset.Add(aBalls.Item(CInt(aList.Item(iRandomNumberIndex))))
            aList.RemoveAt(iRandomNumberIndex)
        Next
    End Sub

End Class
