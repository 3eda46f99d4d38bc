''' <summary>
''' Checks the moment-curvature analysis against hand-worked values for a reinforced rectangle:
''' cracking, first yield and plastic moment. It also checks that the hogging branch of a section
''' equals the sagging branch of the same section flipped, that stepped axial-load runs append one
''' hinge per load, that an FRP strain table ends a branch, and that circular slices integrate to
''' the circle and core areas. Each MPhi row is read as top strain, bottom strain, moment, curvature
''' and axial load, in that order. Bars turns (y, area) pairs into reinforcement rows.
''' </summary>
Public Class MomentCurvatureTests

    ''' <summary>
    ''' Arguments must come in (y, area) pairs; an odd count fails on yA(i + 1).
    ''' </summary>
    Private Shared Function Bars(ByVal ParamArray yA() As Double) As ArrayList
        Dim list As New ArrayList
        For i As Integer = 0 To yA.Length - 1 Step 2
            list.Add(New Double() {0, yA(i), yA(i + 1)})
        Next
        Return list
    End Function

    <Fact> Public Sub SinglyReinforcedRectangleMatchesHandValues()
        ' 300 x 500 mm, As = 1500 mm² at d = 450 mm (y = -200), no axial load.
        Dim hp As clsHingeProperty = New clsMomentCurvature().MPhiAnalysis(Rectangle(), Materials(), Bars(-200, 1500), New ArrayList, 0, 0, 0, 0, 0)
        Dim rows As List(Of Double()) = hp.MPhi_Positive.Cast(Of Double()).ToList()
        ' Ec = 4500√30 ≈ 24648, so n ≈ 8.11.
        Dim Ec As Double = 4500 * Math.Sqrt(30), n As Double = 200000 / Ec

        ' Cracking: f't at the bottom of the uncracked transformed section (44.6 kNm).
        Dim At As Double = 300 * 500 + (n - 1) * 1500
        ' The bars pull the centroid down: yc ≈ -(7.11 × 1500 × 200) / 160671 ≈ -13.3 mm.
        Dim yc As Double = (n - 1) * 1500 * -200 / At
        Dim I As Double = 300 * 500 ^ 3 / 12 + 300 * 500 * yc ^ 2 + (n - 1) * 1500 * (200 + yc) ^ 2
        ' A cracking stress of 3 over the distance from the centroid to the bottom fibre, 250 + yc
        ' ≈ 236.7 mm.
        Dim Mcr As Double = 3 * I / (250 + yc) / 1000
        ' The last row before the bottom strain passes 3 / Ec.
        Dim crack As Integer = rows.FindIndex(Function(r) r(1) > 3 / Ec) - 1
        Assert.InRange(rows(crack)(2), 0.95 * Mcr, 1.05 * Mcr)

        ' First yield: cracked elastic section, My = As·fy·d·(1 - k/3) (239 kNm).
        Dim rn As Double = 1500 / (300 * 450) * n
        ' With ρn ≈ 0.0901, k = √(0.1803 + 0.0081) - 0.0901 ≈ 0.344.
        Dim k As Double = Math.Sqrt(2 * rn + rn ^ 2) - rn
        Dim My As Double = 1500 * 400 * 450 * (1 - k / 3) / 1000
        ' The strain at the bars is interpolated at 450 / 500 = 0.9 of the depth and compared with
        ' fy / Es = 400 / 200000 = 0.002.
        Dim yield As Double() = rows.Find(Function(r) r(0) + (r(1) - r(0)) * 0.9 >= 0.002)
        Assert.InRange(yield(2), 0.97 * My, 1.03 * My)

        ' Plastic: As·fy·(d - a/2) with a = As·fy / (0.85·f'c·b) (246 kNm).
        Dim Mp As Double = 1500 * 400 * (450 - 1500 * 400 / (0.85 * 30 * 300) / 2) / 1000
        Assert.InRange(rows.Max(Function(r) r(2)), 0.97 * Mp, 1.03 * Mp)
    End Sub

    <Fact> Public Sub HoggingBranchIsTheSaggingBranchOfTheFlippedSection()
        Dim mc As New clsMomentCurvature
        ' The flipped section swaps the 1500 and 400 mm² layers, so its sagging branch is the
        ' original's hogging branch.
        Dim hp As clsHingeProperty = mc.MPhiAnalysis(Rectangle(), Materials(), Bars(-200, 1500, 200, 400), New ArrayList, -200000, 0, 0, 0, 0)
        Dim flipped As clsHingeProperty = mc.MPhiAnalysis(Rectangle(), Materials(), Bars(200, 1500, -200, 400), New ArrayList, -200000, 0, 0, 0, 0)
        Assert.Equal(flipped.MPhi_Positive.Count, hp.MPhi_Negative.Count)
        For i As Integer = 0 To hp.MPhi_Negative.Count - 1
            Dim neg As Double() = hp.MPhi_Negative(i), pos As Double() = flipped.MPhi_Positive(i)
            Assert.Equal(pos(2), neg(2), 3)
            Assert.Equal(pos(3), neg(3), 9)
            ' The compressed fibre is the real bottom one.
            Assert.Equal(pos(0), neg(1), 12)
        Next
        ' Unequal top and bottom steel must give unequal peak moments.
        Assert.NotEqual(hp.MPhi_Positive.Cast(Of Double()).Max(Function(r) r(2)), hp.MPhi_Negative.Cast(Of Double()).Max(Function(r) r(2)), 0)
        ' The global curve runs from the hogging end, negated, to the sagging end.
        Dim g As ArrayList = hp.MPhi_Global
        ' Both branches share the origin, which is counted once.
        Assert.Equal(hp.MPhi_Negative.Count + hp.MPhi_Positive.Count - 1, g.Count)
        Assert.Equal(hp.ϕneg_ult, CDbl(g(0)(3)))
        Assert.Equal(-CDbl(hp.MPhi_Negative(hp.MPhi_Negative.Count - 1)(2)), CDbl(g(0)(2)))
        Assert.Equal(hp.ϕpos_ult, CDbl(g(g.Count - 1)(3)))
        For i As Integer = 1 To g.Count - 1
            ' Curvature must rise strictly from the hogging end to the sagging end.
            Assert.True(CDbl(g(i)(3)) > CDbl(g(i - 1)(3)))
        Next
    End Sub

    <Fact> Public Sub MPhiAnalysesAppendsOneHingePerLoadStep()
        Dim mc As New clsMomentCurvature
        Dim hinges As New List(Of clsHingeProperty) From {New clsHingeProperty}
        mc.MPhiAnalyses(Rectangle(), Materials(), Bars(-200, 1500, 200, 400), New ArrayList, 0, -300000, 3, hinges)
        ' 0 to -300000 in 3 steps gives loads 0, -100000, -200000 and -300000, appended after the
        ' existing hinge.
        Assert.Equal(New Double() {0, -100000, -200000, -300000}, hinges.Skip(1).Select(Function(h) h.P).ToArray())
        ' Each curve starts at the uniform strain carrying its load.
        Assert.Equal(-300000, CDbl(hinges(4).MPhi_Positive(0)(4)), 0)
        Assert.True(hinges(4).εa < hinges(3).εa)
        mc.MPhiAnalyses(Rectangle(), Materials(), Bars(-200, 1500, 200, 400), New ArrayList, -100000, -100000, 0, hinges)
        Assert.Equal(6, hinges.Count)
        ' Hinge 2 has the same P of -100000, yet the appended hinge gets a different key.
        Assert.NotEqual(hinges(2).keyP, hinges(5).keyP)
    End Sub

    <Fact> Public Sub FRPTableEndStopsTheBranch()
        ' A 1 x 200 mm strip on the soffit, Ef 200 GPa, debonding at a strain of 0.004.
        Dim m As clsMaterials = Materials()
        m.FRP.ssFRP = New Double(,) {{-0.004, -800}, {0, 0}, {0.004, 800}, {0, 0}}
        ' The strip's centre sits 0.5 mm below the 250 mm soffit.
        Dim strip As New ArrayList From {New Double() {-250.5, 1, 200}}
        Dim hp As clsHingeProperty = New clsMomentCurvature().MPhiAnalysis(Rectangle(), m, Bars(-200, 1500), strip, 0, 0, 0, 0, 0)
        Assert.Contains("FRP", hp.PositiveFailureString)
        Dim r As Double() = hp.MPhi_Positive(hp.MPhi_Positive.Count - 1)
        ' Extrapolates from the top and bottom strains to the strip centre, 500.5 mm down.
        Assert.InRange(r(0) + (r(1) - r(0)) * 500.5 / 500, 0.0038, 0.004)
    End Sub

    <Fact> Public Sub CircularSlicesAddUpToTheCircleAndCore()
        Dim s As New clsSection
        s.SectionType = 1
        s.CircularXS.Confined = True
        s.CircularXS.UnconfinedDiameter = 500
        s.CircularXS.ConfinedDiameter = 400
        Dim mc As New clsMomentCurvature
        mc.DefineSectionLayers(s)
        Dim sd(,) As Double = mc.SectionDiscretization
        Dim outer, core As Double
        For i As Integer = 0 To sd.GetUpperBound(0)
            ' Each slice is 10 mm deep. Column 1 is the width outside the core and column 2 the
            ' core width, so the sums approach π·250² ≈ 196350 and π·200² ≈ 125664.
            outer += (sd(i, 1) + sd(i, 2)) * 10
            core += sd(i, 2) * 10
        Next
        Assert.InRange(outer / (Math.PI * 250 ^ 2), 0.995, 1.005)
        Assert.InRange(core / (Math.PI * 200 ^ 2), 0.995, 1.005)
    End Sub
End Class
