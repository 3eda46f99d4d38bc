Imports System.Windows.Forms

''' <summary>
''' The hinge-based resistance workbench and the arching action calculator, opened from the main
''' window's Tools menu.
''' </summary>
Public Class WorkbenchTests
    Inherits WindowTests

    ' Three hinge points (rotation rad, moment Nm) and EI in Nm², as typed into the hinge grids.
    Private ReadOnly Pts(,) As Double = {{0, 20000}, {0.02, 24000}, {0.05, 25000}}
    Private Const EI As Double = 259799.0601

    Private Shared Function Workbench(f As frmSDOF) As frmCustomResistanceCurve
        Item(f, "HingeWorkbenchToolStripMenuItem").PerformClick()
        Return Application.OpenForms.OfType(Of frmCustomResistanceCurve).Single
    End Function

    ''' <summary>The tree's Add: one hinge typed into the hinge dialog.</summary>
    Private Sub AddHinge(w As frmCustomResistanceCurve, kN As Double)
        WhileOpen(Of frmAddEditHinge)(Sub() Item(w, "ToolStripMenuItem1").PerformClick(),
            Sub(dlg)
                Ctl(Of TextBox)(dlg, "txtAxialLoad").Text = kN.ToString
                Ctl(Of TextBox)(dlg, "txtEIPos").Text = EI.ToString
                Ctl(Of TextBox)(dlg, "txtEIneg").Text = EI.ToString
                For i As Integer = 0 To 2
                    Ctl(Of DataGridView)(dlg, "grdPositiveHinge").Rows.Add(Pts(i, 0), Pts(i, 1))
                    Ctl(Of DataGridView)(dlg, "grdNegativeHinge").Rows.Add(Pts(i, 0), Pts(i, 1))
                Next
                Click(dlg, "OK_Button")
            End Sub)
    End Sub

    Private Shared Function Nodes(w As Form) As TreeNodeCollection
        Return Ctl(Of TreeView)(w, "tvwMain").Nodes(0).Nodes
    End Function

    Private Shared Sub ClickNode(node As TreeNode)
        Raise(node.TreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, node.Bounds.X + 5, node.Bounds.Y + 5))
    End Sub

    ''' <summary>
    ''' Fixed-fixed UDL at L = 2.232 m (the box's value, never left) and krot 0 for the checked
    ''' hinges, the jack curve first. By hand: elastic slope 384·EI/L³; the ends yield at
    ''' W = 12·My/L; the mechanism load 8·(Mend + Mmid)/L lies between the hinges' first and last
    ''' moments, 8·(25000 + 20000)/L and 8·(25000 + 25000)/L.
    ''' </summary>
    <Fact>
    Public Sub BatchCurvesUseTheShownLengthAndTheCheckedHinges()
        Dim w As frmCustomResistanceCurve = Workbench(MainWindow())
        AddHinge(w, 0) : AddHinge(w, 100) : AddHinge(w, 200)
        Assert.Equal({"0 kN", "100 kN", "200 kN"}, Nodes(w).Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        ' Edit opens the hinge with its points drawn on both graphs.
        Ctl(Of TreeView)(w, "tvwMain").SelectedNode = Nodes(w)(1)
        WhileOpen(Of frmAddEditHinge)(Sub() Item(w, "ToolStripMenuItem2").PerformClick(),
            Sub(dlg)
                Assert.Equal(Me.Pts(2, 1), Ys(Graph(dlg, "gphPositiveHinge").CurveList("Positive Bending Hinge")).Last)
                Assert.Equal(3, Graph(dlg, "gphNegativeHinge").CurveList("Negative Bending Hinge").Points.Count)
                Click(dlg, "Cancel_Button")
            End Sub)
        Nodes(w)(0).Checked = True
        Nodes(w)(2).Checked = True
        Ctl(Of CheckBox)(w, "chkVariableAxialLoadHydraulicJack").Checked = True
        Click(w, "Button8")
        Dim rf As List(Of arrLoadDeformation) = w.objStructure.BuiltInResistanceFunctions
        Assert.Equal({"Variable Axial Load - Hydraulic Jack", "0 kN", "200 kN"}, rf.Select(Function(r) r.keyP).ToArray())
        Assert.Equal(3, Graph(w, "gphRd").CurveList.Count)
        Dim pts As List(Of ptLoadDeformation) = rf(2).IncrementalResponse
        Dim yield As ptLoadDeformation = pts(pts.FindIndex(Function(p) p.d = 0) + 1)
        Assert.Equal(1, yield.R / yield.d / (384 * EI / 2.232 ^ 3), 3)
        Assert.Equal(1, yield.R / (12 * 20000 / 2.232), 3)
        Assert.InRange(pts.Max(Function(p) p.R), 8 * 45000 / 2.232, 8 * 50000 / 2.232)
        Assert.Equal(-pts.Max(Function(p) p.R), pts.Min(Function(p) p.R), 6)
    End Sub

    ''' <summary>
    ''' The workbench's fixed-fixed beam with end springs krot: elastic slope W/δ with
    ''' δ = W·L³/EI·(5/384 - c/96), c = 1 / (1 + 2·EI/(krot·L)) (end moments W·L/12·c); the peak
    ''' under the mechanism load 8·(25000 + 25000)/L.
    ''' </summary>
    <Fact>
    Public Sub FixedFixedAnalysisDrawsTheCurve()
        Dim w As frmCustomResistanceCurve = Workbench(MainWindow())
        Click(w, "Button2")
        Dim f As frmFF = Application.OpenForms.OfType(Of frmFF).Single
        Ctl(Of TextBox)(f, "txtL").Text = "2.232"
        Ctl(Of TextBox)(f, "txtkrot").Text = "903000"
        Ctl(Of TextBox)(f, "txtEIPos").Text = EI.ToString
        Dim grid As DataGridView = Ctl(Of DataGridView)(f, "grdPositiveHinge")
        For i As Integer = 0 To 2
            grid.Rows.Add(Pts(i, 0), Pts(i, 1))
        Next
        Click(f, "btnAnalyze")
        Dim plotted As ZedGraph.CurveItem = Graph(f, "gphRd").CurveList(0)
        Dim c As Double = 1 / (1 + 2 * EI / (903000 * 2.232))
        Dim k As Double = EI / 2.232 ^ 3 / (5 / 384 - c / 96) / 1000000.0
        Dim first As Integer = Enumerable.Range(0, plotted.Points.Count).First(Function(i) plotted.Points(i).X > 1)
        Assert.Equal(1, plotted.Points(first).Y / plotted.Points(first).X / k, 3)
        Assert.InRange(Ys(plotted).Max, 8 * 45 / 2.232, 8 * 50 / 2.232)
    End Sub

    ''' <summary>
    ''' A simply supported batch curve's increments copied with "Copy end rotation and shortening" and pasted into
    ''' the arching calculator (f'c 38.2 MPa, ksup 100 kN/mm, L 5.5 m): each analysed increment
    ''' balances the arch force with the support, Farch = Fsup = ksup·Δld, and adds
    ''' Parch = 4·March/L to Pflex.
    ''' </summary>
    <Fact>
    Public Sub CopiedIncrementsPasteIntoTheArchingCalculator()
        Dim f As frmSDOF = MainWindow()
        Dim w As frmCustomResistanceCurve = Workbench(f)
        AddHinge(w, 0)
        Nodes(w)(0).Checked = True
        Click(w, "Button7")
        ClickNode(Nodes(w)(0))
        Using New Boxes("OK")
            Click(w, "Button6")
        End Using
        Dim increments As List(Of ptLoadDeformation) = w.objStructure.BuiltInResistanceFunctions(0).IncrementalResponse
        Item(f, "ArchingActionToolStripMenuItem").PerformClick()
        Dim a As frmArchingAction = Application.OpenForms.OfType(Of frmArchingAction).Single
        Dim grd As DataGridView = Ctl(Of DataGridView)(a, "grdArchingAnalysis")
        grd.ContextMenuStrip.Items("PasteToolStripMenuItem").PerformClick()
        Click(a, "Button1")
        ' The concrete curve shown is the normalised one scaled to the box's f'c.
        Assert.Equal("38.2", Ctl(Of DataGridView)(a, "grdConcreteSS").Rows(10).Cells(1).Value)
        Dim cell = Function(r As Integer, col As Integer) Val(grd.Rows(r).Cells(col).Value)
        Assert.Equal(increments.Count, grd.Rows.Count - 1)
        Dim analysed As Integer = 0
        For r As Integer = 0 To increments.Count - 1
            Assert.Equal(increments(r).d * 1000, cell(r, 0), 6)
            Assert.Equal(increments(r).MemberResponse(0, 2), cell(r, 4), 9)
            If cell(r, 9) = 0 Then Continue For
            analysed += 1
            Assert.InRange(cell(r, 9) / cell(r, 10), 0.9999, 1.0001)
            Assert.Equal(100 * cell(r, 5), cell(r, 10), 6)
            Assert.Equal(cell(r, 1) + Math.Sign(cell(r, 1)) * 4 * cell(r, 13) / 5.5, cell(r, 15), 6)
        Next
        Assert.True(analysed > 3)
        ' A run whose first increment reaches the bearing limit (t 50 mm) keeps nothing of the last.
        Enter(a, "txtT", "50")
        Click(a, "Button1")
        Assert.True(Enumerable.Range(0, increments.Count).All(Function(r) cell(r, 6) = 0 And cell(r, 9) = 0))
    End Sub

    <Fact>
    Public Sub AutomatedEIPickerDrawsBothStiffnessLines()
        Dim w As frmCustomResistanceCurve = Workbench(MainWindow())
        AddHinge(w, 0) : AddHinge(w, 100)
        Dim curves As ZedGraph.CurveList = Nothing
        WhileOpen(Of frmAutomatedEI)(Sub() Click(w, "Button10"),
            Sub(dlg)
                ClickNode(Nodes(dlg)(1))
                curves = Graph(dlg, "gphMPhi").CurveList
                dlg.Close()
            End Sub)
        ' From the origin to 1.25 x 20000 Nm, one line each way at the slope EI.
        Assert.Equal(25000 / EI, curves("EIneg").Points(1).X, 9)
        Assert.Equal(-25000 / EI, curves("EIpos").Points(1).X, 9)
    End Sub
End Class
