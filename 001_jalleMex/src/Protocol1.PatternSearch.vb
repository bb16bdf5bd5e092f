' Runs a randomized pattern search (exploration moves, pattern moves and shrinking steps) over the
' scale factors NP(1) to NP(3), which givenEquation copies into iPS as IKrsf, ICaLsf and IbNSCsf
' before each simulation is scored as SQS. cbPS_Click drives it for 198 cycles; each cycle reloads
' iPS from the CSV files, draws a new random start, calls PatternSearch and appends the result as
' a row of the BPSQS file. PatternSearch, EXPLORE, Randomize2 and givenEquation share the
' class-level arrays BP, NP, Stp, CrtStp, RedFct and Advance, plus MIN, SQS, Eval and CountR2. The
' other methods copy the thirteen scale factors between iPS, the r text boxes and the old snapshot
' fields, or fold them into the iPS magnitudes.
Partial Public Class Protocol1
    Inherits Form

    ''' <summary>
    ''' Shows fifteen iPS values, the thirteen scale factors plus crf_NaK and crf_NCX, with up to
    ''' six decimals; unlike RandomizeInitialIxsf and ResetIxsftoUnit, which use five.
    ''' </summary>
    Private Sub PrintIxscf()
        rKr.Text = Format(iPS.IKrsf, "#0.######")
        rKur.Text = Format(iPS.IKursf, "#0.######")
        rCaL.Text = Format(iPS.ICaLsf, "#0.######")
        rVshiftCaL.Text = Format(iPS.VshiftCaLsf, "#0.######")
        rKL.Text = Format(iPS.KLsf, "#0.######")
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.######")
        rK1.Text = Format(iPS.IK1sf, "#0.######")
        rKs.Text = Format(iPS.IKssf, "#0.######")
        rha.Text = Format(iPS.Ihasf, "#0.######")
        rKto.Text = Format(iPS.IKtosf, "#0.######")
        rNa.Text = Format(iPS.INasf, "#0.######")
        rVshiftNa.Text = Format(iPS.VshiftNasf, "#0.######")
        rst.Text = Format(iPS.Istsf, "#0.######")
        txtcrfNaK.Text = Format(iPS.crf_NaK, "#0.######")
        txtcrfNCX.Text = Format(iPS.crf_NCX, "#0.######")
    End Sub

    ''' <summary>
    ''' Snapshots the current iPS scale factors so GetNewIxsf can tell which boxes the user has
    ''' edited.
    ''' </summary>
    Public Sub defineOldIxsf()
        oldIKrsf = iPS.IKrsf
        oldIKursf = iPS.IKursf
        oldICaLsf = iPS.ICaLsf
        oldVshiftCaLsf = iPS.VshiftCaLsf
        oldKLsf = iPS.KLsf
        oldIbNSCsf = iPS.IbNSCsf
        oldIK1sf = iPS.IK1sf
        oldIKssf = iPS.IKssf
        oldIhasf = iPS.Ihasf
        oldIKtosf = iPS.IKtosf
        oldINasf = iPS.INasf
        oldVshiftNasf = iPS.VshiftNasf
        oldIstsf = iPS.Istsf
    End Sub

    ''' <summary>
    ''' The first five boxes only refresh their snapshot fields, while each of the other eight
    ''' reaches iPS only when its text differs from the snapshot. The text is converted implicitly,
    ''' so a box that is not a number makes the assignment throw.
    ''' </summary>
    Private Sub GetNewIxsf()
        oldIKrsf = rKr.Text
        oldICaLsf = rCaL.Text
        oldIstsf = rst.Text
        oldIbNSCsf = rbNSC.Text
        oldIKursf = rKur.Text

        If rVshiftCaL.Text <> oldVshiftCaLsf Then
            iPS.VshiftCaLsf = rVshiftCaL.Text
            oldVshiftCaLsf = rVshiftCaL.Text
        End If
        If rKL.Text <> oldKLsf Then
            iPS.KLsf = rKL.Text
            oldKLsf = rKL.Text
        End If
        If rK1.Text <> oldIK1sf Then
            iPS.IK1sf = rK1.Text
            oldIK1sf = rK1.Text
        End If
        If rKs.Text <> oldIKssf Then
            iPS.IKssf = rKs.Text
            oldIKssf = rKs.Text
        End If
        If rha.Text <> oldIhasf Then
            iPS.Ihasf = rha.Text
            oldIhasf = rha.Text
        End If
        If rKto.Text <> oldIKtosf Then
            iPS.IKtosf = rKto.Text
            oldIKtosf = rKto.Text
        End If
        If rNa.Text <> oldINasf Then
            iPS.INasf = rNa.Text
            oldINasf = rNa.Text
        End If

        If rVshiftNa.Text <> oldVshiftNasf Then
            iPS.VshiftNasf = rVshiftNa.Text
            oldVshiftNasf = rVshiftNa.Text
        End If
    End Sub

    ''' <summary>
    ''' Unlike GetNewIxsf, copies every box into iPS and its snapshot without comparing.
    ''' </summary>
    Private Sub GetIxsf()
        iPS.IKrsf = rKr.Text
        oldIKrsf = rKr.Text
        iPS.ICaLsf = rCaL.Text
        oldICaLsf = rCaL.Text
        iPS.Istsf = rst.Text
        oldIstsf = rst.Text
        iPS.IbNSCsf = rbNSC.Text
        oldIbNSCsf = rbNSC.Text
        iPS.IKursf = rKur.Text
        oldIKursf = rKur.Text
        iPS.VshiftCaLsf = rVshiftCaL.Text
        oldVshiftCaLsf = rVshiftCaL.Text
        iPS.KLsf = rKL.Text
        oldKLsf = rKL.Text
        iPS.IK1sf = rK1.Text
        oldIK1sf = rK1.Text
        iPS.IKssf = rKs.Text
        oldIKssf = rKs.Text
        iPS.Ihasf = rha.Text
        oldIhasf = rha.Text
        iPS.IKtosf = rKto.Text
        oldIKtosf = rKto.Text
        iPS.INasf = rNa.Text
        oldINasf = rNa.Text
        iPS.VshiftNasf = rVshiftNa.Text
        oldVshiftNasf = rVshiftNa.Text
    End Sub

    ''' <summary>
    ''' Hiding the two buttons keeps them from being clicked again while the DoEvents calls inside
    ''' the loop let the form handle input.
    ''' </summary>
    Private Sub cbPS_Click(sender As Object, e As EventArgs) Handles cbPS.Click
        cbPS.Visible = False
        cbPrepareVmrA.Visible = False
        CountR2 = 0
        ' The three files written here hold the starting iPS, and each cycle reads them back, so
        ' every cycle starts from the same stored values.
        If chkWriteFile.Checked = True Then
            CreateNewCSV(CsvFileNameIxpara, iPS, namesIxpara, True)
            WriteCSV(CsvFileNameIxpara, I, iPS, 1, namesIxpara, True)
            CreateNewCSV(CsvFileNameIxmag, iPS, namesIxmag, True)
            WriteCSV(CsvFileNameIxmag, I, iPS, 1, namesIxmag, True)
            CreateNewCSV(CsvFileNameIxsf, iPS, namesIxsf, True)
            WriteCSV(CsvFileNameIxsf, I, iPS, 1, namesIxsf, True)
        End If
        EvalMax = txtEvalMax.Text
        Sum_BP1 = 0
        Sum_BP2 = 0
        Sum_BP3 = 0
        Sum_BP4 = 0
        Sum_BP5 = 0
        Sum_BP6 = 0
        NSweep = 0
        countPlot = 0
        PScycle = 1
        ' PScycle starts at 1 and the loop stops when it reaches 200, so 199 searches run.
        Do Until PScycle >= 200
            graphStp.Clear()
            graphStp.DrawAxis(IntervalX3, IntervalY16, "", 11, "###0.###")
            oldvalueY = 3
            ClearSumSQS()
            PrepareGraphPSVm()
            ReadCSV(CsvFileNameIxpara, iPS, namesIxpara)
            ReadCSV(CsvFileNameIxmag, iPS, namesIxmag)
            ReadCSV(CsvFileNameIxsf, iPS, namesIxsf)
            My.Application.DoEvents()
            PrintIxscf()
            printIxmag()
            ' Overwrites only IKrsf, ICaLsf and IbNSCsf of the values just read, with a random
            ' start that BP(1) to BP(3) then take.
            RandomizeInitialIxsf()
            ' Every cycle starts with Stp = 0.01 shrinking by RedFct = 0.25, so a step passes
            ' under CrtStp = 0.000025 after five reductions: 0.01, 0.0025, 0.000625, 0.00015625,
            ' 0.0000390625, 0.0000097656. BP, NP, Stp, CrtStp and RedFct must all accept index 10.
            For n As Integer = 1 To 10
                NP(n) = BP(n)
                iPS.NP(n) = NP(n)
                Stp(n) = 0.01
                CrtStp(n) = 0.000025
                RedFct(n) = 0.25
            Next n
            txtStp.Text = Format(Stp(1), "#0.######")
            CountR2 = 0
            txtR2.Text = Format(CountR2, "##0")
            txtStp.Text = Format(Stp(1), "#0.######")
            PatternSearch()

            ' Eval and CountR2 go into iPS so that WriteCSV can save them in this cycle's BPSQS
            ' row.
            iPS.Eval = Eval
            PlotExit_SQSvsBPx()
            iPS.CountR2 = CountR2
            WriteCSV(CsvFileNameBPSQS, N_BPSQS, iPS, 1, namesBPSQS, True)
            N_BPSQS += 1
            txtNBPSQS.Text = Format(N_BPSQS, "##0")
            txtPScycle.Text = Format(PScycle, "##0")
            iPS.PScycle = PScycle
            My.Application.DoEvents()
            PScycle += 1
        Loop
        cbPS.Visible = True
        cbPrepareVmrA.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the SQS graph, redraws its axes and draws two green lines at rgL and rgR on
    ''' graphpsVm.
    ''' </summary>
    Private Sub PrepareGraphPSVm()
        txtEval.ForeColor = Color.Black
        graphSQS.Clear()
        graphSQS.DrawAxis(IntervalX3, IntervalY2, "", 11, "###0.###")
        graphpsVm.PlotLine(rgL, MinX8, rgL, MaxX8, Color.Green, 1)
        graphpsVm.PlotLine(rgR, MinX8, rgR, MaxX8, Color.Green, 1)
    End Sub

    Private Sub ClearSumSQS()
        ' The placeholder SQS of 1000 agrees with the LogSQS and oldvalueY of 3, since log10(1000)
        ' = 3.
        SQS = 1000
        oldSQS = SQS
        LogSQS = 3
        iPS.LogSQS = LogSQS

        oldvalueY = 3
        Eval = 0
        oldEval = 0
    End Sub

    ''' <summary>
    ''' Each value is 1 + (r - 0.5) * scf1 with r in [0, 1), so it falls within scf1 / 2 of 1.
    ''' Example: scf1 = 0.4 and r = 0.75 give 1.1, and txtscf1pc shows 0.4 * 50 = 20, the half-width
    ''' in percent.
    ''' </summary>
    Private Sub RandomizeInitialIxsf()
        scf1 = txtScf1.Text
        txtscf1pc.Text = Format(scf1 * 50, "#0.#")
        valueRND = gRND.NextDouble()
        iPS.initialIKrsf = 1.0 + (valueRND - 0.5) * scf1
        iPS.IKrsf = iPS.initialIKrsf
        rKr.Text = Format(iPS.IKrsf, "#0.#####")
        valueRND = gRND.NextDouble()
        iPS.initialICaLsf = 1.0 + (valueRND - 0.5) * scf1
        iPS.ICaLsf = iPS.initialICaLsf
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")
        valueRND = gRND.NextDouble()
        iPS.initialIbNSCsf = 1.0 + (valueRND - 0.5) * scf1
        iPS.IbNSCsf = iPS.initialIbNSCsf
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")
        BP(1) = iPS.IKrsf
        BP(2) = iPS.ICaLsf
        BP(3) = iPS.IbNSCsf
        oldBP(1) = BP(1)
        oldBP(2) = BP(2)
        oldBP(3) = BP(3)
        iPS.BP1 = BP(1)
        iPS.BP2 = BP(2)
        iPS.BP3 = BP(3)
        valueY = MaxY15
        graphIKrsfSQS.PlotPoint(iPS.initialIKrsf, valueY, Color.Blue, 4, 4)
        graphICaLsfSQS.PlotPoint(iPS.initialICaLsf, valueY, Color.Red, 4, 4)
        graphIbNSCsfSQS.PlotPoint(iPS.initialIbNSCsf, valueY, Color.Black, 4, 4)
    End Sub

    ''' <summary>
    ''' Restarts a stalled search by scaling each of the three current factors by 1 + (r - 0.5) *
    ''' scf2, scoring the new point into MIN and counting the restart in CountR2. Example: IKrsf =
    ''' 1.2, scf2 = 0.1 and r = 0.9 give 1.2 * 1.04 = 1.248. The plotted points are still the
    ''' initial values.
    ''' </summary>
    Sub Randomize2()
        txtscf2.Text = Format(scf2 * 50, "#0.##")
        valueRND = gRND.NextDouble()
        iPS.IKrsf = iPS.IKrsf * (1.0 + (valueRND - 0.5) * scf2)
        rKr.Text = Format(iPS.IKrsf, "#0.#####")
        valueRND = gRND.NextDouble()
        iPS.ICaLsf = iPS.ICaLsf * (1.0 + (valueRND - 0.5) * scf2)
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")
        valueRND = gRND.NextDouble()
        iPS.IbNSCsf = iPS.IbNSCsf * (1.0 + (valueRND - 0.5) * scf2)
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")
        BP(1) = iPS.IKrsf
        BP(2) = iPS.ICaLsf
        BP(3) = iPS.IbNSCsf
        NP(1) = BP(1)
        NP(2) = BP(2)
        NP(3) = BP(3)
        oldBP(1) = BP(1)
        oldBP(2) = BP(2)
        oldBP(3) = BP(3)
        iPS.BP1 = BP(1)
        iPS.BP2 = BP(2)
        iPS.BP3 = BP(3)
        valueY = MaxY15
        graphIKrsfSQS.PlotPoint(iPS.initialIKrsf, valueY, Color.Blue, 4, 4)
        graphICaLsfSQS.PlotPoint(iPS.initialICaLsf, valueY, Color.Red, 4, 4)
        graphIbNSCsfSQS.PlotPoint(iPS.initialIbNSCsf, valueY, Color.Black, 4, 4)
        givenEquation()
        MIN = SQS
        CountR2 += 1
        txtR2.Text = Format(CountR2, "##0")
    End Sub

    ''' <summary>
    ''' Step 3 may find no improvement (Fails = NumPara); the search then shrinks the steps or
    ''' restarts through Randomize2. Otherwise Steps 6 and 7 keep extending the last advance until
    ''' it stops paying.
    ''' </summary>
    Private Sub PatternSearch()
        Dim i, j As Integer
        'Reference: ANNEX 2 Pattern Search
        '       Step 1: Initiation
        My.Application.DoEvents()
        givenEquation()
        MIN = SQS
        ' The search ends when MIN falls below crtMSEdepth, when CountR2 exceeds 4 at a stall
        ' (five restarts at most), or when Eval exceeds EvalMax after a pattern move.
        Do
            '       Step 2: Initialization: Let t=1
            EPS = 1.0E+37
            For i = 1 To NumPara
                NP(i) = BP(i)
                If CrtStp(i) < EPS Then EPS = CrtStp(i)
            Next i

