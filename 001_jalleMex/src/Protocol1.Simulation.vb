Imports Microsoft.Win32
Imports System.Reflection

Partial Public Class Protocol1
    Inherits Form

    ''' <summary>
    ''' The Graph2018 panels are not built here but on the first click of cbPrepareVmrA.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Dim dt As Double = 0.1
    Dim maxTtoPlot As Double = 0
    ''' <summary>
    ''' Bound for ReconstT, ReconstVm and pOArray, which hold 200001 elements each.
    ''' </summary>
    Dim MaxX As Double = 200000
    Dim FirstDefinition As Boolean = True
    Public Sub PreparetmpTargetVm(ByVal expVmSmooth() As Double, ByVal extraVshift As Double)

        ' Copies MaxX2 / dt + 4000 samples, 54000 with the defaults, each shifted by extraVshift;
        ' Ntot then bounds both crossing scans.
        L = 0
        Do
            tmpVmRecord(L) = expVmSmooth(L) + extraVshift
            L = L + 1
        Loop While L < MaxX2 / dt + 4000
        Ntot = L
        Quit = False
        adr = 1
        ' Finds the first downward pass through referenceVm, starting at index 1, and keeps it in
        ' AdrF(0); the later scan stores from AdrF(1) up, so this entry is not overwritten.
        Do
            pre = tmpVmRecord(adr) - referenceVm
            post = tmpVmRecord(adr + 1) - referenceVm
            If pre > 0.0# And post < 0.0# Then
                AdrF(0) = adr
                Exit Do
            End If
            adr = adr + 1
        Loop While adr < Ntot

        My.Application.DoEvents()
        crossEventF = 0
        crossEventR = 0

        adr = 0
        ' Counts downward crossings into AdrF(1..) and upward ones into AdrR(1..), with strict
        ' signs so a sample exactly on referenceVm does not count. The scan ends after the fourth
        ' downward crossing, or at Ntot if fewer occur, in which case AdrF(2), AdrF(3) and AdrR(3)
        ' keep what they held before.
        Do
            My.Application.DoEvents()
            pre = tmpVmRecord(adr) - referenceVm
            post = tmpVmRecord(adr + 1) - referenceVm
            If pre > 0.0# And post < 0.0# Then
                crossEventF = crossEventF + 1
                AdrF(crossEventF) = adr
                If crossEventF >= 4 Then
                    Quit = True
                End If
            ElseIf pre < 0.0# And post > 0.0# Then
                crossEventR = crossEventR + 1
                AdrR(crossEventR) = adr
            End If
            If Quit Then Exit Do
            adr = adr + 1
        Loop Until adr >= Ntot

        ' MDP starts above and OS below any value in the plotted Vm range, so the first sample
        ' replaces both; the search covers one cycle, from the second to the third downward
        ' crossing.
        MDP = 50.0#
        OS = -90.0#
        For I As Long = AdrF(2) To AdrF(3)
            If tmpVmRecord(I) <= MDP Then MDP = tmpVmRecord(I)
            If tmpVmRecord(I) > OS Then OS = tmpVmRecord(I)
        Next
        txtMDP.Text = Format(MDP, "###0.#")
        txtOS.Text = Format(OS, "###0.#")
        ' APD is the time from the third upward to the third downward crossing; for example
        ' AdrR(3) = 21000 and AdrF(3) = 23000 give 2000 samples, shown as 200 ms.
        txtAPD.Text = Format((AdrF(3) - AdrR(3)) * dt, "##0.# ms")
        ' One cycle in samples: AdrF(2) = 12000 and AdrF(3) = 22000 give 10000, shown as 1000 ms,
        ' and the tiling below then fills targetVm(0..39999).
        Lcycle_exp = AdrF(3) - AdrF(2)
        txtCycleL.Text = Format(Lcycle_exp * dt, "###0.# ms")

        tgPoints = 0
        I = 0
        ' The cycle is written four times end to end into targetVm. So 4 * Lcycle_exp must fit in
        ' 100001 elements, which allows a cycle of at most 25000 samples (2500 ms). targetPoints
        ' is the last filled index, 4 * Lcycle_exp - 1. With fewer than three downward crossings
        ' Lcycle_exp is 0 or below and nothing is copied.
        Do While I < Lcycle_exp
            targetVm(I) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp + Lcycle_exp + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            tgPoints = tgPoints + 4
            I = I + 1
        Loop
        targetPoints = tgPoints - 1

    End Sub
    ''' <summary>
    ''' Axis ranges and tick intervals for the Graph2018 panels; each numbered group is paired with
    ''' its panels in defineGraphs and DrawAxes.
    ''' </summary>
    Dim MinX1 As Double = 0
    Dim MaxX1 As Double = 10000
    Dim IntervalX1 As Double = 1000
    Dim MinY1 As Double = -70
    Dim MaxY1 As Double = 30
    Dim IntervalY1 As Double = 10

    Dim MinX2 As Double = 0
    ''' <summary>
    ''' Besides naming an axis range, MaxX2 sets how many samples PreparetmpTargetVm copies, through
    ''' MaxX2 / dt + 4000.
    ''' </summary>
    Dim MaxX2 As Double = 5000
    Dim IntervalX2 As Double = 500

    Dim MinX3 As Double = 0
    Dim MaxX3 As Double = 900
    Dim IntervalX3 As Double = 100

    Dim MinY2 As Double = -4
    Dim MaxY2 As Double = 3
    Dim IntervalY2 As Double = 0.5

    ''' <summary>
    ''' X range of the Vm and current plots in ms; MaxX8 / dt = 8000 also bounds StoreIm, the
    ''' plotted samples, the copy into targetVm and the SQS window.
    ''' </summary>
    Dim MinX8 As Double = 0
    Dim MaxX8 As Double = 800
    Dim IntervalX8 As Double = 100

    Dim MinY8 As Double = -2
    Dim MaxY8 As Double = 0
    Dim IntervalY8 As Double = 0.2
    Dim MinY9 As Double = 0
    Dim MaxY9 As Double = 2.001
    Dim IntervalY9 As Double = 0.1



    Dim MinX15 As Double = 0.8
    Dim MaxX15 As Double = 1.201
    Dim IntervalX15 As Double = 0.05

    ''' <summary>
    ''' Only the tick interval and the zero line of the Ist and IKur panels use these values;
    ''' defineGraphs still builds those panels with MinX15 and MaxX15.
    ''' </summary>
    Dim MinX15W As Double = 0.5
    Dim MaxX15W As Double = 1.501
    Dim IntervalX15W As Double = 0.1

    Dim MinY15 As Double = -4
    Dim MaxY15 As Double = 1.5001
    Dim IntervalY15 As Double = 0.5

    Dim MinY16 As Double = -6
    Dim MaxY16 As Double = -2
    Dim IntervalY16 As Double = 0.5

    ''' <summary>
    ''' Wipes the Vm and current panels before a new plot and redraws their axes; the two green
    ''' vertical lines at rgL and rgR mark the window that CalculateSQS scores.
    ''' </summary>
    Private Sub prepareGraphVmIm()
        graphpsVm.Clear()
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphpsVm.PlotLine(rgL, MinY1, rgL, MaxY1, Color.Green, 1)
        graphpsVm.PlotLine(rgR, MinY1, rgR, MaxY1, Color.Green, 1)

        graphOutwardI.Clear()
        graphOutwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphInwardI.Clear()
        graphInwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
    End Sub
    ''' <summary>
    ''' The one model instance; its state carries over from one pass and one GetSimVm call to the
    ''' next, since nothing here re-creates it.
    ''' </summary>
    Dim iPS As New IPSmodel1022
    Dim CsvFileNameIxpara As String = "csvIxpara.csv"
    ''' <summary>
    ''' Column names passed with iPS to CSVReadAndWriteE15 when reading or writing csvIxpara.csv;
    ''' the other three name lists pair with their files the same way.
    ''' </summary>
    Dim namesIxpara() As String = {"Vm", "Nai", "Ki", "Catot_blk", "CaMCa", "TnChCa", "SRCa", "Catot_iz", "Catot_jnc", "Ca_SRup", "Catot_SRrl", "Yooo", "Yooc", "Ycoo", "Ycoc", "Ycco", "Yoco", "Yocc", "us_CaL", "Yco_iz", "Yoc_iz", "Yoo_iz", "Yco_blk", "Yoc_blk", "Yoo_blk", "O_TM", "I2_TM", "Is_TM", "O_LM", "I1_LM", "I2_LM", "Is_LM", "d_CaT", "f_CaT", "d_st", "f_st", "us_st", "C1_ha", "C2_ha", "O1_ha", "O2_ha", "pO_IK1", "Pbspm", "y1_IKr", "y2_IKr", "y3_IKr", "ua", "ui", "Ov_IKs", "C2IKs_iz", "OcIKs_iz", "C2IKs_blk", "OcIKs_blk", "y1_IKto", "y2_IKto", "O_ACh", "E1NCX_iz", "I1NCX_iz", "I2NCX_iz", "E1NCX_blk", "I1NCX_blk", "I2NCX_blk", "P1_6_NaK", "P7_NaK", "P8_13_NaK", "TSCa3", "TSCa3W", "TSCa3S", "TSS", "TSW", "hw", "hp", "halfSL"}
    Dim CsvFileNameIxmag As String = "csvIxmag.csv"
    Dim namesIxmag() As String = {"IKrmag", "IKurmag", "IKtomag", "IK1mag", "IKsmag", "ICaLmag", "KLmag", "IbNSCmag", "Ihamag", "INamag", "INaLratio", "Pstmag", "ICaTmag", "INaKmag", "INCXmag", "ExtraVerror", "baseVerror", "orgVshiftCaL", "orgVshiftNa", "SPM"}
    Dim CsvFileNameIxsf As String = "csvIxsf.csv"
    Dim namesIxsf() As String = {"IKrsf", "IKursf", "IKtosf", "IK1sf", "IKssf", "ICaLsf", "KLsf", "IbNSCsf", "Ihasf", "INasf", "Istsf", "ICaTsf", "VshiftCaLsf", "VshiftNasf", "stdNai", "stdtotCai", "totalCai", "crf_NaK", "crf_NCX"}
    Dim CsvFileNameBPSQS As String = "csvBPSQS.csv"
    Dim namesBPSQS() As String = {"PScycle", "LogSQS", "BP1", "BP2", "BP3", "BP4", "BP5", "BP6", "crf_NaK", "Nai", "crf_NCX", "totalCai", "Eval", "CountR2"}

    ''' <summary>
    ''' Binds each Graph2018 to its picture box with fixed ranges; it must run before DrawAxes,
    ''' prepareGraphVmIm or Clear, which all use these objects.
    ''' </summary>
    Private Sub defineGraphs()
        graphpsVm = New Graph2018(pbpsVm, MinX8, MaxX8, MinY1, MaxY1)
        graphOutwardI = New Graph2018(pbOutwardI, MinX8, MaxX8, MinY9, MaxY9)
        graphInwardI = New Graph2018(pbInwardI, MinX8, MaxX8, MinY8, MaxY8)

        graphIKrsfSQS = New Graph2018(pbIKrsf, MinX15, MaxX15, MinY15, MaxY15)
        graphICaLsfSQS = New Graph2018(pbICaLsf, MinX15, MaxX15, MinY15, MaxY15)
        graphIstsfSQS = New Graph2018(pbIstsf, MinX15, MaxX15, MinY15, MaxY15)
        graphIbNSCsfSQS = New Graph2018(pbIbNSCsfSQS, MinX15, MaxX15, MinY15, MaxY15)
        graphIKursfSQS = New Graph2018(pbIKurisfSQS, MinX15, MaxX15, MinY15, MaxY15)
        graphSQS = New Graph2018(pbSQS, MinX3, MaxX3, MinY2, MaxY2)
        graphStp = New Graph2018(pbStp, MinX3, MaxX3, MinY16, MaxY16)

    End Sub
    ''' <summary>
    ''' Besides the axes, the five scale-factor panels get a horizontal line at 0 and a vertical
    ''' line at 1.0 as references.
    ''' </summary>
    Private Sub DrawAxes()
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphOutwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphInwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")

        graphIKrsfSQS.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphICaLsfSQS.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphIstsfSQS.DrawAxis(IntervalX15W, IntervalY15, "", 10, "###0.###")
        graphIbNSCsfSQS.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphIKursfSQS.DrawAxis(IntervalX15W, IntervalY15, "", 10, "###0.###")

        graphIKrsfSQS.PlotLine(MinX15, 0.0#, MaxX15, 0.0#, Color.Black, 1)
        graphICaLsfSQS.PlotLine(MinX15, 0.0#, MaxX15, 0.0#, Color.Black, 1)
        graphIstsfSQS.PlotLine(MinX15W, 0.0#, MaxX15W, 0.0#, Color.Black, 1)
        graphIbNSCsfSQS.PlotLine(MinX15, 0.0#, MaxX15, 0.0#, Color.Black, 1)
        graphIKursfSQS.PlotLine(MinX15W, 0.0#, MaxX15W, 0.0#, Color.Black, 1)

        graphIKrsfSQS.PlotLine(1.0#, MinY15, 1.0#, MaxY15, Color.Black, 1)
        graphICaLsfSQS.PlotLine(1.0#, MinY15, 1.0#, MaxY15, Color.Black, 1)
        graphIstsfSQS.PlotLine(1.0#, MinY15, 1.0#, MaxY15, Color.Black, 1)
        graphIbNSCsfSQS.PlotLine(1.0#, MinY15, 1.0#, MaxY15, Color.Black, 1)
        graphIKursfSQS.PlotLine(1.0#, MinY15, 1.0#, MaxY15, Color.Black, 1)

        graphSQS.DrawAxis(IntervalX3, IntervalY2, "", 11, "###0.###")
        graphStp.DrawAxis(IntervalX3, IntervalY16, "", 11, "###0.###")
    End Sub
    Private Sub Clear()
        graphpsVm.Clear()
        graphInwardI.Clear()
        graphOutwardI.Clear()
    End Sub
    'defintions
    Dim ReconstT(MaxX) As Double
    Dim ReconstVm(MaxX) As Double

    Dim K As Long = 0 'index of paired Cm, Rm data
    Dim ReconstK As Long = 0 'running index of recostructed Vm and Im
    Dim refAdrF(100) As Long
    Dim refAdrR(100) As Long
    Dim NcrossEventF As Long = 0
    Dim NcrossEventR As Long = 0

    Dim pOArray(MaxX) As Object
    Dim VmatpeakpO(2, 1000) As Double

    'import experimental data files
    Dim MAmax As Long = 400000 'maximum data point
    Dim Vmdataexp(MAmax) As Double
    Dim VmdataSelect(MAmax) As Double
    Dim expVmSmooth(MAmax) As Double
    ''' <summary>
    ''' tmpVmRecord and targetVm hold 100001 samples, 10000 ms at dt = 0.1.
    ''' </summary>
    Dim tmpVmRecord(100000) As Double
    Dim targetVm(100000) As Double

    ''' <summary>
    ''' One slot per integration step; GetSimVm writes simVm up to index 99999, while StoreIm fills
    ''' the current arrays only up to index 8000.
    ''' </summary>
    Dim simVm(100000) As Double
    Dim simIKr(100000) As Double
    Dim simICaL(100000) As Double
    Dim simICaT(100000) As Double
    Dim simd_CaT(100000) As Double
    Dim simf_CaT(100000) As Double
    Dim simINa(100000) As Double
    Dim simIK1(100000) As Double
    Dim simIbNSC(100000) As Double
    Dim simIha(100000) As Double
    Dim simIst(100000) As Double
    Dim simIKur(100000) As Double
    Dim simIKto(100000) As Double
    Dim simIKs(100000) As Double
    Dim simINaK(100000) As Double
    Dim simINCX(100000) As Double

    Dim baseVerror As Double = -5
    Dim orgExtraVerror As Double = -5.5

    Dim extraVerrorsf As Double = 1

    ''' <summary>
    ''' Sample indices of downward (F) and upward (R) crossings of referenceVm, counted from 1; the
    ''' _sim pair is filled by GetSimVm, the other pair by PreparetmpTargetVm.
    ''' </summary>
    Dim AdrF(100) As Integer
    Dim AdrR(100) As Integer
    Dim AdrF_sim(100) As Integer
    Dim AdrR_sim(100) As Integer
    Dim SmoothVm(500000) As Double
    Dim Ndpoints As Long = 0

    Dim VmArray(MAmax) As Double

    'outputs
    Dim InitialSetting As Boolean = True
    Dim halfWidth As Long = 20
    Dim fullWidth As Long = 2 * halfWidth

    ''' <summary>
    ''' Stop flag shared by the crossing scans; each scan resets it before it starts.
    ''' </summary>
    Dim Quit As Boolean = False
    Dim NSweep As Long = 0
    Dim Ntot As Integer = 0

    Dim OS As Double = -90
    Dim MDP As Double = 50
    Dim defaultStart As Boolean = True
    Dim constraints As Boolean = False
    Dim ArraySize As Long = 100000
    Dim BP(20) As Double
    Dim oldBP(20) As Double
    Dim NP(20) As Double
    Dim oldNP(20) As Double
    Dim Stp(20) As Double
    Dim RedFct(20) As Double
    Dim CrtStp(20) As Double
    Dim Advance(20) As Double
    Dim N_BPSQS As Double = 0
    Dim PScycle As Double = 1
    Dim Eval As Double = 0
    Dim oldEval As Double = 1
    Dim EvalMax As Double = 600
    Dim PAT As Double = 1
    Dim oldSQS As Double = 10.0#
    Dim EPS As Double = 1.0E+37
    Dim Nplot As Long = 0
    Dim scfNai As Double = 1.0#
    Dim scfNaK As Double = 1.0#
    Dim InitialSettingA As Boolean = True
    ''' <summary>
    ''' Lower edge of the band checked by DetectEventsEach: the background run stops only when a
    ''' downward crossing of referenceVm lands at or above this value, within 0.01 below
    ''' referenceVm, so a step from -19.9 to -20.005 stops it but one to -20.5 does not.
    ''' </summary>
    Dim referenceQ As Double = -20.01
    ''' <summary>
    ''' Level whose crossings delimit cycles in both the recorded and the simulated traces.
    ''' </summary>
    Dim referenceVm As Double = -20
    ''' <summary>
    ''' Samples whose stored INa falls below this value are left out of SQS and counted in NINa
    ''' instead.
    ''' </summary>
    Dim thresholdINa As Double = -15
    Dim GotterConstraints As Boolean
    Dim IntervalQS As Double
    Dim CountR2 As Long = 0
    Dim gRND As New System.Random()
    Dim scf1 As Double = 0.3
    Dim scf2 As Double = 0.03
    Dim Nsum As Double = 0
    ''' <summary>
    ''' Runs finished through either button; SQS is computed only from the third run on, and cbPS
    ''' appears when the count reaches 3.
    ''' </summary>
    Dim Nfit As Integer = 0

    Dim NumPara As Integer = 3
    Dim CountStay As Long = 0
    Dim crtMSEdepth As Double = 0.032
    Dim valuechange As Boolean = False
    Dim countPlot As Long = 0
    Dim oldvalueY As Double = 2

    Dim Sum_BP1 As Double = 0
    Dim Sum_BP2 As Double = 0
    Dim Sum_BP3 As Double = 0
    Dim Sum_BP4 As Double = 0
    Dim Sum_BP5 As Double = 0
    Dim Sum_BP6 As Double = 0
    Dim previousNP As Integer = 1
    Dim rdNP(6) As Long

    ''' <summary>
    ''' Runs the model with the current parameters, loading them from the CSV files on the first
    ''' click only; afterwards the new simVm becomes targetVm, so each SQS compares a run with the
    ''' one before it.
    ''' </summary>
    Private Sub cbPrepareVmrA_Click(sender As Object, e As EventArgs) Handles cbPrepareVmrA.Click
        TextBox1.Text = Assembly.GetExecutingAssembly().Location
        cbPrepareVmrA.Visible = False

        ' CLng throws if txtMaxRepeat does not hold a number, before anything else in the run
        ' happens.
        maxRepeat = CLng(txtMaxRepeat.Text)
        If InitialSetting = True Then
            defineGraphs()
            DrawAxes()
            iPS.stdNai = CDbl(txtstdNai.Text)
            iPS.stdtotCai = CDbl(txtstdtotCai.Text)
            rgL = CDbl(txtRgL.Text)
            rgR = CDbl(txtRgR.Text)
            Me.txtCellNo.Text = "Cell38"
            ' Parameters, magnitudes and scale factors are read in turn into iPS; each print call
            ' shows values just read, and defineOldIxsf runs only after all three files are in.
            CSVReadAndWriteE15.ReadCSV(CsvFileNameIxpara, iPS, namesIxpara)
            CSVReadAndWriteE15.ReadCSV(CsvFileNameIxmag, iPS, namesIxmag)
            printIxmag()
            CSVReadAndWriteE15.ReadCSV(CsvFileNameIxsf, iPS, namesIxsf)
            PrintIxscf()
            defineOldIxsf()
            InitialSetting = False
        End If
        My.Application.DoEvents()
        RNaKNCX = True
        GetSimVm(RNaKNCX, maxRepeat)

        ' Scoring is skipped for the first two runs; it must come before the copy below, which
        ' replaces targetVm with the run being scored.
        If Nfit > 1 Then
            CalculateSQS()
        End If
        ' Copies samples 0..8000 (MaxX8 / dt) so the next run is scored against this one.
        For I As Long = 0 To MaxX8 / dt
            targetVm(I) = simVm(I)
        Next

        ' Writes the iPS state left by this run to csvIxpara.csv, the file read on the first
        ' click.
        If chkWriteFile.Checked = True Then
            CSVReadAndWriteE15.CreateNewCSV(CsvFileNameIxpara, iPS, namesIxpara, True)
            CSVReadAndWriteE15.WriteCSV(CsvFileNameIxpara, I, iPS, 1, namesIxpara, True)
        End If
        cbPrepareVmrA.Visible = True
        cbPrepareVmrB.Visible = True

        Nfit = Nfit + 1
        If Nfit = 3 Then
            cbPS.Visible = True
        End If

    End Sub
    Dim ReconstNumPoints As Long
    ''' <summary>
    ''' Same run and scoring as cbPrepareVmrA, but first takes scale factors through GetIxsf and
    ''' applies calculateNewIxmag, then calls defineOldIxsf and shows the magnitudes, all before
    ''' ResetIxsftoUnit.
    ''' </summary>
    Private Sub cbPrepareVmrB_Click(sender As Object, e As EventArgs) Handles cbPrepareVmrB.Click
        cbPrepareVmrB.Visible = False
        My.Application.DoEvents()

        GetIxsf()
        calculateNewIxmag()
        defineOldIxsf()
        printIxmag()
        ResetIxsftoUnit()

        RNaKNCX = True
        GetSimVm(RNaKNCX, maxRepeat)
        If Nfit > 1 Then
            CalculateSQS()
        End If
        For I As Long = 0 To MaxX8 / dt
            targetVm(I) = simVm(I)
        Next
        cbPrepareVmrB.Visible = True
        Nfit = Nfit + 1
        If Nfit = 3 Then
            cbPS.Visible = True
        End If
    End Sub

    Dim maxLproposed As Long
    Dim countVoide As Long
    Dim countSimValue As Long
    Dim NdgraphT1 As Long
    Dim crfNaK As Double
    Dim crfNCX As Double
    ''' <summary>
    ''' Integrates iPS for maxRepeat passes, each restarting time and index at 0 but keeping the
    ''' model state, and ends each pass at the third downward crossing of referenceVm or after
    ''' (MaxX8 + 6000) / dt = 68000 steps. Do...Loop Until always makes at least one pass, even when
    ''' maxRepeat is 0 or less.
    ''' </summary>
    Private Sub GetSimVm(ByVal RNaKNCX As Boolean, ByVal maxRepeat As Long)
        cbPrepareVmrA.Visible = False
        cbPrepareVmrB.Visible = False
        RepeatN = 0
        Do
            Quit = False
            crossEventF = 0
            crossEventR = 0
            I = 0
            Do
                iPS.ModelCell(I * dt)
                iPS.EulerIntegrationStd(dt)
                simVm(I) = iPS.Vm
                ' Currents are kept only on the last pass and only for the 8001 plotted samples;
                ' with maxRepeat = 3 that is RepeatN = 2, and with maxRepeat = 0 nothing is
                ' stored.
                If RepeatN = maxRepeat - 1 And I <= MaxX8 / dt Then
                    StoreIm(I)
                End If
                ' A crossing needs a previous sample, so index 0 is skipped; here a sample exactly
                ' at referenceVm counts as above it, unlike in PreparetmpTargetVm.
                If I > 0 Then
                    pre = simVm(I - 1) - referenceVm
                    post = simVm(I) - referenceVm
                    If pre >= 0 And post < 0 Then
                        crossEventF = crossEventF + 1
                        AdrF_sim(crossEventF) = I
                        If crossEventF >= 3 Then
                            Quit = True
                        End If
                    ElseIf pre < 0 And post >= 0 Then
                        crossEventR = crossEventR + 1
                        AdrR_sim(crossEventR) = I
                    End If
                End If

                If Quit = True Then Exit Do
                I = I + 1
            Loop While I < (MaxX8 + 6000) / dt
            txtVmF.Text = Format(iPS.Vm, "##0.0######")
            ' When RNaKNCX is set, iPS.RegulatemaxINaK and iPS.RegulateCaitotal run after every
            ' pass, so the next pass starts from the state they leave, and the resulting Nai, Ki,
            ' totalCai and correction factors are shown.
            If RNaKNCX Then
                iPS.RegulatemaxINaK()
                iPS.RegulateCaitotal()
                txtNai.Text = Format(iPS.Nai, "#0.### ")
                txtKi.Text = Format(iPS.Ki, "##0.### ")
                txtTotalCai.Text = Format(iPS.totalCai, "#0.### ")
                txtcrfNaK.Text = Format(iPS.crf_NaK, "##.0###")
                txtcrfNCX.Text = Format(iPS.crf_NCX, "##.0###")
            End If
            RepeatN = RepeatN + 1
        Loop Until RepeatN >= maxRepeat
        'background run
        Quit = False
        Do
            iPS.ModelCell(I * dt)
            iPS.EulerIntegrationStd(dt)
            simVm(I) = iPS.Vm
            DetectEventsEach()
            If Quit = True Then Exit Do
            I = I + 1
        Loop While I < 10000 / dt
        VmF = iPS.Vm
        txtVmF.Text = Format(VmF, "##0.0######")
        prepareGraphVmIm()
        ' Plots samples 0..8000, the range StoreIm filled on the last pass.
        For I As Long = 0 To MaxX8 / dt
            PlotResultsVmCurrent(I)
        Next

        NSweep = NSweep + 1
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Works on the shared I. pre * post &lt; 0 needs a strict sign change, so touching referenceVm
    ''' exactly does not count; only downward crossings are checked, and the referenceQ band alone
    ''' decides Quit.
    ''' </summary>
    Private Sub DetectEventsEach()
        pre = simVm(I - 1) - referenceVm
        post = simVm(I) - referenceVm
        If pre * post < 0 Then
            If pre > 0 Then 'repolarization
                If simVm(I) - referenceQ >= 0 Then
                    Quit = True
                End If
            End If
        End If
    End Sub
    Dim oldSQS_CaL As Double
    Dim thS As Double
    Dim crtSQS As Double
    Dim scfIst As Double
    Dim HRup As Double
    Dim Nft As Long
    Dim NSt As Long
    Dim NVhp As Long
    Dim NVv As Long
    Dim ScfNVh As Double
    Dim countStSt As Long
    Dim EndCycleTime As Long
    ''' <summary>
    ''' Mean squared difference between targetVm and simVm over indices from rgL / dt up to but
    ''' excluding rgR / dt, capped at 7999. For example rgL = 100 and rgR = 300 give indices
    ''' 1000..2999; if 30 of them have simINa below thresholdINa, SQS is the sum of squares over the
    ''' other 1970 divided by 1970. With no counted sample SQS stays 0 and the log box keeps its old
    ''' text.
    ''' </summary>
    Private Sub CalculateSQS()
        Nsum = 0
        NINa = 0
        SQS = 0
        I = 0
        Do
            If I >= rgL / dt And I < rgR / dt Then
                If simINa(I) < thresholdINa Then
                    NINa = NINa + 1
                Else
                    Difference = targetVm(I) - simVm(I)
                    SQS = SQS + Difference * Difference
                    Nsum = Nsum + 1
                End If
            End If
            I = I + 1
        Loop While I < MaxX8 / dt
        txtdetectINa.Text = Format(NINa, "###0")
        If Nsum > 0 Then SQS = SQS / Nsum
        txtSQS.Text = Format(SQS, "##0.##########")
        If SQS > 0 Then txtLogSQS.Text = Format(Math.Log10(SQS), "##0.##########")
        oldSQS = SQS
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Called right after the step at index i is integrated, so the stored currents line up with
    ''' simVm(i).
    ''' </summary>
    Private Sub StoreIm(ByVal i As Long)
        simIKr(i) = iPS.IKr
        simICaL(i) = iPS.ICaL
        simICaT(i) = iPS.ICaT
        simd_CaT(i) = iPS.d_CaT
        simf_CaT(i) = iPS.f_CaT
        simINa(i) = iPS.INa
        simIK1(i) = iPS.IK1
        simIKs(i) = iPS.IKs
        simIKur(i) = iPS.IKur
        simIKto(i) = iPS.IKto
        simIha(i) = iPS.Iha
        simIK1(i) = iPS.IK1
        simIbNSC(i) = iPS.IbNSC
        simIst(i) = iPS.Ist
        simINaK(i) = iPS.INaK
        simINCX(i) = iPS.INCX
    End Sub
    ''' <summary>
    ''' Plots one sample, at time I * dt, of each trace whose checkbox is ticked; GetSimVm calls it
    ''' once per index from 0 to 8000.
    ''' </summary>
    Private Sub PlotResultsVmCurrent(ByVal I As Long)
        sweepTime = I * dt
        If chkVmadaptive.Checked = True Then
            graphpsVm.PlotPoint(sweepTime, simVm(I), Color.Black, 1, -1)
        End If
        If chkVmreference.Checked = True Then
            graphpsVm.PlotPoint(sweepTime, targetVm(I), Color.Red, 1, -1)
        End If
        If chkIKr.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simIKr(I), Color.Blue, 2, -1)
        End If
        If chkIK1.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simIK1(I), Color.Black, 2, -1)
        End If
        If chkIKur.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simIKur(I), Color.Chocolate, 2, -1)
        End If
        If chkIKto.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simIKto(I), Color.Black, 2, -1)
        End If
        If chkIKs.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simIKs(I), Color.Violet, 2, -1)
        End If
        If chkINaK.Checked = True Then
            graphOutwardI.PlotPoint(sweepTime, simINaK(I), Color.Pink, 2, -1)
        End If

        If chkICaL.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simICaL(I), Color.Red, 2, -1)
        End If
        If chkICaT.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simICaT(I), Color.Chocolate, 2, -1)
        End If
        If chkINa.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simINa(I), Color.Magenta, 2, -1)
        End If
        If chkIbNSC.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simIbNSC(I), Color.Black, 2, -1)
        End If
        If chkIha.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simIha(I), Color.Green, 2, -1)
        End If
        If chkIst.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simIst(I), Color.Brown, 2, -1)
        End If
        If chkINCX.Checked = True Then
            graphInwardI.PlotPoint(sweepTime, simINCX(I), Color.Red, 2, -1)
        End If
    End Sub
    ''' <summary>
    ''' Shows orgExtraVerror and the current magnitudes and shifts of iPS; GetNewIxmag reads these
    ''' same boxes back, plus txtICaTmag and txtIstmag, which this method does not fill.
    ''' </summary>
    Private Sub printIxmag()
        txtExtraVshift.Text = orgExtraVerror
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
        txtINaKmag.Text = Format(iPS.INaKmag, "#0.######")
        txtINCXmag.Text = Format(iPS.INCXmag, "#0.######")
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Copies the text box values into orgExtraVerror and iPS in order; CDbl throws on a box that
    ''' does not hold a number, and the members assigned before that box keep their new values.
    ''' </summary>
    Private Sub GetNewIxmag()
        orgExtraVerror = CDbl(txtExtraVshift.Text)
        iPS.IKrmag = CDbl(txtIKrmag.Text)
        iPS.IKurmag = CDbl(txtIKurmag.Text)
        iPS.ICaLmag = CDbl(txtICaLmag.Text)
        iPS.ICaTmag = CDbl(txtICaTmag.Text)
        iPS.orgVshiftCaL = CDbl(txtVshiftCaL.Text)
        iPS.KLmag = CDbl(txtKLmag.Text)
        iPS.IbNSCmag = CDbl(txtIbNSCmag.Text)
        iPS.IK1mag = CDbl(txtIK1mag.Text)
        iPS.IKsmag = CDbl(txtIKsmag.Text)
        iPS.Ihamag = CDbl(txtIhamag.Text)
        iPS.IKtomag = CDbl(txtIKtomag.Text)
        iPS.INamag = CDbl(txtINamag.Text)
        iPS.orgVshiftNa = CDbl(txtVshiftNa.Text)
        iPS.INaLratio = CDbl(txtNaLratio.Text)
        iPS.Pstmag = CDbl(txtIstmag.Text)
        iPS.INaKmag = CDbl(txtINaKmag.Text)
        iPS.INCXmag = CDbl(txtINCXmag.Text)
    End Sub
End Class
