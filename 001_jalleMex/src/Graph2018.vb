''' <summary>
''' Graph2018 is a PictureBox that maps data coordinates onto a bitmap and draws grids, lines,
''' points, rectangles, log-scale points and stacked bars on it. Initialize must run before any
''' drawing, because it creates the bitmap, the Graphics object g and the scale factors every plot
''' method uses. The parameterless constructor draws into the control itself; the other constructor
''' draws into a supplied PictureBox. Drawing methods paint only into the bitmap and then enable
''' flushTimer. Its Tick handler invalidates the target once and switches the timer off, so a burst
''' of calls causes one repaint about every 33 ms. The nested GradientPen recolours one reusable Pen
''' from a value.
''' </summary>
Public Class Graph2018
    Inherits PictureBox
    '
    Public g As Graphics
    ''' <summary>
    ''' Data range set by Initialize; each min and max pair bounds one axis of the plot area.
    ''' </summary>
    Dim minX As Double
    Dim maxX As Double
    Dim Xorigin As Double
    Dim minY As Double
    Dim maxY As Double
    Dim Yorigin As Double
    '
    Dim GOriginX As Integer
    ''' <summary>
    ''' GOriginX and GOriginY are the pixel position of (minX, minY), 10% in from the left and 10%
    ''' up from the bottom; GWidthX and GWidthY are 85% of the control size.
    ''' </summary>
    Dim GOriginY As Integer
    Dim GWidthX As Integer
    Dim GWidthY As Integer
    ''' <summary>
    ''' Pixels per data unit; UnitY is negative because screen Y grows downward.
    ''' </summary>
    Dim UnitX As Double
    Dim UnitY As Double
    '
    Dim PBorigin As PictureBox
    '
    '
    Dim flushTimer As New Timer
    ''' <summary>
    ''' Gives flushTimer an interval of 1000 / 30, which becomes 33 ms when assigned to the integer
    ''' Interval.
    ''' </summary>
    Private frameRate As Double = 30
    '
    Sub New()
        ' Targets the control itself, but g is only created once Initialize is called.
        PBorigin = Me
        BackColor = Color.White


    End Sub
    Sub New(ByRef PB As PictureBox, min_X As Double, max_X As Double, min_Y As Double, max_Y As Double)
        PBorigin = PB
        Me.Initialize(min_X, max_X, min_Y, max_Y)
    End Sub
    Sub Initialize(min_X As Double, max_X As Double, min_Y As Double, max_Y As Double, Optional antiAlias As Boolean = True)
        ' The bitmap is sized to the client area at this moment; later resizes of the control do
        ' not resize it.
        PBorigin.Image = New Bitmap(PBorigin.ClientRectangle.Width, PBorigin.ClientRectangle.Height)
        flushTimer.Interval = 1000 / frameRate
        AddHandler flushTimer.Tick, AddressOf flushBuffer
        '
        g = Graphics.FromImage(PBorigin.Image)
        If antiAlias Then
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        End If
        '
        GOriginX = PBorigin.Width * 0.1
        GOriginY = PBorigin.Height * 0.9
        GWidthX = PBorigin.Width * 0.85
        GWidthY = PBorigin.Height * 0.85
        minX = min_X
        maxX = max_X
        minY = min_Y
        maxY = max_Y
        ' For a 400x300 control with X 0..10 and Y 0..100, GOriginX is 40, GOriginY 270, UnitX 340
        ' / 10 = 34 and UnitY -255 / 100 = -2.55, so (5, 50) maps to pixel (210, 142.5), stored as
        ' 142 in an Integer.
        UnitX = GWidthX / (maxX - minX)
        UnitY = -GWidthY / (maxY - minY)
        '
    End Sub
    ''' <summary>
    ''' Draws cyan grid lines with value labels at each IntervalX and IntervalY step from the
    ''' minimum, a black line at Y = 0 and the title at the top-left corner; both intervals must be
    ''' positive or the loops never end.
    ''' </summary>
    Sub DrawAxis(IntervalX As Double, IntervalY As Double, gTitle As String, FontSize As Integer, Optional formatString As String = "###0.###")
        Dim myPen As New Pen(Color.Cyan, 1)
        Dim myPenOrigin As New Pen(Color.Black, 1)
        Dim myFont As New Font("Arial", FontSize)
        Dim myBrush As Brush = New SolidBrush(Color.Black)
        Dim mytext As String
        Dim i As Double
        '
        Dim x1, x2, y1, y2 As Integer
        '
        i = minX
        ' Do...Loop While runs at least once, so minX always gets a line and label even when the
        ' interval exceeds the range.
        Do
            x1 = GOriginX + UnitX * (i - minX)
            y1 = GOriginY
            x2 = x1
            y2 = GOriginY + UnitY * (maxY - minY)
            g.DrawLine(myPen, x1, y1, x2, y2)
            mytext = Format(i, formatString)
            g.DrawString(mytext, myFont, myBrush, x1 - FontSize, y1 + CInt(FontSize * 0.5))
            i += IntervalX
        Loop While i <= maxX
        '
        i = minY
        Do
            x1 = GOriginX
            y1 = GOriginY + UnitY * (i - minY)
            x2 = GOriginX + UnitX * (maxX - minX)
            y2 = y1
            g.DrawLine(myPen, x1, y1, x2, y2)
            mytext = Format(i, formatString)
            g.DrawString(mytext, myFont, myBrush, x1 - 3 * FontSize, y1 - CInt(FontSize * 0.5))
            i += IntervalY
        Loop While i <= maxY
        '
        i = 0
        ' x1 and x2 still hold the left and right plot edges from the last horizontal grid line,
        ' so this zero line spans the full width; when 0 lies outside minY..maxY it falls outside
        ' the plot area.
        y1 = GOriginY + UnitY * (i - minY)
        y2 = y1
        g.DrawLine(myPenOrigin, x1, y1, x2, y2)
        '
        x1 = GOriginX
        y1 = GOriginY + UnitY * (maxY - minY)
        g.DrawString(gTitle, myFont, myBrush, x1, y1 - CInt(FontSize * 0.5))
        myPen.Dispose() : myPenOrigin.Dispose() : myFont.Dispose() : myBrush.Dispose()
        '
        flushTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' A value whose pixel lies beyond the Integer range makes the assignment throw; the Catch then
    ''' skips both the line and the repaint request.
    ''' </summary>
    Sub PlotLine(valueXL As Double, valueYL As Double, valueXR As Double, valueYR As Double, color As Pen)
        Try
            Dim x1, x2, y1, y2 As Integer
            x1 = GOriginX + UnitX * (valueXL - minX)
            y1 = GOriginY + UnitY * (valueYL - minY)
            x2 = GOriginX + UnitX * (valueXR - minX)
            y2 = GOriginY + UnitY * (valueYR - minY)
            g.DrawLine(color, x1, y1, x2, y2)
            flushTimer.Enabled = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Sub PlotLine(valueXL As Double, valueYL As Double, valueXR As Double, valueYR As Double, color As Color, width As Integer)
        ' The temporary pen can be disposed on return because the Pen overload draws immediately.
        Using myPen As New Pen(color, width)
            PlotLine(valueXL, valueYL, valueXR, valueYR, myPen)
        End Using
    End Sub
    ''' <summary>
    ''' The pen's width is the dot's diameter, and half of it is subtracted to centre the dot on the
    ''' point; width &lt;= 0 fills the dot, while a positive width outlines it with a stroke of that
    ''' thickness.
    ''' </summary>
    Sub PlotPoint(valueX As Double, valueY As Double, color As Pen, Optional width As Integer = -1)
        Try
            Dim x1, y1 As Integer
            ' A pen width of 6 at pixel (210, 142) gives a bounding box starting at (207, 139).
            x1 = GOriginX + UnitX * (valueX - minX) - color.Width / 2
            y1 = GOriginY + UnitY * (valueY - minY) - color.Width / 2
            If width <= 0 Then
                Using myBrush As New SolidBrush(color.Color)
                    g.FillEllipse(myBrush, x1, y1, color.Width, color.Width)
                End Using
            Else
                Using myPen As New Pen(color.Color, width)
                    g.DrawEllipse(myPen, x1, y1, color.Width, color.Width)
                End Using
            End If
            flushTimer.Enabled = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Sub PlotPoint(valueX As Double, valueY As Double, color As Color, pointWidth As Integer, Optional width As Integer = -1)
        Using myPen As New Pen(color, pointWidth)
            PlotPoint(valueX, valueY, myPen, width)
        End Using
    End Sub
    Sub PlotFillPoint(valueX As Double, valueY As Double, color As SolidBrush, width As Integer)
        Try
            ' Odd widths above 1 are cut by one so that width / 2 is whole: 5 becomes 4 with an
            ' offset of 2, while a width of 1 keeps an offset of 0.5, which rounds in the Integer
            ' assignment.
            If width > 1 Then
                If width Mod 2 = 1 Then
                    width = width - 1
                End If
            End If
            Dim x1, y1 As Integer
            x1 = GOriginX + UnitX * (valueX - minX) - width / 2
            y1 = GOriginY + UnitY * (valueY - minY) - width / 2
            g.FillEllipse(color, x1, y1, width, width)
            flushTimer.Enabled = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Sub PlotFillPoint(valueX As Double, valueY As Double, color As Color, width As Integer)
        Using myPen As New SolidBrush(color)
            PlotFillPoint(valueX, valueY, myPen, width)
        End Using
    End Sub
    ''' <summary>
    ''' (valueX, valueY) becomes the top-left corner on screen; h is made positive, so the rectangle
    ''' reaches down to valueY - height, and with UnitY -2.55 a height of 10 gives h = 25.5, stored
    ''' as 26.
    ''' </summary>
    Sub PlotRectangle(color As Pen, valueX As Double, valueY As Double, width As Double, height As Double)
        Try

            Dim x1, w, y1, h As Integer
            x1 = GOriginX + UnitX * (valueX - minX)
            y1 = GOriginY + UnitY * (valueY - minY)
            w = UnitX * width
            h = -UnitY * height
            g.DrawRectangle(color, x1, y1, w, h)
            flushTimer.Enabled = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Sub PlotRectangle(color As Color, penWidth As Integer, valueX As Double, valueY As Double, width As Double, height As Double)
        Using myPen As New Pen(color, penWidth)
            PlotRectangle(myPen, valueX, valueY, width, height)
        End Using
    End Sub
    Sub Clear()
        ' Also erases the grid drawn by DrawAxis, so call DrawAxis again afterwards if axes are
        ' wanted.
        g.Clear(Color.White)
        flushTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Y is placed in decades above minimumValue, measured from the bottom axis without minY, so
    ''' each factor of ten moves one Y data unit; with minimumValue 1 and minY 0, a value of 100
    ''' lands where Y = 2 would on the linear scale.
    ''' </summary>
    Sub LogPlotPoint(valueX As Double, valueY As Double, minimumValue As Double, color As Pen)
        Dim x1, y1 As Integer
        x1 = GOriginX + UnitX * (valueX - minX)
        ' Both values must be positive; otherwise the logarithm is not finite and the Integer
        ' conversion throws, and with no Try here the exception reaches the caller.
        y1 = GOriginY + UnitY * Math.Log10(valueY / minimumValue)
        g.DrawEllipse(color, x1, y1, 1, 1)
        flushTimer.Enabled = True
    End Sub
    Sub LogPlotPoint(valueX As Double, valueY As Double, minimumValue As Double, color As Color, width As Integer)
        Using myPen As New Pen(color, width)
            LogPlotPoint(valueX, valueY, minimumValue, myPen)
        End Using
    End Sub

    ''' <summary>
    ''' The circle's bounding box starts at the top end, so the circle sits right of and below that
    ''' pixel rather than being centred on it.
    ''' </summary>
    Sub PlotVerticalLine(valueX As Double, minY1 As Double, maxY1 As Double, color As Pen)
        Dim x1, y1 As Integer
        x1 = GOriginX + UnitX * (valueX - minX)
        ' Spans maxY1 down to minY1, with a 3-pixel circle at the top.
        y1 = GOriginY + UnitY * (maxY1 - minY)
        Dim x2, y2 As Integer
        x2 = GOriginX + UnitX * (valueX - minX)
        y2 = GOriginY + UnitY * (minY1 - minY)
        g.DrawLine(color, x1, y1, x2, y2)
        g.DrawEllipse(color, x1, y1, 3, 3)
        flushTimer.Enabled = True
    End Sub
    Sub PlotVerticalLine(valueX As Double, minY1 As Double, maxY1 As Double, color As Color, width As Integer)
        Using myPen As New Pen(color, width)
            PlotVerticalLine(valueX, minY1, maxY1, myPen)
        End Using
    End Sub
    ''' <summary>
    ''' The pens are created here and never disposed by this class; the caller owns them.
    ''' </summary>
    Function CreatePensArray(colorArray() As Color, width As Integer) As Pen()
        Dim ColoursPens(colorArray.Length - 1) As Pen
        For i = 0 To colorArray.Length - 1
            ColoursPens(i) = New Pen(colorArray(i), width)
        Next
        Return ColoursPens
    End Function
    ''' <summary>
    ''' widthArray needs at least as many entries as colorArray, or the indexing throws.
    ''' </summary>
    Function CreatePensArray(colorArray() As Color, widthArray() As Integer) As Pen()
        Dim ColoursPens(colorArray.Length - 1) As Pen
        For i = 0 To colorArray.Length - 1
            ColoursPens(i) = New Pen(colorArray(i), widthArray(i))
        Next
        Return ColoursPens
    End Function
    Sub PlotArea(valueX As Double, currentsArray() As Double, pensArray() As Pen)
        PlotArea(valueX, currentsArray, pensArray, False, 0)
    End Sub
    Sub PlotArea(valueX As Double, currentsArray() As Double, pensArray() As Pen, total As Boolean)
        ' The flag is not a total: a total of 0 gives each value's share of the summed magnitudes.
        PlotArea(valueX, currentsArray, pensArray, True, 0)
    End Sub
    ''' <summary>
    ''' Draws one stacked bar at valueX: positive values stack upward from 0 and the rest downward
    ''' from 0. Each segment is a vertical line in the pen of the same index, so pen width sets the
    ''' bar thickness, and pensArray must be at least as long as currentsArray.
    ''' </summary>
    Sub PlotArea(valueX As Double, currentsArray() As Double, pensArray() As Pen, percent As Boolean, total As Double)

        Dim XX As Double
        Dim x1, y1a, y2a As Double
        Dim y1, y2, y1_pos, y2_pos, y1_neg, y2_neg As Double
        XX = (GOriginX + UnitX * (valueX - minX))
        ' When percent is True and total is non-zero, the given total is used as is, so the shares
        ' are of that total.
        If percent And total = 0 Then
            For i As Integer = 0 To currentsArray.Length - 1
                total += Math.Abs(currentsArray(i))
            Next
        End If

        For i As Integer = 0 To currentsArray.Length - 1
            ' Zero values take the Else branch but add nothing, so they draw a zero-length
            ' segment.
            If Math.Sign(currentsArray(i)) = 1 Then
                y1_pos = GOriginY + UnitY * (y1a - minY)
                If percent Then
                    ' With values {3, -1, 1}, percent True and total 0, total becomes 5; the first
                    ' segment spans 0 to 60, the second 0 to -20 and the third 60 to 80.
                    y1a += currentsArray(i) / total * 100
                Else
                    y1a += currentsArray(i)
                End If
                y2_pos = (GOriginY + UnitY * (y1a - minY))
                y1 = y1_pos
                y2 = y2_pos
            Else
                y1_neg = GOriginY + UnitY * (y2a - minY)
                If percent Then
                    y2a += currentsArray(i) / total * 100
                Else
                    y2a += currentsArray(i)
                End If
                y2_neg = (GOriginY + UnitY * (y2a - minY))
                y1 = y1_neg
                y2 = y2_neg
            End If
            g.DrawLine(pensArray(i), CInt(XX), CInt(y1), CInt(XX), CInt(y2))
        Next

        flushTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Invalidate only queues a repaint of the target, which then shows the bitmap. Disabling the
    ''' timer makes each enable a one-shot, so all drawing within one interval shares a single
    ''' repaint.
    ''' </summary>
    Private Sub flushBuffer(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        PBorigin.Invalidate()
        flushTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Holds one Pen that is recoloured and returned on every call, so all callers share the same
    ''' object and see its latest colour; low values give blue, high values give red, or green in
    ''' PenGreenBlue.
    ''' </summary>
    Class GradientPen
        ''' <summary>
        ''' These start inverted so the incoming values define the range; startCalibration restores
        ''' them.
        ''' </summary>
        Public minGradient As Double = +1000000.0
        Public maxGradient As Double = -1000000.0
        Dim colorValue As Double
        Dim currentPen As Pen
        Sub New(width As Integer)
            currentPen = New Pen(Color.Red, width)
        End Sub
        Function Pen(gradientVariable As Double)
            ' Only one bound moves per call. Starting fresh, 0 sets maxGradient to 0 and gives
            ' 255; -10 then sets minGradient and gives 0; 5 raises maxGradient and gives 255,
            ' after which 0 gives 170.
            If gradientVariable >= maxGradient Then
                maxGradient = gradientVariable
            ElseIf gradientVariable < minGradient Then
                minGradient = gradientVariable
            End If
            colorValue = Math.Round((gradientVariable - minGradient) / (maxGradient - minGradient) * 255.0)
            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If
            ' FromArgb with three arguments takes red, green and blue, so red rises and blue falls
            ' as the value grows.
            currentPen.Color = (Color.FromArgb(colorValue, 0, (255.0 - colorValue)))
            Return currentPen
        End Function
        Function PenRedBlue(gradientVariable As Double, min As Double, max As Double)
            ' The clamps keep values outside min..max at the end colours instead of leaving the
            ' 0..255 range.
            colorValue = Math.Round((gradientVariable - min) / (max - min) * 255.0)
            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If
            currentPen.Color = (Color.FromArgb(colorValue, 0, (255.0 - colorValue)))
            Return currentPen
        End Function
        ''' <summary>
        ''' Uses the same scaling as PenRedBlue but fades from blue into green.
        ''' </summary>
        Function PenGreenBlue(gradientVariable As Double, min As Double, max As Double)
            colorValue = Math.Round((gradientVariable - min) / (max - min) * 255.0)
            If colorValue > 255 Then
                colorValue = 255
            ElseIf colorValue < 0 Then
                colorValue = 0
            End If
            currentPen.Color = (Color.FromArgb(0, colorValue, (255.0 - colorValue)))
            Return currentPen
        End Function
        ''' <summary>
        ''' Resets both bounds so the next values passed to Pen build a fresh range.
        ''' </summary>
        Sub startCalibration()
            minGradient = +1000000.0
            maxGradient = -1000000.0
        End Sub
    End Class
End Class
