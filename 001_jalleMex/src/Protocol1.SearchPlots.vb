' Shows the state of a parameter search on the Protocol1 form and records its progress. PrintScf
' puts the step size, the iPS scale factors and their scaled magnitudes in text boxes, then saves
' Eval and BP into oldEval and oldBP. Plot_SQSvsBPx writes BP(1..5) and log10(MIN) as one CSV row
' and draws gray points joined by lines on three graphs, using oldBP and oldvalueY as each line's
' start. PlotExit_SQSvsBPx draws a larger red or white point and keeps running means of BP(1..5).
' RandomizeSequence picks a new order of 1 to 4 whose first entry differs from the previous
' order's last entry.
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its own resources even if disposing the
        ' component list throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' list is left alone; components is Nothing when no designer components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Besides updating the display, PrintScf snapshots Eval and BP. Because Plot_SQSvsBPx draws
    ''' its lines from oldBP, calling PrintScf between two plots moves the start of the next line to
    ''' the current BP.
    ''' </summary>
    Public Sub PrintScf()
        ' "#0.#####" always shows at least one integer digit and up to five decimals, so 0.000012
        ' shows as "0.00001".
        txtStp.Text = Format(Stp(1), "#0.#####")

        ' "##.0###" forces one decimal digit but no integer digit, so a factor of 0.5 shows as
        ' ".5", and 1.25 shows as "1.25".
        rKr.Text = Format(iPS.IKrsf, "##.0###")
        rCaL.Text = Format(iPS.ICaLsf, "##.0###")
        rst.Text = Format(iPS.Istsf, "##.0###")
        rbNSC.Text = Format(iPS.IbNSCsf, "##.0###")
        rKur.Text = Format(iPS.IKursf, "##.0###")

        ' Each value is a magnitude times its scale factor, for example 2 × 0.5 shown as "1" under
        ' "##0.####", which keeps a leading zero for results below one.
        NIKrmag.Text = Format(iPS.IKrmag * iPS.IKrsf, "##0.####")
        NICaLmag.Text = Format(iPS.ICaLmag * iPS.ICaLsf, "##0.####")
        NIstmag.Text = Format(iPS.Pstmag * iPS.Istsf, "##0.####")
        NIbNSCmag.Text = Format(iPS.IbNSCmag * iPS.IbNSCsf, "##0.####")
        NIKurmag.Text = Format(iPS.IKurmag * iPS.IKursf, "##0.####")

        ' oldEval and oldBP hold the values from this call, so later code can compare them with
        ' newer Eval and BP values.
        oldEval = Eval
        ' Copies indexes 1 through NumPara, so oldBP and BP must both have at least NumPara + 1
        ' slots. Kt is not declared here, so its value after the loop is visible to other code in
        ' the class.
        For Kt = 1 To NumPara
            oldBP(Kt) = BP(Kt)
        Next
    End Sub

    ''' <summary>
    ''' Logs the current point and adds it to the gray trace. When MIN is zero or negative, the call
    ''' does nothing: no row is written and valueY keeps its earlier value.
    ''' </summary>
    Private Sub Plot_SQSvsBPx()
        ' log10 has no real value for zero or negative MIN, so the guard skips those cases. For
        ' example, MIN = 0.001 gives valueY = -3.
        If MIN > 0 Then
            valueY = Math.Log10(MIN)
            iPS.LogSQS = valueY
            ' Only the first five BP entries are stored in the row, whatever NumPara is.
            iPS.BP1 = BP(1) : iPS.BP2 = BP(2) : iPS.BP3 = BP(3) : iPS.BP4 = BP(4) : iPS.BP5 = BP(5)
            iPS.CountR2 = CountR2
            ' The row is written before N_BPSQS is incremented, so the counter equals the number
            ' of rows written since it was last set.
            CSVReadAndWriteE15.WriteCSV(CsvFileNameBPSQS, N_BPSQS, iPS, 1, namesBPSQS, True)
            N_BPSQS = N_BPSQS + 1
            txtNBPSQS.Text = Format(N_BPSQS, "##0")

            ' The row that brings N_BPSQS to 1 is written but never drawn. Points with log10(MIN)
            ' above MaxY15 are also written but left off the graphs. And evaluates both sides,
            ' which costs nothing here.
            If N_BPSQS > 1 And valueY <= MaxY15 Then
                graphIKrsfSQS.PlotPoint(BP(1), valueY, Drawing.Color.Gray, 2, 2)
                graphICaLsfSQS.PlotPoint(BP(2), valueY, Drawing.Color.Gray, 2, 2)
                graphIbNSCsfSQS.PlotPoint(BP(3), valueY, Drawing.Color.Gray, 2, 2)
                ' countPlot counts only points actually drawn, so it can lag N_BPSQS.
                countPlot = countPlot + 1
                ' The first plotted point has no earlier point to join.
                If countPlot > 1 Then
                    ' Each segment runs from the previous drawn point to the current one. For
                    ' example, (0.8, -2) to (0.9, -2.5) on the first graph when BP(1) moves from
                    ' 0.8 to 0.9.
                    graphIKrsfSQS.PlotLine(oldBP(1), oldvalueY, BP(1), valueY, Drawing.Color.Gray, 1)
                    graphICaLsfSQS.PlotLine(oldBP(2), oldvalueY, BP(2), valueY, Drawing.Color.Gray, 1)
                    graphIbNSCsfSQS.PlotLine(oldBP(3), oldvalueY, BP(3), valueY, Drawing.Color.Gray, 1)
                End If

                ' Only drawn points become line starts, so a point skipped by the MaxY15 test
                ' leaves no gap in the chain. The next segment joins the last drawn point instead.
                oldBP(1) = BP(1) : oldBP(2) = BP(2) : oldBP(3) = BP(3) : oldvalueY = valueY
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the current BP with a size-3 point. When valueY is nonzero, it also folds BP(1..5)
    ''' into the running sums and means.
    ''' </summary>
    Private Sub PlotExit_SQSvsBPx()
        ' The If covers only this assignment. With MIN of zero or less, valueY keeps whatever an
        ' earlier call left, and that stale value is stored in LogSQS and plotted.
        If MIN > 0 Then valueY = Math.Log10(MIN)
        iPS.LogSQS = valueY
        ' valueY is exactly zero when MIN equals 1, or when no earlier call has set it. Such
        ' points are drawn in white and kept out of the sums.
        If valueY <> 0 Then
            graphIKrsfSQS.PlotPoint(BP(1), valueY, Drawing.Color.Red, 3, 3)
            graphICaLsfSQS.PlotPoint(BP(2), valueY, Drawing.Color.Red, 3, 3)
            graphIbNSCsfSQS.PlotPoint(BP(3), valueY, Drawing.Color.Red, 3, 3)

            ' The sums keep growing across calls and are never reset in this class.
            Sum_BP1 = Sum_BP1 + BP(1)
            Sum_BP2 = Sum_BP2 + BP(2)
            Sum_BP3 = Sum_BP3 + BP(3)
            Sum_BP4 = Sum_BP4 + BP(4)
            Sum_BP5 = Sum_BP5 + BP(5)

            ' The mean divides by PScycle, not by the number of sums taken, so the two must stay
            ' in step. For example, sums of 0.9, 1.1 and 1.0 with PScycle = 3 give 1, shown as "1"
            ' under "#0.###".
            Mean_BP1 = Sum_BP1 / PScycle
            Mean_BP2 = Sum_BP2 / PScycle
            Mean_BP3 = Sum_BP3 / PScycle
            Mean_BP4 = Sum_BP4 / PScycle
            Mean_BP5 = Sum_BP5 / PScycle

            txtMeanBP1.Text = Format(Mean_BP1, "#0.###")
            txtMeanBP2.Text = Format(Mean_BP2, "#0.###")
            txtMeanBP3.Text = Format(Mean_BP3, "#0.###")
            txtMeanBP4.Text = Format(Mean_BP4, "#0.###")
            txtMeanBP5.Text = Format(Mean_BP5, "#0.###")
        Else
            ' The white points use the same positions and size as the red ones, but the means are
            ' left unchanged.
            graphIKrsfSQS.PlotPoint(BP(1), valueY, Drawing.Color.White, 3, 3)
            graphICaLsfSQS.PlotPoint(BP(2), valueY, Drawing.Color.White, 3, 3)
            graphIbNSCsfSQS.PlotPoint(BP(3), valueY, Drawing.Color.White, 3, 3)
        End If
        ' Processes pending window messages so the new points and text boxes repaint while a long
        ' run keeps the UI thread busy.
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clears and redraws the axes only on graphpsVm and graphSQS. The three graphs drawn by
    ''' Plot_SQSvsBPx keep their contents.
    ''' </summary>
    Private Sub cbClear_Click(sender As Object, e As EventArgs) Handles cbClear.Click
        graphpsVm.Clear() : graphSQS.Clear()
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphSQS.DrawAxis(IntervalX3, IntervalY2, "", 11, "###0.###")
    End Sub

    ''' <summary>
    ''' Fills rdNP(1..4) with a random order of 1 to 4 whose first entry is never previousNP. The
    ''' first pick has three choices, the second three, and the last two are split by a coin toss,
    ''' so each of the 18 allowed orders has chance 1/18. For example, previousNP = 4 with draws
    ''' 0.5, 0.1 and 0.7 gives 2, 3, 4, 1.
    ''' </summary>
    Private Sub RandomizeSequence(ByRef previousNP As Integer)
        ' A previousNP outside 1 to 4 matches no case. rdNP then keeps its old contents, which are
        ' still displayed, and previousNP becomes the old rdNP(4).
        Select Case previousNP
            Case 4

                ' NextDouble returns a value from 0 up to but not including 1, so the last branch,
                ' tested with <= 1, always catches what the first two miss. Each third of the
                ' range picks one of the three values other than previousNP, cycling upward from
                ' previousNP + 1.
                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0# / 3.0# Then
                    rdNP(1) = 1

                    ' The second entry is chosen the same way among the three values left, cycling
                    ' upward from the value after rdNP(1) and wrapping past 4 to 1.
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        ' The two values left go in ascending order when the draw is at most 0.5
                        ' and in descending order otherwise.
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    End If

                ElseIf valueRND1 <= 2.0# / 3.0# Then
                    rdNP(1) = 2
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    End If

                ElseIf valueRND1 <= 1 Then
                    rdNP(1) = 3
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    End If

                End If
            ' With previousNP = 1, the first entry is 2, 3 or 4. The same scheme repeats for each
            ' case, only rotated.
            Case 1
                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0# / 3.0# Then
                    rdNP(1) = 2

                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    End If

                ElseIf valueRND1 <= 2 / 3 Then
                    rdNP(1) = 3
                    valueRND2 = gRND.NextDouble()
                    ' In Visual Basic, / always divides as floating point, so 1 / 3 and 2 / 3
                    ' equal the 1.0# / 3.0# and 2.0# / 3.0# thresholds used elsewhere.
                    If valueRND2 <= 1 / 3 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2 / 3 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    End If

                ElseIf valueRND1 <= 1 Then
                    rdNP(1) = 4
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1 / 3 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2 / 3 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    End If

                End If
            ' With previousNP = 2, the first entry is 3, 4 or 1.
            Case 2
                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0# / 3.0# Then
                    rdNP(1) = 3
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    End If

                ElseIf valueRND1 <= 2.0# / 3.0# Then
                    rdNP(1) = 4
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    End If

                ElseIf valueRND1 <= 1 Then
                    rdNP(1) = 1
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    End If

                End If
            ' With previousNP = 3, the first entry is 4, 1 or 2.
            Case 3
                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0# / 3.0# Then
                    rdNP(1) = 4
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    End If

                ElseIf valueRND1 <= 2.0# / 3.0# Then
                    rdNP(1) = 1
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    End If

                ElseIf valueRND1 <= 1 Then
                    rdNP(1) = 2
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0# / 3.0# Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0# / 3.0# Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 0.5 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    End If

                End If
        End Select

        ' The display shows the chosen order. DoEvents lets the boxes repaint before the caller
        ' goes on.
        txt1st.Text = Format(rdNP(1), "#0")
        txt2nd.Text = Format(rdNP(2), "#0")
        txt3rd.Text = Format(rdNP(3), "#0")
        txt4th.Text = Format(rdNP(4), "#0")
        My.Application.DoEvents()

        ' Because previousNP is ByRef, the caller's variable now holds the last entry. The next
        ' call therefore cannot start with the value this order ended on, for example 1 after 2,
        ' 3, 4, 1.
        previousNP = rdNP(4)
    End Sub

    ''' <summary>
    ''' End stops the application at once. FormClosing handlers, Dispose and Finalize do not run, so
    ''' any work those would do is skipped.
    ''' </summary>
    Private Sub cbEnd_Click(sender As Object, e As EventArgs) Handles cbEnd.Click
        End
    End Sub

End Class
