Public Class WorkbenchTests
    ' Three hinge points (rotation rad, moment Nm) and EI in Nm2, as typed into the hinge grids.
    Private ReadOnly Pts(,) As Double = {{0, 20000}, {0.02, 24000}, {0.05, 25000}}
    Private Const EI As Double = 259799.0601

    Private Function Hinge(kN As Double) As clsHingeProperty
        Return New clsHingeProperty With {.keyP = kN & " kN", .P = kN * 1000, .EIPos = EI, .EINeg = EI,
            .PositiveHinge = Pts, .NegativeHinge = Pts, .NPBH = 3, .NNBH = 3}
    End Function

    Private Function Ctl(f As Windows.Forms.Form, name As String) As Windows.Forms.Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Function Curve(f As Windows.Forms.Form, graph As String, i As Integer) As ZedGraph.CurveItem
        Return DirectCast(Ctl(f, graph), ZedGraph.ZedGraphControl).GraphPane.CurveList(i)
    End Function

    <Fact>
    Public Sub WorkbenchBatchCurvesUseTheShownLengthAndTheCheckedHinges()
        Dim f As New frmCustomResistanceCurve With {.objStructure = New clsStructuralAnalysis}
        f.objStructure.HingeArray.AddRange({Hinge(0), Hinge(100), Hinge(200)})
        f.Show()
        Dim nodes As Windows.Forms.TreeNodeCollection = DirectCast(Ctl(f, "tvwMain"), Windows.Forms.TreeView).Nodes(0).Nodes
        nodes(0).Checked = True
        nodes(2).Checked = True
        DirectCast(Ctl(f, "chkVariableAxialLoadHydraulicJack"), Windows.Forms.CheckBox).Checked = True
        DirectCast(Ctl(f, "Button8"), Windows.Forms.Button).PerformClick()
        ' Fixed-fixed UDL at L = 2.232 m (the box's value, never left) and krot 0: the jack curve
        ' first, then the checked hinges in tree order.
        Dim ff As New clsFF2
        ff.GenerateResistanceFunctions(New List(Of clsHingeProperty) From {Hinge(0), Hinge(200)}, 2.232, 0, New Text.StringBuilder)
        Dim rf = f.objStructure.BuiltInResistanceFunctions
        Assert.Equal({"Variable Axial Load - Hydraulic Jack", "0 kN", "200 kN"}, rf.Select(Function(r) r.keyP).ToArray())
        Assert.Equal(ff.ResistanceFunctions(1).ResistanceFunction, rf(2).ResistanceFunction)
        Assert.Equal(3, DirectCast(Ctl(f, "gphRd"), ZedGraph.ZedGraphControl).GraphPane.CurveList.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub FixedFixedFormPlotsClsFF2sCurve()
        Dim f As New frmFF
        f.Show()
        Ctl(f, "txtL").Text = "2.232"
        Ctl(f, "txtkrot").Text = "903000"
        Ctl(f, "txtEIPos").Text = EI.ToString
        Dim grid As Windows.Forms.DataGridView = Ctl(f, "grdPositiveHinge")
        For i As Integer = 0 To 2
            grid.Rows.Add(Pts(i, 0), Pts(i, 1))
        Next
        DirectCast(Ctl(f, "btnAnalyze"), Windows.Forms.Button).PerformClick()
        Dim expected As New List(Of ptLoadDeformation)
        Dim copy(,) As Double = {{0, 20000, 0}, {0.02, 24000, 0}, {0.05, 25000, 0}}
        Call New clsFF2().GenerateResistanceFunciton(2.232, 1.116, 903000, copy, 3, EI, copy, 3, EI, expected, New Text.StringBuilder)
        Dim plotted As ZedGraph.CurveItem = Curve(f, "gphRd", 0)
        Dim kLM As ZedGraph.CurveItem = Curve(f, "gphRd", 1)
        Assert.True(expected.Count > 3)
        Assert.Equal(expected.Count, plotted.Points.Count)
        For i As Integer = 0 To expected.Count - 1
            Assert.Equal(expected(i).d * 1000, plotted.Points(i).X, 9)
            Assert.Equal(expected(i).R * 0.001, plotted.Points(i).Y, 9)
            Assert.Equal(expected(i).kLM, kLM.Points(i).Y, 9)
        Next
    End Sub

    <Fact>
    Public Sub AutomatedEIPickerDrawsBothStiffnessLines()
        Dim f As New frmAutomatedEI(New List(Of clsHingeProperty) From {Hinge(0), Hinge(100)}, New Windows.Forms.ImageList)
        f.Show()
        Dim tree As Windows.Forms.TreeView = Ctl(f, "tvwMain")
        tree.SelectedNode = tree.Nodes(0).Nodes(1)
        GetType(frmAutomatedEI).GetMethod("PlotHingeData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {1})
        Dim curves As ZedGraph.CurveList = DirectCast(Ctl(f, "gphMPhi"), ZedGraph.ZedGraphControl).GraphPane.CurveList
        ' From the origin to 1.25 x 20000 Nm, one line each way at the slope EI.
        Assert.Equal(25000 / EI, curves("EIneg").Points(1).X, 9)
        Assert.Equal(-25000 / EI, curves("EIpos").Points(1).X, 9)
        f.Close()
    End Sub

    <Fact>
    Public Sub ArchingUsesTheShownConcreteStrengthAndBalancesTheSupport()
        Dim f As New frmArchingAction
        f.Show()
        Dim field = Function(name As String) GetType(frmArchingAction).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        ' The curve analysed is the normalised one scaled to the box's 38.2 MPa, every row of it.
        Dim strain() As Double = {0, 0.0002, 0.0004, 0.0006, 0.0008, 0.001, 0.0012, 0.0014, 0.0016, 0.0018, 0.002, 0.0035, 0.01, 0.82}
        Dim stress() As Double = {0, 0.19, 0.36, 0.51, 0.64, 0.75, 0.84, 0.91, 0.96, 0.99, 1, 0.85, 0.2, 0.2}
        Dim ss(13, 1) As Double
        For i As Integer = 0 To 13
            ss(i, 0) = strain(i)
            ss(i, 1) = stress(i) * 38.2
        Next
        Assert.Equal(ss, DirectCast(field("ConcreteSS"), Double(,)))
        Dim pts As List(Of clsArchingPoint) = field("ArchingArray")
        pts.Add(New clsArchingPoint With {.dmid = 40, .Pflex = 50, .kLM = 0.66, .Δps = 0.0005, .θend = 0.02})
        DirectCast(Ctl(f, "Button1"), Windows.Forms.Button).PerformClick()
        Dim p As clsArchingPoint = pts(0)
        ' The secant search ends with the arch force equal to ksup (100 kN/mm) times the movement.
        Assert.True(p.Farch > 0)
        Assert.Equal(100 * p.Δld, p.Farch, 1)
        Assert.Equal(f.CalculateInternalArchForce(p.Δld, ss, 5.5, 250, 150, 0.0005, 0.02)(0), p.Farch, 6)
        ' Parch = 4 x March / 5.5 with the Pflex sign, added to Pflex.
        Assert.Equal(50 + 4 * p.March / 5.5, p.Ptotal, 9)
        f.Close()
    End Sub
End Class
