' Fits six scale factors in iPS (IKr, ICaL, INa, Iha, IK1, IbNSC) so that the error CalculateMSE
' reports after each GetSimVm run gets as small as possible, using a pattern search with random
' restarts. cbPS_Click runs 199 cycles. Each cycle reloads the parameters, folds the scale factors
' into the magnitudes, resets the factors to 1, draws a random start and calls PatternSearch.
' PatternSearch alternates EXPLORE, which probes each coordinate by plus and minus Stp, with
' pattern jumps along the advance vector; it shrinks the steps when every probe fails and calls
' Randomize2 to jump away once the steps are small. State is shared through form fields: BP is the
' base point, NP the trial point, MIN the error to beat, Stp the steps and Eval the counted
' evaluations, and every evaluation goes through givenEquation, which copies NP into iPS.
Imports System.Threading.Thread
Imports System.Drawing
Imports System.Math
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    Private Sub cbPS_Click(sender As Object, e As EventArgs) Handles cbPS.Click
        '  pattern search from multiple sequence over seeds at varied DEPTH - select the least minimum-error set from different seeds
        cbPS.Visible = False
        cbManualFit.Visible = False
        chkWriteFile.Checked = False
        ' Folds the current factors into the magnitudes and then resets the factors to 1, so any
        ' later factor is relative to the new magnitudes rather than applied twice.
        calculateNewIxmag()
        ResetIxsftoUnit()
        If chkWriteFile.Checked Then
            CreateNewCSV(CsvFileNameIxpara, iPS, namesIxpara, True)
            WriteCSV(CsvFileNameIxpara, I, iPS, 1, namesIxpara, True)
            CreateNewCSV(CsvFileNameIxmag, iPS, namesIxmag, True)
            WriteCSV(CsvFileNameIxmag, I, iPS, 1, namesIxmag, True)
            CreateNewCSV(CsvFileNameIxsf, iPS, namesIxsf, True)
            WriteCSV(CsvFileNameIxsf, I, iPS, 1, namesIxsf, True)
        End If
        ' PatternSearch returns once Eval exceeds EvalMax, and EvalMax is the x-axis maximum of
        ' the error graph, so one search spans the plot's width.
        EvalMax = MaxX3
        txtEvalMax.Text = Format(EvalMax, "###0.#")
        Precision = txtPrecision.Text
        Sum_BP1 = 0 : Sum_BP2 = 0 : Sum_BP3 = 0 : Sum_BP4 = 0 : Sum_BP5 = 0
        NSweep = 0 : CountS = 0
        ' With the check at the bottom and the increment before it, the body runs for PScycle 1
        ' through 199, that is 199 cycles.
        PScycle = 1
        Do
            PrepareGraphPSVm()
            ' Each cycle reloads the three parameter files into iPS, so every cycle starts from
            ' what those files hold rather than from the previous cycle's factors.
            ReadCSV(CsvFileNameIxpara, iPS, namesIxpara)
            ReadCSV(CsvFileNameIxmag, iPS, namesIxmag)
            ReadCSV(CsvFileNameIxsf, iPS, namesIxsf)
            calculateNewIxmag()
            printIxmag()
            ResetIxsftoUnit()
            ' The random start sets BP, and the loop below copies it into NP, so PatternSearch's
            ' first evaluation is at the base point.
            RandomizeInitialIxsf()
            ' Every coordinate starts with step 0.01, and PatternSearch multiplies the steps by
            ' RedFct 0.25 on each reduction.
            For I As Integer = 1 To 10
                NP(I) = BP(I)
                iPS.NP(I) = NP(I)
                Stp(I) = 0.01
                RedFct(I) = 0.25
            Next
            MSE = 1000
            LogSQS = 3
            iPS.LogSQS = LogSQS
            Eval = 0 : oldEval = 0
            oldvalueY = 3
            GminimumMIN = 1000    ' initial value; will be altered for different pattern search
            txtStp.Text = Format(Stp(1), "#0.#####")
            CountR2 = 0
            ' Slots 0 to 5 get 10000, so a slot not filled by this cycle's restarts cannot win the
            ' minimum taken after the search.
            For I As Integer = 0 To 5
                oldMIN(I) = 10000
            Next
            countPlot = 0
            countcrossingLevelB = 0
            txtCLB.Text = Format(countcrossingLevelB, "##0.")
            PatternSearch() ' PATTERN SEARCH, No. 2
            ' The restarts saved their errors in slots 0 to CountR2-1, and the final error goes
            ' into slot CountR2; the loop keeps the smallest, so slots holding 0.4, 0.3 and 0.5
            ' give MIN 0.3.
            oldMIN(CountR2) = MIN
            MIN = oldMIN(0)
            For I As Integer = 1 To CountR2
                If oldMIN(I) < MIN Then
                    MIN = oldMIN(I)
                End If
            Next
            iPS.Eval = Eval
            iPS.CountR2 = CountR2
            PlotExit_MSEvsBPx()
            ' N_BPSQS is the same row counter Plot_MSEvsBPx advances, so the per-cycle summary
            ' rows and the per-step rows are numbered in one sequence.
            WriteCSV(CsvFileNameBPSQS, N_BPSQS, iPS, 1, namesBPSQS, True)
            ' The whole run happens inside a click handler on the form's thread, so DoEvents is
            ' what lets the graphs and text boxes repaint between cycles.
            My.Application.DoEvents()
            N_BPSQS += 1
            txtNBPSQS.Text = Format(N_BPSQS, "##0")
            txtPScycle.Text = Format(PScycle, "##0")
            iPS.PScycle = PScycle
            PScycle += 1
        Loop While PScycle < 200
        cbPlot.Visible = True
        cbPS.Visible = True
        cbManualFit.Visible = True
    End Sub
    ''' <summary>
    ''' Clears the error graph and draws its reference levels, including crtMSEdepthA and
    ''' crtMSEdepthB, which PatternSearch compares with log10(MIN) to decide when to stop; it also
    ''' draws vertical markers on the Vm graph and clears the sensitivity graph.
    ''' </summary>
    Private Sub PrepareGraphPSVm()
        txtEval.ForeColor = Color.Black
        '  prepare and draw two graphs
        graphMSE.Clear()
        graphMSE.DrawAxis(IntervalX3, IntervalY2, "", 8, "###0.###")
        graphMSE.PlotLine(MinX3, crtMSEdepthA, MaxX3, crtMSEdepthA, Color.Chocolate, 1)
        graphMSE.PlotLine(MinX3, crtMSEdepthB, MaxX3, crtMSEdepthB, Color.Magenta, 1)

        graphMSE.PlotLine(MinX3, MSElevelA, MaxX3, MSElevelA, Color.Magenta, 1)
        graphMSE.PlotLine(MinX3, MSELevelB, MaxX3, MSELevelB, Color.Magenta, 1)

        graphpsVm.PlotLine(limitL, MinY1, limitL, MaxY1, Color.Green, 1)
        graphpsVm.PlotLine(limitR, MinY1, limitR, MaxY1, Color.Green, 1)
        graphpsVm.PlotLine(adr0L, MinY1, adr0L, MaxY1, Color.Blue, 1)
        graphpsVm.PlotLine(adr1R, MinY1, adr1R, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr2R, MinY1, adr2R, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr3R, MinY1, adr3R, MaxY1, Color.Violet, 1)
        graphSensitivity.Clear()
        graphSensitivity.DrawAxis(IntervalX21, IntervalY21, "", 8, "###0.###")
    End Sub

    ''' <summary>
    ''' Each factor is 1 + (r - 0.5) * scf1 with r in [0, 1) from NextDouble, so it lies in [1 -
    ''' scf1/2, 1 + scf1/2); with scf1 = 0.4 and r = 0.75 it is 1.1. scf2 is read here as well and
    ''' is later used by Randomize2.
    ''' </summary>
    Private Sub RandomizeInitialIxsf()
        scf1 = Double.Parse(txtScf1.Text)
        scf2 = Double.Parse(txtScf2.Text)
        valueRND = gRND.NextDouble()
        iPS.initialIKrsf = 1 + (valueRND - 0.5) * scf1
        iPS.IKrsf = iPS.initialIKrsf
        rKr.Text = Format(iPS.IKrsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.initialICaLsf = 1 + (valueRND - 0.5) * scf1
        iPS.ICaLsf = iPS.initialICaLsf
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.initialIbNSCsf = 1 + (valueRND - 0.5) * scf1
        iPS.IbNSCsf = iPS.initialIbNSCsf
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.initialINasf = 1 + (valueRND - 0.5) * scf1
        iPS.INasf = iPS.initialINasf
        rNa.Text = Format(iPS.INasf, "#0.###")

        valueRND = gRND.NextDouble()
        iPS.initialIK1sf = 1 + (valueRND - 0.5) * scf1
        iPS.IK1sf = iPS.initialIK1sf
        rK1.Text = Format(iPS.IK1sf, "#0.###")

        valueRND = gRND.NextDouble()
        iPS.initialIhasf = 1 + (valueRND - 0.5) * scf1
        iPS.Ihasf = iPS.initialIhasf

        ' The BP order matches the NP order in givenEquation: 1 IKr, 2 ICaL, 3 INa, 4 Iha, 5 IK1,
        ' 6 IbNSC.
        BP(1) = iPS.IKrsf
        BP(2) = iPS.ICaLsf
        BP(3) = iPS.INasf
        BP(4) = iPS.Ihasf
        BP(5) = iPS.IK1sf
        BP(6) = iPS.IbNSCsf

        ' oldBP and iPS.BP1 to BP6 start at the base point, so the first plotted segment and the
        ' first CSV row begin here.
        oldBP(1) = BP(1)
        oldBP(2) = BP(2)
        oldBP(3) = BP(3)
        oldBP(4) = BP(4)
        oldBP(5) = BP(5)
        oldBP(6) = BP(6)
        iPS.BP1 = BP(1)
        iPS.BP2 = BP(2)
        iPS.BP3 = BP(3)
        iPS.BP4 = BP(4)
        iPS.BP5 = BP(5)
        iPS.BP6 = BP(6)
        ' No error is known yet, so the starting points are drawn at height MaxY15, the same upper
        ' bound Plot_MSEvsBPx uses for plotted points.
        valueY = MaxY15
        graphBP1MSE.PlotPoint(iPS.initialIKrsf, valueY, Color.Blue, 4, 4)
        graphBP2MSE.PlotPoint(iPS.initialICaLsf, valueY, Color.Red, 4, 4)
        graphBP3MSE.PlotPoint(iPS.initialINasf, valueY, Color.Violet, 4, 4)
        graphBP4MSE.PlotPoint(iPS.initialIhasf, valueY, Color.Lime, 4, 4)
        graphBP5MSE.PlotPoint(iPS.initialIK1sf, valueY, Color.SteelBlue, 4, 4)
        graphBP6MSE.PlotPoint(iPS.initialIbNSCsf, valueY, Color.Black, 4, 4)

    End Sub
    ''' <summary>
    ''' Jumps away from the point reached by multiplying each factor instead of replacing it, so the
    ''' restart lands near the current point; with scf2 = 0.2 and r = 0.9 a factor is scaled by
    ''' 1.08.
    ''' </summary>
    Sub Randomize2()
        '  complete randmization for the current value - if falls into local pit, break down
        I = 0
        Do
            valueRND = gRND.NextDouble()
            I += 1
        Loop While I < 23
        valueRND = gRND.NextDouble()
        iPS.IKrsf *= 1 + (valueRND - 0.5) * scf2
        rKr.Text = Format(iPS.IKrsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.ICaLsf *= 1 + (valueRND - 0.5) * scf2
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.IbNSCsf *= 1 + (valueRND - 0.5) * scf2
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")

        valueRND = gRND.NextDouble()
        ' INa gets half the spread of the other factors.
        iPS.INasf *= 1 + (valueRND - 0.5) * scf2 / 2
        rNa.Text = Format(iPS.INasf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.IK1sf *= 1 + (valueRND - 0.5) * scf2
        rK1.Text = Format(iPS.IK1sf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.Ihasf *= 1 + (valueRND - 0.5) * scf2
        rha.Text = Format(iPS.Ihasf, "#0.###")

        BP(1) = iPS.IKrsf
        BP(2) = iPS.ICaLsf
        BP(3) = iPS.INasf
        BP(4) = iPS.Ihasf
        BP(5) = iPS.IK1sf
        BP(6) = iPS.IbNSCsf

        oldBP(1) = BP(1)
        oldBP(2) = BP(2)
        oldBP(3) = BP(3)
        oldBP(4) = BP(4)
        oldBP(5) = BP(5)
        oldBP(6) = BP(6)
        ' BP, oldBP and NP all move to the new point, so the next EXPLORE probes around it.
        NP(1) = BP(1) : NP(2) = BP(2) : NP(3) = BP(3) : NP(4) = BP(4) : NP(5) = BP(5) : NP(6) = BP(6)
        ' A magenta vertical line at the current Eval marks where the restart happened on the
        ' error graph.
        graphMSE.PlotLine(Eval, MinY21, Eval, MaxY21, Color.Magenta, 1)
        givenEquation()
        ' MIN becomes the restart point's own error even if it is worse than the best so far, so
        ' EXPLORE judges moves against this point; the caller saves the best value in oldMIN
        ' before calling.
        MIN = MSE
        Plot_MSEvsBPxRandom2()
    End Sub
    ''' <summary>
    ''' Applies the same kind of multiplicative jump to five factors with the full scf2 spread,
    ''' without the discarded draws, then evaluates and plots log10 of the resulting error as a
    ''' black point at the current Eval.
    ''' </summary>
    Sub Randomize3()
        '  complete randmization for the current value 
        valueRND = gRND.NextDouble()
        iPS.IKrsf *= 1 + (valueRND - 0.5) * scf2
        rKr.Text = Format(iPS.IKrsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.ICaLsf *= 1 + (valueRND - 0.5) * scf2
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.IbNSCsf *= 1 + (valueRND - 0.5) * scf2
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.INasf *= 1 + (valueRND - 0.5) * scf2
        rNa.Text = Format(iPS.INasf, "#0.#####")

        valueRND = gRND.NextDouble()
        iPS.IK1sf *= 1 + (valueRND - 0.5) * scf2
        rK1.Text = Format(iPS.IK1sf, "#0.#####")

        BP(1) = iPS.IKrsf
        BP(2) = iPS.ICaLsf
        BP(3) = iPS.IbNSCsf
        BP(4) = iPS.INasf
        BP(5) = iPS.IK1sf

        oldBP(1) = BP(1)
        oldBP(2) = BP(2)
        oldBP(3) = BP(3)
        oldBP(4) = BP(4)
        oldBP(5) = BP(5)

        NP(1) = BP(1) : NP(2) = BP(2) : NP(3) = BP(3) : NP(4) = BP(4) : NP(5) = BP(5)
        givenEquation()
        MIN = MSE
        valueY = Log10(MIN)
        graphMSE.PlotPoint(Eval, valueY, Color.Black, 1, 1)
    End Sub
    ''' <summary>
    ''' Returns when Eval passes EvalMax, on the second drop below crtMSEdepthB, when the steps are
    ''' at their minimum and log10(MIN) is below crtMSEdepthA or Eval is within 200 of MaxX3, or
    ''' when no restart slot is left.
    ''' </summary>
    Private Sub PatternSearch()
        ' Module 2:  Pattern search
        Dim I As Integer
        My.Application.DoEvents()
        ' This evaluates NP, which equals BP on entry, so MIN starts as the base point's error.
        givenEquation()
        MIN = MSE
        Do While True
            ' EPS becomes the smallest CrtStp and is later the threshold for whether a pattern
            ' advance is still worth repeating.
            EPS = 1.0E+37
            For I = 1 To NumPara
                NP(I) = BP(I)
                If CrtStp(I) < EPS Then EPS = CrtStp(I)
            Next
            Do While True
                EXPLORE()
                ' At least one coordinate moved, so a pattern move is tried along NP - BP.
                If Fails <> NumPara Then
                    For I = 1 To NumPara  ' calculate advance vector
                        Advance(I) = NP(I) - BP(I)
                    Next
goto2:
                    Do While True
                        For I = 1 To NumPara
                            BP(I) = NP(I)
                        Next
                        Plot_MSEvsBPx()
                        For I = 1 To NumPara
                            NP(I) = BP(I) + Advance(I)
                            ' Aligns each step's sign with its last advance: an Advance of -0.02
                            ' with Stp 0.01 gives Stp -0.01. A zero advance also flips the sign,
                            ' because the product is 0. EXPLORE tries both signs, so this only
                            ' decides which probe is HOME + Stp and that a tie takes the minus
                            ' branch.
                            If Advance(I) * Stp(I) <= 0 Then Stp(I) = -Stp(I)   ' reverse direction
                        Next
                        iPS.Eval = Eval
                        If Eval > EvalMax Then
                            Exit Sub
                        End If
                        ' MinSto keeps the base error. MIN then becomes the error at the jump
                        ' point, which can be worse, and EXPLORE compares against that value.
                        MinSto = MIN     ' before overwritting MIN
                        givenEquation()
                        MIN = MSE
                        EXPLORE()
                        ' After a success, goto2 makes the explored point the new base, and the
                        ' jump repeats only while some coordinate moved by more than EPS.
                        If MIN <= MinSto Then  ' successful advance
                            For I = 1 To NumPara    'calculate new advance vector
                                Advance(I) = NP(I) - BP(I)
                            Next
                            For I = 1 To NumPara  '  at least one Advance > EPS, then advance again
                                If Abs(Advance(I)) > EPS Then GoTo goto2
                            Next
                        End If
                        Exit Do
                    Loop
                    ' Leaving the pattern loop restores the base point's error; the outer loop
                    ' then resets NP to BP, dropping the last jump point.
                    MIN = MinSto
                    ' chkRand2 asks for a single restart; it is unchecked as soon as the request
                    ' is honoured.
                    If Not chkRand2.Checked Then
                        Exit Do
                    End If
                    chkRand2.Checked = False
                    ' As below, a randomization needs a free slot to save the value reached.
                    If CountR2 < countR2max Then
                        '  save the value reached
                        oldMIN(CountR2) = MIN
                        txtR2.Text = Format(CountR2 + 1, "##0")
                        CountR2 += 1
                        Randomize2()
                    End If
                Else         ' fails -  reduce the increment
                    ' Every coordinate failed in EXPLORE.
                    valueY = Log10(MIN)
                    ' Each exploration that fails while the error is below crtMSEdepthB is
                    ' counted, and the second one ends the search.
                    If valueY < crtMSEdepthB Then
                        countcrossingLevelB += 1
                        txtCLB.Text = Format(countcrossingLevelB, "##0.")
                        If countcrossingLevelB >= 2 Then Exit Sub
                        My.Application.DoEvents()
                    End If
                    ' Only Stp(1) decides, and all steps shrink by RedFct: 0.01 becomes 0.0025 and
                    ' then 0.000625, so with CrtStp(1) at 0.001 the third failing exploration goes
                    ' to the Else branch.
                    If Abs(Stp(1)) > CrtStp(1) Then
                        For I = 1 To NumPara
                            Stp(I) = Stp(I) * RedFct(I)      ' reduce all increments
                        Next
                    Else
                        ' The steps are at their minimum: stop if the error is already deep enough
                        ' or the evaluation budget is nearly spent.
                        If valueY < crtMSEdepthA Then Exit Sub
                        If Eval > (MaxX3 - 200) Then Exit Sub

                        ' randimization
                        If CountR2 < countR2max Then
                            '  save the value reached
                            oldMIN(CountR2) = MIN
                            txtR2.Text = Format(CountR2 + 1, "##0")
                            CountR2 += 1
                            Randomize2()
                            For I = 1 To NumPara
                                ' 0.000625 is 0.01 × 0.25², the step after two reductions, and it
                                ' restarts with a positive sign.
                                Stp(I) = 0.000625
                            Next
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            Loop
        Loop
    End Sub
    Private Sub EXPLORE()
        Fails = 0
        ' Slots 5 to 7 of the visiting order rdNP are then set to their own index, overwriting
        ' whatever RandomizeSequence left there.
        RandomizeSequence(previousNP)
        '  random direction better optimization
        rdNP(5) = 5
        rdNP(6) = 6
        rdNP(7) = 7
        For I As Integer = 1 To NumPara
            M = rdNP(I)
            txtNP.Text = Format(M, "#0")
            My.Application.DoEvents()
            HOME = NP(M)
            NP(M) = HOME + Stp(M)
            givenEquation()
            MSEp = MSE
            NP(M) = HOME - Stp(M)
            givenEquation()
            MSEn = MSE
            If MSEp < MSEn Then
                caseMSE(M) = True
                ' A move is accepted if its error is less than Precision above MIN. With MIN 0.50,
                ' MSEp 0.5005 and Precision 0.001 the move is taken; with Precision 0 only a
                ' strict decrease is taken.
                If (MSEp - MIN) < Precision Then
                    ' Must run before MIN is overwritten, as it reads the previous MIN, and
                    ' after MSE holds the plus-step error, which it reads too.
                    MSE = MSEp
                    CalculateSensitivity()
                    MIN = MSEp
                    NP(M) = HOME + Stp(M)
                Else
                    NP(M) = HOME
                    ' Fails counts the coordinates left unchanged, and PatternSearch treats Fails
                    ' = NumPara as a failure of the whole exploration.
                    Fails += 1
                End If
            Else
                caseMSE(M) = False
                If (MSEn - MIN) < Precision Then
                    ' MSE already holds the minus probe's error, because that probe was evaluated
                    ' last.
                    CalculateSensitivity()
                    MIN = MSEn
                    NP(M) = HOME - Stp(M)
                Else
                    NP(M) = HOME
                    Fails += 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sensitivity is |MIN - MSE| / |Stp(M)| divided by 1000, using EXPLORE's current M: MIN 0.50,
    ''' MSE 0.48 and Stp 0.01 give 2, so dMIN is 0.002 and it is plotted at log10 -2.7. A zero value
    ''' is skipped, because Log10 of 0 is not finite.
    ''' </summary>
    Private Sub CalculateSensitivity()
        dMSE_step(M) = Abs((MIN - MSE) / Stp(M))
        If dMSE_step(M) > 0 Then
            dMIN(M) = dMSE_step(M) / 1000
            If M = 1 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Black, 3, 3)
            If M = 2 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Gray, 3, 3)
            If M = 3 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Fuchsia, 3, 3)
            If M = 4 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Lime, 3, 3)
            If M = 5 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Red, 3, 3)
            If M = 6 Then graphSensitivity.PlotPoint(Eval, Log10(dMIN(M)), Color.Blue, 3, 3)
            txtSbp1.Text = Format(dMIN(1), "#0.######0")
            txtSbp2.Text = Format(dMIN(2), "#0.######0")
            txtSbp3.Text = Format(dMIN(3), "#0.######0")
            txtSbp4.Text = Format(dMIN(4), "#0.######0")
            txtSbp5.Text = Format(dMIN(5), "#0.######0")
            txtSbp6.Text = Format(dMIN(6), "#0.######0")
        End If
        CountS += 1
    End Sub
    ''' <summary>
    ''' Every trial point is evaluated here: NP is written into iPS, the simulation runs, and
    ''' CalculateMSE leaves the error in MSE.
    ''' </summary>
    Private Sub givenEquation()
        iPS.IKrsf = NP(1)
        iPS.ICaLsf = NP(2)
        iPS.INasf = NP(3)
        iPS.Ihasf = NP(4)
        iPS.IK1sf = NP(5)
        iPS.IbNSCsf = NP(6)
        ' The current labels are set only while NSweep is 0.
        If NSweep = 0 Then
            txtI1.Text = "IKr"
            txtI2.Text = "ICaL"
            txtI3.Text = "INa"
            txtI4.Text = "Iha"
            txtI5.Text = "IK1"
            txtI6.Text = "IbNSC"
        End If
        RNaKNCX = True
        GetSimVm(RNaKNCX, maxRepeat)
        CalculateMSE()
        PrintScf()
        ' Eval counts only evaluations with MSE below 10, so runs with a larger error do not use
        ' up the EvalMax budget.
        If MSE < 10 Then
            Eval += 1
            txtEval.Text = Format(Eval, "###0")
        End If
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Each magnitude absorbs its factor, so IKrmag 2.0 with IKrsf 1.1 becomes 2.2; a second call
    ''' would compound, which is why callers reset the factors to 1 afterwards.
    ''' </summary>
    Public Sub calculateNewIxmag()
        ' using optimized scale to calculate the magnitude to replace the current most fit magnitude
        iPS.IKrmag *= iPS.IKrsf
        iPS.IK1mag *= iPS.IK1sf
        iPS.ICaLmag *= iPS.ICaLsf
        iPS.KLmag *= iPS.KLsf
        iPS.orgVshiftCaL *= iPS.VshiftCaLsf
        iPS.IbNSCmag *= iPS.IbNSCsf
        iPS.Ihamag *= iPS.Ihasf
        iPS.IKsmag *= iPS.IKssf
        iPS.IKtomag *= iPS.IKtosf
        iPS.IKurmag *= iPS.IKursf
        iPS.INamag *= iPS.INasf
        iPS.orgVshiftNa *= iPS.VshiftNasf
        iPS.Pstmag *= iPS.Istsf
        NIKrmag.Text = Format(iPS.IKrmag, "#0.######")
        NIK1mag.Text = Format(iPS.IK1mag, "#0.######")
        NICaLmag.Text = Format(iPS.ICaLmag, "#0.######")
        NKLmag.Text = Format(iPS.KLmag, "#0.######")
        NVshiftCaL.Text = Format(iPS.orgVshiftCaL, "#0.######")
        NIbNSCmag.Text = Format(iPS.IbNSCmag, "#0.######")
        NIhamag.Text = Format(iPS.Ihamag, "#0.######")
        NIKsmag.Text = Format(iPS.IKsmag, "#0.######")
        NIKtomag.Text = Format(iPS.IKtomag, "#0.######")
        NIKurmag.Text = Format(iPS.IKurmag, "#0.######")
        NINamag.Text = Format(iPS.INamag, "#0.######")
        NVshiftNa.Text = Format(iPS.orgVshiftNa, "#0.######")
        NIstmag.Text = Format(iPS.Pstmag, "#0.######")
    End Sub
    ''' <summary>
    ''' Sets all 13 factors that calculateNewIxmag folds in back to 1, so the effective magnitude
    ''' equals the stored one.
    ''' </summary>
    Private Sub ResetIxsftoUnit()
        iPS.IKrsf = 1
        iPS.IK1sf = 1
        iPS.ICaLsf = 1
        iPS.KLsf = 1
        iPS.VshiftCaLsf = 1
        iPS.IbNSCsf = 1
        iPS.Ihasf = 1
        iPS.IKssf = 1
        iPS.IKtosf = 1
        iPS.IKursf = 1
        iPS.INasf = 1
        iPS.VshiftNasf = 1
        iPS.Istsf = 1

        rKr.Text = Format(iPS.IKrsf, "#0.######")
        rK1.Text = Format(iPS.IK1sf, "#0.######")
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")
        rKL.Text = Format(iPS.KLsf, "#0.######")
        rVshiftCaL.Text = Format(iPS.VshiftCaLsf, "#0.######")
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.######")
        rha.Text = Format(iPS.Ihasf, "#0.######")
        rKs.Text = Format(iPS.IKssf, "#0.######")
        rKto.Text = Format(iPS.IKtosf, "#0.######")
        rKur.Text = Format(iPS.IKursf, "#0.######")
        rNa.Text = Format(iPS.INasf, "#0.######")
        rVshiftNa.Text = Format(iPS.VshiftNasf, "#0.######")
        rst.Text = Format(iPS.Istsf, "#0.######")
    End Sub

    ''' <summary>
    ''' Shows the effective magnitudes as products without changing them. It also refreshes oldEval
    ''' and oldBP on every evaluation, and Plot_MSEvsBPx starts its segments at oldBP.
    ''' </summary>
    Public Sub PrintScf()
        txtStp.Text = Format(Stp(1), "#0.#####")
        rKr.Text = Format(iPS.IKrsf, "#0.#####")
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")
        rNa.Text = Format(iPS.INasf, "#0.#####")
        rha.Text = Format(iPS.Ihasf, "#0.#####")
        rK1.Text = Format(iPS.IK1sf, "#0.#####")
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")
        NIKrmag.Text = Format(iPS.IKrmag * iPS.IKrsf, "#0.#####")
        NICaLmag.Text = Format(iPS.ICaLmag * iPS.ICaLsf, "#0.#####")
        NINamag.Text = Format(iPS.INamag * iPS.INasf, "#0.#####")
        NIhamag.Text = Format(iPS.Ihamag * iPS.Ihasf, "#0.#####")
        NIK1mag.Text = Format(iPS.IK1mag * iPS.IK1sf, "#0.#####")
        NIbNSCmag.Text = Format(iPS.IbNSCmag * iPS.IbNSCsf, "#0.#####")

        oldEval = Eval
        For I As Integer = 1 To NumPara
            oldBP(I) = BP(I)
        Next
    End Sub

    ''' <summary>
    ''' If MIN is 0 or negative, valueY keeps its previous value.
    ''' </summary>
    Private Sub Plot_MSEvsBPx()
        If MIN > 0 Then
            valueY = Log10(MIN)
            iPS.LogSQS = valueY
        End If

        IndexY = valueY
        ' A row is recorded only when MIN is below 10; MIN 0.05 gives valueY -1.30 and is written.
        If valueY < 1 Then
            iPS.BP1 = BP(1)
            iPS.BP2 = BP(2)
            iPS.BP3 = BP(3)
            iPS.BP4 = BP(4)
            iPS.BP5 = BP(5)
            iPS.BP6 = BP(6)

            WriteCSV(CsvFileNameBPSQS, N_BPSQS, iPS, 1, namesBPSQS, True)
            N_BPSQS += 1
            txtNBPSQS.Text = Format(N_BPSQS, "##0")
            ' Points are skipped for the first row and for values above MaxY15.
            If N_BPSQS > 1 And valueY <= MaxY15 Then
                graphBP1MSE.PlotPoint(BP(1), valueY, Color.Black, 2, 2)
                graphBP2MSE.PlotPoint(BP(2), valueY, Color.Black, 2, 2)
                graphBP3MSE.PlotPoint(BP(3), valueY, Color.Black, 2, 2)
                graphBP4MSE.PlotPoint(BP(4), valueY, Color.Black, 2, 2)
                graphBP5MSE.PlotPoint(BP(5), valueY, Color.Black, 2, 2)
                graphBP6MSE.PlotPoint(BP(6), valueY, Color.Black, 2, 2)
            End If
            countPlot += 1
            If countPlot >= 1 Then
                ' Each segment joins the previous base point to the new one, both on the log10
                ' error scale.
                graphBP1MSE.PlotLine(oldBP(1), oldvalueY, BP(1), valueY, Color.Black, 1)
                graphBP2MSE.PlotLine(oldBP(2), oldvalueY, BP(2), valueY, Color.Black, 1)
                graphBP3MSE.PlotLine(oldBP(3), oldvalueY, BP(3), valueY, Color.Black, 1)
                graphBP4MSE.PlotLine(oldBP(4), oldvalueY, BP(4), valueY, Color.Black, 1)
                graphBP5MSE.PlotLine(oldBP(5), oldvalueY, BP(5), valueY, Color.Black, 1)
                graphBP6MSE.PlotLine(oldBP(6), oldvalueY, BP(6), valueY, Color.Black, 1)
                oldBP(1) = BP(1)
                oldBP(2) = BP(2)
                oldBP(3) = BP(3)
                oldBP(4) = BP(4)
                oldBP(5) = BP(5)
                oldBP(6) = BP(6)
                oldvalueY = valueY
            End If

        End If
    End Sub
End Class
