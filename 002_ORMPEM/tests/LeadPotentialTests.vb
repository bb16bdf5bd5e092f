Imports ORMPEM

''' <summary>
''' Two tests of the lead-potential form and its model. The first clicks Start and checks that the
''' lead potential VL is finite and equals Vm minus Itot_cell over sumGx, and that clicking erase
''' leaves fewer dark pixels in pbVm. The second advances a loaded model through 600 ms, then checks
''' that calculateLeadP leaves Vm and INaK unchanged. It also checks that DA row 2 (slope) times Vm
''' minus DA row 4 (reversal), summed over column ranges, rebuilds each current, and that the pump
''' and exchanger slopes match finite differences.
''' </summary>
Public Class LeadPotentialTests
    <Fact>
    Public Sub StartRunsASweepOfWaveformCWithAFiniteLeadPotentialAndEraseRedraws()
        WorkFolder.Enter()
        Dim form As New LeadPotential()
        form.Show()
        form.ButtonStart.PerformClick()
        Dim M = form.M
        Assert.False(Double.IsNaN(M.VL) OrElse Double.IsInfinity(M.VL))
        Assert.Equal(M.Vm - M.Itot_cell / M.sumGx, M.VL, 9)
        Assert.True(form.ButtonStart.Visible)
        Dim plotted = Dark(form.pbVm)
        form.cbErase.PerformClick()
        Assert.True(Dark(form.pbVm) < plotted)
        form.Close()
    End Sub

    <Fact>
    Public Sub EverySegmentCarriesItsPartOfTheCurrentAndTheTransportersTheirSlope()
        WorkFolder.Enter()
        Dim M = Loaded("A")
        ' Steps n = 0..6000 at 0.1 ms carry the model to 600 ms.
        For n = 0 To 6000
            M.ModelCell(n * 0.1)
            M.EulerIntegrationStd(0.1)
        Next
        Dim v = M.Vm, pump = M.INaK
        M.calculateLeadP()
        Assert.Equal(v, M.Vm)
        Assert.Equal(pump, M.INaK)

        ' Columns first..last inclusive, so part(1, 4) sums the four columns 1, 2, 3 and 4.
        Dim part = Function(first As Integer, last As Integer) Enumerable.Range(first, last - first + 1).Sum(Function(k) M.DA(2, k) * (M.Vm - M.DA(4, k)))
        Assert.Equal(M.INa, part(1, 4), 9)
        Assert.Equal(M.ICaL_iz + M.ICaL_blk + M.ItotCa_jnc + M.ICaLNa_jnc + M.ICaLK_jnc, part(10, 19), 9)
        Assert.Equal(M.IKs, part(24, 27), 9)
        Assert.Equal(M.IKr, part(23, 23), 9)
        Assert.Equal(M.INCX_iz + M.INCX_blk, part(39, 40), 9)
        Assert.Equal(M.INaK, part(41, 41), 9)
        Assert.Equal(M.IKur, part(42, 42), 9)
        Assert.Equal(M.Itot_cell, part(1, 42), 9)
        Assert.Equal(M.ErevNa, M.DA(4, 1))
        Assert.Equal(M.EK, M.DA(4, 22))

        Dim atV, atVdV, x, y, z, d1, d2, d3 As Double
        ' The pump slope is checked as (I(v+0.2) − I(v)) / 0.2.
        M.calculateNaKSimple(v + 0.2, M.Nai, M.Ki, M.MgATP_cyt, M.MgADP_cyt, atVdV, x, y, z, M.P1_6_NaK, M.P7_NaK, M.P8_13_NaK, d1, d2, d3)
        M.calculateNaKSimple(v, M.Nai, M.Ki, M.MgATP_cyt, M.MgADP_cyt, atV, x, y, z, M.P1_6_NaK, M.P7_NaK, M.P8_13_NaK, d1, d2, d3)
        Assert.Equal((atVdV - atV) / 0.2, M.DA(2, 41), 9)
        ' calculateNCX takes voltage from M.Vm rather than an argument, so Vm is shifted by 0.2
        ' and then restored to v.
        M.Vm = v + 0.2
        M.calculateNCX(M.FrcNCX_blk, M.Nai, M.Cafree_blk, atVdV, x, y, M.E1NCX_blk, M.I1NCX_blk, M.I2NCX_blk, d1, d2, d3)
        M.Vm = v
        M.calculateNCX(M.FrcNCX_blk, M.Nai, M.Cafree_blk, atV, x, y, M.E1NCX_blk, M.I1NCX_blk, M.I2NCX_blk, d1, d2, d3)
        Assert.Equal((atVdV - atV) / 0.2, M.DA(2, 40), 9)
    End Sub
End Class
