Imports jalleMex

Public Class Protocol1Tests
    ''' <summary>
    ''' Each test gets a fresh folder with the csvIx files and a shown form whose txtMaxRepeat is 1.
    ''' </summary>
    Private Shared Function Started() As Protocol1
        WorkFolder.Enter()
        Dim form As New Protocol1()
        form.Show()
        form.txtMaxRepeat.Text = "1"
        Return form
    End Function

    <Fact>
    Public Sub PrepareVmrReadsTheFilesSimulatesAndWritesIxpara()
        Dim form = Started()
        ' Kept to show that a click with chkWriteFile checked rewrites csvIxpara.
        Dim before = File.ReadAllText("csvIxpara.csv")
        form.chkWriteFile.Checked = True
        form.cbPrepareVmrA.PerformClick()
        Assert.Equal("Cell38", form.txtCellNo.Text)
        Assert.Equal("0.99099", form.rKr.Text)
        Assert.Equal("21.6694", form.txtIbNSCmag.Text)
        Assert.InRange(CDbl(form.txtVmF.Text), -90.0, 50.0)
        Assert.InRange(CDbl(form.txtNai.Text), 5.0, 7.0)
        Assert.True(form.cbPrepareVmrB.Visible)
        Assert.False(form.cbPS.Visible)
        Dim rows = File.ReadAllLines("csvIxpara.csv")
        ' The rewrite leaves a header and one row.
        Assert.Equal(2, rows.Length)
        Assert.NotEqual(before, File.ReadAllText("csvIxpara.csv"))
        form.Close()
    End Sub

    <Fact>
    Public Sub GetIxsfFoldsTheFactorsIntoTheMagnitudes()
        Dim form = Started()
        form.cbPrepareVmrA.PerformClick()
        form.rKr.Text = "1.1"
        form.rCaL.Text = "2"
        form.cbPrepareVmrB.PerformClick()
        ' Clicking B folds each factor into its magnitude: 2.321 is 2.11 × 1.1 and 3.1 is 1.55 ×
        ' 2, so the magnitudes shown before were 2.11 and 1.55.
        Assert.Equal("2.321", form.txtIKrmag.Text)
        Assert.Equal("3.1", form.txtICaLmag.Text)
        Assert.Equal("0.971320", Format(CDbl(form.txtIKurmag.Text) / 18, "0.000000"))
        ' After folding, the factors read 1 again, including rKur, which was not edited.
        Assert.Equal("1", form.rKr.Text)
        Assert.Equal("1", form.rKur.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ThirdRunIsScoredAndPatternSearchWritesBPSQS()
        Dim form = Started()
        form.cbPrepareVmrA.PerformClick()
        form.cbPrepareVmrA.PerformClick()
        ' The first two runs leave txtdetectINa empty; the third is the first to be scored.
        Assert.Equal("", form.txtdetectINa.Text)
        form.cbPrepareVmrA.PerformClick()
        Assert.Equal("0", form.txtdetectINa.Text)
        Assert.NotEqual("1", form.txtSQS.Text)
        Assert.True(form.cbPS.Visible)

        ' One cycle: once the search has started, the cycle counter is moved to the last cycle.
        Dim cycle = GetType(Protocol1).GetField("PScycle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        AddHandler form.txtEval.TextChanged, Sub() cycle.SetValue(form, 199.0)
        form.txtEvalMax.Text = "1"
        form.cbPS.PerformClick()
        Assert.Equal("199", form.txtPScycle.Text)
        Dim rows = File.ReadAllLines("csvBPSQS.csv")
        ' Quotes and the trailing comma are dropped and the names sorted, so only the set of
        ' columns is checked, not their order.
        Dim header = rows(0).Replace("""", "").TrimEnd(","c).Split(","c)
        Array.Sort(header)
        Assert.Equal("BP1 BP2 BP3 BP4 BP5 BP6 CountR2 crf_NaK crf_NCX Eval LogSQS Nai PScycle time totalCai", String.Join(" ", header))
        ' At least one data row follows the header.
        Assert.True(rows.Length >= 2)
        Assert.True(form.cbPS.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ASearchTrialThatDoesNotRepolarizeScoresWorseThanAScoredOne()
        Dim form = Started()
        ' Three runs, so SQS holds a scored value to compare with.
        For n = 1 To 3
            form.cbPrepareVmrA.PerformClick()
        Next
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim SQS = GetType(Protocol1).GetField("SQS", flags)
        Dim scored = CDbl(SQS.GetValue(form))
        Dim NP = CType(GetType(Protocol1).GetField("NP", flags).GetValue(form), Double())
        ' These NP values give a trial whose Vm stays above -20, which must score a larger SQS
        ' than the scored run.
        NP(1) = 1 : NP(2) = 1 : NP(3) = 20
        ' givenEquation is private and takes no arguments, so it is invoked by reflection with
        ' Nothing.
        GetType(Protocol1).GetMethod("givenEquation", flags).Invoke(form, Nothing)
        Assert.True(CDbl(form.txtVmF.Text) > -20)
        Assert.True(CDbl(SQS.GetValue(form)) > scored)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClearWipesTheVmPlot()
        Dim form = Started()
        form.cbPrepareVmrA.PerformClick()
        ' Dark counts sampled dark pixels; Clear must leave fewer than the plotted run.
        Dim plotted = Dark(form.pbpsVm)
        form.cbClear.PerformClick()
        Assert.True(Dark(form.pbpsVm) < plotted)
        form.Close()
    End Sub
End Class
