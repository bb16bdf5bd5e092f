''' <summary>
''' Both programs build this file, each against its own copy of the class.
''' </summary>
Public Class CSVReadAndWriteE15Tests
    ''' <summary>
    ''' Const c and ReadOnly r are the members the header must leave out.
    ''' </summary>
    Public Class Record
        Public a As Double
        Public flag As Boolean
        Public s As String
        Public n As Integer
        Public big As Long
        Public money As Decimal
        Public Const c As Double = 1
        Public ReadOnly r As Double = 2
    End Class

    Public Class Stamped
        Public day As Date
        Public letter As Char
        Public a As Double
    End Class

    <Fact>
    Public Sub ARecordComesBackAsWrittenAndNamesFilterBothWays()
        WorkFolder.Enter()
        Dim rec As New Record With {.a = -1.25E-7, .flag = True, .s = "say ""x""", .n = 12345, .big = -9876543210, .money = 2.5D}
        Dim back As New Record
        ' One Returns covers all three calls, so any call that blocks fails the test.
        Assert.True(Returns(Sub()
                                CSVReadAndWriteE15.CreateNewCSV("rec.csv", rec)
                                CSVReadAndWriteE15.WriteCSV("rec.csv", 0, rec, 1)
                                CSVReadAndWriteE15.ReadCSV("rec.csv", back)
                            End Sub))
        Dim lines = File.ReadAllLines("rec.csv")
        ' Header plus one row: WriteCSV at time 0 starts the file again.
        Assert.Equal(2, lines.Length)
        Assert.DoesNotContain("""c""", lines(0))
        Assert.DoesNotContain("""r""", lines(0))
        Assert.Equal(-1.25E-7, back.a)
        Assert.True(back.flag)
        Assert.Equal("say ""x""", back.s)
        Assert.Equal(12345, back.n)
        Assert.Equal(-9876543210, back.big)
        Assert.Equal(2.5D, back.money)

        Dim some As New Record With {.s = "kept"}
        ' Only a is named, so s keeps its value: fields not named are left alone.
        CSVReadAndWriteE15.ReadCSV("rec.csv", some, {"a"})
        Assert.Equal(-1.25E-7, some.a)
        Assert.Equal("kept", some.s)

        CSVReadAndWriteE15.CreateNewCSV("few.csv", rec, {"s", "a"})
        CSVReadAndWriteE15.WriteCSV("few.csv", 0, rec, 1, {"s", "a"})
        ' The header opens with time, then the named fields in declaration order, a before s,
        ' whatever order the names are given in.
        Assert.Equal("""time"",""a"",""s"",", File.ReadAllLines("few.csv")(0))
    End Sub

    <Fact>
    Public Sub DatesAndCharactersAreWrittenAsTextInTheirOwnColumns()
        WorkFolder.Enter()
        Dim rec As New Stamped With {.day = #12/15/2026#, .letter = "q"c, .a = 1.5}
        Assert.True(Returns(Sub() CSVReadAndWriteE15.WriteCSV("stamped.csv", 0, rec, 1)))
        Dim lines = File.ReadAllLines("stamped.csv")
        ' Equal comma counts in header and row mean the date and character each fill one column.
        Assert.Equal(lines(0).Split(","c).Length, lines(1).Split(","c).Length)
        ' The Char is quoted text and the Double is written with 15 decimals and a three-digit
        ' exponent, so 1.5 becomes 1.500000000000000E+000.
        Assert.Contains("""q"",""1.500000000000000E+000"",", lines(1))
    End Sub

    <Fact>
    Public Sub WriteCSVWritesEveryIntervalthCallAndTimeZeroStartsTheFileAgain()
        WorkFolder.Enter()
        Dim rec As New Record
        ' With interval 3, the seven calls at times 0 to 6 write rows only at 0, 3 and 6.
        For t = 0 To 6
            CSVReadAndWriteE15.WriteCSV("rows.csv", t, rec, 3)
        Next
        Dim times = File.ReadAllLines("rows.csv").Skip(1).Select(Function(l) CDbl(l.Split(","c)(0).Trim(""""c)))
        Assert.Equal({0.0, 3.0, 6.0}, times)

        ' Time 0 again starts the file over, leaving only the header and this row.
        CSVReadAndWriteE15.WriteCSV("rows.csv", 0, rec, 3)
        Assert.Equal(2, File.ReadAllLines("rows.csv").Length)
    End Sub
End Class
