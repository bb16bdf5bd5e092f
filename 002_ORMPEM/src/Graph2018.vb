' A PictureBox subclass that draws scaled plots onto an off-screen bitmap and repaints the target
' box shortly after drawing. Initialize must run before any drawing: it creates the bitmap and the
' Graphics g, places the plot area with a 10% left and bottom margin and an 85% width and height,
' and computes the pixels-per-unit scales. Each plot method maps data values through GOrigin +
' Unit * (value - min), draws on g and enables a timer. The timer's tick invalidates the box once
' and then disables itself, so many draws in one interval cause a single repaint. Color overloads
' build a temporary pen or brush, delegate to the Pen or Brush overload and dispose it, and the
' nested GradientPen maps a number to a color on one reused pen.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class Graph2018

    Inherits System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Callers may draw on g directly, but such draws do not enable the flush timer, so they show
    ''' only at the next repaint.
    ''' </summary>
    Public g As Graphics
    ''' <summary>
    ''' minX..maxX is the data range stretched across GWidthX pixels.
    ''' </summary>
    Private minX, maxX, Xorigin As Double
    Private minY, maxY, Yorigin As Double
    ''' <summary>
    ''' GOriginX, GOriginY is the pixel position of the data point (minX, minY), the lower-left
    ''' corner of the plot area.
    ''' </summary>
    Private GOriginX, GOriginY, GWidthX, GWidthY As Integer
    ''' <summary>
    ''' UnitY is negative because pixel Y grows downward; with Height 200, minY 0 and maxY 10,
    ''' GWidthY is 170 and UnitY is -17, so y = 10 maps to 180 - 170 = 10 pixels.
    ''' </summary>
    Private UnitX, UnitY As Double
    Private PBorigin As PictureBox
    Private canvas As Bitmap
    Private flushTimer As New Timer
    ''' <summary>
    ''' With 30 frames per second the Integer interval becomes 1000 / 30 = 33.33, stored as 33 ms.
    ''' </summary>
    Private frameRate As Double = 30 ' in frames per second  
    ' Instantiate with timer to self update constantly at 30 frames/second

    Public Sub New() ' Use if assigning PictureBox later and losing visual component props like back color

        PBorigin = Me
        Me.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' PB is only read, so ByRef has no effect on the caller's variable.
    ''' </summary>
    Public Sub New(ByRef PB As PictureBox, ByVal min_X As Double, ByVal max_X As Double, ByVal min_Y As Double, ByVal max_Y As Double)

        PBorigin = PB

        Initialize(min_X, max_X, min_Y, max_Y, True)

    End Sub


    Public Sub Initialize(ByVal min_X As Double, ByVal max_X As Double, ByVal min_Y As Double, ByVal max_Y As Double, Optional ByVal antiAlias As Boolean = True)

        ' The bitmap matches the client size, so a zero-sized box makes the Bitmap constructor
        ' throw.
        ' The bitmap g draws on is kept here: a second graph on the same box replaces the box's Image,
        ' and a bitmap held only by g would then be collected while still drawn on. A second call
        ' releases the first call's bitmap and Graphics and keeps a single Tick handler.
        Dim oldCanvas As Bitmap = canvas
        canvas = New Bitmap(PBorigin.ClientRectangle.Width, PBorigin.ClientRectangle.Height)
        PBorigin.Image = canvas
        If oldCanvas IsNot Nothing Then g.Dispose() : oldCanvas.Dispose()

        flushTimer.Interval = 1000 / frameRate
        RemoveHandler flushTimer.Tick, AddressOf flushBuffer
        AddHandler flushTimer.Tick, AddressOf flushBuffer

        g = Graphics.FromImage(PBorigin.Image)

        If antiAlias Then
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = TextRenderingHint.AntiAlias
        End If

        ' Outer Width and Height are used here while the bitmap uses the client size; for Width
        ' 400 the plot spans pixels 40 to 380.
        GOriginX = PBorigin.Width * 0.1
        GOriginY = PBorigin.Height * 0.9
        GWidthX = PBorigin.Width * 0.85
        GWidthY = PBorigin.Height * 0.85

        minX = min_X
        maxX = max_X
        minY = min_Y
        maxY = max_Y
        ' If min equals max the Double division gives Infinity or NaN, and later conversions of
        ' mapped coordinates to Integer then fail.
        UnitX = GWidthX / (maxX - minX)
        UnitY = -GWidthY / (maxY - minY)

    End Sub
    ''' <summary>
    ''' Draws cyan grid lines with labels at each interval from the minimum, a black line at y = 0
    ''' and the title above the plot area.
    ''' </summary>
    Public Sub DrawAxis(ByVal IntervalX As Double, ByVal IntervalY As Double, ByVal gTitle As String, _
        ByVal FontSize As Integer, Optional ByVal formatString As String = "###0.###")

        Dim axisPen As New Pen(Color.Cyan, 1)
        Dim axisPen2 As New Pen(Color.Black, 1)
        Dim gFont As New Font("Arial", FontSize)
        Dim gBrush As Brush = New SolidBrush(Color.Black)

        Dim tmpString As String
        Dim xl, xr, yt, yb As Integer

        Dim iX As Double = minX

        ' The loop body runs at least once and IntervalX must be positive for it to end; with minX
        ' 0, maxX 10 and interval 2.5 lines fall at 0, 2.5, 5, 7.5 and 10.
        Do
            xl = GOriginX + UnitX * (iX - minX)
            yt = GOriginY
            xr = xl
            ' yb is the top of the plot area, so each vertical line spans the full plot height.
            yb = GOriginY + UnitY * (maxY - minY)
            g.DrawLine(axisPen, xl, yt, xr, yb)
            tmpString = Format(iX, formatString)
            ' The label sits half a font size below the axis, shifted left by FontSize pixels to
            ' sit roughly under its line.
            g.DrawString(tmpString, gFont, gBrush, xl - FontSize, yt + CInt(FontSize * 0.5))
            iX += IntervalX
        Loop Until iX > maxX

        Dim iY As Double = minY

        Do
            xl = GOriginX
            yt = GOriginY + UnitY * (iY - minY)
            xr = GOriginX + UnitX * (maxX - minX)
            yb = yt
            g.DrawLine(axisPen, xl, yt, xr, yb)
            tmpString = Format(iY, formatString)
            g.DrawString(tmpString, gFont, gBrush, xl - 3 * FontSize, yt - CInt(FontSize * 0.5))
            iY += IntervalY
        Loop Until iY > maxY

        ' The zero line reuses xl and xr from the last horizontal grid line, so it spans the full
        ' plot width; it is drawn wherever y = 0 maps, even outside the plot area.
        iY = 0
        yt = GOriginY + UnitY * (iY - minY)
        yb = yt
        g.DrawLine(axisPen2, xl, yt, xr, yb)

        xl = GOriginX
        yt = GOriginY + UnitY * (maxY - minY)
        g.DrawString(gTitle, gFont, gBrush, xl, yt - CInt(FontSize * 0.5))
        axisPen.Dispose() : axisPen2.Dispose() : gFont.Dispose() : gBrush.Dispose()
        flushTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Any exception, such as a mapped coordinate too large for Integer, is caught, so the line is
    ''' skipped and the timer is not enabled.
    ''' </summary>
    Public Sub PlotLine(ByVal valueXL As Double, ByVal valueYL As Double, ByVal valueXR As Double, ByVal valueYR As Double, ByVal color As Pen)

        Try
            Dim xLeft As Integer = GOriginX + UnitX * (valueXL - minX)
            Dim yLeft As Integer = GOriginY + UnitY * (valueYL - minY)

            Dim xRight As Integer = GOriginX + UnitX * (valueXR - minX)
            Dim yRight As Integer = GOriginY + UnitY * (valueYR - minY)

            g.DrawLine(color, xLeft, yLeft, xRight, yRight)
            flushTimer.Enabled = True
        Catch ex As Exception

        End Try

    End Sub

    Public Sub PlotLine(ByVal valueXL As Double, ByVal valueYL As Double, ByVal valueXR As Double, ByVal valueYR As Double, ByVal color As Color, ByVal width As Integer)

        Using myPen As New Pen(color, width)
            PlotLine(valueXL, valueYL, valueXR, valueYR, myPen)
        End Using

    End Sub

    ''' <summary>
    ''' The pen's Width is the dot diameter, and the box is moved back by half of it to center the
    ''' dot; pen width 6 at pixel (100, 50) gives a box at (97, 47). A width of 0 or less fills the
    ''' dot; a positive width draws an outline with that stroke.
    ''' </summary>
    Public Sub PlotPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal color As Pen, Optional ByVal width As Integer = -1)

        Try
            Dim X As Integer = GOriginX + UnitX * (valueX - minX) - color.Width / 2

            Dim Y As Integer = GOriginY + UnitY * (valueY - minY) - color.Width / 2
            If width <= 0 Then
                Using myBrush As New SolidBrush(color.Color)
                    g.FillEllipse(myBrush, CSng(X), CSng(Y), color.Width, color.Width)
                End Using
            Else
                Using myPen As New Pen(color.Color, width)
                    g.DrawEllipse(myPen, CSng(X), CSng(Y), color.Width, color.Width)
                End Using
            End If
            flushTimer.Enabled = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' pointWidth becomes the dot diameter and width the outline stroke.
    ''' </summary>
    Public Sub PlotPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal color As Color, ByVal pointWidth As Integer, Optional ByVal width As Integer = -1)

        Using myPen As New Pen(color, pointWidth)
            PlotPoint(valueX, valueY, myPen, width)
        End Using

    End Sub

    Public Sub PlotFillPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal color As SolidBrush, ByVal width As Integer)

        Try

            ' Odd widths above 1 are lowered by one so that width / 2 is whole; width 5 becomes 4
            ' with an offset of 2.
            If width > 1 AndAlso width Mod 2 = 1 Then width -= 1

            Dim X As Integer = GOriginX + UnitX * (valueX - minX) - width / 2

            Dim Y As Integer = GOriginY + UnitY * (valueY - minY) - width / 2
            g.FillEllipse(color, X, Y, width, width)
            flushTimer.Enabled = True
        Catch ex As Exception

        End Try

    End Sub
    Public Sub PlotFillPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal color As Color, ByVal width As Integer)

        Using myBrush As New SolidBrush(color)
            PlotFillPoint(valueX, valueY, myBrush, width)
        End Using

    End Sub
    ''' <summary>
    ''' (valueX, valueY) is the top-left corner, so the rectangle extends right by width and down to
    ''' valueY - height; with UnitY -17 a height of 2 is 34 pixels.
    ''' </summary>
    Public Sub PlotRectangle(ByVal color As Pen, ByVal valueX As Double, ByVal valueY As Double, ByVal width As Double, ByVal height As Double)
        Try
            Dim X As Integer = GOriginX + UnitX * (valueX - minX)

            Dim Y As Integer = GOriginY + UnitY * (valueY - minY)

            Dim Width_ As Integer = UnitX * width

            Dim Height_ As Integer = -UnitY * height 'UnitY is negative, but just use positive

            g.DrawRectangle(color, X, Y, Width_, Height_)

            flushTimer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub
    Public Sub PlotRectangle(ByVal color As Color, ByVal penWidth As Integer, ByVal valueX As Double, ByVal valueY As Double, ByVal width As Double, ByVal height As Double)

        Using myPen As New Pen(color, penWidth)
            PlotRectangle(myPen, valueX, valueY, width, height)
        End Using

    End Sub
    ''' <summary>
    ''' The whole bitmap, axes included, is filled white, so DrawAxis must be called again to
    ''' restore them.
    ''' </summary>
    Public Sub Clear()

        g.Clear(Color.White)
        flushTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' The height is log10(valueY / minimumValue) measured from the bottom of the plot, with no
    ''' minY subtracted, so the Y range is in decades; valueY 100 with minimumValue 1 lands where
    ''' linear y = minY + 2 would. There is no Try here, so a value of 0 or less, whose log cannot
    ''' be converted to Integer, throws to the caller.
    ''' </summary>
    Public Sub LogPlotPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal minimumValue As Double, ByVal color As Pen)

        Dim X As Integer = GOriginX + UnitX * (valueX - minX)
        Dim Y As Integer = GOriginY + UnitY * Math.Log10(valueY / minimumValue)

        ' A 1-by-1 ellipse stroked with the pen, so the dot's size follows the pen width.
        g.DrawEllipse(color, X, Y, 1, 1)

        flushTimer.Enabled = True

    End Sub

    Public Sub LogPlotPoint(ByVal valueX As Double, ByVal valueY As Double, ByVal minimumValue As Double, ByVal color As Color, ByVal width As Integer)

        Using myPen As New Pen(color, width)
            LogPlotPoint(valueX, valueY, minimumValue, myPen)
        End Using

    End Sub

    ''' <summary>
    ''' Draws a vertical segment at valueX between data heights minY1 and maxY1; failures are not
    ''' caught here.
    ''' </summary>
    Public Sub PlotVerticalLine(ByVal valueX As Double, ByVal minY1 As Double, ByVal maxY1 As Double, ByVal color As Pen)

        Dim x1 As Integer = GOriginX + UnitX * (valueX - minX)
        Dim y1 As Integer = GOriginY + UnitY * (maxY1 - minY)
        Dim x2 As Integer = GOriginX + UnitX * (valueX - minX)
        ' The line spans maxY1 down to minY1, with the small circle at the top.
        Dim y2 As Integer = GOriginY + UnitY * (minY1 - minY)

        g.DrawLine(color, x1, y1, x2, y2)
        ' The ellipse's box starts at the top end, so the 3-pixel circle sits just right of and
        ' below it rather than centered.
        g.DrawEllipse(color, x1, y1, 3, 3)

        flushTimer.Enabled = True

    End Sub

    Public Sub PlotVerticalLine(ByVal valueX As Double, ByVal minY1 As Double, ByVal maxY1 As Double, ByVal color As Color, ByVal width As Integer)

        Using myPen As New Pen(color, width)
            PlotVerticalLine(valueX, minY1, maxY1, myPen)
        End Using

    End Sub

    ''' <summary>
    ''' The pens are returned undisposed, and the caller is responsible for disposing them.
    ''' </summary>
    Public Function CreatePensArray(ByVal colorArray As Color(), ByVal width As Integer) As Pen()

        Dim penArray(colorArray.Length - 1) As Pen

        For i As Integer = 0 To colorArray.Length - 1

            penArray(i) = New Pen(colorArray(i), width)

        Next

        Return penArray

    End Function

    ''' <summary>
    ''' widthArray needs at least as many entries as colorArray, matched by index.
    ''' </summary>
    Public Function CreatePensArray(ByVal colorArray As Color(), ByVal widthArray As Integer()) As Pen()

        Dim penArray(colorArray.Length - 1) As Pen

        For i As Integer = 0 To colorArray.Length - 1

            penArray(i) = New Pen(colorArray(i), widthArray(i))

        Next

        Return penArray

    End Function


    ''' <summary>
    ''' Values are stacked in data units, with no percentage scaling.
    ''' </summary>
    Public Sub PlotArea(ByVal valueX As Double, ByVal currentsArray() As Double, ByVal pensArray() As Pen)

        PlotArea(valueX, currentsArray, pensArray, False, 0)

    End Sub


    Public Sub PlotArea(ByVal valueX As Double, ByVal currentsArray() As Double, ByVal pensArray() As Pen, ByVal total As Boolean)

        ' The flag is not a total: a total of 0 gives each value's share of the summed magnitudes.
        PlotArea(valueX, currentsArray, pensArray, True, 0)

    End Sub

    ''' <summary>
    ''' Draws one vertical column at valueX of stacked segments, each in the pen at the same index:
    ''' positive values stack upward from 0 and others downward from 0. With percent set, each value
    ''' is scaled to value / total * 100; values {3, -1, 1} with total 0 give total 5 and segments 0
    ''' to 60, 0 to -20 and 60 to 80.
    ''' </summary>
    Public Sub PlotArea(ByVal valueX As Double, _
        ByVal currentsArray() As Double, _
        ByVal pensArray() As Pen, _
        ByVal percent As Boolean, ByVal total As Double)

        Dim X As Double = GOriginX + UnitX * (valueX - minX)
        Dim yPos As Double
        Dim yNeg As Double
        Dim yPosLine As Double
        Dim yNegLine As Double

        If percent And total = 0 Then
            For i As Integer = 0 To currentsArray.Length - 1
                total += Math.Abs(currentsArray(i))
            Next
        End If

        For i As Integer = 0 To currentsArray.Length - 1


            ' Zero takes the negative branch and draws a zero-length segment at the current lower
            ' end.
            If Math.Sign(currentsArray(i)) = 1 Then
                ' yPos and yNeg are simply the start and end pixels of the segment, whatever its
                ' sign.
                yPos = GOriginY + UnitY * (yPosLine - minY)
                If percent Then
                    yPosLine += currentsArray(i) / total * 100
                Else
                    yPosLine += currentsArray(i)
                End If
                yNeg = GOriginY + UnitY * (yPosLine - minY)
            Else
                yPos = GOriginY + UnitY * (yNegLine - minY)
                If percent Then
                    yNegLine += currentsArray(i) / total * 100
                Else
                    yNegLine += currentsArray(i)
                End If
                yNeg = GOriginY + UnitY * (yNegLine - minY)
            End If

            ' pensArray needs at least as many entries as currentsArray.
            g.DrawLine(pensArray(i), CInt(X), CInt(yPos), CInt(X), CInt(yNeg))

        Next

        flushTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' The Windows Forms timer raises Tick on the UI thread; disabling it afterward makes each
    ''' batch of draws repaint once.
    ''' </summary>
    Private Sub flushBuffer(ByVal Sender As Object, ByVal e As System.EventArgs)

        PBorigin.Invalidate()
        flushTimer.Enabled = False

    End Sub


    ''' <summary>
    ''' Every call returns the same Pen object with a new color, so a pen obtained earlier changes
    ''' color along with it.
    ''' </summary>
    Public Class GradientPen

        ''' <summary>
        ''' The range widens with each value passed to Pen; the first value 5 sets max to 5 while
        ''' min stays at 1000000, giving ratio 1 (red), and a later 3 sets min to 3, giving ratio 0
        ''' (blue).
        ''' </summary>
        Public minGradient As Double = 1000000
        Public maxGradient As Double = -1000000
        Private colorValue As Double
        Private currentPen As System.Drawing.Pen

        Public Sub New(ByVal width As Integer)

            currentPen = New System.Drawing.Pen(Color.Red, width)

        End Sub

        ''' <summary>
        ''' Declared without a return type, so the pen is returned as Object. Because of ElseIf, a
        ''' value that raises the maximum never lowers the minimum in the same call.
        ''' </summary>
        Public Function Pen(ByVal gradientVariable As Double)

            If gradientVariable >= maxGradient Then
                maxGradient = gradientVariable
            ElseIf gradientVariable < minGradient Then
                minGradient = gradientVariable
            End If

            colorValue = Math.Round((gradientVariable - minGradient) / (maxGradient - minGradient) * 255)

            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If

            ' The arguments are red, green and blue at full opacity: red rises and blue falls as
            ' the value moves toward the top of the range.
            currentPen.Color = Color.FromArgb(colorValue, 0, 255 - colorValue)

            Return currentPen

        End Function
        ''' <summary>
        ''' Uses the caller's fixed range and leaves the calibration range unchanged.
        ''' </summary>
        Public Function PenRedBlue(ByVal gradientVariable As Double, ByVal min As Double, ByVal max As Double)

            colorValue = Math.Round((gradientVariable - min) / (max - min) * 255)
            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If

            currentPen.Color = Color.FromArgb(colorValue, 0, 255 - colorValue)
            Return currentPen

        End Function
        ''' <summary>
        ''' The same mapping from green at the top of the range to blue at the bottom.
        ''' </summary>
        Public Function PenGreenBlue(ByVal gradientVariable As Double, ByVal min As Double, ByVal max As Double)

            colorValue = Math.Round((gradientVariable - min) / (max - min) * 255)
            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If

            currentPen.Color = Color.FromArgb(0, colorValue, 255 - colorValue)
            Return currentPen

        End Function

        ''' <summary>
        ''' Resets the range so the next Pen call begins a new calibration.
        ''' </summary>
        Public Sub startCalibration()

            minGradient = 1000000
            maxGradient = -1000000

        End Sub

    End Class

End Class
