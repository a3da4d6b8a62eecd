' Draws a caller's board of the 75 bingo numbers, with a B, I, N, G, O header block at the left of
' each row. Each entry of aBallStatus decides how its number is drawn, and UpdateBoard is the only
' public way to change those entries. The first paint resets the board through Initialize.
' UpdateBoard then marks the new call, demotes the previous one and repaints.
Option Strict Off
Option Explicit On 

Public Class CallerBoard

    Public Sub New(ByVal NewSize As Size)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The style flags make the control do all its own painting in OnPaint through a back
        ' buffer, so repainting the whole board avoids flicker.
        Size = NewSize
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Member Variables "

    ''' <summary>
    ''' While True, DrawBlock also invalidates each block it draws. OnPaint clears it at the end, so
    ''' the extra paint it queues does not queue another.
    ''' </summary>
    Private bInvalid As Boolean
    ''' <summary>
    ''' Index i holds number i+1: 0 is not called yet (dim gray, small font), 1 is the latest call
    ''' (yellow), 2 is an earlier call (white).
    ''' </summary>
    Private aBallStatus(74) As Integer
    Private bInitialized As Boolean = False

#End Region

#Region " Drawing "

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

        With pe.Graphics

            If bAntiAlias Then

                .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            End If

            If Not bInitialized Then Initialize()

            'Create a set of fonts.
            Dim bigfont As New Font("Arial", lFontSize, FontStyle.Bold)
            Dim smallfont As New Font("Arial", lFontSize)
            Dim boldfont As New Font("Arial", lFontSize, FontStyle.Bold)

            Dim blockrect As Rectangle
            Dim blockwidth As Single
            Dim blockheight As Single
            Dim x As Single
            Dim y As Single

            Dim basecolor As Color
            Dim blockfont As Font
            Dim blockcolor As Color

            'Determine base sizes and locations.
            blockwidth = CType(Width / 16, Single)
            ' There are 16 columns, the header plus 15 numbers, and the 26-pixel top strip is left
            ' empty. For example, an 800x276 control gives blocks of 50x50.
            blockheight = CType((Height - 26) / 5, Single)

            'Display values for the remaining blocks.
            x = 0
            y = 26

            Dim i As Integer

            'Draw the body blocks.
            For i = 0 To 74
                x += blockwidth
                ' Every 15 numbers, x goes back to column 1 and y drops a row (except at i=0).
                ' Rows therefore hold 1-15, 16-30 and so on, and with 50x50 blocks number 16 sits
                ' at (50, 76).
                If i Mod 15 = 0 Then
                    x = blockwidth
                    If i > 1 Then
                        y += blockheight
                    End If
                End If

                blockrect = New Rectangle(CType(x, Integer), CType(y, Integer), CType(blockwidth, Integer), CType(blockheight, Integer))

                'Based on the Ball Status draw as appropriate
                Select Case aBallStatus(i)
                    Case 0
                        blockcolor = Color.DimGray
                        blockfont = smallfont
                    Case 1
                        blockcolor = Color.Yellow
                        blockfont = bigfont
                    Case Else
                        blockcolor = Color.White
                        blockfont = bigfont
                End Select

                DrawBlock(pe.Graphics, CType(i + 1, String), blockrect, blockcolor, blockfont)

            Next i

            'Draw the headers.
            Dim sChar As Char

            'Draw the header blocks.
            For i = 1 To 5
                Select Case i
                    Case 1
                        basecolor = Color.DeepSkyBlue
                        sChar = "B"c
                    Case 2
                        basecolor = Color.Red
                        sChar = "I"c
                    Case 3
                        basecolor = Color.White
                        sChar = "N"c
                    Case 4
                        basecolor = Color.Lime
                        sChar = "G"c
                    Case 5
                        basecolor = Color.Yellow
                        sChar = "O"c
                End Select
                x = 0
                ' The header for row i uses the same y formula as the body rows, so each letter
                ' lines up with its 15 numbers.
                y = (i - 1) * blockheight + 26
                blockrect = New Rectangle(CType(x, Integer), CType(y, Integer), CType(blockwidth, Integer), CType(blockheight, Integer))
                DrawBlock(pe.Graphics, CType(sChar, String), blockrect, basecolor, boldfont)
            Next i

            'Free resources
            bigfont.Dispose()
            smallfont.Dispose()
            boldfont.Dispose()
            bInvalid = False
        End With

    End Sub

    ''' <summary>
    ''' Sets every status to not called. It also sets bInvalid so the next paint redraws every
    ''' block.
    ''' </summary>
    Private Sub Initialize()

        Dim i As Integer
        For i = 0 To 74
            aBallStatus(i) = 0
        Next i

        'Mark initialized
        bInitialized = True
        bInvalid = True
        Refresh()

    End Sub

    Private Sub DrawBlock(ByRef g As Graphics, ByVal Text As String, ByVal r As Rectangle, ByVal Color As System.Drawing.Color, ByVal Font As System.Drawing.Font)

        Dim textsize As SizeF
        Dim x As Single
        Dim y As Single

        'Draw the text in the block.
        textsize = g.MeasureString(Text, Font)
        ' Centers the measured text in the block: a 20-wide label in a 50-wide block at x=50
        ' starts at 50+25-10=65.
        x = CType(r.Left + (r.Width / 2) - (textsize.Width / 2), Single)
        y = CType(r.Top + (r.Height / 2) - (textsize.Height / 2), Single)

        'Draw the Text.
        Using oBrush As New SolidBrush(Color)
            g.DrawString(Text, Font, oBrush, x, y)
        End Using

        'Add the rectange to the dirty rectange if it has to be repainted.
        If bInvalid Then Invalidate(r)

    End Sub

#End Region

#Region " Updates "
    ''' <summary>
    ''' In a single pass, any yellow number turns white and WinningNumber turns yellow. Repeating
    ''' the same number therefore leaves it yellow. A number outside 1 to 75 only demotes the old
    ''' yellow one.
    ''' </summary>
    Public Sub UpdateBoard(ByVal WinningNumber As Integer)

        'Remove any yellow.
        Dim i As Integer
        For i = 0 To 74
            If aBallStatus(i) = 1 Then
                'Display as white
                aBallStatus(i) = 2
            End If
            If i + 1 = WinningNumber Then
                'Display as yellow
                aBallStatus(i) = 1
            End If
        Next i

        bInvalid = True
        Refresh()

    End Sub

#End Region

End Class
