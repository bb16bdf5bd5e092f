''' <summary>
''' Runs one model step at time 0 and checks passive force Fp, both for a model loaded from the
''' csvIx files and for a default IPSmodel0217.
''' </summary>
Public Class IPSmodelTests
    <Fact>
    Public Sub AStepAtTheRestingHalfSarcomereLengthGivesASmallPassiveForce()
        WorkFolder.Enter()
        Dim M = Loaded()
        M.ModelCell(0)
        ' Le * (1 - 0.97) + Ke * (1 - 0.97) ^ 5 = 0.3 + 0.00255.
        Assert.Equal(0.30255, M.Fp, 5)
        Dim earlier As New IPSmodel0217
        earlier.ModelCell(0)
        Assert.Equal(0.30255, earlier.Fp, 5)
    End Sub
End Class
