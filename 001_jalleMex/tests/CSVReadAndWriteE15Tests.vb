Imports jalleMex

Public Class CSVReadAndWriteE15Tests
    Public Class Record
        Public a As Double
        Public flag As Boolean
        Public s As String
        Public Const c As Double = 1
        Public ReadOnly r As Double = 2
    End Class

    <Fact>
    Public Sub ARecordComesBackAsWrittenAndNamesFilterBothWays()
        WorkFolder.Enter()
        Dim rec As New Record With {.a = -1.25E-7, .flag = True, .s = "x"}
        CSVReadAndWriteE15.CreateNewCSV("rec.csv", rec)
        CSVReadAndWriteE15.WriteCSV("rec.csv", 0, rec, 1)
        Dim lines = File.ReadAllLines("rec.csv")
        Assert.Equal(2, lines.Length)
        Assert.DoesNotContain("""c""", lines(0))
        Assert.DoesNotContain("""r""", lines(0))
        Dim back As New Record
        CSVReadAndWriteE15.ReadCSV("rec.csv", back)
        Assert.Equal(-1.25E-7, back.a)
        Assert.True(back.flag)
        Assert.Equal("x", back.s)

        Dim some As New Record With {.s = "kept"}
        CSVReadAndWriteE15.ReadCSV("rec.csv", some, {"a"})
        Assert.Equal(-1.25E-7, some.a)
        Assert.Equal("kept", some.s)

        CSVReadAndWriteE15.CreateNewCSV("few.csv", rec, {"s", "a"})
        CSVReadAndWriteE15.WriteCSV("few.csv", 0, rec, 1, {"s", "a"})
        Assert.Equal("""time"",""a"",""s"",", File.ReadAllLines("few.csv")(0))
    End Sub

    <Fact>
    Public Sub WriteCSVWritesEveryIntervalthCallAndTimeZeroStartsTheFileAgain()
        WorkFolder.Enter()
        Dim rec As New Record
        For t = 0 To 6
            CSVReadAndWriteE15.WriteCSV("rows.csv", t, rec, 3)
        Next
        Dim times = File.ReadAllLines("rows.csv").Skip(1).Select(Function(l) CDbl(l.Split(","c)(0).Trim(""""c)))
        Assert.Equal({0.0, 3.0, 6.0}, times)

        CSVReadAndWriteE15.WriteCSV("rows.csv", 0, rec, 3)
        Assert.Equal(2, File.ReadAllLines("rows.csv").Length)
    End Sub
End Class
