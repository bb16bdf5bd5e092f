' Draws the progress of a search over six BP values onto six graphs, placing each point at a BP
' value against the base-10 logarithm of MIN, and keeps running means of the BP values that reach
' the second plotting routine. Both plotting routines read the same shared fields (BP, MIN,
' valueY) and store the log value into iPS, so they must run after MIN and BP hold the current
' result. The CSV buttons work in order: the click handler fills the combo box from the startup
' folder, and only a later selection sets input_expdata. RandomizeSequence draws an ordering of 1
' to 4 whose first entry differs from the previous call's last entry, and it passes that last
' entry back through its ByRef argument.
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the current point into iPS and draws it, but only when MIN is positive, since Log10
    ''' of zero or a negative number is not a finite value. With MIN &lt;= 0 nothing is stored or
    ''' drawn. For example MIN = 0.01 gives valueY = -2, which is stored as iPS.LogSQS and used as
    ''' the y coordinate on all six graphs.
    ''' </summary>
    Private Sub Plot_MSEvsBPxRandom2()
        If MIN > 0 Then
            valueY = Math.Log10(MIN)
            iPS.LogSQS = valueY
            ' iPS receives the point even when no marker is drawn below, because storing happens
            ' before the N_BPSQS and MaxY15 test.
            iPS.BP1 = BP(1)
            iPS.BP2 = BP(2)
            iPS.BP3 = BP(3)
            iPS.BP4 = BP(4)
            iPS.BP5 = BP(5)
            iPS.BP6 = BP(6)

            ' Markers are drawn only when N_BPSQS exceeds 1 and the point lies at or below MaxY15,
            ' so points above that limit get no marker. The connecting line below is still drawn
            ' for them.
            If N_BPSQS > 1 And valueY <= MaxY15 Then

                ' All six graphs share the same y value, so one result appears at the same height
                ' on each graph, placed at its own BP coordinate.
                graphBP1MSE.PlotPoint(BP(1), valueY, Color.Black, 2, 2)
                graphBP2MSE.PlotPoint(BP(2), valueY, Color.Black, 2, 2)
                graphBP3MSE.PlotPoint(BP(3), valueY, Color.Black, 2, 2)
                graphBP4MSE.PlotPoint(BP(4), valueY, Color.Black, 2, 2)
                graphBP5MSE.PlotPoint(BP(5), valueY, Color.Black, 2, 2)
                graphBP6MSE.PlotPoint(BP(6), valueY, Color.Black, 2, 2)

            End If

            ' countPlot is raised before the test, so the test passes on every call unless the
            ' counter held a negative value beforehand.
            countPlot += 1
            If countPlot >= 1 Then
                ' Each line joins the previous point to the current one. The y start comes from
                ' oldvalueY, which is advanced just below, while oldBP is only read here and keeps
                ' the values it had on entry.
                graphBP1MSE.PlotLine(oldBP(1), oldvalueY, BP(1), valueY, Color.Black, 1)
                graphBP2MSE.PlotLine(oldBP(2), oldvalueY, BP(2), valueY, Color.Black, 1)
                graphBP3MSE.PlotLine(oldBP(3), oldvalueY, BP(3), valueY, Color.Black, 1)
                graphBP4MSE.PlotLine(oldBP(4), oldvalueY, BP(4), valueY, Color.Black, 1)
                graphBP5MSE.PlotLine(oldBP(5), oldvalueY, BP(5), valueY, Color.Black, 1)
                graphBP6MSE.PlotLine(oldBP(6), oldvalueY, BP(6), valueY, Color.Black, 1)
                ' Saving valueY here makes the next call's lines start at this call's height.
                oldvalueY = valueY
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks a point with a larger size-3 marker, colored red when Stp(1) is at most CrtStp(1) and
    ''' chocolate otherwise. It then adds the BP values to the running sums and shows their means in
    ''' the six text boxes.
    ''' </summary>
    Private Sub PlotExit_MSEvsBPx()

        iPS.LogSQS = Math.Log10(MIN)

        valueY = iPS.LogSQS
        ' valueY is exactly zero only when MIN is 1. That case takes the white-marker branch and
        ' is left out of the sums and means.
        If valueY <> 0 Then
            If Stp(1) <= CrtStp(1) Then
                ' The choice between red and chocolate depends only on the first entries of Stp
                ' and CrtStp, and all six graphs follow that same choice.
                graphBP1MSE.PlotPoint(BP(1), valueY, Color.Red, 3, 3)
                graphBP2MSE.PlotPoint(BP(2), valueY, Color.Red, 3, 3)
                graphBP3MSE.PlotPoint(BP(3), valueY, Color.Red, 3, 3)
                graphBP4MSE.PlotPoint(BP(4), valueY, Color.Red, 3, 3)
                graphBP5MSE.PlotPoint(BP(5), valueY, Color.Red, 3, 3)
                graphBP6MSE.PlotPoint(BP(6), valueY, Color.Red, 3, 3)
            Else
                graphBP1MSE.PlotPoint(BP(1), valueY, Color.Chocolate, 3, 3)
                graphBP2MSE.PlotPoint(BP(2), valueY, Color.Chocolate, 3, 3)
                graphBP3MSE.PlotPoint(BP(3), valueY, Color.Chocolate, 3, 3)
                graphBP4MSE.PlotPoint(BP(4), valueY, Color.Chocolate, 3, 3)
                graphBP5MSE.PlotPoint(BP(5), valueY, Color.Chocolate, 3, 3)
                graphBP6MSE.PlotPoint(BP(6), valueY, Color.Chocolate, 3, 3)
            End If


            ' The sums persist across calls and grow by one BP set for each call that reaches this
            ' branch. This method never resets them.
            Sum_BP1 = Sum_BP1 + BP(1)
            Sum_BP2 = Sum_BP2 + BP(2)
            Sum_BP3 = Sum_BP3 + BP(3)
            Sum_BP4 = Sum_BP4 + BP(4)
            Sum_BP5 = Sum_BP5 + BP(5)
            Sum_BP6 = Sum_BP6 + BP(6)

            ' Each mean is the running sum divided by PScycle, so it is the average per call only
            ' when PScycle equals the number of calls counted into the sums. For example, BP(1)
            ' values of 1, 2 and 3 with PScycle = 3 give Sum_BP1 = 6 and Mean_BP1 = 2.
            Mean_BP1 = Sum_BP1 / PScycle
            Mean_BP2 = Sum_BP2 / PScycle
            Mean_BP3 = Sum_BP3 / PScycle
            Mean_BP4 = Sum_BP4 / PScycle
            Mean_BP5 = Sum_BP5 / PScycle
            Mean_BP6 = Sum_BP6 / PScycle

            ' The "#0.###" pattern keeps at least one integer digit and at most three decimals and
            ' drops trailing zeros, so 2.34567 shows as 2.346 and 0.5 as 0.5.
            txtMeanBP1.Text = Format(Mean_BP1, "#0.###")
            txtMeanBP2.Text = Format(Mean_BP2, "#0.###")
            txtMeanBP3.Text = Format(Mean_BP3, "#0.###")
            txtMeanBP4.Text = Format(Mean_BP4, "#0.###")
            txtMeanBP5.Text = Format(Mean_BP5, "#0.###")
            txtMeanBP6.Text = Format(Mean_BP6, "#0.###")


        Else

            ' With valueY at zero, the point is drawn in white at y = 0 and its BP values are not
            ' added to the sums.
            graphBP1MSE.PlotPoint(BP(1), valueY, Color.White, 3, 3)
            graphBP2MSE.PlotPoint(BP(2), valueY, Color.White, 3, 3)
            graphBP3MSE.PlotPoint(BP(3), valueY, Color.White, 3, 3)
            graphBP4MSE.PlotPoint(BP(4), valueY, Color.White, 3, 3)
            graphBP5MSE.PlotPoint(BP(5), valueY, Color.White, 3, 3)
            graphBP6MSE.PlotPoint(BP(6), valueY, Color.White, 3, 3)

        End If
        ' DoEvents processes pending window messages so the graphs and text boxes repaint during a
        ' long run. It also lets other handlers, such as cbEnd_Click, run before this method
        ' returns.
        My.Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Takes the chosen entry's full path as input_expdata. The select button is hidden and the
    ''' plot button shown even when no entry is selected.
    ''' </summary>
    Private Sub cbCsvFileList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCsvFileList.SelectedIndexChanged
        If cbCsvFileList.SelectedIndex <> -1 Then
            ' The click handler below fills the list with ComboBoxControl items. An item of any
            ' other type would make DirectCast throw InvalidCastException.
            Dim ci As ComboBoxControl = DirectCast(cbCsvFileList.SelectedItem, ComboBoxControl)
            input_expdata = ci.FullPath
        End If
        cbselectCSVfile.Visible = False
        cbPlot.Visible = True
    End Sub

    ''' <summary>
    ''' Lists every .csv file under the application's startup folder, subfolders included, as
    ''' entries built from both the full path and the bare file name.
    ''' </summary>
    Private Sub cbselectCSVfile_Click(sender As Object, e As EventArgs) Handles cbselectCSVfile.Click
        Dim myFolderpath As String = Application.StartupPath
        Dim myFolder As IO.DirectoryInfo = New IO.DirectoryInfo(myFolderpath)
        ' With AllDirectories the whole tree is searched. A subfolder that cannot be read makes
        ' GetFiles throw, and the existing list is then left unchanged because clearing comes
        ' afterwards.
        Dim csvFiles As IO.FileInfo() = myFolder.GetFiles("*.csv", IO.SearchOption.AllDirectories)
        Dim ci As ComboBoxControl
        ' The list is built anew, so a second click lists each file once.
        cbCsvFileList.Items.Clear()
        For Each File As IO.FileInfo In csvFiles
            ci = New ComboBoxControl(File.FullName, File.Name)
            cbCsvFileList.Items.Add(ci)
        Next
        ' The plot button is shown even when no CSV file was found and the list stays empty.
        cbPlot.Visible = True
    End Sub

    ''' <summary>
    ''' Resets the two graphs to empty frames with axes and two horizontal reference lines. Clear
    ''' must come first, because anything drawn before it would be wiped. The lines at heights
    ''' crtMSEdepthA (chocolate) and crtMSEdepthB (magenta) run from MinX3 to MaxX3 across graphMSE.
    ''' </summary>
    Private Sub cbClear_Click(sender As Object, e As EventArgs)

        graphpsVm.Clear()
        graphMSE.Clear()

        ' Axes are redrawn with the same intervals and number format each time, so repeated clears
        ' give the same frame.
        graphpsVm.DrawAxis(IntervalX8, IntervalY1, "", 9, "###0.###")
        graphMSE.DrawAxis(IntervalX3, IntervalY2, "", 8, "###0.###")
        graphMSE.PlotLine(MinX3, crtMSEdepthA, MaxX3, crtMSEdepthA, Color.Chocolate, 1)
        graphMSE.PlotLine(MinX3, crtMSEdepthB, MaxX3, crtMSEdepthB, Color.Magenta, 1)

    End Sub
    ''' <summary>
    ''' Fills rdNP(1) to rdNP(4) with a random ordering of 1, 2, 3 and 4 whose first entry never
    ''' equals previousNP. It then writes rdNP(4) back into previousNP, so the next call cannot
    ''' start with the entry this one ended on. Each case picks the first entry from the three
    ''' allowed values, the second from the three left, and orders the last two by a coin flip,
    ''' which gives 18 orderings with about the same chance each.
    ''' </summary>
    Private Sub RandomizeSequence(ByRef previousNP As Integer)

        ' Only the values 1 to 4 have a case. Any other value leaves rdNP as it was, and those old
        ' values are shown and fed back into previousNP.
        Select Case previousNP
            Case 4  '// R2

                ' NextDouble returns a value in [0, 1), so the three bands up to 1/3, up to 2/3
                ' and up to 1 cover every draw, and the last ElseIf always holds when reached. For
                ' example, draws of 0.5, 0.2 and 0.7 give rdNP = 2, 3, 4, 1, and previousNP
                ' becomes 1.
                valueRND1 = gRND.NextDouble()  '//38,46,62,40
                If valueRND1 <= 1.0 / 3.0 Then
                    rdNP(1) = 1
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        ' The last two places take the two values not yet used, in either order
                        ' with equal chance.
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    End If
                ElseIf valueRND1 <= 2.0 / 3.0 Then
                    rdNP(1) = 2
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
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
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    End If
                End If
            ' previousNP = 1 keeps 1 out of the first place, so the three bands give 2, 3 or 4
            ' first. The remaining steps follow the same pattern as the case above.
            Case 1 '//R3

                valueRND1 = gRND.NextDouble()  '/23,12,53,64
                If valueRND1 <= 1.0 / 3.0 Then
                    rdNP(1) = 2
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    End If
                ElseIf valueRND1 <= 2.0 / 3.0 Then
                    rdNP(1) = 3
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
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
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    End If
                End If
            ' previousNP = 2 keeps 2 out of the first place, so the first entry is 3, 4 or 1.
            Case 2 '//R4
                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0 / 3.0 Then
                    rdNP(1) = 3
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    End If
                ElseIf valueRND1 <= 2.0 / 3.0 Then
                    rdNP(1) = 4
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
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
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    End If
                End If
            ' previousNP = 3 keeps 3 out of the first place, so the first entry is 4, 1 or 2.
            Case 3 '//R5

                valueRND1 = gRND.NextDouble()
                If valueRND1 <= 1.0 / 3.0 Then
                    rdNP(1) = 4
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 2
                        Else
                            rdNP(3) = 2
                            rdNP(4) = 1
                        End If
                    End If
                ElseIf valueRND1 <= 2.0 / 3.0 Then
                    rdNP(1) = 1
                    valueRND2 = gRND.NextDouble()
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 2
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 2
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 2
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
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
                    If valueRND2 <= 1.0 / 3.0 Then
                        rdNP(2) = 3
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 2.0 / 3.0 Then
                        rdNP(2) = 4
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 1
                            rdNP(4) = 3
                        Else
                            rdNP(3) = 3
                            rdNP(4) = 1
                        End If
                    ElseIf valueRND2 <= 1 Then
                        rdNP(2) = 1
                        valueRND3 = gRND.NextDouble()
                        If valueRND3 <= 1.0 / 2.0 Then
                            rdNP(3) = 3
                            rdNP(4) = 4
                        Else
                            rdNP(3) = 4
                            rdNP(4) = 3
                        End If
                    End If
                End If
        End Select

        ' The chosen order is shown in four text boxes, and DoEvents lets them repaint before the
        ' caller continues.
        txt1st.Text = Format(rdNP(1), "#0")
        txt2nd.Text = Format(rdNP(2), "#0")
        txt3rd.Text = Format(rdNP(3), "#0")
        txt4th.Text = Format(rdNP(4), "#0")
        My.Application.DoEvents()
        ' Because previousNP is ByRef, this writes the last entry back to the caller's variable,
        ' and it becomes the excluded first value on the next call. CInt rounds, which leaves
        ' these whole numbers unchanged.
        previousNP = CInt(rdNP(4))

    End Sub

    ''' <summary>
    ''' End stops the whole application at once, so the form's closing events and Dispose do not
    ''' run.
    ''' </summary>
    Private Sub cbEnd_Click(sender As Object, e As EventArgs) Handles cbEnd.Click
        End
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so that it still runs if disposing the components
        ' throws.
        Try
            ' components is touched only when disposing is True, that is, on an explicit Dispose
            ' rather than from a finalizer. It may be Nothing when the form holds no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
