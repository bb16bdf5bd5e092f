Imports System.Reflection
Imports ORMPEM

Public Class Protocol1Tests
    ''' <summary>
    ''' A recording of 6500 ms, one row every 0.05 ms: 200 ms at +21 mV, then 300 ms at -60 mV.
    ''' </summary>
    Private Shared Sub WriteRecording(path As String)
        Dim rows As New Text.StringBuilder()
        For n = 0 To 129999
            rows.Append(n * 0.05).Append(",").Append(If(n Mod 10000 < 4000, "21", "-60")).AppendLine()
        Next
        File.WriteAllText(path, rows.ToString())
    End Sub

    ''' <summary>
    ''' Jobs 1 to 4 from the window: list the csv files, choose the recording, plot it, select. The
    ''' list comes from the folder of the running program, here the test host's, so the recording
    ''' goes into a folder of its own there for the time of the listing.
    ''' </summary>
    Private Shared Function Selected(Optional endms As String = "6000") As Protocol1
        WorkFolder.Enter()
        Dim dir = Path.Combine(Windows.Forms.Application.StartupPath, Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        WriteRecording(Path.Combine(dir, "recording.csv"))
        Dim form As New Protocol1()
        form.Show()
        Dim names As List(Of String)
        Try
            form.cbselectCSVfile.PerformClick()
            names = form.cbCsvFileList.Items.Cast(Of ComboBoxControl)().Select(Function(c) c.Name).ToList()
            form.cbCsvFileList.SelectedIndex = names.IndexOf("recording.csv")
            form.cbPlot.PerformClick()
        Finally
            Directory.Delete(dir, True)
        End Try
        Assert.True(form.cbSelect.Visible)
        form.txtStartms.Text = "1000"
        form.txtEndms.Text = endms
        form.txtBaseVshift.Text = "0"
        form.txtorgExtraVshift.Text = "0"
        form.cbSelect.PerformClick()
        form.txtMaxRepeat.Text = "1"
        Return form
    End Function

    <Fact>
    Public Sub SelectSmoothsTheRecordingAndMeasuresTheBeats()
        Dim form = Selected()
        ' The 4 ms running mean crosses -20 mV 2 ms before each edge of the square wave.
        Assert.Equal("1198", form.txtF1.Text)
        Assert.Equal("1497.9", form.txtR1.Text)
        Assert.Equal("1698", form.txtF2.Text)
        Assert.Equal("-60", form.txtMDP.Text)
        Assert.Equal("21", form.txtOS.Text)
        Assert.Equal("200.1 ms", form.txtAPD.Text)
        Assert.Equal("500 ms", form.txtCycleL.Text)
        Assert.Equal("-19.5", form.txtVmOnset.Text)
        Assert.True(form.cbManualFit.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ASelectionWithTwoFallingCrossingsEndsWithoutACycle()
        Dim form = Selected("1800")
        Assert.Equal("1698", form.txtF2.Text)
        Assert.True(form.cbManualFit.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ManualFitSimulatesAgainstTheModelAndTheRecordingAndWritesTheIxFiles()
        Dim form = Selected()
        form.chkWriteFile.Checked = True
        form.cbManualFit.PerformClick()
        Assert.Equal("-5", form.txtBaseVshift.Text)
        Assert.Equal("0.99099", form.rKr.Text)
        Dim modelMSE = CDbl(form.txtMSE.Text)
        Assert.InRange(modelMSE, 0.0, 10.0)
        For Each name In {"csvIxpara.csv", "csvIxmag.csv", "csvIxsf.csv"}
            Assert.Equal(2, File.ReadAllLines(name).Length)
        Next
        Assert.Contains("""baseVerror""", File.ReadAllText("csvIxmag.csv"))

        form.rbEMTest.Checked = True
        form.cbManualFit.PerformClick()
        Assert.True(CDbl(form.txtMSE.Text) > 10 * modelMSE)
        Assert.False(form.cbPS.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub PatternSearchAfterTheThirdFitWritesBPSQS()
        Dim form = Selected()
        For n = 1 To 3
            form.cbManualFit.PerformClick()
        Next
        Assert.True(form.cbPS.Visible)
        ' One cycle of one exploration: after the first evaluation the cycle counter moves to the
        ' last cycle, the evaluation count past the budget and the smallest step above the first.
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        AddHandler form.txtMSE.TextChanged,
            Sub()
                GetType(Protocol1).GetField("PScycle", flags).SetValue(form, 199.0)
                GetType(Protocol1).GetField("Eval", flags).SetValue(form, 1000000.0)
                CType(GetType(Protocol1).GetField("CrtStp", flags).GetValue(form), Double())(1) = 1
            End Sub
        form.cbPS.PerformClick()
        Assert.Equal("199", form.txtPScycle.Text)
        Dim rows = File.ReadAllLines("csvBPSQS.csv")
        Dim header = rows(0).Replace("""", "").TrimEnd(","c).Split(","c)
        Array.Sort(header)
        Assert.Equal("BP1 BP2 BP3 BP4 BP5 BP6 CountR2 crf_NaK crf_NCX Eval LogSQS Nai PScycle time wholeCai", String.Join(" ", header))
        Dim last = rows.Last().Split(","c)
        Dim wholeCai = CDbl(last(Array.IndexOf(rows(0).Split(","c), """wholeCai""")).Trim(""""c))
        Assert.InRange(wholeCai, 70.0, 90.0)
        Assert.True(form.cbPS.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub RandomizeSequenceNeverPutsThePreviousLastFirst()
        Dim form As New Protocol1()
        Dim shuffle = GetType(Protocol1).GetMethod("RandomizeSequence", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim order = CType(GetType(Protocol1).GetField("rdNP", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Long())
        For n = 1 To 2000
            Dim previous = 1 + n Mod 4
            Dim args As Object() = {previous}
            shuffle.Invoke(form, args)
            Assert.NotEqual(CLng(previous), order(1))
            Assert.Equal({1L, 2L, 3L, 4L}, order.Skip(1).Take(4).OrderBy(Function(x) x))
            Assert.Equal(CInt(order(4)), CInt(args(0)))
        Next
        form.Dispose()
    End Sub
End Class
