Imports System.Windows.Forms

''' <summary>
''' The resistance module (frmRd), a three-step wizard driven through its own buttons: Next
''' (OK_Button), "Generate moment-curvature" (Button9) and the Shift/Alt+clicks on the hinge graph.
''' </summary>
Public Class ResistanceModuleTests
    Inherits WindowTests

    ''' <summary>
    ''' The shared section with 3 x 500 mm² bottom bars and 3 x 200 mm² top bars (hogging weaker
    ''' than sagging), a 4 m span and Lpl 250 mm, simply supported under a point load, one axial
    ''' load of 0 kN (the boxes' start).
    ''' </summary>
    Private Shared Sub Beam(s As clsStructuralAnalysis)
        s.Materials = Materials()
        s.CrossSection = Rectangle()
        For x As Integer = -100 To 100 Step 100
            s.Rebar.Rebar.Add(New Double() {x, -200, 500})
            s.Rebar.Rebar.Add(New Double() {x, 200, 200})
        Next
        s.Length = 4
        s.MPhi.PlasticHingeLength = 0.25
        s.SupportType = 1 : s.LoadType = 1 : s.AnalysisType = 1
    End Sub

    Private Shared Function Beam() As clsStructuralAnalysis
        Dim s As New clsStructuralAnalysis
        Beam(s)
        Return s
    End Function

    ''' <summary>The wizard opened on the analysis and moved on to its moment-curvature step.</summary>
    Private Shared Function Wizard(s As clsStructuralAnalysis) As frmRd
        Dim f As New frmRd(s, New ImageList)
        f.Show()
        Click(f, "OK_Button")
        Return f
    End Function

    ''' <summary>"Generate moment-curvature", its warning that hinges and curves go answered.</summary>
    Private Shared Sub GenerateMPhi(f As frmRd, Optional answer As String = "OK")
        Using New Boxes(answer)
            Click(f, "Button9")
        End Using
    End Sub

    Private Shared Function Knee(curve As ArrayList) As Double()
        Dim peak As Double = curve.Cast(Of Double()).Max(Function(r) r(2))
        Return curve.Cast(Of Double()).First(Function(r) r(2) >= 0.9 * peak)
    End Function

    ''' <summary>Clicks a hinge in the step's tree, which draws its moment-curvature curve.</summary>
    Private Shared Sub PickHinge(f As frmRd, i As Integer)
        Dim tree As TreeView = Ctl(Of TreeView)(f, "tvwMRot")
        Dim node As TreeNode = tree.Nodes(0).Nodes(i)
        Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, node.Bounds.X + 5, node.Bounds.Y + 5))
    End Sub

    ''' <summary>Clicks the point (φ, M) of the hinge graph's curve with a key held.</summary>
    Private Shared Sub ClickCurve(f As frmRd, key As Keys, φ As Double, M As Double)
        Dim g As ZedGraph.ZedGraphControl = Ctl(Of ZedGraph.ZedGraphControl)(f, "gphMPhiMRot")
        Dim pt As Drawing.PointF = g.GraphPane.GeneralTransform(φ, M, ZedGraph.CoordType.AxisXYScale)
        Holding(key, Sub() Raise(g, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, CInt(pt.X), CInt(pt.Y), 0)))
    End Sub

    ''' <summary>
    ''' On the hinge step, Shift+clicks each hinge's curve at its knee (first point at 90 % of the
    ''' peak moment) on both sides: the yield points.
    ''' </summary>
    Private Shared Sub PickYieldPoints(f As frmRd)
        Dim hinges As List(Of clsHingeProperty) = f.objStructure.HingeArray
        For i As Integer = 0 To hinges.Count - 1
            PickHinge(f, i)
            Dim pos As Double() = Knee(hinges(i).MPhi_Positive), neg As Double() = Knee(hinges(i).MPhi_Negative)
            ClickCurve(f, Keys.Shift, pos(3), pos(2))
            ClickCurve(f, Keys.Shift, -neg(3), -neg(2))
        Next
    End Sub

    <Fact> Public Sub MemberStepStoresSupportLoadLengthsAndAxialLoads()
        Dim s As New clsStructuralAnalysis
        Dim f As New frmRd(s, New ImageList)
        f.Show()
        Ctl(Of ComboBox)(f, "cboSupportConditions").SelectedIndex = 1
        Ctl(Of ComboBox)(f, "cboLoadType").SelectedIndex = 1
        Ctl(Of RadioButton)(f, "rdoVariableAxialLoad").Checked = True
        Enter(f, "txtL", "4")
        Enter(f, "txtLpl", "250")
        Enter(f, "txtkrot", "50000000")
        Enter(f, "txtInitialAxialLoad", "0")
        Enter(f, "txtEndAxialLoad", "-400")
        Enter(f, "txtNumAxialIncrements", "2")
        Click(f, "OK_Button")
        Assert.True(Ctl(Of Panel)(f, "panelMPhi").Visible)
        Assert.Equal(2, s.SupportType)
        Assert.Equal(2, s.LoadType)
        Assert.Equal(2, s.AnalysisType)
        Assert.Equal(4.0, s.Length)
        Assert.Equal(50000000.0, s.RotationalSpringStiffness)
        Assert.Equal(0.25, CDbl(s.MPhi.PlasticHingeLength))
        Assert.Equal(-400000.0, CDbl(s.MPhi.MaxAxialLoad))
        Assert.Equal(2.0, CDbl(s.MPhi.NumAxialLoadIncrements))
    End Sub

    <Fact> Public Sub SectionStepGivesOneCurvePerLoadAndCopiesEach()
        Dim s As clsStructuralAnalysis = Beam()
        s.MPhi.MaxAxialLoad = -400000 : s.MPhi.NumAxialLoadIncrements = 1
        Dim f As frmRd = Wizard(s)
        ' Cancel on the warning runs nothing.
        GenerateMPhi(f, "Cancel")
        Assert.Empty(s.HingeArray)
        GenerateMPhi(f)
        Assert.Equal(New String() {"0.0 kN", "-400.0 kN"}, s.HingeArray.Select(Function(h) h.keyP).ToArray())
        Assert.False(s.MPhiIsDirty)
        Ctl(Of TabControl)(f, "tabMain").SelectTab("tabpageSectionSummary")
        Click(f, "Button1")
        ' Update Section Summary: 50 slices 10 mm deep, then the two bar layers.
        Dim report As String = Ctl(Of TextBox)(f, "txtMPhi").Text
        Assert.Contains(vbLf & "-245.0" & vbTab, report)
        Assert.Contains(vbLf & "-200.0" & vbTab, report)
        Assert.Contains(vbLf & "200.0" & vbTab, report)
        ' The graph offers Copy data per curve.
        Dim copy As ToolStripMenuItem = CType(GraphMenu(f, "gphMPhi")("copy_CSV_data"), ToolStripMenuItem)
        Assert.Equal(2, copy.DropDownItems.Count)
        copy.DropDownItems(1).PerformClick()
        Dim lines() As String = Clipboard.GetText().Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(s.HingeArray(1).MPhi_Global.Count + 1, lines.Length)
    End Sub

    <Fact> Public Sub HingeStepTurnsPickedPointsIntoHinges()
        Dim s As clsStructuralAnalysis = Beam()
        Dim f As frmRd = Wizard(s)
        GenerateMPhi(f)
        Click(f, "OK_Button")
        PickYieldPoints(f)
        Assert.False(s.MRotIsDirty)
        Dim h As clsHingeProperty = s.HingeArray(0)
        Dim rows As List(Of Double()) = h.MPhi_Positive.Cast(Of Double()).ToList()
        ' The click takes the curve's point nearest to it (a pixel from the knee at most).
        Dim iy As Integer = rows.FindIndex(Function(r) r(3) = h.ϕpos_y)
        Assert.InRange(iy - rows.IndexOf(Knee(h.MPhi_Positive)), -3, 3)
        ' EI is the secant to the yield point; the hinge runs from it to the last point.
        Assert.Equal(rows(iy)(2) / rows(iy)(3), h.EIPos, 3)
        Assert.Equal(rows.Count - iy, h.NPBH)
        Assert.Equal(0.0, h.PositiveHinge(0, 0))
        Assert.Equal((h.ϕpos_ult - h.ϕpos_y) * 0.25, h.PositiveHinge(h.NPBH - 1, 0), 12)
        ' Alt+click halfway along: an earlier ultimate point shortens the hinge to it.
        Dim half As Double() = rows((iy + rows.Count) \ 2)
        ClickCurve(f, Keys.Alt, half(3), half(2))
        Dim iu As Integer = rows.FindIndex(Function(r) r(3) = h.ϕpos_ult)
        Assert.InRange(iu, iy + 1, rows.Count - 2)
        Assert.Equal(iu - iy + 1, h.NPBH)
        Assert.Equal(rows(iu)(2), h.PositiveHinge(h.NPBH - 1, 1))
    End Sub

    ''' <summary>
    ''' The wizard's last step for each support and load pair (Back to the first step, pick the
    ''' pair, Next to the end): the first inbound point (d > 0) is elastic, k·EIpos/L³ with
    ''' k = 48, 384/5, 192, 384, and the rebound side is negative.
    ''' </summary>
    <Fact> Public Sub EachSupportAndLoadPutsTheInboundCurveOnThePositiveSide()
        Dim s As clsStructuralAnalysis = Beam()
        Dim f As frmRd = Wizard(s)
        GenerateMPhi(f)
        Click(f, "OK_Button")
        PickYieldPoints(f)
        Dim k As Double() = {48, 384 / 5, 192, 384}
        For i As Integer = 0 To 3
            While Not Ctl(Of Panel)(f, "panelRdAnalysisType").Visible
                Click(f, "Back_Button")
            End While
            Ctl(Of ComboBox)(f, "cboSupportConditions").SelectedIndex = i \ 2
            Ctl(Of ComboBox)(f, "cboLoadType").SelectedIndex = i Mod 2
            ' The fixed-fixed point load shows a note on symmetric hinges.
            Using New Boxes("OK")
                Click(f, "OK_Button")
                Click(f, "OK_Button")
                Click(f, "OK_Button")
            End Using
            Assert.True(Ctl(Of Panel)(f, "panelRd").Visible)
            Dim pts As List(Of ptLoadDeformation) = s.BuiltInResistanceFunctions(0).IncrementalResponse
            Dim zero As Integer = pts.FindIndex(Function(p) p.d = 0)
            Assert.InRange(pts(zero + 1).R / pts(zero + 1).d / (k(i) * s.HingeArray(0).EIPos / 64), 0.95, 1.05)
            Assert.True(pts(zero - 1).R < 0)
        Next
    End Sub

    ''' <summary>
    ''' Launched from the main window: a variable axial load (0 to -400 kN in one step) under a
    ''' uniform load on a simple span gives the hydraulic jack curve first, then one per load; Finish
    ''' lists them in the window. Launched again, a changed plastic hinge length leaves the hinges
    ''' out of date, and Cancel (Abort) clears the window's curve.
    ''' </summary>
    <Fact> Public Sub ModuleFromTheMainWindowGivesTheJackCurveAndAbortClearsIt()
        Dim f As frmSDOF = MainWindow()
        Dim s As clsStructuralAnalysis = f.objStructure
        Beam(s)
        s.LoadType = 2 : s.AnalysisType = 2
        s.MPhi.MaxAxialLoad = -400000 : s.MPhi.NumAxialLoadIncrements = 1
        Dim shown As New List(Of Boolean)
        Dim result As DialogResult
        WhileOpen(Of frmRd)(Sub() Item(f, "ToolStripButton1").PerformClick(),
            Sub(w)
                Click(w, "OK_Button")
                GenerateMPhi(w)
                Click(w, "OK_Button")
                PickYieldPoints(w)
                Click(w, "OK_Button")
                shown.Add(Ctl(Of Panel)(w, "panelRd").Visible)
                Click(w, "OK_Button")
                result = w.DialogResult
            End Sub)
        Assert.Equal({True}, shown)
        Assert.Equal(DialogResult.OK, result)
        Dim rf As List(Of arrLoadDeformation) = s.BuiltInResistanceFunctions
        Assert.Equal(New String() {"Variable Axial Load - Hydraulic Jack", "0.0 kN", "-400.0 kN"}, rf.Select(Function(r) r.keyP).ToArray())
        ' Uniform load on a simple span: inbound W = 8·My/L at first yield.
        Assert.InRange(rf(1).Ry_pos / (8 * s.HingeArray(0).PositiveHinge(0, 1) / 4 / 1000), 0.99, 1.01)
        ' The composite takes each point once, has one zero point and both sides.
        Dim jack As List(Of ptLoadDeformation) = rf(0).IncrementalResponse
        Assert.Equal(jack.Count, jack.Distinct().Count())
        Assert.Equal(1, jack.Where(Function(p) p.d = 0).Count())
        Assert.True(jack.Max(Function(p) p.d) > 0 And jack.Min(Function(p) p.d) < 0)
        ' The jack holds -400 kN until the member's curvature shortening Δ passes its axial shortening
        ' under that load, L·400 kN/(Ec·Ac + Es·As) = 4 m·400000/(28500·150000 + 200000·2100) =
        ' 0.34 mm (Ec = 5.7 MPa/0.0002, the concrete table's first segment), then lets go. So each
        ' side is the -400 kN curve's points up to that shortening, then the 0 kN curve's beyond them.
        Dim cap As Double = 4 * 400000 / (28500.0 * 150000 + 200000.0 * 2100)
        Dim held As List(Of ptLoadDeformation) = rf(2).IncrementalResponse.Where(Function(p) p.d <> 0 And p.Δ <= cap).ToList()
        Dim dIn As Double = held.Max(Function(p) p.d), dOut As Double = held.Min(Function(p) p.d)
        Assert.True(dIn > 0 And dOut < 0)
        Dim expected As IEnumerable(Of ptLoadDeformation) = held.Concat(rf(1).IncrementalResponse.Where(Function(p) p.d > dIn Or p.d < dOut))
        Assert.Equal(expected.OrderBy(Function(p) p.d).Select(Function(p) (p.d, p.R)),
                     jack.Where(Function(p) p.d <> 0).Select(Function(p) (p.d, p.R)))
        Dim lst As ListBox = Ctl(Of ListBox)(f, "lstRd")
        Assert.Equal(3, lst.Items.Count)
        Assert.Equal(1, Ctl(Of ComboBox)(f, "cboLoadDeformationCurveType").SelectedIndex)
        lst.SelectedIndex = 1
        Assert.Equal(rf(1).δy_pos.ToString("n2"), Ctl(Of TextBox)(f, "txtPosYieldD").Text)
        Assert.True(Graph(f, "gphRdkLM").CurveList("Resistance").Points.Count > 5)

        WhileOpen(Of frmRd)(Sub() Item(f, "ToolStripButton1").PerformClick(),
            Sub(w)
                Enter(w, "txtLpl", "300")
                Click(w, "Cancel_Button")
            End Sub)
        Assert.True(s.MRotIsDirty)
        Assert.Equal(-1, s.lstRdSelectedIndex)
        Assert.Equal(0, Graph(f, "gphRdkLM").CurveList.Count)
    End Sub

    ''' <summary>
    ''' Compression membrane action (its button, the supports' axial stiffness in its box) hides the
    ''' axial load boxes and runs one curve at the initial load; the last step puts first the
    ''' flexural curve with the arch's resistance added.
    ''' </summary>
    <Fact> Public Sub ArchingAnalysisAddsTheArchToTheFlexuralCurve()
        Dim s As clsStructuralAnalysis = Beam()
        Dim f As New frmRd(s, New ImageList)
        f.Show()
        Ctl(Of RadioButton)(f, "rdoCMA").Checked = True
        Assert.False(Ctl(Of TextBox)(f, "txtEndAxialLoad").Visible)
        Enter(f, "txtksup", "100")
        Click(f, "OK_Button")
        GenerateMPhi(f)
        Assert.Equal(New String() {"0.0 kN"}, s.HingeArray.Select(Function(h) h.keyP).ToArray())
        Click(f, "OK_Button")
        PickYieldPoints(f)
        Click(f, "OK_Button")
        Dim rf As List(Of arrLoadDeformation) = s.BuiltInResistanceFunctions
        Assert.Equal(New String() {"0.0 kN with compression membrane arching", "0.0 kN"}, rf.Select(Function(r) r.keyP).ToArray())
        ' At first yield (picked at the knee: φy = 0.00621 1/m) the beam is elastic: end rotation
        ' θ = φy·L/4 = 0.00621, dmid = φy·L²/12 = 8.28 mm, end shortening Δps = (4/15)·θ²·L =
        ' 0.041 mm. The arch runs from x1 = (Δld + Δps/2)/sin θ to mid-depth, its strain rising to
        ' εb = 2·(250 − x1)·tan θ/L; on the parabola 30·(2r − r²) MPa, r = ε/0.002, it carries
        ' Farch = 300·(250 − x1)·30·(r − r²/3) at r = εb/0.002, acting at xarch = x1 + (250 − x1)·
        ' (2r/3 − r²/4)/(r − r²/3). The supports push back ksup·Δld: Farch = 100 kN/mm·Δld holds at
        ' Δld = 0.996 mm (x1 = 163.6 mm, r = 0.134): Farch = 99.6 kN, xarch = 220.9 mm. Its moment
        ' over the lever 2·xarch − dmid = 433.5 mm, 43.2 kN·m, adds 4M/L = 43.2 kN to the point
        ' load. 3 %: the code's 11 strips on the tabulated parabola (under 0.5 %) and a neighbouring
        ' knee row picked (φy moves 1.2 % a row, the arch about as much).
        Dim i As Integer = rf(1).IncrementalResponse.FindIndex(Function(p) p.d > 0)
        Assert.Equal(rf(1).ResistanceFunction(i, 0), rf(0).ResistanceFunction(i, 0))
        Assert.InRange(rf(0).ResistanceFunction(i, 1) - rf(1).ResistanceFunction(i, 1), 43.2 * 0.97, 43.2 * 1.03)
    End Sub

    ''' <summary>
    ''' FRP debonding with a 1 x 300 mm strip on the soffit and its material typed into the FRP
    ''' dialog (Materials > FRP): Generate runs the section with the strip and without it, and the
    ''' bonded curve ends where the strip reaches the debonding strain.
    ''' </summary>
    <Fact> Public Sub FRPDebondingEndsTheBondedCurveAtTheDebondingStrain()
        Dim s As clsStructuralAnalysis = Beam()
        s.EBFRP.EBFRP.Add(New Double() {-250, 1, 300})
        Dim f As New frmRd(s, New ImageList)
        f.Show()
        Ctl(Of RadioButton)(f, "rdoFRPDebonding").Checked = True
        Click(f, "OK_Button")
        WhileOpen(Of frmFRPSS)(Sub() Item(f, "FRPToolStripMenuItem").PerformClick(),
            Sub(d)
                Enter(d, "txtElasticModulus", "200")
                Enter(d, "txtDIF_Ef", "1")
                Enter(d, "txtRuptureStress", "2800")
                Enter(d, "txtDIF_Ffrpu", "1")
                Enter(d, "txtDebondingStrain", "0.004")
                Click(d, "OK_Button")
            End Sub)
        Assert.Equal("Linear elastic", Ctl(Of Control)(f, "lblFRPModel").Text)
        GenerateMPhi(f)
        Assert.Equal(New String() {"0.0 kN with FRP", "0.0 kN without FRP (debonded)"}, s.HingeArray.Select(Function(h) h.keyP).ToArray())
        Dim h0 As clsHingeProperty = s.HingeArray(0)
        Assert.StartsWith("FRP debonding", h0.PositiveFailureString)
        ' Rupture, 2800 MPa/200 GPa = 0.014, comes after debonding at 0.004. The last point is a
        ' top strain step (0.00001) short of the soffit passing 0.004.
        Dim last As Double() = CType(h0.MPhi_Positive(h0.MPhi_Positive.Count - 1), Double())
        Assert.InRange(last(1), 0.0039, 0.004)
        ' Strain compatibility at 0.004 on the soffit: neutral axis c = 140 mm, φ = 0.004/(500 − 140)
        ' mm = 0.0111 1/m; top at 0.00156 (r = 0.78 of εo 0.002), bars at 0.0034 (yielded, 1500·400
        ' = 600 kN) and 0.0010 (600·200 = 120 kN); strip 300·0.004·200 GPa = 240 kN; concrete
        ' 300·140·30·(r − r²/3) = 726 kN, 0.36·c = 51 mm below the top; cracked concrete's tension
        ' 3 MPa over 11 mm, 5 kN: ΣF = 726 + 120 − 600 − 240 − 5 ≈ 0. About mid-depth M = 0.25·240 +
        ' 0.2·(600 + 120) + 0.199·726 − 0.106·5 = 348 kN·m = 348000 N·m. The step short of 0.004
        ' (2.5 % at most, checked above) lowers φ as much and M, flat past yield, under 1 %; the
        ' 10 mm slices add well under 1 %.
        Assert.InRange(last(2), 348000 * 0.98, 348000 * 1.02)
        Assert.InRange(last(3), 0.0111 * 0.97, 0.0111 * 1.03)
    End Sub
End Class
