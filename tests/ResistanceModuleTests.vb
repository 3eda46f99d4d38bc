Public Class ResistanceModuleTests

    ''' <summary>
    ''' 300 x 500 mm, 3 x 500 mm² bottom bars and 3 x 200 mm² top bars (hogging weaker than
    ''' sagging), f'c 30 Hognestad concrete and 400 MPa elastic-plastic steel, 4 m span, Lpl 250 mm.
    ''' </summary>
    Private Shared Function Beam() As clsStructuralAnalysis
        Dim s As New clsStructuralAnalysis
        Dim c(15, 2) As Double
        c(0, 0) = -3 / (4500 * Math.Sqrt(30)) : c(0, 1) = -3
        For i As Integer = 0 To 10
            c(i + 1, 0) = 0.0002 * i
            c(i + 1, 1) = 30 * (2 * 0.1 * i - (0.1 * i) ^ 2)
        Next
        c(12, 0) = 0.0035 : c(12, 1) = 25.5
        c(13, 0) = 0.01 : c(13, 1) = 6
        c(14, 0) = 0.082 : c(14, 1) = 6
        s.Materials.UnconfinedConcrete.ssConcrete = c
        s.Materials.TensionSteel.ssSteel = New Double(,) {{0, 0}, {0.002, 400}, {0.1, 400}, {0, 0}}
        s.Materials.CompressionSteel.ssSteel = s.Materials.TensionSteel.ssSteel
        s.CrossSection.SectionType = 2
        s.CrossSection.RectangularXS.UnconfinedWidth = 300
        s.CrossSection.RectangularXS.UnconfinedDepth = 500
        For x As Integer = -100 To 100 Step 100
            s.Rebar.Rebar.Add(New Double() {x, -200, 500})
            s.Rebar.Rebar.Add(New Double() {x, 200, 200})
        Next
        s.Length = 4
        s.MPhi.PlasticHingeLength = 0.25
        Return s
    End Function

    Private Shared Function Ctl(ByVal f As System.Windows.Forms.Form, ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Types into a box and leaves it, as the user does.</summary>
    Private Shared Sub Enter(ByVal f As System.Windows.Forms.Form, ByVal name As String, ByVal text As String)
        Dim box As System.Windows.Forms.Control = Ctl(f, name)
        box.Text = text
        GetType(System.Windows.Forms.Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' What Shift+click does on each hinge's curve: yield at the knee (first point at 90 % of the
    ''' peak moment) on both sides, then the hinge tree refresh that clears MRotIsDirty.
    ''' </summary>
    Private Shared Sub PickYieldPoints(ByVal f As frmRd, ByVal s As clsStructuralAnalysis)
        Dim pick As Reflection.MethodInfo = GetType(frmRd).GetMethod("MomentRotationHingeProperties", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each h As clsHingeProperty In s.HingeArray
            h.Lpl = s.MPhi.PlasticHingeLength
            h.ϕpos_y = Knee(h.MPhi_Positive)(3)
            pick.Invoke(f, New Object() {h, True})
            h.ϕneg_y = -Knee(h.MPhi_Negative)(3)
            pick.Invoke(f, New Object() {h, False})
        Next
        Dim args As Object() = {s.HingeArray, Ctl(f, "tvwMRot"), s.MRotIsDirty}
        GetType(frmRd).Assembly.GetType("WindowsApplication1.modTreeViewTools").GetMethod("PopulateMPRotTreeView").Invoke(Nothing, args)
        s.MRotIsDirty = args(2)
    End Sub

    Private Shared Function Knee(ByVal curve As ArrayList) As Double()
        Dim peak As Double = curve.Cast(Of Double()).Max(Function(r) r(2))
        Return curve.Cast(Of Double()).First(Function(r) r(2) >= 0.9 * peak)
    End Function

    ''' <summary>"Generate moment-curvature" for one or more axial loads, less its OK/Cancel box.</summary>
    Private Shared Sub GenerateMPhi(ByVal s As clsStructuralAnalysis)
        s.HingeArray.Clear()
        s.MPhi.MPhiAnalyses(s.CrossSection, s.Materials, s.Rebar.Rebar, s.EBFRP.EBFRP, Math.Max(s.MPhi.MinAxialLoad, s.MPhi.MaxAxialLoad), Math.Min(s.MPhi.MinAxialLoad, s.MPhi.MaxAxialLoad), s.MPhi.NumAxialLoadIncrements, s.HingeArray)
        s.MPhiIsDirty = False
        s.MRotIsDirty = True
        s.RdIsDirty = True
    End Sub

    <Fact> Public Sub MemberStepStoresSupportLoadLengthsAndAxialLoads()
        Dim s As New clsStructuralAnalysis
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        f.Show()
        Ctl(f, "cboSupportConditions").SelectedIndex = 1
        Ctl(f, "cboLoadType").SelectedIndex = 1
        Ctl(f, "rdoVariableAxialLoad").Checked = True
        Enter(f, "txtL", "4")
        Enter(f, "txtLpl", "250")
        Enter(f, "txtkrot", "50000000")
        Enter(f, "txtInitialAxialLoad", "0")
        Enter(f, "txtEndAxialLoad", "-400")
        Enter(f, "txtNumAxialIncrements", "2")
        Ctl(f, "OK_Button").PerformClick()
        Assert.True(Ctl(f, "panelMPhi").Visible)
        Assert.Equal(2, s.SupportType)
        Assert.Equal(2, s.LoadType)
        Assert.Equal(2, s.AnalysisType)
        Assert.Equal(4.0, s.Length)
        Assert.Equal(50000000.0, s.RotationalSpringStiffness)
        Assert.Equal(0.25, CDbl(s.MPhi.PlasticHingeLength))
        Assert.Equal(-400000.0, CDbl(s.MPhi.MaxAxialLoad))
        Assert.Equal(2.0, CDbl(s.MPhi.NumAxialLoadIncrements))
        f.Dispose()
    End Sub

    <Fact> Public Sub SectionStepGivesOneCurvePerLoadAndCopiesEach()
        Dim s As clsStructuralAnalysis = Beam()
        s.SupportType = 1 : s.LoadType = 1 : s.AnalysisType = 1
        s.MPhi.MinAxialLoad = 0 : s.MPhi.MaxAxialLoad = -400000 : s.MPhi.NumAxialLoadIncrements = 1
        GenerateMPhi(s)
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        f.Show()
        Ctl(f, "OK_Button").PerformClick()
        Ctl(f, "tabMain").SelectTab("tabpageSectionSummary")
        Ctl(f, "Button1").PerformClick()
        ' Update Section Summary: 50 slices 10 mm deep, then the two bar layers.
        Dim report As String = Ctl(f, "txtMPhi").Text
        Assert.Contains(vbLf & "-245.0" & vbTab, report)
        Assert.Contains(vbLf & "-200.0" & vbTab, report)
        Assert.Contains(vbLf & "200.0" & vbTab, report)
        Assert.Equal(New String() {"0.0 kN", "-400.0 kN"}, s.HingeArray.Select(Function(h) h.keyP).ToArray())
        ' Sagging capacity about As·fy·(d - a/2) = 1500·400·(450 - 39)/1000 kNm, hogging far less.
        Dim Mpos As Double = s.HingeArray(0).MPhi_Positive.Cast(Of Double()).Max(Function(r) r(2))
        Assert.InRange(Mpos, 0.95 * 246600, 1.05 * 246600)
        Assert.True(s.HingeArray(0).MPhi_Negative.Cast(Of Double()).Max(Function(r) r(2)) < 0.5 * Mpos)

        ' The graph (drawn on load) offers Copy data per curve; ZedGraph names its own item "copy".
        Dim g As ZedGraph.ZedGraphControl = Ctl(f, "gphMPhi")
        g.ContextMenuStrip.Show(g, New Drawing.Point(5, 5))
        Dim copy As System.Windows.Forms.ToolStripMenuItem = g.ContextMenuStrip.Items("copy_CSV_data")
        g.ContextMenuStrip.Close()
        Assert.Equal(2, copy.DropDownItems.Count)
        copy.DropDownItems(1).PerformClick()
        Dim lines() As String = System.Windows.Forms.Clipboard.GetText().Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(s.HingeArray(1).MPhi_Global.Count + 1, lines.Length)
        f.Dispose()
    End Sub

    <Fact> Public Sub HingeStepTurnsPickedPointsIntoHinges()
        Dim s As clsStructuralAnalysis = Beam()
        s.MPhi.MPhiAnalyses(s.CrossSection, s.Materials, s.Rebar.Rebar, s.EBFRP.EBFRP, 0, 0, 0, s.HingeArray)
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        PickYieldPoints(f, s)
        Assert.False(s.MRotIsDirty)
        Dim h As clsHingeProperty = s.HingeArray(0)
        Dim rows As List(Of Double()) = h.MPhi_Positive.Cast(Of Double()).ToList()
        Dim iy As Integer = rows.IndexOf(Knee(h.MPhi_Positive))
        ' EI is the secant to the yield point; the hinge runs from it to the last point.
        Assert.Equal(rows(iy)(2) / rows(iy)(3), h.EIPos, 3)
        Assert.Equal(rows.Count - iy, h.NPBH)
        Assert.Equal(0.0, h.PositiveHinge(0, 0))
        Assert.Equal((h.ϕpos_ult - h.ϕpos_y) * 0.25, h.PositiveHinge(h.NPBH - 1, 0), 12)
        ' Alt+click: an earlier ultimate point shortens the hinge.
        h.ϕpos_ult = rows(iy + 10)(3)
        GetType(frmRd).GetMethod("MomentRotationHingeProperties", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {h, True})
        Assert.Equal(11, h.NPBH)
        Assert.Equal(rows(iy + 10)(2), h.PositiveHinge(10, 1))
        f.Dispose()
    End Sub

    <Fact> Public Sub ResistanceStepRunsTheWizardToFinishWithTheJackCurve()
        Dim s As clsStructuralAnalysis = Beam()
        s.SupportType = 1 : s.LoadType = 2 : s.AnalysisType = 2
        s.MPhi.MinAxialLoad = 0 : s.MPhi.MaxAxialLoad = -400000 : s.MPhi.NumAxialLoadIncrements = 2
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        f.Show()
        Dim nextButton As System.Windows.Forms.Button = Ctl(f, "OK_Button")
        nextButton.PerformClick()
        GenerateMPhi(s)
        nextButton.PerformClick()
        PickYieldPoints(f, s)
        nextButton.PerformClick()
        Assert.True(Ctl(f, "panelRd").Visible)
        Dim rf As List(Of arrLoadDeformation) = s.BuiltInResistanceFunctions
        Assert.Equal(New String() {"Variable Axial Load - Hydraulic Jack", "0.0 kN", "-200.0 kN", "-400.0 kN"}, rf.Select(Function(r) r.keyP).ToArray())
        ' Uniform load on a simple span: inbound W = 8·My/L at first yield, with EIpos.
        Dim h As clsHingeProperty = s.HingeArray(0)
        Assert.InRange(rf(1).Ry_pos / (8 * h.PositiveHinge(0, 1) / 4 / 1000), 0.99, 1.01)
        ' The composite takes each point once and has one zero point.
        Dim jack As List(Of ptLoadDeformation) = rf(0).IncrementalResponse
        Assert.Equal(jack.Count, jack.Distinct().Count())
        Assert.Equal(1, jack.Where(Function(p) p.d = 0).Count())
        Assert.True(jack.Max(Function(p) p.d) > 0 And jack.Min(Function(p) p.d) < 0)
        nextButton.PerformClick()
        Assert.Equal(System.Windows.Forms.DialogResult.Cancel, f.DialogResult)
        Assert.Equal(4, s.BuiltInResistanceFunctions.Count)
    End Sub

    <Fact> Public Sub EachSupportAndLoadPutsTheInboundCurveOnThePositiveSide()
        Dim s As clsStructuralAnalysis = Beam()
        s.MPhi.MPhiAnalyses(s.CrossSection, s.Materials, s.Rebar.Rebar, s.EBFRP.EBFRP, 0, 0, 0, s.HingeArray)
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        PickYieldPoints(f, s)
        f.Dispose()
        Dim h As clsHingeProperty = s.HingeArray(0)
        Dim sb As New Text.StringBuilder
        Dim ss1 As New clsSS_MS_PL : ss1.GenerateResistanceFunctions(s.HingeArray, 4, sb)
        Dim ss2 As New clsSS2 : ss2.GenerateResistanceFunctions(s.HingeArray, 4, sb)
        Dim ff1 As New clsFF_MS_PL : ff1.GenerateResistanceFunctions(s.HingeArray, 4, 0, sb)
        Dim ff2 As New clsFF2 : ff2.GenerateResistanceFunctions(s.HingeArray, 4, 0, sb)
        ' The first inbound point (d > 0) is elastic: k·EIpos/L³ with k = 48, 384/5, 192, 384.
        Dim curves As arrLoadDeformation() = {ss1.ResistanceFunctions(0), ss2.ResistanceFunctions(0), ff1.ResistanceFunctions(0), ff2.ResistanceFunctions(0)}
        Dim k As Double() = {48, 384 / 5, 192, 384}
        For i As Integer = 0 To 3
            Dim pts As List(Of ptLoadDeformation) = curves(i).IncrementalResponse
            Dim zero As Integer = pts.FindIndex(Function(p) p.d = 0)
            Assert.InRange(pts(zero + 1).R / pts(zero + 1).d / (k(i) * h.EIPos / 64), 0.95, 1.05)
            Assert.True(pts(zero - 1).R < 0)
        Next
    End Sub

    <Fact> Public Sub ChangedHingesAloneMakeTheWizardAbort()
        Dim s As New clsStructuralAnalysis With {.MPhiIsDirty = False, .MRotIsDirty = True, .RdIsDirty = False}
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        f.Show()
        Ctl(f, "Cancel_Button").PerformClick()
        Assert.Equal(System.Windows.Forms.DialogResult.Abort, f.DialogResult)
    End Sub

    <Fact> Public Sub DefinedFRPShowsInTheMaterialSummary()
        Dim s As New clsStructuralAnalysis
        Dim frp As clsMaterials.clsFRPProperties = s.Materials.FRP
        frp.ElasticModulus = 200 : frp.DIF_ElasticModulus = 1 : frp.RuptureStress = 2800 : frp.DIF_RuptureStress = 1 : frp.DebondingStrain = 0.004
        frp.ssFRP = New frmFRPSS(frp).getFRPSS()
        Dim f As New frmRd(s, New System.Windows.Forms.ImageList)
        Assert.Equal("Linear elastic", Ctl(f, "lblFRPModel").Text)
        f.Dispose()
    End Sub
End Class