AnotherLoop:
            '       Step 3: Initialization: Do the Exploration Move
            EXPLORE()
            '       Illustrative Rule for improvement
            If Fails = NumPara Then
                '       Step 4: Termination
                For j = 1 To NumPara
                    ' Each branch below leaves the For loop while j = 1, so only the first
                    ' parameter's step is compared with its critical step.
                    If Math.Abs(Stp(j)) > CrtStp(j) Then
                        '       Step 5: Initialize
                        For i = 1 To NumPara
                            Stp(i) = RedFct(i) * Stp(i)
                        Next i
                        GoTo AnotherLoop
                    End If
                    If MIN < crtMSEdepth OrElse CountR2 > 4 Then
                        Exit Do
                    Else
                        Randomize2()
                        For i = 1 To NumPara
                            ' After a restart the step resumes at 0.000625, so three reductions
                            ' (0.00015625, 0.0000390625, 0.0000097656) take it below CrtStp.
                            Stp(i) = 0.000625
                        Next i
                        GoTo AnotherLoop
                    End If
                Next j
            End If

            '       Step 6: Pattern Move
            For i = 1 To NumPara
                ' Advance is the net movement from the base point that the exploration found.
                Advance(i) = NP(i) - BP(i)
            Next i
AnotherLoop1:
            ' The new base point is the explored point, and the next trial point goes one advance
            ' further. Example: BP = 1.00 and NP = 1.01 give Advance = 0.01, BP = 1.01 and NP =
            ' 1.02. A step whose sign disagrees with its advance, or whose advance is zero, is
            ' flipped so that exploration first tries the direction that just worked.
            For i = 1 To NumPara
                BP(i) = NP(i)
                NP(i) = BP(i) + Advance(i)
                If (Advance(i) * Stp(i)) <= 0 Then Stp(i) = -Stp(i)
            Next i
            If SQS > 0 Then
                ' Log10 needs a positive SQS.
                If Math.Log10(SQS) < 3 Then Plot_SQSvsBPx()
            End If
            If Eval > EvalMax Then Exit Do 'Eval increases in givenEquation
            '       Step 7 Exploration about the base point

            MinSto = MIN
            ' MIN takes the trial point's SQS even when it is worse than MinSto, so EXPLORE can
            ' accept points that are still worse than the base. The comparison with MinSto below
            ' decides whether the pattern move is kept.
            givenEquation()
            MIN = SQS
            EXPLORE()
            If MIN <= MinSto Then
                For i = 1 To NumPara
                    Advance(i) = NP(i) - BP(i)
                Next i
                For i = 1 To NumPara
                    ' The pattern continues only while some parameter moved by more than EPS;
                    ' otherwise MIN is restored and the Do loop starts again from the unchanged
                    ' base point.
                    If Math.Abs(Advance(i)) > EPS Then GoTo AnotherLoop1
                Next i
            End If
            txtSQS.Text = Format(Math.Log10(MinSto), "##.0######")
            MIN = MinSto
        Loop
        txtFinalStp.Text = Format(Math.Abs(Stp(1)), "0.#######")
        ' A step of exactly zero is not plotted, because each branch needs a nonzero value for the
        ' log.
        If Stp(1) > 0 Then graphStp.PlotPoint(Eval, Math.Log10(Stp(1)), Color.Red, 2, 2)
        If Stp(1) < 0 Then graphStp.PlotPoint(Eval, Math.Log10(-Stp(1)), Color.Red, 2, 2)

    End Sub

    ''' <summary>
    ''' For each parameter, tries HOME + Stp, and if that is no better than MIN, the step is flipped
    ''' and HOME - Stp is tried. The first point with Value &lt;= MIN is kept and lowers MIN, so
    ''' later parameters explore from it. When neither side helps, the coordinate returns to HOME
    ''' and Fails counts it, with Stp(j) left flipped.
    ''' </summary>
    Private Sub EXPLORE()
        Dim a As Integer
        Dim j As Integer
        Fails = 0
        '       Step 8: Exploration About the Point NP(j)
        'Initiation stage
        rdNP(5) = 5
        rdNP(6) = 6
        txtNP.Text = Format(M, "#0")
        My.Application.DoEvents()

        For j = 1 To NumPara
            HOME = NP(j)
            a = 1
            Do
                NP(j) = HOME + Stp(j)
                givenEquation()
                Value = SQS
                If Value <= MIN Then
                    MIN = Value
                    Exit Do
                Else
                    If a = 2 Then
                        NP(j) = HOME
                        Fails = Fails + 1
                        Exit Do
                    Else
                        Stp(j) = -Stp(j)
                        a = 2
                    End If
                End If
            Loop
        Next j
    End Sub

    Private Sub givenEquation()
        ' Only NP(1) to NP(3) reach iPS, so only the first three parameters change what GetSimVm
        ' simulates.
        iPS.IKrsf = NP(1)
        iPS.ICaLsf = NP(2)
        iPS.IbNSCsf = NP(3)
        RNaKNCX = True
        GetSimVm(RNaKNCX, maxRepeat)
        ' Outside the open range referenceQ to referenceVm, CalculateSQS is skipped and SQS is set
        ' to the largest Double, so EXPLORE never takes the point over a scored one. Eval still
        ' counts the run, so EvalMax bounds every simulation.
        If VmF < referenceVm And VmF > referenceQ Then
            CalculateSQS()
            If SQS > 0 Then
                valueY = Math.Log10(SQS)
                txtSQS.Text = Format(SQS, "##0.##########")
                txtLogSQS.Text = Format(valueY, "##0.#####")
                graphSQS.PlotPoint(Eval, valueY, Color.Black, 2, 2)
                ' The step is plotted only while Stp(1) is positive, because its log is taken
                ' directly.
                If Stp(1) > 0 Then graphStp.PlotPoint(Eval, Math.Log10(Stp(1)), Color.Black, 2, 2)

            End If
            oldSQS = SQS
        Else
            SQS = Double.MaxValue
        End If
        PrintScf()
        ' Eval counts every call, which includes each exploration probe, each pattern trial and
        ' each restart, and it is the value PatternSearch compares with EvalMax.
        Eval += 1
        txtEval.Text = Format(Eval, "###0")
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shows each magnitude times its scale factor without changing iPS.
    ''' </summary>
    Sub PrintNIxmagBox()
        NIKrmag.Text = Format(iPS.IKrmag * iPS.IKrsf, "#0.#####")
        NIK1mag.Text = Format(iPS.IK1mag * iPS.IK1sf, "#0.#####")
        NICaLmag.Text = Format(iPS.ICaLmag * iPS.ICaLsf, "#0.#####")
        NKLmag.Text = Format(iPS.KLmag * iPS.KLsf, "#0.#####")
        NVshiftCaL.Text = Format(iPS.orgVshiftCaL * iPS.VshiftCaLsf, "#0.#####")
        NIbNSCmag.Text = Format(iPS.IbNSCmag * iPS.IbNSCsf, "#0.#####")
        NIhamag.Text = Format(iPS.Ihamag * iPS.Ihasf, "#0.#####")
        NIKsmag.Text = Format(iPS.IKsmag * iPS.IKssf, "#0.#####")
        NIKtomag.Text = Format(iPS.IKtomag * iPS.IKtosf, "#0.#####")
        NIKurmag.Text = Format(iPS.IKurmag * iPS.IKursf, "#0.#####")
        NINamag.Text = Format(iPS.INamag * iPS.INasf, "#0.#####")
        NVshiftNa.Text = Format(iPS.orgVshiftNa * iPS.VshiftNasf, "#0.#####")
        NIstmag.Text = Format(iPS.Pstmag * iPS.Istsf, "#0.#####")
        txtStp.Text = Format(Stp(1), "#0.#####")
    End Sub

    ''' <summary>
    ''' Folds each scale factor into its iPS magnitude in place, so calling it twice without
    ''' resetting the factors applies them twice. Example: IKrmag = 2 and IKrsf = 1.1 give 2.2, then
    ''' 2.42. VshiftNa is instead recomputed from orgVshiftNa, which stays unchanged, while
    ''' orgVshiftCaL itself is overwritten. txtVshiftNa therefore still shows orgVshiftNa.
    ''' </summary>
    Sub calculateNewIxmag()
        iPS.IKrmag = iPS.IKrmag * iPS.IKrsf
        iPS.IK1mag = iPS.IK1mag * iPS.IK1sf
        iPS.ICaLmag = iPS.ICaLmag * iPS.ICaLsf
        iPS.KLmag = iPS.KLmag * iPS.KLsf
        iPS.orgVshiftCaL = iPS.orgVshiftCaL * iPS.VshiftCaLsf
        iPS.IbNSCmag = iPS.IbNSCmag * iPS.IbNSCsf
        iPS.Ihamag = iPS.Ihamag * iPS.Ihasf
        iPS.IKsmag = iPS.IKsmag * iPS.IKssf
        iPS.IKtomag = iPS.IKtomag * iPS.IKtosf
        iPS.IKurmag = iPS.IKurmag * iPS.IKursf
        iPS.INamag = iPS.INamag * iPS.INasf
        iPS.VshiftNa = iPS.orgVshiftNa * iPS.VshiftNasf
        iPS.Pstmag = iPS.Pstmag * iPS.Istsf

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
        NVshiftNa.Text = Format(iPS.VshiftNa, "#0.######")
        NIstmag.Text = Format(iPS.Pstmag, "#0.######")

        txtIKrmag.Text = Format(iPS.IKrmag, "#0.######")
        txtIK1mag.Text = Format(iPS.IK1mag, "#0.######")
        txtICaLmag.Text = Format(iPS.ICaLmag, "#0.######")
        txtKLmag.Text = Format(iPS.KLmag, "#0.######")
        txtVshiftCaL.Text = Format(iPS.orgVshiftCaL, "#0.######")
        txtIbNSCmag.Text = Format(iPS.IbNSCmag, "#0.######")
        txtIhamag.Text = Format(iPS.Ihamag, "#0.######")
        txtIKsmag.Text = Format(iPS.IKsmag, "#0.######")
        txtIKtomag.Text = Format(iPS.IKtomag, "#0.######")
        txtIKurmag.Text = Format(iPS.IKurmag, "#0.######")
        txtINamag.Text = Format(iPS.INamag, "#0.######")
        txtVshiftNa.Text = Format(iPS.orgVshiftNa, "#0.######")
        txtIstmag.Text = Format(iPS.Pstmag, "#0.######")
    End Sub

    ''' <summary>
    ''' Sets all thirteen factors to 1, which makes a following calculateNewIxmag leave the
    ''' magnitudes unchanged apart from VshiftNa, which takes the value of orgVshiftNa.
    ''' </summary>
    Private Sub ResetIxsftoUnit()
        iPS.IKrsf = 1.0
        iPS.IK1sf = 1.0
        iPS.ICaLsf = 1.0
        iPS.KLsf = 1.0
        iPS.VshiftCaLsf = 1.0
        iPS.IbNSCsf = 1.0
        iPS.Ihasf = 1.0
        iPS.IKssf = 1.0
        iPS.IKtosf = 1.0
        iPS.IKursf = 1.0
        iPS.INasf = 1.0
        iPS.VshiftNasf = 1.0
        iPS.Istsf = 1.0

        rKr.Text = Format(iPS.IKrsf, "#0.#####")
        rK1.Text = Format(iPS.IK1sf, "#0.#####")
        rCaL.Text = Format(iPS.ICaLsf, "#0.#####")
        rKL.Text = Format(iPS.KLsf, "#0.#####")
        rVshiftCaL.Text = Format(iPS.VshiftCaLsf, "#0.#####")
        rbNSC.Text = Format(iPS.IbNSCsf, "#0.#####")
        rha.Text = Format(iPS.Ihasf, "#0.#####")
        rKs.Text = Format(iPS.IKssf, "#0.#####")
        rKto.Text = Format(iPS.IKtosf, "#0.#####")
        rKur.Text = Format(iPS.IKursf, "#0.#####")
        rNa.Text = Format(iPS.INasf, "#0.#####")
        rVshiftNa.Text = Format(iPS.VshiftNasf, "#0.#####")
        rst.Text = Format(iPS.Istsf, "#0.#####")

    End Sub

End Class
