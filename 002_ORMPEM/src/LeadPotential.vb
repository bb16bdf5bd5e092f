' Drives a form that steps a cell model through timed sweeps and draws its values live on five
' Graph2018 charts. Start builds the charts once. Each repeat optionally reloads one of three CSV
' parameter groups into the IPSmodel1022 instance, then steps it by dt from 0 to MaxX1, plotting
' after every step. sweepTime and RepeatN are shared form state: the sweep loop writes them, and
' PlotResults and DrawAxes read them. The check boxes are read at every step, so toggling one
' mid-sweep changes only later points.
Option Explicit On
Imports System.Reflection
Imports VB = Microsoft.VisualBasic

Public Class LeadPotential
    ''' <summary>
    ''' These chart fields stay Nothing until defineGraphs runs on the first Start. Clear, DrawAxes
    ''' and PlotResults all use them, so they need Start to have run once, including when reached
    ''' from the erase button.
    ''' </summary>
    Dim graphVm As Graph2018
    Dim graphIm As Graph2018
    Dim graphdVLdt As Graph2018
    Dim grapheachVL As Graph2018
    Dim grapheachdVLdtL As Graph2018
    Dim graphpO As Graph2018
    ''' <summary>
    ''' All charts share this x range. With dt at 0.10, a sweep from MinX1 to MaxX1 takes about
    ''' 10,000 steps, and MaxX1 is also the sweep loop's end test.
    ''' </summary>
    Dim MinX1 As Double = 0.0
    Dim MaxX1 As Double = 1000.0
    Dim IntervalX1 As Double = 100.0
    ''' <summary>
    ''' MinY1 and MaxY1 set graphVm's range and also the ends of the marker lines DrawAxes draws on
    ''' grapheachVL, whose own range is MinY4 to MaxY4.
    ''' </summary>
    Dim MinY1 As Double = -80.0
    Dim MaxY1 As Double = +30.0
    Dim IntervalY1 As Double = 10.0
    Dim MinY2 As Double = -0.1
    Dim MaxY2 As Double = +0.101
    Dim IntervalY2 As Double = 0.05

    Dim MinY6 As Double = -2.0
    Dim MaxY6 As Double = +1.001
    Dim IntervalY6 As Double = 0.5

    Dim MinY3 As Double = 0.0
    Dim MaxY3 As Double = +1.0
    Dim IntervalY3 As Double = 0.1

    Dim MinY4 As Double = -80.0
    Dim MaxY4 As Double = +30.01
    Dim IntervalY4 As Double = 10.0
    Dim MinY5 As Double = -1.0
    Dim MaxY5 As Double = +1.401
    Dim IntervalY5 As Double = 0.2
    ''' <summary>
    ''' Apart from what the CSV loads write and the P_Kpl reset at each sweep start, state in M
    ''' carries over from one step and one sweep to the next.
    ''' </summary>
    Public M As New IPSmodel1022

    ''' <summary>
    ''' There is one group of files per radio button (A, B, C), and each group has one file per name
    ''' list below.
    ''' </summary>
    Dim CsvFileNameIxparaA As String = "csvIxparaA.csv"
    Dim CsvFileNameIxmagA As String = "csvIxmagA.csv"
    Dim CsvFileNameIxsfA As String = "csvIxsfA.csv"
    Dim CsvFileNameIxparaB As String = "csvIxparaB.csv"
    Dim CsvFileNameIxmagB As String = "csvIxmagB.csv"
    Dim CsvFileNameIxsfB As String = "csvIxsfB.csv"
    Dim CsvFileNameIxparaC As String = "csvIxparaC.csv"
    Dim CsvFileNameIxmagC As String = "csvIxmagC.csv"
    Dim CsvFileNameIxsfC As String = "csvIxsfC.csv"
    ''' <summary>
    ''' Each name list is passed to ReadCSV together with the matching file of the selected group.
    ''' </summary>
    Dim namesIxpara() As String = {"Vm", "Nai", "Ki", "Catot_blk", "CaMCa", "TnChCa",
                                    "SRCa", "Catot_iz", "Catot_jnc", "Ca_SRup", "Catot_SRrl", "Yooo",
                                    "Yooc", "Ycoo", "Ycoc", "Ycco", "Yoco", "Yocc", "us_CaL",
                                    "Yco_iz", "Yoc_iz", "Yoo_iz", "Yco_blk", "Yoc_blk", "Yoo_blk", "O_TM",
                                    "I2_TM", "Is_TM", "O_LM", "I1_LM", "I2_LM", "Is_LM",
                                    "d_CaT", "f_CaT", "d_st", "f_st", "us_st", "C1_ha", "C2_ha", "O1_ha", "O2_ha", "pO_IK1",
                                    "Pbspm", "y1_IKr", "y2_IKr", "y3_IKr", "ua", "ui", "Ov_IKs",
                                    "C2IKs_iz", "OcIKs_iz", "C2IKs_blk", "OcIKs_blk", "y1_IKto", "y2_IKto", "O_ACh",
                                    "E1NCX_iz", "I1NCX_iz", "I2NCX_iz", "E1NCX_blk", "I1NCX_blk", "I2NCX_blk",
                                    "P1_6_NaK", "P7_NaK", "P8_13_NaK",
                                    "TSCa3", "TSCa3W", "TSCa3S", "TSS", "TSW",
                                    "hw", "hp", "halfSL"}
    Dim namesIxmag() As String = {"IKrmag", "IKurmag", "IKtomag", "IK1mag", "IKsmag", "ICaLmag", "KLmag", "IbNSCmag",
                                   "Ihamag", "INamag", "INaLratio", "Pstmag", "ICaTmag", "INaKmag", "INCXmag",
                                   "orgExtraVshift", "baseVerror", "orgVshiftCaL", "orgVshiftNa", "SPM"}
    Dim namesIxsf() As String = {"IKrsf", "IKursf", "IKtosf", "IK1sf", "IKssf", "ICaLsf", "KLsf", "IbNSCsf",
                                  "Ihasf", "INasf", "Istsf", "ICaTsf", "VshiftCaLsf", "VshiftNasf",
                                  "stdNai", "stdtotCai", "crf_NaK", "crf_NCX"}
    Dim namesBPSQS() As String = {"PScycle", "logGlobalMIN", "IKrsf", "IKursf", "IKtosf", "IK1sf", "IKssf",
                                   "ICaLsf", "KLsf", "IbNSCsf", "Ihasf", "INasf", "Istsf", "ICaTsf",
                                   "crf_NaK", "Nai", "crf_NCX", "totalCai", "Eval"}


    ''' <summary>
    ''' The same step size drives the integration call and the advance of sweepTime, so plotted x is
    ''' in the units of MaxX1.
    ''' </summary>
    Public dt As Double = 0.10
    Public RepeatN As Double
    Public maxRepeat As Double
    Public sweepTime As Double
    Public numSweep As Double
    Dim TtoPlot As Double
    Dim maxTtoPlot As Double = 0.0
    ''' <summary>
    ''' Guards one-time chart creation, so later Start clicks reuse the same Graph2018 objects.
    ''' </summary>
    Dim FirstDefinition As Boolean = True
    Dim Npoints As Int64
    ''' <summary>
    ''' These are x positions of the vertical marker lines drawn by DrawAxes. They are set per file
    ''' group below and keep their previous values, initially 0, when default is unchecked or no
    ''' group button is checked.
    ''' </summary>
    Dim Fall1 As Double
    Dim threshold As Double
    Dim Fall2 As Double
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        Me.txtBox.Text = [Assembly].GetExecutingAssembly().Location
        ' Text that is not a number makes CLng throw before Start is hidden. Because the outer
        ' loop tests at its end, a value of 0 or less still runs one sweep.
        maxRepeat = CLng(txtRepeat.Text)
        ' Hiding Start blocks a second click. DoEvents in the sweep loop processes clicks, and a
        ' nested run would share sweepTime, RepeatN and M with this one.
        Me.ButtonStart.Visible = False
        RepeatN = 0
        Do
            ' The axes drawn here are cleared and redrawn after the parameter load below, once the
            ' marker positions are known.
            If FirstDefinition = True Then
                defineGraphs()
                Clear()
                DrawAxes()
                FirstDefinition = False
            End If
            ' With default checked, the selected group is reloaded at the start of every repeat,
            ' so each sweep starts from the file values. Unchecked, each sweep continues from the
            ' state the previous one left.
            If chkDefault.Checked = True Then

                If rbc.Checked = True Then
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxparaA, M, namesIxpara)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxmagA, M, namesIxmag)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxsfA, M, namesIxsf)

                    Fall1 = 25.0
                    threshold = 430.0
                    Fall2 = 800.0
                End If
                If rbb1.Checked = True Then
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxparaB, M, namesIxpara)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxmagB, M, namesIxmag)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxsfB, M, namesIxsf)
                    Fall1 = 100.0
                    threshold = 430.0
                    Fall2 = 900.0
                End If
                If rbb2.Checked = True Then
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxparaC, M, namesIxpara)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxmagC, M, namesIxmag)
                    CSVReadAndWriteE15.ReadCSV(CsvFileNameIxsfC, M, namesIxsf)
                    Fall1 = 35.0
                    threshold = 270.0
                    Fall2 = 740.0
                End If
            End If
            ' Zeroed for every sweep, whether or not files were loaded.
            M.P_Kpl = 0.0
            sweepTime = 0.0
            ' Redrawing here, after Fall1, threshold and Fall2 are set, places the markers on the
            ' first sweep. From the second repeat on, RepeatN is above 0 and DrawAxes leaves them
            ' out.
            Clear()
            DrawAxes()
            ' Each step calls ModelCell at the current time, integrates by dt, then calls
            ' calculateLeadP. PlotResults therefore draws post-step values at the pre-step time:
            ' the first points sit at x = 0 and the last near 999.9.
            Do
                ' Keeps the form painting and lets the End button and check boxes act during a
                ' sweep.
                Application.DoEvents()
                M.ModelCell(sweepTime)
                M.EulerIntegrationStd(dt)
                M.calculateLeadP()
                PlotResults()
                sweepTime += dt
            Loop Until sweepTime >= MaxX1
            Application.DoEvents()
            RepeatN += 1
        Loop Until RepeatN >= maxRepeat
        Me.ButtonStart.Visible = True
    End Sub
    ''' <summary>
    ''' Draws one time point. Vm and VL always go on graphVm; each checked current goes on graphIm,
    ''' grapheachVL and grapheachdVLdtL; and gray VL and dVLdt traces are added last on the latter
    ''' two.
    ''' </summary>
    Private Sub PlotResults()

        graphVm.PlotPoint(sweepTime, M.Vm, Color.Black, 2, -1)
        graphVm.PlotPoint(sweepTime, M.VL, Color.Red, 2, -1)


        If chkINa.Checked = True Then graphIm.PlotPoint(sweepTime, M.INa, Color.Purple, 3, -1)
        ' ICaL and Ist are summed into one trace, as are the two INCX terms below. INa and IKur
        ' share purple, and IbNSC and IKs share chocolate, so those pairs can only be told apart
        ' by which boxes are checked.
        If chkICaL.Checked = True Then graphIm.PlotPoint(sweepTime, M.ICaL + M.Ist, Color.Black, 3, -1)
        If chkIha.Checked = True Then graphIm.PlotPoint(sweepTime, M.Iha, Color.Orange, 3, -1)
        If chkIbnsc.Checked = True Then graphIm.PlotPoint(sweepTime, M.IbNSC, Color.Chocolate, 3, -1)
        If chkIK1.Checked = True Then graphIm.PlotPoint(sweepTime, M.IK1, Color.SteelBlue, 3, -1)
        If chkIKr.Checked = True Then graphIm.PlotPoint(sweepTime, M.IKr, Color.Blue, 3, -1)
        If ChkIKur.Checked = True Then graphIm.PlotPoint(sweepTime, M.IKur, Color.Purple, 3, -1)
        If chkIKs.Checked = True Then graphIm.PlotPoint(sweepTime, M.IKs, Color.Chocolate, 3, -1)
        If chkINCX.Checked = True Then graphIm.PlotPoint(sweepTime, M.INCX_iz + M.INCX_blk, Color.Red, 2, -1)
        If chkINaK.Checked = True Then graphIm.PlotPoint(sweepTime, M.INaK, Color.Violet, 3, -1)

        If chkINa.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.INa1, Color.Purple, 2, -1)
        If chkICaL.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.ICaL1 + M.Ist1, Color.Black, 2, -1)
        If chkIha.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.DA(11, 6), Color.Orange, 2, -1)
        If chkIbnsc.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.IbNSC1, Color.Chocolate, 2, -1)
        If chkIK1.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.IK11, Color.SteelBlue, 2, -1)
        If chkIKr.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.IKr1, Color.Blue, 2, -1)
        If ChkIKur.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.IKur1, Color.Purple, 2, -1)
        If chkIKs.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.IKs1, Color.Chocolate, 2, -1)
        If chkINCX.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.INCX1, Color.Red, 2, -1)
        If chkINaK.Checked = True Then grapheachVL.PlotPoint(sweepTime, M.INaK1, Color.Violet, 2, -1)

        ' The thicker gray VL is drawn after the checked contributions at each step.
        grapheachVL.PlotPoint(sweepTime, M.VL, Color.Gray, 4, -1)

        ' The same check boxes select entries of M.DA for this chart. The ICaL box adds two
        ' entries here, just as it sums two values on the charts above.
        If chkINa.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 2), Color.Purple, 2, -1)
        If chkICaL.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 17) + M.DA(12, 4), Color.Black, 2, -1)
        If chkIha.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 6), Color.Orange, 2, -1)
        If chkIbnsc.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 31), Color.Chocolate, 2, -1)
        If chkIK1.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 20), Color.SteelBlue, 2, -1)
        If chkIKr.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 21), Color.Blue, 2, -1)
        If ChkIKur.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 40), Color.Purple, 2, -1)
        If chkIKs.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 25), Color.Chocolate, 2, -1)
        If chkINCX.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 38), Color.Red, 2, -1)
        If chkINaK.Checked = True Then grapheachdVLdtL.PlotPoint(sweepTime, M.DA(12, 39), Color.Violet, 2, -1)

        grapheachdVLdtL.PlotPoint(sweepTime, M.dVLdt, Color.Gray, 4, -1)

    End Sub
    ''' <summary>
    ''' graphdVLdt and grapheachdVLdtL are both built on pbdVLdtL, so clearing or drawing axes on
    ''' either one draws on the same picture box. PlotResults sends points only to grapheachdVLdtL.
    ''' </summary>
    Private Sub defineGraphs()
        graphVm = New Graph2018(pbVm, MinX1, MaxX1, MinY1, MaxY1)
        graphIm = New Graph2018(pbIm, MinX1, MaxX1, MinY5, MaxY5)
        graphdVLdt = New Graph2018(pbdVLdtL, MinX1, MaxX1, MinY2, MaxY2)
        grapheachVL = New Graph2018(pbeachVL, MinX1, MaxX1, MinY4, MaxY4)
        grapheachdVLdtL = New Graph2018(pbdVLdtL, MinX1, MaxX1, MinY6, MaxY6)
    End Sub
    ''' <summary>
    ''' Marker lines appear only while RepeatN is 0 and default is checked. After a run ends,
    ''' RepeatN keeps its final count, so erasing then redraws axes without markers.
    ''' </summary>
    Private Sub DrawAxes()
        graphVm.DrawAxis(IntervalX1, IntervalY1, "", 12, "###0.###")
        If RepeatN = 0 And chkDefault.Checked = True Then graphVm.PlotLine(Fall1, MinY1, Fall1, MaxY1, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then graphVm.PlotLine(threshold, MinY1, threshold, MaxY1, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then graphVm.PlotLine(Fall2, MinY1, Fall2, MaxY1, Color.Black, 1)
        graphIm.DrawAxis(IntervalX1, IntervalY5, "", 12, "###0.###")
        If RepeatN = 0 And chkDefault.Checked = True Then graphIm.PlotLine(Fall1, MinY5, Fall1, MaxY5, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then graphIm.PlotLine(threshold, MinY5, threshold, MaxY5, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then graphIm.PlotLine(Fall2, MinY5, Fall2, MaxY5, Color.Black, 1)
        grapheachVL.DrawAxis(IntervalX1, IntervalY1, "", 12, "###0.###")
        ' These markers span MinY1 to MaxY1 rather than this chart's own MinY4 to MaxY4 range.
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachVL.PlotLine(Fall1, MinY1, Fall1, MaxY1, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachVL.PlotLine(threshold, MinY1, threshold, MaxY1, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachVL.PlotLine(Fall2, MinY1, Fall2, MaxY1, Color.Black, 1)
        ' graphdVLdt gets axes but no markers.
        graphdVLdt.DrawAxis(IntervalX1, IntervalY2, "", 12, "###0.###")
        grapheachdVLdtL.DrawAxis(IntervalX1, IntervalY6, "", 12, "###0.###")
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachdVLdtL.PlotLine(Fall1, MinY6, Fall1, MaxY6, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachdVLdtL.PlotLine(threshold, MinY6, threshold, MaxY6, Color.Black, 1)
        If RepeatN = 0 And chkDefault.Checked = True Then grapheachdVLdtL.PlotLine(Fall2, MinY6, Fall2, MaxY6, Color.Black, 1)
    End Sub
    Private Sub Clear()
        graphVm.Clear()
        graphIm.Clear()
        graphdVLdt.Clear()
        grapheachVL.Clear()
        grapheachdVLdtL.Clear()
    End Sub
    ''' <summary>
    ''' End stops the process at once, skipping form closing events and the rest of any sweep in
    ''' progress. It can take effect mid-sweep because the loop calls DoEvents.
    ''' </summary>
    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        End

    End Sub

    ''' <summary>
    ''' Wipes plotted points and redraws axes on all charts. This relies on the charts already
    ''' existing from a first Start.
    ''' </summary>
    Private Sub cbErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbErase.Click
        Clear()
        DrawAxes()
    End Sub

End Class
