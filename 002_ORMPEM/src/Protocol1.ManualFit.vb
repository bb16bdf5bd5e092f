' Runs the manual-fit pass of the cell model and scores it. A click reads the parameter CSVs once
' and fills the text boxes. Then, depending on the selected test, it reads any edited magnitudes
' and scale factors. GetSimVm repeats the membrane-voltage sweep with ion regulation between
' repeats, then keeps integrating until Vm falls back through VmOnset, and re-simulates the
' display window from that point. CalculateMSE then compares simVm with targetVm over the chosen
' time range. It plots log10 of the weighted error against Eval and can write all three parameter
' sets back to CSV.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the six BP graphs the same axis ranges, with a zero line and a line at x = 1. It also
    ''' draws the MSE graph with horizontal marks at crtMSEdepthA and crtMSEdepthB.
    ''' </summary>
    Private Sub DrawAxesMM()


        graphBP1MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")
        graphBP2MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")
        graphBP3MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")
        graphBP4MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")
        graphBP5MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")
        graphBP6MSE.DrawAxis(IntervalX20, IntervalY21, "", 10, "###0.###")

        graphMSE.DrawAxis(IntervalX3, IntervalY21, "", 8, "###0.###")
        graphMSE.PlotLine(MinX3, crtMSEdepthA, MaxX3, crtMSEdepthA, Color.Chocolate, 1)
        graphMSE.PlotLine(MinX3, crtMSEdepthB, MaxX3, crtMSEdepthB, Color.Magenta, 1)

        graphBP1MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP2MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP3MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP4MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP5MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP6MSE.PlotLine(MinX20, 0.0, MaxX20, 0.0, Color.Black, 1)
        graphBP1MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)
        graphBP2MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)
        graphBP3MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)
        graphBP4MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)
        graphBP5MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)
        graphBP6MSE.PlotLine(1.0, MinY21, 1.0, MaxY21, Color.Black, 1)

    End Sub

    ''' <summary>
    ''' Wipes the voltage graph and the two current graphs before a new plot.
    ''' </summary>
    Private Sub Clear()
        graphpsVm.Clear()
        graphInwardI.Clear()
        graphOutwardI.Clear()
    End Sub

    ''' <summary>
    ''' Wipes the six BP graphs and the MSE graph used by the MM test.
    ''' </summary>
    Private Sub ClearMM()
        graphBP1MSE.Clear()
        graphBP2MSE.Clear()
        graphBP3MSE.Clear()
        graphBP4MSE.Clear()
        graphBP5MSE.Clear()
        graphBP6MSE.Clear()
        graphMSE.Clear()
    End Sub


    ''' <summary>
    ''' Handles one manual-fit run. The order matters: parameters are loaded first, then the target
    ''' trace is set, then the simulation runs, and only then is the error scored, because
    ''' CalculateMSE reads targetVm, simVm and the stored current arrays.
    ''' </summary>
    Private Sub cbManualFit_Click(sender As Object, e As EventArgs) Handles cbManualFit.Click
        TextBox1.Text = System.Reflection.Assembly.GetExecutingAssembly().Location
        ' Hiding the button while the run lasts keeps a second click from starting, since DoEvents
        ' inside the sweep loops still handles clicks.
        cbManualFit.Visible = False


        ' CSV loading happens only on the first click; later clicks keep whatever the user has
        ' typed in the boxes.
        If InitialSetting = True Then
            maxRepeat = CLng(txtMaxRepeat.Text)
            iPS.stdNai = txtstdNai.Text
            iPS.stdtotCai = txtstdtotCai.Text
            limitL = txtRgL.Text   'lower bound for analysis
            limitR = txtRgR.Text  'upper bound for analysis
            txtCellNo.Text = "Cell 91 "
            ReadCSV(CsvFileNameIxpara, iPS, namesIxpara)
            ReadCSV(CsvFileNameIxmag, iPS, namesIxmag)
            printIxmag()

            ReadCSV(CsvFileNameIxsf, iPS, namesIxsf)
            PrintIxscf()

            InitialSetting = False

        End If

        If rbEMTest.Checked = True Then
            ' Graphs are set up and axes drawn only on the first run, because Ndefinition then
            ' becomes nonzero.
            If Ndefinition = 0 Then
                defineGraphs()
                Clear()
                DrawAxesEM()
                Ndefinition += 1
            End If
            I = 0
            L = 0
            ' Do...Loop While runs the body at least once, so one point is plotted even when
            ' Ndpoints is 0; otherwise the first half of the Ndpoints samples is drawn.
            Do
                graphVm1.PlotPoint(L * dt, VmdataSelect(L), Color.Black, 2, -1)
                L += 1
            Loop While L < Ndpoints / 2.0

            My.Application.DoEvents()

            For j As Integer = 1 To 10 Step 1
                CrtStp(j) = 0.0004
            Next
            txtPrecision.Text = "0.000001"
            crtMSEdepthA = 1.0
            graphMSE.PlotLine(MinX3, crtMSEdepthA, MaxX3, crtMSEdepthA, Color.Red, 1)

            ' In the EM test the edited scale factors and magnitudes are read from the boxes
            ' before simulating. The effective values are then shown as products, for example
            ' IKrmag 2 times IKrsf 0.5 shows 1.
            rstIxmag = 1
            GetNewIxsf()
            GetNewIxmag()
            PrintNewIxmag()
            ' The voltage shift actually used is the base shift times its scale factor, for
            ' example 2 times 1.5 gives 3.
            extraVshift = orgExtraVshift * extraVshiftsf
            PreparetmpTargetVm(expVmSmooth, extraVshift)
            RNaKNCX = True     'Regulation of Ion concentration in the model
            GetSimVm(RNaKNCX, maxRepeat)

        ElseIf rbMMtest.Checked = True Then

            ' The MM test does not read the edited boxes, so the model runs on the current iPS
            ' values.
            If Ndefinition = 0 Then
                defineGraphsMM()
                Clear()
                ClearMM()
                DrawAxesMM()
                Ndefinition += 1
            End If

            For j As Integer = 1 To 10 Step 1
                CrtStp(j) = 0.0001
            Next
            txtPrecision.Text = "0.000001"
            crtMSEdepthA = -2.5
            rstIxmag = 0
            RNaKNCX = True
            GetSimVm(RNaKNCX, maxRepeat)
            L = 0
            ' The simulated trace becomes the target. CalculateMSE just after compares identical
            ' arrays over the same index range, so MSE comes out 0 and no log point is plotted for
            ' this click.
            Do
                targetVm(L) = simVm(L)
                L += 1
            Loop While L < MaxX8 / dt
            My.Application.DoEvents()

        End If

        CalculateMSE()
        If chkWriteFile.Checked = True Then
            CreateNewCSV(CsvFileNameIxpara, iPS, namesIxpara, True)
            WriteCSV(CsvFileNameIxpara, I, iPS, 1, namesIxpara, True)

            CreateNewCSV(CsvFileNameIxmag, iPS, namesIxmag, True)
            WriteCSV(CsvFileNameIxmag, I, iPS, 1, namesIxmag, True)  'choose iN = 'Time' for Ixpara output    

            CreateNewCSV(CsvFileNameIxsf, iPS, namesIxsf, True)
            WriteCSV(CsvFileNameIxsf, I, iPS, 1, namesIxsf, True)  'choose iN = 'Time' for Ixpara output   
        End If


        cbManualFit.Visible = True
        ' cbPS appears only when the count reaches exactly 3, that is, on the third finished run.
        Nfitting = Nfitting + 1
        If Nfitting = 3 Then cbPS.Visible = True

    End Sub

    ''' <summary>
    ''' Copies magnitudes and shifts from the text boxes into iPS. Option Strict Off makes the
    ''' text-to-number conversions implicit, so text that is not numeric raises a cast exception
    ''' here.
    ''' </summary>
    Private Sub GetNewIxmag()

        orgExtraVshift = txtorgExtraVshift.Text
        iPS.orgExtraVshift = orgExtraVshift
        iPS.baseVerror = txtBaseVshift.Text
        iPS.IKrmag = txtIKrmag.Text
        iPS.IKurmag = txtIKurmag.Text
        iPS.ICaLmag = txtICaLmag.Text
        iPS.orgVshiftCaL = txtVshiftCaL.Text
        iPS.KLmag = txtKLmag.Text
        iPS.IbNSCmag = txtIbNSCmag.Text
        iPS.IK1mag = txtIK1mag.Text
        iPS.IKsmag = txtIKsmag.Text
        iPS.Ihamag = txtIhamag.Text
        iPS.IKtomag = txtIKtomag.Text
        iPS.INamag = txtINamag.Text
        iPS.orgVshiftNa = txtVshiftNa.Text
        iPS.INaLratio = txtNaLratio.Text
        iPS.Pstmag = txtIstmag.Text
        iPS.INaKmag = txtINaKmag.Text
        iPS.INCXmag = txtINCXmag.Text

    End Sub

    ''' <summary>
    ''' Copies the scale factors from the r-boxes into iPS. extraVshiftsf is also kept in the form
    ''' field, because cbManualFit_Click multiplies it into extraVshift.
    ''' </summary>
    Private Sub GetNewIxsf()
        extraVshiftsf = rextraVshift.Text : iPS.extraVshiftsf = extraVshiftsf
        iPS.IKrsf = rKr.Text
        iPS.IKursf = rKur.Text
        iPS.ICaLsf = rCaL.Text
        iPS.VshiftCaLsf = rVshiftCaL.Text
        iPS.KLsf = rKL.Text
        iPS.IbNSCsf = rbNSC.Text
        iPS.IK1sf = rK1.Text
        iPS.IKssf = rKs.Text
        iPS.Ihasf = rha.Text
        iPS.IKtosf = rKto.Text
        iPS.INasf = rNa.Text
        iPS.VshiftNasf = rVshiftNa.Text
        iPS.Istsf = rst.Text
    End Sub
    ''' <summary>
    ''' Snapshots the current scale factors into the old* fields, so the values before a later
    ''' change remain available.
    ''' </summary>
    Public Sub defineOldIxsf()
        oldextraVshiftsf = iPS.extraVshiftsf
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
    ''' Shows each effective value as base magnitude times its scale factor, rounded to five
    ''' decimals by the format. It also shows the first step size Stp(1).
    ''' </summary>
    Public Sub PrintNewIxmag()

        NextraVshift.Text = Format(orgExtraVshift * extraVshiftsf, "#0.#####")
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
    ''' Runs maxRepeat full sweeps, then searches forward for a falling crossing of VmOnset and
    ''' re-simulates the display window from there. Because Loop Until is tested at the bottom, at
    ''' least one sweep runs even when maxRepeat is 0 or less.
    ''' </summary>
    Private Sub GetSimVm(ByVal RNaKNCX As Boolean, ByVal maxRepeat As Long)
        RepeatN = 0

        Do
            Quit = False
            crossEventF = 0
            crossEventR = 0

            I = 0
            Do
                ' ModelCell evaluates the model at time I*dt, then the Euler step advances the
                ' state by dt; each stored Vm is the state after that step.
                iPS.ModelCell(I * dt)
                iPS.EulerIntegrationStd(dt)
                simVm(I) = iPS.Vm
                ' Currents are kept only on the final repeat (RepeatN counts from 0) and only
                ' within the MaxX8 display window, so earlier repeats only settle the state.
                If RepeatN = maxRepeat - 1 And I <= MaxX8 / dt Then
                    StoreIm(I)
                End If
                'PetStim C-Start
                If I > 1 Then DetectEvents()
                If Quit = True Then Exit Do
                '       'PetStim C-End 
                I = I + 1
            Loop While I < (MaxX8 + 6000) / dt

            ' Between repeats the sodium pump and total calcium are regulated, so the next sweep
            ' starts from the adjusted ion state. The correction factors are shown for monitoring.
            If RNaKNCX = True Then
                iPS.RegulatemaxINaK()
                txtNai.Text = Format(iPS.Nai, "##0.### ")

                iPS.RegulateCaitotal()

                iPS.wholeCai = iPS.totalCai
                txtTotalCai.Text = Format(iPS.totalCai, "##0.### ")

                txtcrfNaK.Text = Format(iPS.crf_NaK, "##.0###")
                txtcrfNCX.Text = Format(iPS.crf_NCX, "##.0###")

            End If

            RepeatN = RepeatN + 1
            '     loop until exit at RepeatN = maxRepeat
        Loop Until RepeatN >= maxRepeat

        VmA = iPS.Vm     '10 June 2013
        referenceVm = VmOnset
        referenceQ = VmOnset - widthQ
        'Test R and Q Start
        K = 0
        Quit = False
        Do
            iPS.ModelCell(I * dt)
            iPS.EulerIntegrationStd(dt)
            VmB = iPS.Vm
            pre = VmA - referenceVm
            post = VmB - referenceVm
            ' A crossing needs a strict sign change, so landing exactly on VmOnset does not count.
            ' It must be falling (above before, below after), and the new sample may lie at most
            ' widthQ below VmOnset. For example, with VmOnset -40 and widthQ 0.5, going from -39.8
            ' to -40.2 gives preQ 0.3, so the search stops.
            If pre * post < 0.0 Then
                If pre > 0.0 Then
                    Dim preQ As Double = VmB - referenceQ
                    If preQ >= 0 Then Quit = True
                End If
            End If
            If Quit = True Then Exit Do
            '     'Test R and Q End 
            VmA = VmB
            I = I + 1
            K = K + 1
        Loop Until K >= 200000 / dt
        VmF = iPS.Vm    '10June2013

        txtVmF.Text = Format(VmF, "##0.0###0")
        ' The error shown is how far the final Vm lies from VmOnset; on a found crossing it is
        ' negative but no larger than widthQ in size.
        txtError.Text = Format(VmF - VmOnset, "##0.0###0")

        ' Index 0 is set to the aligned onset voltage, and the window is then re-integrated from
        ' index 1 with currents stored. The plotted trace therefore starts at the onset point.
        If Quit = True Then
            simVm(0) = VmF
            I = 1
            Do
                iPS.ModelCell(I * dt)
                iPS.EulerIntegrationStd(dt)
                simVm(I) = iPS.Vm
                StoreIm(I)
                I += 1
            Loop While I < MaxX8 / dt
            prepareGraphVmIm()
        End If

        NSweep = NSweep + 1

    End Sub

    ''' <summary>
    ''' Looks for a sign change of Vm around referenceVm between samples I - 1 and I. Rising
    ''' crossings go to AdrR_sim and falling ones to AdrF_sim. Each counter is incremented before
    ''' use, so both arrays are filled from index 1.
    ''' </summary>
    Private Sub DetectEvents()
        pre = simVm(I - 1) - referenceVm
        post = simVm(I) - referenceVm
        If pre * post < 0.0 Then
            If pre < 0 Then
                crossEventR = crossEventR + 1
                AdrR_sim(crossEventR) = I
            Else
                crossEventF = crossEventF + 1
                AdrF_sim(crossEventF) = I
                If crossEventF >= 3 Then Quit = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sums weighted squared differences between targetVm and simVm over [limitL, limitR). Points
    ''' where simINa is below thresholdINa are only counted in NINa and add nothing. The rest are
    ''' weighted weightmagB in [adr0L, adr3R) and weightmagD in [adr3R, adr4R). Every in-range point
    ''' is plotted.
    ''' </summary>
    Private Sub CalculateMSE()
        Nsum = 0.0
        NINa = 0.0
        sumMSE = 0.0
        I = 0
        Do
            If I >= limitL / dt And I < limitR / dt Then
                If (simINa(I) < thresholdINa) Then
                    NINa += 1.0
                    weightEVm = 0.0
                Else
                    Dim pointTime As Double = I * dt

                    ' The second window's end depends on Eval. For Eval up to 250 it equals adr3R,
                    ' so that window is empty. Above 2000 none of the branches match and adr4R
                    ' keeps its previous value.
                    If Eval <= 250 Then
                        adr4R = adr3R

                    ElseIf Eval < 300 Then
                        adr4R = 790

                    ElseIf Eval <= 940 Then
                        adr4R = 1070

                    ElseIf Eval <= 2000 Then
                        adr4R = 1090

                    End If

                    Difference = targetVm(I) - simVm(I)

                    If (pointTime >= (adr0L) And pointTime < adr3R) Then
                        weightEVm = weightmagB
                        weightEFvm(I) = weightEVm
                        sumMSE += weightEFvm(I) * Difference * Difference
                        ' Nsum adds up weights, not points. For example, weight 1 and differences
                        ' 0.1 and 0.2 give sumMSE 0.05 and Nsum 2, so MSE is 0.025 and log10 is
                        ' about -1.602.
                        Nsum += weightEVm ' 28June2014
                    End If

                    If (pointTime >= adr3R And pointTime < adr4R) Then
                        weightEVm = weightmagD
                        weightEFvm(I) = weightEVm
                        sumMSE += weightEFvm(I) * Difference * Difference
                        Nsum += weightEVm ' 28June2014
                    End If
                End If
                PlotResultsVmIm(I)
            End If
            I += 1
        Loop While I < MaxX8 / dt

        graphpsVm.PlotLine(limitL, MinY1, limitL, MaxY1, Color.Green, 1)
        graphpsVm.PlotLine(limitR, MinY1, limitR, MaxY1, Color.Blue, 1)

        txtdetectINa.Text = Format(NINa, "###0")

        ' When no point was weighted, Nsum stays 0 and MSE keeps its value from the previous call.
        If Nsum > 0 Then MSE = sumMSE / Nsum

        txtMSE.Text = Format(MSE, "##0.#######0")

        ' Log10 needs a positive value, so a zero MSE shows in the box but is not plotted.
        If MSE > 0 Then
            valueY = Log10(MSE)

            txtMSE.Text = Format(MSE, "##0.#######0")
            txtLogMSE.Text = Format(valueY, "##0.#######0")
            graphMSE.PlotPoint(Eval, valueY, Color.Black, 1, 1)

        End If
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies the model's present currents into the per-sample arrays at index i, which
    ''' PlotResultsVmIm and the INa check in CalculateMSE later read.
    ''' </summary>
    Private Sub StoreIm(ByVal i As Long)
        simIKr(i) = iPS.IKr
        simICaL(i) = iPS.ICaL
        simINa(i) = iPS.INa
        simIK1(i) = iPS.IK1
        simIKs(i) = iPS.IKs
        simIKur(i) = iPS.IKur
        simIKto(i) = iPS.IKto
        simIha(i) = iPS.Iha
        simIK1(i) = iPS.IK1
        simIbNSC(i) = iPS.IbNSC
        simIst(i) = iPS.Ist
        simINaK(i) = iPS.INaK 'Add for INaK = 07.29.2013
        simINCX(i) = iPS.INCX 'Add for INaK = 07.29.2013

    End Sub


    Private Sub PlotResultsVmIm(ByVal I As Long)
        sweepTime = I * dt
        If chkVmadaptive.Checked = True Then graphpsVm.PlotPoint(sweepTime, simVm(I), Color.Black, 1, 1)
        If chkVmreference.Checked = True Then graphpsVm.PlotPoint(sweepTime, targetVm(I), Color.Red, 1, 1)
        graphpsVm.PlotPoint(sweepTime, weightEFvm(I), Color.Green, 1, 1)

        If chkIKr.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simIKr(I), Color.Blue, 1, 1)
        If chkIK1.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simIK1(I), Color.SteelBlue, 1, 1)
        If chkIKur.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simIKur(I), Color.Chocolate, 1, 1)
        If chkIKto.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simIKto(I), Color.Black, 1, 1)
        If chkIKs.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simIKs(I), Color.Violet, 1, 1)
        If chkINaK.Checked = True Then graphOutwardI.PlotPoint(sweepTime, simINaK(I), Color.Pink, 1, 1) ' Add for INaK 07.29.2013

        If chkICaL.Checked = True Then graphInwardI.PlotPoint(sweepTime, simICaL(I), Color.Red, 1, 1)
        If chkINa.Checked = True Then graphInwardI.PlotPoint(sweepTime, simINa(I), Color.Magenta, 1, 1)
        If chkIbNSC.Checked = True Then graphInwardI.PlotPoint(sweepTime, simIbNSC(I), Color.Black, 1, 1)
        If chkIha.Checked = True Then graphInwardI.PlotPoint(sweepTime, simIha(I), Color.Green, 1, 1)
        If chkIst.Checked = True Then graphInwardI.PlotPoint(sweepTime, simIst(I), Color.Brown, 1, 1)
        If chkINCX.Checked = True Then graphInwardI.PlotPoint(sweepTime, simINCX(I), Color.Red, 1, 1) ' Add for INCX 07.29.2013

    End Sub

    ''' <summary>
    ''' Shows the loaded magnitudes in the edit boxes and sets the baseVshift and extraVshift fields
    ''' from iPS. DoEvents repaints the form before the run continues.
    ''' </summary>
    Private Sub printIxmag()
        baseVshift = iPS.baseVerror
        extraVshift = iPS.orgExtraVshift
        txtBaseVshift.Text = Format(iPS.baseVerror, "#0.######")
        txtorgExtraVshift.Text = Format(iPS.orgExtraVshift, "#0.######")
        txtIKrmag.Text = Format(iPS.IKrmag, "#0.######")
        txtIKurmag.Text = Format(iPS.IKurmag, "#0.######")
        txtICaLmag.Text = Format(iPS.ICaLmag, "#0.######")
        txtVshiftCaL.Text = Format(iPS.orgVshiftCaL, "#0.######")
        txtKLmag.Text = Format(iPS.KLmag, "#0.######")
        txtIbNSCmag.Text = Format(iPS.IbNSCmag, "#0.######")
        txtIK1mag.Text = Format(iPS.IK1mag, "#0.######")
        txtIKsmag.Text = Format(iPS.IKsmag, "#0.######")
        txtIhamag.Text = Format(iPS.Ihamag, "#0.######")
        txtIKtomag.Text = Format(iPS.IKtomag, "#0.######")
        txtINamag.Text = Format(iPS.INamag, "#0.######")
        txtVshiftNa.Text = Format(iPS.orgVshiftNa, "#0.######")
        txtNaLratio.Text = Format(iPS.INaLratio, "#0.######")
        txtIstmag.Text = Format(iPS.Pstmag, "#0.######")
        txtINaKmag.Text = Format(iPS.INaKmag, "#0.######")
        txtINCXmag.Text = Format(iPS.INCXmag, "#0.######")

        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shows the loaded scale factors, the standard Na and total Ca values and the two correction
    ''' factors in their boxes, so later edits start from the CSV values.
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
        txtstdNai.Text = Format(iPS.stdNai, "#0.######")
        txtstdtotCai.Text = Format(iPS.stdtotCai, "#0.######")
        txtcrfNaK.Text = Format(iPS.crf_NaK, "#0.######")
        txtcrfNCX.Text = Format(iPS.crf_NCX, "#0.######")

    End Sub

End Class
