Public Class SteelDialogTests
    Private Function Compression(s As Double) As clsMaterials.clsCompressionSteelProperties
        ' fy 400, Es 200000, esh 0.01, fsh 400, eu 0.1, fu 600, no DIFs, 25 mm bars.
        Return New clsMaterials.clsCompressionSteelProperties With {.steel_type = 2, .YieldStrength = 400, .Modulus = 200000,
            .HardeningStrain = 0.01, .HardeningStrength = 400, .UltimateStrain = 0.1, .UltimateStrength = 600,
            .DIFYield = 1, .DIFUltimate = 1, .s = s, .db = 25}
    End Function

    <Fact>
    Public Sub TensionStrainHardeningAppliesTheDIFs()
        Dim steel As New clsMaterials.clsTensionSteelProperties With {.steel_type = 1, .YieldStrength = 400, .Modulus = 200000,
            .HardeningStrain = 0.01, .HardeningStrength = 400, .UltimateStrain = 0.1, .UltimateStrength = 600,
            .DIFYield = 1.2, .DIFUltimate = 1.05}
        Dim ss(,) As Double = New frmTensionSteelSS(steel).getSteelSS()
        ' 13 points from (0, 0), then a spare zero row.
        Assert.Equal(13, ss.GetUpperBound(0))
        ' Yield at 1.2 x 400 = 480 MPa and 480 / 200000 = 0.0024.
        Assert.Equal(0.0024, ss(1, 0), 6)
        Assert.Equal(480, ss(1, 1), 6)
        Assert.Equal(480, ss(2, 1), 6)
        ' Halfway along the hardening branch (strain 0.055): 480 + (630 - 480) x 0.75 = 592.5.
        Assert.Equal(0.055, ss(7, 0), 6)
        Assert.Equal(592.5, ss(7, 1), 6)
        Assert.Equal(630, ss(12, 1), 6)
        Assert.Equal(0, ss(13, 0))
    End Sub

    <Fact>
    Public Sub BarBucklingSoftensPastTheIntermediatePoint()
        ' s/db 6: slenderness 12, ei = 0.002 x (55 - 27.6) = 0.0548, bare bar 549.55 MPa there,
        ' alpha 0.9, fi = 0.9 x 0.908 x 549.55 = 449.10 MPa; residual 80 MPa at 0.0548 +
        ' 369.10 / 4000 = 0.14707, past eu so the curve ends there.
        Dim ss(,) As Double = New frmCompressionSteelSS(Compression(150)).getSteelSS()
        Dim n As Integer = ss.GetUpperBound(0)
        Assert.Equal(9, n)
        ' At 0.046 the ratio to the bare bar's 528 MPa is 1 - 0.1828 x 0.044 / 0.0528.
        Assert.Equal(0.046, ss(6, 0), 6)
        Assert.Equal(447.57, ss(6, 1), 2)
        Assert.Equal(0.0548, ss(7, 0), 6)
        Assert.Equal(449.1, ss(7, 1), 1)
        Assert.Equal(0.14707, ss(n - 1, 0), 5)
        Assert.Equal(80, ss(n - 1, 1), 6)
    End Sub

    <Fact>
    Public Sub SlenderBarBucklesAtSevenYieldStrainsAndKeepsTheResidualToEu()
        ' s/db 12: 55 - 2.3 x 24 < 7, so ei = 0.014; bare bar 417.38 MPa, fi = 0.9 x 0.716 x
        ' 417.38 = 268.96 MPa; residual reached at 0.014 + 188.96 / 4000 = 0.06124, held to 0.1.
        Dim ss(,) As Double = New frmCompressionSteelSS(Compression(300)).getSteelSS()
        Assert.Equal(6, ss.GetUpperBound(0))
        Assert.Equal(0.014, ss(3, 0), 6)
        Assert.Equal(268.96, ss(3, 1), 2)
        Assert.Equal(0.06124, ss(4, 0), 5)
        Assert.Equal(0.1, ss(5, 0), 6)
        Assert.Equal(80, ss(5, 1), 6)
    End Sub
End Class
