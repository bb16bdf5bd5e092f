''' <summary>
''' Both programs build this file, each against its own copy of the class.
''' </summary>
Public Class Graph2018Tests
    <Fact>
    Public Sub AreaInPercentStacksThePositiveShareUpAndTheNegativeShareDown()
        Dim box As New Windows.Forms.PictureBox With {.Width = 400, .Height = 300}
        Dim graph As New Graph2018(box, 0, 10, -100, 100)
        graph.PlotArea(5, {3.0, -1.0}, graph.CreatePensArray({Drawing.Color.Red, Drawing.Color.Blue}, 3), True)
        ' The box maps x 5 to pixel 210 and y v to 270 - 1.275 * (v + 100): 3 of 4 is 75 % up from
        ' 0, 1 of 4 is 25 % down.
        Dim pixel = Function(v As Double) CType(box.Image, Drawing.Bitmap).GetPixel(210, CInt(270 - 1.275 * (v + 100))).ToArgb()
        Assert.Equal(Drawing.Color.Red.ToArgb(), pixel(50))
        Assert.Equal(Drawing.Color.Blue.ToArgb(), pixel(-15))
        Assert.NotEqual(Drawing.Color.Red.ToArgb(), pixel(90))
        Assert.NotEqual(Drawing.Color.Blue.ToArgb(), pixel(-40))
    End Sub
End Class
