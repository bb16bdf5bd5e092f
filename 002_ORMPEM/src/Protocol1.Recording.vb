' Loads a recorded membrane-potential trace from a CSV file, lets the user pick a time window of
' it, smooths and offsets that window, and turns one action-potential cycle into a four-cycle
' target waveform that is plotted for fitting. cbPlot_Click reads the file and keeps every second
' sample. cbSelect_Click then runs PrepareExpVmSmooth, PreparetmpTargetVm (which finds the −20 mV
' crossings and calls APmetrics) and DisplaytmpTargetVm in that order, and each stage reads arrays
' the previous one filled. The steps pass data through form-level arrays and counters (I, L, AdrF,
' AdrR, Lcycle_exp, targetPoints), so the order of calls matters. defineGraphs must run before any
' plotting, and DrawAxesEM draws axes on the graphs it builds.
Option Explicit On 

Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Axis limits and tick steps for the Graph2018 plots built in defineGraphs and defineGraphsMM.
    ''' X1 spans the 0–10000 ms recording and Y1 spans −90 to 40 mV, which also sets the length of
    ''' every vertical marker line on the Vm graphs.
    ''' </summary>
    Dim MinX1 As Double = 0 : Dim MaxX1 As Double = 10000 : Dim IntervalX1 As Double = 1000
    Dim MinY1 As Double = -90 : Dim MaxY1 As Double = 40 : Dim IntervalY1 As Double = 10
    Dim MinX2 As Double = 0 : Dim MaxX2 As Double = 5000 : Dim IntervalX2 As Double = 500
    Dim MinX3 As Double = 0 : Dim MaxX3 As Double = 2000 : Dim IntervalX3 As Double = 200

    Dim MinY2 As Double = -0.5 : Dim MaxY2 As Double = 3.01 : Dim IntervalY2 As Double = 0.5

    ''' <summary>
    ''' X8 is the 0–2000 ms time axis shared by the target-Vm graph and the outward and inward
    ''' current graphs; Y8 and Y9 give the current graphs mirror-image ranges below and above zero.
    ''' </summary>
    Dim MinX8 As Double = 0 : Dim MaxX8 As Double = 2000.01 : Dim IntervalX8 As Double = 200

    Dim MinY8 As Double = -1.8 : Dim MaxY8 As Double = 0 : Dim IntervalY8 As Double = 0.2
    Dim MinY9 As Double = 0 : Dim MaxY9 As Double = 1.8 : Dim IntervalY9 As Double = 0.2

    ''' <summary>
    ''' The X15 range frames the six BP graphs in defineGraphs; defineGraphsMM uses X20, which has
    ''' the same limits but 0.1 ticks.
    ''' </summary>
    Dim MinX15 As Double = 0.8 : Dim MaxX15 As Double = 1.201
    Dim IntervalX15 As Double = 0.05
    Dim MinX15W As Double = 0.5 : Dim MaxX15W As Double = 1.501
    Dim IntervalX15W As Double = 0.1
    Dim MinY15 As Double = -0.1 : Dim MaxY15 As Double = 1.01 : Dim IntervalY15 As Double = 0.1

    Dim MinX20 As Double = 0.8 : Dim MaxX20 As Double = 1.201
    Dim IntervalX20 As Double = 0.1
    Dim MinX20W As Double = 0.5 : Dim MaxX20W As Double = 1.501
    Dim IntervalX20W As Double = 0.1

    Dim MinX21 As Double = 0 : Dim MaxX21 As Double = 300 : Dim IntervalX21 As Double = 50
    Dim MinY21 As Double = -4 : Dim MaxY21 As Double = 1.01 : Dim IntervalY21 As Double = 1

    ''' <summary>
    ''' cbSelect_Click writes the entered voltage offsets into this model as baseVerror and
    ''' ExtraVerror.
    ''' </summary>
    Dim iPS As New IPSmodel1022

    Dim CsvFileNameF As String = "csviPS.csv"
    ''' <summary>
    ''' State names come first, followed by current magnitudes, voltage shifts and the two crf
    ''' factors; namesIxpara below repeats the state part only, lacks HCa_iz and has pO_IK1 in place
    ''' of O_IK1.
    ''' </summary>
    Dim namesF() As String = {"Vm", "Nai", "Ki", "Catot_blk", "CaMCa", "TnChCa", "SRCa",
        "Catot_iz", "HCa_iz", "Catot_jnc", "Ca_SRup", "Catot_SRrl",
        "Yooo", "Yooc", "Ycoo", "Ycoc", "Ycco", "Yoco", "Yocc", "us_CaL",
        "Yco_iz", "Yoc_iz", "Yoo_iz", "Yco_blk", "Yoc_blk", "Yoo_blk",
        "O_TM", "I2_TM", "Is_TM",
        "O_LM", "I1_LM", "I2_LM", "Is_LM",
        "d_CaT", "f_CaT", "d_st", "f_st", "us_st",
        "C1_ha", "C2_ha", "O1_ha", "O2_ha",
        "O_IK1", "Pbspm",
        "y1_IKr", "y2_IKr", "y3_IKr",
        "ua", "ui", "Ov_IKs", "C2IKs_iz", "OcIKs_iz", "C2IKs_blk", "OcIKs_blk",
        "y1_IKto", "y2_IKto", "O_ACh",
        "E1NCX_iz", "I1NCX_iz", "I2NCX_iz", "E1NCX_blk", "I1NCX_blk", "I2NCX_blk",
        "P1_6_NaK", "P7_NaK", "P8_13_NaK",
        "TSCa3", "TSCa3W", "TSCa3S", "TSS", "TSW", "hw", "hp", "halfSL",
        "SPM", "ExtraVerror", "IKrmag", "IK1mag", "ICaLmag", "KLmag", "orgVshiftCaL",
        "IbNSCmag", "Ihamag", "IKsmag",
        "IKtomag", "IKurmag", "INamag", "orgVshiftNa", "ICaTmag", "Pstmag", "INaKmag", "INCXmag",
        "crf_NaK", "crf_NCX"}
    ' BSPM eliminated
    Dim CsvFileNameIxpara As String = "csvIxpara.csv"
    Dim namesIxpara() As String = {"Vm", "Nai", "Ki", "Catot_blk", "CaMCa", "TnChCa", "SRCa",
        "Catot_iz", "Catot_jnc", "Ca_SRup", "Catot_SRrl",
        "Yooo", "Yooc", "Ycoo", "Ycoc", "Ycco", "Yoco", "Yocc", "us_CaL",
        "Yco_iz", "Yoc_iz", "Yoo_iz", "Yco_blk", "Yoc_blk", "Yoo_blk",
        "O_TM", "I2_TM", "Is_TM",
        "O_LM", "I1_LM", "I2_LM", "Is_LM",
        "d_CaT", "f_CaT", "d_st", "f_st", "us_st",
        "C1_ha", "C2_ha", "O1_ha", "O2_ha",
        "pO_IK1", "Pbspm",
        "y1_IKr", "y2_IKr", "y3_IKr",
        "ua", "ui", "Ov_IKs", "C2IKs_iz", "OcIKs_iz", "C2IKs_blk", "OcIKs_blk",
        "y1_IKto", "y2_IKto", "O_ACh",
        "E1NCX_iz", "I1NCX_iz", "I2NCX_iz", "E1NCX_blk", "I1NCX_blk", "I2NCX_blk",
        "P1_6_NaK", "P7_NaK", "P8_13_NaK",
        "TSCa3", "TSCa3W", "TSCa3S", "TSS", "TSW", "hw", "hp", "halfSL"}

    Dim CsvFileNameIxmag As String = "csvIxmag.csv"
    Dim namesIxmag() As String = {"IKrmag", "IKurmag", "IKtomag", "IK1mag", "IKsmag",
         "ICaLmag", "KLmag", "IbNSCmag", "Ihamag",
         "INamag", "INaLratio", "Pstmag", "ICaTmag", "INaKmag", "INCXmag",
         "orgExtraVshift", "baseVerror",
         "orgVshiftCaL", "orgVshiftNa", "SPM"}
    Dim CsvFileNameIxsf As String = "csvIxsf.csv"
    Dim namesIxsf() As String = {"IKrsf", "IKursf", "IKtosf", "IK1sf", "IKssf", "ICaLsf", "KLsf",
        "IbNSCsf", "Ihasf",
        "INasf", "Istsf", "ICaTsf",
        "VshiftCaLsf", "VshiftNasf", "stdNai", "stdtotCai", "crf_NaK", "crf_NCX"}

    Dim CsvFileNameBPSQS As String = "csvBPSQS.csv"
    Dim namesBPSQS() As String = {"PScycle", "LogSQS", "BP1", "BP2", "BP3", "BP4", "BP5", "BP6", "crf_NaK",
        "Nai", "crf_NCX", "wholeCai", "Eval", "CountR2"}

    '#### VARIABLES FOR VM data from EXCEL ###
    Dim dt As Double = 0.1
    Dim maxTtoPlot As Double = 0

    ''' <summary>
    ''' MaxX sets the size of ReconstT, ReconstVm and pOArray, so each holds 200001 elements.
    ''' </summary>
    Dim MaxX As Double = 200000
    '#### VARIABLES FOR iPS CALCULATION ###
    Dim FirstDefinition As Boolean = True
    '#### VARIABLES FOR RECALCULATION of iPS AT EM DEFINED BY user
    Dim ReconstT(0 To MaxX) As Double, ReconstVm(0 To MaxX) As Double
    Dim K As Long = 0, ReconstK As Long = 0

    Dim refAdrF(0 To 100) As Long
    Dim refAdrR(0 To 100) As Long
    Dim NcrossEventF As Long = 0, NcrossEventR As Long = 0

    '############# VARIABLES FOR FITTING PROCEDURE ##################

    '#### VARIABLES FOR GENERATION OF NOISE into Vm ####
    Dim pOArray(0 To MaxX)
    Dim VmatpeakpO(0 To 2, 0 To 1000) As Double
    ' VmatpeakpO(0-i-2, 0-j-999): The i-th Pulse Train, j-th Waveform

    '#### VARIABLES Vm data from EXCEL  ####
    Dim MAmax As Long = 400000

    ''' <summary>
    ''' Raw samples from column 1 of the CSV, spaced dt/2 = 0.05 ms apart.
    ''' </summary>
    Dim Vmdataexp(0 To MAmax) As Double ' given by Excel
    ''' <summary>
    ''' Every second raw sample, so the values here sit on the dt = 0.1 ms grid.
    ''' </summary>
    Dim VmdataSelect(0 To MAmax) As Double ' given by Excel
    ''' <summary>
    ''' Index 0 lines up with sample StartBit of VmdataSelect, and each value is a 40-sample mean
    ''' plus baseVshift.
    ''' </summary>
    Dim expVmSmooth(0 To MAmax) As Double ' Vm to be mimmicked

    ''' <summary>
    ''' The smoothed trace plus extraVshift; PreparetmpTargetVm fills 54000 entries and searches
    ''' them for the −20 mV crossings.
    ''' </summary>
    Dim tmpVmRecord(0 To 100000) As Double
    ''' <summary>
    ''' Four back-to-back copies of the cycle that runs from the second to the third falling
    ''' crossing.
    ''' </summary>
    Dim targetVm(0 To 100000) As Double  ' tmpVm to be mimmicked
    Dim simVm(0 To 100000) As Double  ' Vm simulated with iPS 
    Dim simIKr(0 To 100000) As Double
    Dim simICaL(0 To 100000) As Double
    Dim simINa(0 To 100000) As Double
    Dim simIK1(0 To 100000) As Double
    Dim simIbNSC(0 To 100000) As Double
    Dim simIha(0 To 100000) As Double
    Dim simIst(0 To 100000) As Double
    Dim simIKur(0 To 100000) As Double
    Dim simIKto(0 To 100000) As Double
    Dim simIKs(0 To 100000) As Double
    Dim simINaK(0 To 100000) As Double
    Dim simINCX(0 To 100000) As Double

    Dim weightEFvm(0 To 100000) As Double

    ''' <summary>
    ''' The startup value here is replaced by txtBaseVshift when a window is selected.
    ''' </summary>
    Dim baseVshift As Double = -5.0  ' VHold(mv)(I)
    Dim orgExtraVshift As Double = -5.5
    ''' <summary>
    ''' Multiplies orgExtraVshift to give extraVshift; at 1.0 the entered value is used unchanged.
    ''' </summary>
    Dim extraVshiftsf As Double = 1.0

    ''' <summary>
    ''' Both arrays are Integer and hold sample indices into tmpVmRecord; the crossing counters
    ''' increment before they store, so filling starts at index 1.
    ''' </summary>
    Dim AdrF(0 To 100), AdrR(0 To 100) As Integer
    Dim AdrF_sim(0 To 100), AdrR_sim(0 To 100) As Integer

    Dim SmoothVm(0 To 500000) As Double
    Dim Ndpoints As Long = 0
    Dim VmArray(0 To MAmax) As Double

    '############### VARIABLES FOR FITTING PROCEDURE (Version2022-05) ###########
    'CONSTANTS all are mV-----
    Dim InitialSetting As Boolean = True
    Dim halfWidth As Long = 20
    ''' <summary>
    ''' 40 samples at dt = 0.1 ms, so each smoothed point averages 4 ms of data.
    ''' </summary>
    Dim fullWidth As Long = 2 * halfWidth
    Dim Quit As Boolean = False
    Dim NSweep As Long = 0
    '@@@@@@@@@@
    Dim segmentSelect(0 To MAmax) As Double
    '@@@@@@@@@@
    Dim Ntot As Integer = 0
    ''' <summary>
    ''' APmetrics resets both before each scan, with MDP set above and OS set below any expected Vm,
    ''' so the first sample replaces each.
    ''' </summary>
    Dim OS As Double = -90, MDP As Double = 50 ' for PSR AP
    '###############################################################################
    Dim defaultStart As Boolean = True
    Dim constraints As Boolean = False

    Dim ArraySize As Long = 100000
    '************************************************************************************
    ' BSPM eliminated

    '############## VARIABLES for Bracketing Parabola Search Quasi-Newton #########
    Dim BP(0 To 20) As Double
    Dim oldBP(0 To 20) As Double
    Dim NP(0 To 20) As Double
    Dim oldNP(0 To 20) As Double
    Dim Stp(0 To 20) As Double
    Dim RedFct(0 To 20) As Double
    Dim CrtStp(0 To 20) As Double
    Dim Advance(0 To 20) As Double
    Dim N_BPSQS As Double = 0
    '#############
    Dim PScycle As Double = 1, Eval As Double = 0, falseEval As Double = 0
    Dim oldEval As Double = 1, crtEval As Double = 100, EvalMax As Double = 1000
    Dim oldMSE As Double = 10

    Dim EPS As Double = 1.0E+37

    Dim Nplot As Double = 0

    Dim scfNai As Double = 1
    Dim scfNaK As Double = 1

    Dim Ndefinition As Integer = 0
    Dim J As Long = 0
    ''' <summary>
    ''' referenceQ is computed once when the field is initialized (−20.002) and does not change if
    ''' referenceVm is reassigned later.
    ''' </summary>
    Dim referenceVm As Double = -20, widthQ As Double = 0.002, referenceQ As Double = referenceVm - widthQ ' referenceVm=-20 mV
    Dim thresholdINa As Double = -15 ' for INa turns from ongoing to inactivation timing
    ''' <summary>
    ''' Marker positions in ms on the 0–2000 ms axis; prepareGraphVmIm draws them as violet lines.
    ''' </summary>
    Dim adr0L As Double = 8
    Dim adr1R As Double = 90
    Dim adr2R As Double = 300 'ADR2 B promotes expitation from pool supporting AdrF ect.
    Dim adr3R As Double = 750
    Dim adr4R As Double = 830

    Dim MSElevelA As Double = -0.5
    Dim MSELevelB As Double = -1.0
    Dim MSELevelC As Double = -1.5
    Dim MSELevelD As Double = -10.0
    Dim weightmagA As Double = 5.0
    Dim weightmagB As Double = 3.0
    Dim weightmagC As Double = 2.0
    Dim weightmagD As Double = 1.0
    Dim weightmag0 As Double = 0.0
    Dim sumMSE As Double = 0.0
    Dim GminimumMIN As Double = 0.0
    Dim rstIxmag As Boolean = False
    Dim dMSE_step(0 To 10) As Double

    Dim gRND As New Random()
    Dim CountR2 As Double = 0.0
    Dim oldMIN(0 To 5) As Double
    Dim countR2max As Double = 3 ' rounds to repeat if reaches R3
    '-------------------------------------------------------------------------
    Dim crtMSEdepthB As Double = -4 ' only when MSE<crtMSEdepthB, next neighborhood will be searched
    Dim Nsum As Double = 0.0
    Dim Nfitting As Integer = 0
    Dim NumPara As Integer = 6
    Dim crtLogMSE As Double = 10
    Dim R3Eval As Double = 0.0
    Dim countcrossingLevelB As Double = 0 ' bank for counting each step at level B round
    Dim CountStoMIN As Double = 0.0
    Dim countRepetition As Double = 0.0
    Dim Precision As Double = 0.0
    Dim dMIN(0 To 10) As Double
    Dim OlddMin(0 To 10) As Double
    Dim CountS As Long = 0
    Dim caseMSE(0 To 10) As Boolean
    Dim countPlot As Long = 0
    Dim oldvalueY As Double = 2

    Dim Sum_BP1 As Double = 0
    Dim Sum_BP2 As Double = 0
    Dim Sum_BP3 As Double = 0
    Dim Sum_BP4 As Double = 0
    Dim Sum_BP5 As Double = 0
    Dim Sum_BP6 As Double = 0
    Dim sum_BP7 As Double = 0.0

    ' UCD2 IPS2011D2 to file
    Dim SHIFT_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    Dim previousNP As Integer = 1
    Dim rdNP(0 To 7) As Long ' only for Array data from Excel
    ''' <summary>
    ''' Builds all graphs, reads the input file, then plots the recording. It hides itself and shows
    ''' cbSelect, so a window can only be selected after data are loaded.
    ''' </summary>
    Private Sub cbPlot_Click(sender As Object, e As EventArgs) Handles cbPlot.Click
        defineGraphs()
        Clear() ' BPSQS graph
        DrawAxesEM()
        ' If a row's second field is not a number, Double.Parse throws; the Finally still closes
        ' the file, but the exception leaves the handler before anything is plotted.
        reader = New Microsoft.VisualBasic.FileIO.TextFieldParser(input_expdata, SHIFT_JIS)
        reader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        reader.SetDelimiters(",")
        count = 0
        Try
            While Not reader.EndOfData
                str = reader.ReadFields()
                Vmdataexp(count) = Double.Parse(str(1))
                count += 1
                ' The time reached is count × 0.05 ms, and reading stops once it exceeds MaxX1 −
                ' 10 = 9990 ms. That happens at count 199801, so at most that many rows are kept.
                If count * (dt / 2) > MaxX1 - 10 Then Exit While
            End While
        Finally
            reader.Close()
        End Try

        Ndpoints = count

        ' Taking every second raw sample puts the data on the dt grid. For example, 199801 raw
        ' rows give 99901 points spanning 0–9990 ms. Because the test is at the bottom of the
        ' loop, the body runs once even for an empty file.
        I = 0 : L = 0
        Do
            ' Lets the form repaint while thousands of single points are plotted.
            My.Application.DoEvents()
            VmdataSelect(L) = Vmdataexp(I)
            graphVm1.PlotPoint(L * dt, VmdataSelect(L), Color.Black, 2, -1) ' cell-1
            L += 1
            I += 2
        Loop Until I >= Ndpoints

        cbPlot.Visible = False : cbSelect.Visible = True
    End Sub

    Private Sub cbSelect_Click(sender As Object, e As EventArgs) Handles cbSelect.Click

        cbSelect.Visible = False

        ' The text boxes are converted to numbers implicitly and are read as milliseconds on the
        ' plotted axis.
        Startms = txtStartms.Text : Endms = txtEndms.Text
        graphVm1.PlotLine(Startms, MinY1, Startms, MaxY1, Color.Red, 1)
        graphVm1.PlotLine(Endms, MinY1, Endms, MaxY1, Color.Blue, 1)

        ' Example: Startms 1000 and Endms 3000 give StartBit 10000 and countSelect 20000. The loop
        ' below then copies indices 0 to 20000 inclusive, which is 20001 samples.
        StartBit = CLng(Startms / dt)
        countSelect = (Endms - Startms) / dt
        I = 0
        Do
            segmentSelect(I) = VmdataSelect(StartBit + I)
            I += 1
        Loop Until I > countSelect

        ' Read before PrepareExpVmSmooth because that method adds baseVshift to every smoothed
        ' sample.
        baseVshift = txtBaseVshift.Text : iPS.baseVerror = baseVshift

        PrepareExpVmSmooth()
        orgExtraVshift = txtorgExtraVshift.Text
        extraVshift = orgExtraVshift * extraVshiftsf : iPS.ExtraVerror = extraVshift

        ' The module-level expVmSmooth array is passed in, so the parameter of the same name
        ' refers to the same data.
        PreparetmpTargetVm(expVmSmooth, extraVshift)
        My.Application.DoEvents()
        APmetrics()

        L = 0
        Do
            ' Overlays the shifted smoothed trace on the raw recording from Startms to Endms, so
            ' the offsets can be checked by eye.
            graphVm1.PlotPoint(Startms + L * dt, expVmSmooth(L) + extraVshift, Color.Pink, 1, -1)
            L += 1
        Loop Until Startms + L * dt >= Endms

        DisplaytmpTargetVm()
        My.Application.DoEvents()

        defaultStart = False

        ' Shows the next button only after the target waveform exists.
        cbManualFit.Visible = True : cbSelect.Visible = False
    End Sub
    ''' <summary>
    ''' Shifts VmdataSelect left by StartBit in place. Copying runs from low to high index, so when
    ''' StartBit is 0 or more each source element is read before it can be overwritten. countSelect
    ''' ends as the number of samples, e.g. 20000 for a 1000–3000 ms window.
    ''' </summary>
    Sub PrepareVmdataSelect()
        I = 0
        Do
            My.Application.DoEvents()
            VmdataSelect(I) = VmdataSelect(StartBit + I)
            I += 1
        Loop Until I >= (Endms - Startms) / dt
        countSelect = I
    End Sub

    ''' <summary>
    ''' Fills expVmSmooth with a running mean: point L is the mean of segmentSelect(L) to
    ''' segmentSelect(L+39), plus baseVshift. The window starts at L rather than being centred on
    ''' it.
    ''' </summary>
    Sub PrepareExpVmSmooth() ' Vmdataex-Nai
        sum = 0
        I = 0
        Do
            sum += segmentSelect(I)
            I += 1
        Loop Until I >= fullWidth
        mean = sum / fullWidth
        expVmSmooth(0) = mean + baseVshift
        L = 1
        Do
            ' Sliding the window by one drops its oldest sample and adds the next one. For L = 1
            ' that removes index 0 and adds index 40, which keeps each step O(1).
            Dim nL As Integer = L - 1, npL As Integer = L + (fullWidth - 1)
            sum = sum - segmentSelect(nL) + segmentSelect(npL)
            mean = sum / fullWidth
            expVmSmooth(L) = mean + baseVshift
            L += 1
        Loop Until L >= MaxX2 / dt
    End Sub

    ''' <summary>
    ''' Redraws the target-waveform graph with red lines at one, two and three cycle lengths, which
    ''' mark where the four copies join.
    ''' </summary>
    Sub DisplaytmpTargetVm()
        graphpsVm.Clear()
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 11, "###0.###")
        graphpsVm.PlotLine(Lcycle_exp * dt, MinY1, Lcycle_exp * dt, MaxY1, Color.Red, 1)
        graphpsVm.PlotLine(2 * Lcycle_exp * dt, MinY1, 2 * Lcycle_exp * dt, MaxY1, Color.Red, 1)
        graphpsVm.PlotLine(3 * Lcycle_exp * dt, MinY1, 3 * Lcycle_exp * dt, MaxY1, Color.Red, 1)

        I = 0
        Do
            My.Application.DoEvents()
            graphpsVm.PlotPoint(I * dt, targetVm(I), Color.Chocolate, 1, -1)
            I += 1
        Loop Until I >= targetPoints

    End Sub

    ''' <summary>
    ''' Offsets the smoothed trace, finds where it crosses −20 mV, takes the cycle between the
    ''' second and third falling crossings, and repeats it four times into targetVm.
    ''' </summary>
    Sub PreparetmpTargetVm(expVmSmooth() As Double, extraVshift As Double)

        ' 54000 samples are prepared (MaxX2/dt + 4000), which is more than the 50000 smoothed
        ' points, so the crossing search can run past them.
        L = 0
        Do
            tmpVmRecord(L) = expVmSmooth(L) + extraVshift
            L += 1
        Loop Until L >= MaxX2 / dt + 4000

        Ntot = L : Quit = False
        referenceVm = -20
        crossEventF = 0
        crossEventR = 0
        adr = 0
        ' Each adr whose sample lies above −20 mV while the next lies below is a falling crossing;
        ' the reverse is a rising crossing. A sample exactly at −20 mV meets neither strict test.
        Do
            pre = tmpVmRecord(adr) - referenceVm
            post = tmpVmRecord(adr + 1) - referenceVm
            If pre > 0 And post < 0 Then
                crossEventF += 1
                AdrF(crossEventF) = adr
                graphVm1.PlotLine(Startms + adr * dt, MinY1, Startms + adr * dt, MaxY1, Color.Green, 2)
                ' The search ends at the fourth falling crossing, because only AdrF(2), AdrF(3)
                ' and AdrR(2) are used afterward.
                If crossEventF >= 4 Then Quit = True
            ElseIf pre < 0 And post > 0 Then
                crossEventR += 1
                AdrR(crossEventR) = adr
                graphVm1.PlotLine(Startms + adr * dt, MinY1, Startms + adr * dt, MaxY1, Color.Violet, 2)
            End If
            ' Crossing times are shown in ms on the full-recording axis by adding Startms back to
            ' the sample offset.
            txtF1.Text = Format(Startms + AdrF(1) * dt, "###0.##")
            txtF2.Text = Format(Startms + AdrF(2) * dt, "###0.##")
            txtF3.Text = Format(Startms + AdrF(3) * dt, "###0.##")
            txtF4.Text = Format(Startms + AdrF(4) * dt, "###0.##")
            txtR1.Text = Format(Startms + AdrR(1) * dt, "###0.##")
            txt2R.Text = Format(Startms + AdrR(2) * dt, "###0.##")
            txtR3.Text = Format(Startms + AdrR(3) * dt, "###0.##")
            If Quit Then Exit Do
            adr += 1
        Loop Until adr >= Ntot

        My.Application.DoEvents()

        ' Sets Lcycle_exp, which the copy loop below needs.
        APmetrics()

        tgPoints = 0 : I = 0
        ' The test comes first, so a selection with fewer than three falling crossings, where
        ' Lcycle_exp is 0 or below, copies nothing.
        Do Until I >= Lcycle_exp
            My.Application.DoEvents()

            ' Example: Lcycle_exp = 5000 (500 ms) fills targetVm indices 0–19999, and tgPoints
            ' reaches 20000.
            targetVm(I) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            targetVm(I + Lcycle_exp + Lcycle_exp + Lcycle_exp) = tmpVmRecord(I + AdrF(2))
            tgPoints += 4
            I += 1
        Loop
        ' targetPoints is one less than the number of points written, so DisplaytmpTargetVm plots
        ' indices 0 to targetPoints − 1.
        targetPoints = tgPoints - 1

        ' The first target sample is the last one above −20 mV before the second falling crossing.
        VmOnset = targetVm(0)
        txtVmOnset.Text = Format(VmOnset, "#0.######")
    End Sub

    ''' <summary>
    ''' Scans one cycle from AdrF(2) to AdrF(3) for its lowest (MDP) and highest (OS) Vm, and
    ''' derives APD and the cycle length in samples.
    ''' </summary>
    Private Sub APmetrics()
        MDP = 50 : OS = -90
        For I As Long = AdrF(2) To AdrF(3)
            If tmpVmRecord(I) <= MDP Then MDP = tmpVmRecord(I)
            If tmpVmRecord(I) > OS Then OS = tmpVmRecord(I)
            graphVm1.PlotPoint(Startms + I * dt, tmpVmRecord(I), Color.Red, 1, 1) ' sweep peak
        Next
        txtMDP.Text = Format(MDP, "###0.#") : txtOS.Text = Format(OS, "###0.#")
        ' If the segment starts above −20 mV, the crossings occur in the order F1, R1, F2, R2, F3.
        ' AdrR(2) then lies inside the cycle, and this is the time spent above −20 mV before
        ' repolarization.
        txtAPD.Text = Format((AdrF(3) - AdrR(2)) * dt, "##0.# ms")
        ' Lcycle_exp is kept in samples. For example, 5000 samples are displayed as 500 ms.
        Lcycle_exp = AdrF(3) - AdrF(2) : txtCycleL.Text = Format(Lcycle_exp * dt, "###0.# ms")
        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Clears and redraws the target-Vm and current graphs, with the limitL/limitR bounds and the
    ''' adr0L–adr4R markers drawn as vertical lines at those ms positions.
    ''' </summary>
    Private Sub prepareGraphVmIm()
        graphpsVm.Clear()
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphpsVm.PlotLine(limitL, MinY1, limitL, MaxY1, Color.Green, 1)
        graphpsVm.PlotLine(limitR, MinY1, limitR, MaxY1, Color.Blue, 1)
        graphpsVm.PlotLine(adr0L, MinY1, adr0L, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr1R, MinY1, adr1R, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr2R, MinY1, adr2R, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr3R, MinY1, adr3R, MaxY1, Color.Violet, 1)
        graphpsVm.PlotLine(adr4R, MinY1, adr4R, MaxY1, Color.Violet, 1)
        graphOutwardI.Clear()
        graphOutwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphOutwardI.PlotLine(adr0L, MinY9, adr0L, MaxY9, Color.Blue, 1)
        graphOutwardI.PlotLine(adr1R, MinY9, adr1R, MaxY9, Color.Violet, 1)
        graphOutwardI.PlotLine(adr2R, MinY9, adr2R, MaxY9, Color.Violet, 1)
        graphOutwardI.PlotLine(adr3R, MinY9, adr3R, MaxY9, Color.Violet, 1)
        graphInwardI.Clear()
        graphInwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphInwardI.PlotLine(adr0L, MinY8, adr0L, MaxY8, Color.Blue, 1)
        graphInwardI.PlotLine(adr1R, MinY8, adr1R, MaxY8, Color.Violet, 1)
        graphInwardI.PlotLine(adr2R, MinY8, adr2R, MaxY8, Color.Violet, 1)
        graphInwardI.PlotLine(adr3R, MinY8, adr3R, MaxY8, Color.Violet, 1)
    End Sub
    ''' <summary>
    ''' Binds each picture box to a Graph2018 with its data range. This must run before any
    ''' PlotPoint, PlotLine or DrawAxis call on these graphs.
    ''' </summary>
    Private Sub defineGraphs()
        graphVm1 = New Graph2018(pbVm1, MinX1, MaxX1, MinY1, MaxY1) ' SS
        graphpsVm = New Graph2018(pbpsVm, MinX8, MaxX8, MinY1, MaxY1)
        graphOutwardI = New Graph2018(pbOutwardI, MinX8, MaxX8, MinY9, MaxY9)
        graphInwardI = New Graph2018(pbInwardI, MinX8, MaxX8, MinY8, MaxY8) ' CV
        graphBP1MSE = New Graph2018(pbBP1, MinX15, MaxX15, MinY15, MaxY15)
        graphBP2MSE = New Graph2018(pbPB2, MinX15, MaxX15, MinY15, MaxY15)
        graphBP3MSE = New Graph2018(pbBP3, MinX15, MaxX15, MinY15, MaxY15)
        graphBP4MSE = New Graph2018(pbBP4, MinX15, MaxX15, MinY15, MaxY15)
        graphBP5MSE = New Graph2018(pbBP5, MinX15, MaxX15, MinY15, MaxY15)
        graphBP6MSE = New Graph2018(pbBP6, MinX15, MaxX15, MinY15, MaxY15)
        graphMSE = New Graph2018(pbSQS, MinX3, MaxX3, MinY2, MaxY2)
        graphSensitivity = New Graph2018(pbSensitivity, MinX21, MaxX21, MinY21, MaxY21)
    End Sub
    ''' <summary>
    ''' Rebuilds the BP and MSE graphs with the X20 range and the −4 to 1.01 Y range of the
    ''' sensitivity plot, replacing the versions created by defineGraphs.
    ''' </summary>
    Private Sub defineGraphsMM()
        graphBP1MSE = New Graph2018(pbBP1, MinX20, MaxX20, MinY21, MaxY21)
        graphBP2MSE = New Graph2018(pbPB2, MinX20, MaxX20, MinY21, MaxY21)
        graphBP3MSE = New Graph2018(pbBP3, MinX20, MaxX20, MinY21, MaxY21)
        graphBP4MSE = New Graph2018(pbBP4, MinX20, MaxX20, MinY21, MaxY21)
        graphBP5MSE = New Graph2018(pbBP5, MinX20, MaxX20, MinY21, MaxY21)
        graphBP6MSE = New Graph2018(pbBP6, MinX20, MaxX20, MinY21, MaxY21)
        graphMSE = New Graph2018(pbSQS, MinX3, MaxX3, MinY21, MaxY21)
    End Sub
    ''' <summary>
    ''' Uses the X15/Y15 ticks for the BP graphs, which matches the ranges set in defineGraphs.
    ''' </summary>
    Private Sub DrawAxesEM()
        graphVm1.DrawAxis(IntervalX1, IntervalY1, "", 9, "###0.###")
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphOutwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphInwardI.DrawAxis(IntervalX8, IntervalY8, "", 9, "###0.###")
        graphBP1MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphBP2MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphBP3MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphBP4MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphBP5MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphBP6MSE.DrawAxis(IntervalX15, IntervalY15, "", 10, "###0.###")
        graphMSE.DrawAxis(IntervalX3, IntervalY2, "", 8, "###0.###")
        ' Draws crtMSEdepthA as a horizontal reference line across the MSE graph.
        graphMSE.PlotLine(MinX3, crtMSEdepthA, MaxX3, crtMSEdepthA, Color.Chocolate, 1)
        graphBP1MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1) ' horizonal line at MSE=0
        graphBP2MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1)
        graphBP3MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1)
        graphBP4MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1)
        graphBP5MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1)
        graphBP6MSE.PlotLine(MinX15, 0, MaxX15, 0, Color.Black, 1)
        ' Each BP graph gets a cross of lines at y = 0 and at x = 1, the centre of its 0.8–1.2
        ' range.
        graphBP1MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1) ' vertical line 
        graphBP2MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1)
        graphBP3MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1)
        graphBP4MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1)
        graphBP5MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1)
        graphBP6MSE.PlotLine(1, MinY15, 1, MaxY15, Color.Black, 1)
        graphSensitivity.DrawAxis(IntervalX21, IntervalY21, "", 8, "###0.###")

    End Sub

End Class
