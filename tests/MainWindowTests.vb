Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The main window's jobs, driven through frmSDOF's own handlers as a user's clicks and entries
''' call them. The window is not shown (its Load would read the test runner's command line).
''' </summary>
Public Class MainWindowTests
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Private Shared Sub Raise(f As frmSDOF, handler As String, Optional sender As Object = Nothing)
        Dim m As MethodInfo = GetType(frmSDOF).GetMethod(handler, Flags)
        m.Invoke(f, If(m.GetParameters.Length = 0, Nothing, New Object() {sender, Nothing}))
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As frmSDOF, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Graph(f As frmSDOF, name As String) As ZedGraph.GraphPane
        Return Ctl(Of ZedGraph.ZedGraphControl)(f, name).GraphPane
    End Function

    Private Shared Function Ys(c As ZedGraph.CurveItem) As Double()
        Return Enumerable.Range(0, c.Points.Count).Select(Function(i) c.Points(i).Y).ToArray
    End Function

    ''' <summary>Types into a box and leaves it.</summary>
    Private Shared Sub Enter(f As frmSDOF, box As String, text As String)
        Dim c As Control = Ctl(Of Control)(f, box)
        c.Text = text
        Raise(f, box & "_Leave", c)
    End Sub

    ''' <summary>
    ''' A new analysis: 500 kg on 1 m², elastic-plastic custom curve (100 kN at ±10 mm, typed out of
    ''' order), and a 200 kPa, 10 ms triangular pulse.
    ''' </summary>
    Private Shared Function NewWindow(Optional pulse As Boolean = True) As frmSDOF
        Dim f As New frmSDOF
        Raise(f, "ClearInputsForNewAnalysis")
        Enter(f, "txtMass", "500")
        Enter(f, "txtArea", "1")
        Enter(f, "txtDamping", "0")
        Ctl(Of ComboBox)(f, "cboLoadDeformationCurveType").SelectedIndex = 0
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        grd.Rows.Add("10", "100", "0.78")
        grd.Rows.Add("-100", "-100", "0.66")
        grd.Rows.Add("0", "0", "0.78")
        grd.Rows.Add("-10", "-100", "0.78")
        grd.Rows.Add("100", "100", "0.66")
        Raise(f, "grdRdkLM_RowLeave", grd)
        If Not pulse Then Return f
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 0
        Enter(f, "txtPeakPosPr", "200")
        Enter(f, "txtPosDuration", "10")
        Return f
    End Function

    Private Shared Sub Hysteresis(f As frmSDOF)
        Ctl(Of CheckBox)(f, "chkHystereticModel").Checked = True
        Enter(f, "txtPosYieldD", "10")
        Enter(f, "txtNegYieldD", "-10")
        Raise(f, "btnUnloadingK_Click")
    End Sub

    ''' <summary>Clicks a run button and lets the window's worker finish.</summary>
    Private Shared Sub Run(f As frmSDOF, button As String, worker As String)
        Raise(f, button)
        Dim w As System.ComponentModel.BackgroundWorker = CType(GetType(frmSDOF).GetField("_" & worker, Flags).GetValue(f), System.ComponentModel.BackgroundWorker)
        Dim until As Date = Date.Now.AddSeconds(120)
        While w.IsBusy And Date.Now < until
            Application.DoEvents()
        End While
        Application.DoEvents()
    End Sub

    Private Shared answer As Timer

    ''' <summary>
    ''' Answers the next Open/Save dialog with the path, as a user typing it and pressing the button.
    ''' Mono's file dialog is a form that holds its FileDialog in "owner" and the name box in
    ''' "fileNameComboBox".
    ''' </summary>
    Private Shared Sub AnswerFileDialog(path As String)
        If answer IsNot Nothing Then answer.Dispose()
        answer = New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim frm As Form = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(x) TypeOf x.GetType.GetField("owner", Flags)?.GetValue(x) Is FileDialog)
                                    If frm Is Nothing Then Return
                                    answer.Stop()
                                    Dim dlg As Object = frm.GetType.GetField("owner", Flags).GetValue(frm)
                                    CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dlg), ComboBox).Text = path
                                    frm.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                                End Sub
        answer.Start()
    End Sub

    Private Shared Function TempFile(ext As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath, "mainwindow" & Guid.NewGuid.ToString("N") & ext)
    End Function

    <Fact>
    Public Sub SavedAnalysisOpensWithItsInputsCurveAndResults()
        ' No pressure chosen: the member starts moving at 2 m/s.
        Dim f As frmSDOF = NewWindow(False)
        Enter(f, "txtInitialVelocity", "2")
        Run(f, "btnSDOF_Click", "My_SDOFBgWorker")
        Assert.InRange(f.objStructure.SDOF.Results.Max(Function(r) r(1)), 10, 100)
        Dim path As String = TempFile(".sdof")
        AnswerFileDialog(path)
        Raise(f, "SaveAsToolStripMenuItem_Click")
        Dim f2 As New frmSDOF
        Raise(f2, "ClearInputsForNewAnalysis")
        AnswerFileDialog(path)
        Raise(f2, "OpenToolStripMenuItem_Click")
        IO.File.Delete(path)
        Assert.Equal("500", Ctl(Of TextBox)(f2, "txtMass").Text)
        Assert.Equal("2", Ctl(Of TextBox)(f2, "txtInitialVelocity").Text)
        Assert.Equal(6, Ctl(Of DataGridView)(f2, "grdRdkLM").Rows.Count)
        ' The opened custom curve is drawn (the type used to be set before the grid was filled).
        Assert.Equal(5, Graph(f2, "gphRdkLM").CurveList("Resistance").Points.Count)
        Assert.Equal(f.objStructure.SDOF.Results.Count, f2.objStructure.SDOF.Results.Count)
        Assert.Equal(1, Graph(f2, "gphSDOF").CurveList.Count)
    End Sub

    <Fact>
    Public Sub NewAnalysisStartsWithoutTheLastPressure()
        Dim f As frmSDOF = NewWindow()
        Hysteresis(f)
        Raise(f, "ClearInputsForNewAnalysis")
        Assert.Equal(-1, f.objStructure.SDOF.Properties.PrType)
        Assert.Null(f.objStructure.SDOF.Properties.TriangularPr)
        Assert.Equal(0, Graph(f, "gphPr").CurveList.Count)
    End Sub

    <Fact>
    Public Sub GeneralInformationIsKeptWithTheAnalysis()
        Dim f As New frmSDOF
        Raise(f, "ClearInputsForNewAnalysis")
        Enter(f, "txtAnalysisTitle", "Wall W1")
        Enter(f, "txtAuthor", "QA")
        Enter(f, "txtComments", "Two lines" & vbCrLf & "of notes")
        Ctl(Of DateTimePicker)(f, "dateMain").Value = New Date(2020, 5, 4)
        Raise(f, "dateMain_Leave")
        With f.objStructure
            Assert.Equal("Wall W1", .Title)
            Assert.Equal("QA", .Analyst)
            Assert.Equal("Two lines" & vbCrLf & "of notes", .Comments)
            Assert.Equal(New Date(2020, 5, 4), .AnalysisDate.Date)
        End With
    End Sub

    <Fact>
    Public Sub StructurePropertiesRejectTextAndNegatives()
        Dim f As frmSDOF = NewWindow()
        Enter(f, "txtMass", "abc")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtMass").Text)
        Enter(f, "txtArea", "-2")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtArea").Text)
        Assert.Equal(500, f.objStructure.SDOF.Properties.Mass)
        Assert.Equal(1, f.objStructure.SDOF.Properties.Area)
    End Sub

    <Fact>
    Public Sub CustomCurveIsSortedDrawnAndSurvivesABlankCell()
        Dim f As frmSDOF = NewWindow()
        Assert.Equal(New Double() {-100, -10, 0, 10, 100}, f.objStructure.CustomResistancefunction.Rd_kLM.Select(Function(p) p.δ).ToArray)
        Assert.Equal(New Double() {-100, -100, 0, 100, 100}, Ys(Graph(f, "gphRdkLM").CurveList("Resistance")))
        ' A cell emptied while typing holds "" and no longer stops the window.
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        grd.Rows.Add("50", "100", "")
        Raise(f, "grdRdkLM_RowLeave", grd)
        Assert.Equal(0, f.objStructure.CustomResistancefunction.Rd_kLM(4).kLM)
    End Sub

    <Fact>
    Public Sub PastedCurveIsSorted()
        Dim f As frmSDOF = NewWindow()
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        Clipboard.SetText("5" & vbTab & "50" & vbTab & "0.7" & vbCrLf & "-5" & vbTab & "-50" & vbTab & "0.7" & vbCrLf & "0" & vbTab & "0" & vbTab & "0.7")
        ' The menu's source control is set by right-clicking the grid (Mono's field).
        GetType(ContextMenuStrip).GetField("source_control", Flags).SetValue(grd.ContextMenuStrip, grd)
        Raise(f, "PasteToolStripMenuItem_Click", grd.ContextMenuStrip.Items("PasteToolStripMenuItem"))
        Assert.Equal(New Double() {-5, 0, 5}, f.objStructure.CustomResistancefunction.Rd_kLM.Select(Function(p) p.δ).ToArray)
        Assert.Equal("-50", grd.Rows(0).Cells(1).Value.ToString)
    End Sub

    <Fact>
    Public Sub BuiltInCurveSelectionCanBeCleared()
        Dim f As frmSDOF = NewWindow()
        f.objStructure.BuiltInResistanceFunctions.Add(New arrLoadDeformation With {.keyP = "P = 0 kN", .δy_pos = 12, .δy_neg = -12, .Ry_pos = 90, .Ry_neg = -90, .unloadingstiffness = 7.5,
            .ResistanceFunction = New Double(,) {{-100, -90, 0.66}, {-12, -90, 0.78}, {0, 0, 0.78}, {12, 90, 0.78}, {100, 90, 0.66}, {0, 0, 0}}})
        Ctl(Of ComboBox)(f, "cboLoadDeformationCurveType").SelectedIndex = 1
        Dim lst As ListBox = Ctl(Of ListBox)(f, "lstRd")
        lst.SelectedIndex = 0
        Assert.Equal("12.00", Ctl(Of TextBox)(f, "txtPosYieldD").Text)
        Assert.Equal(5, Graph(f, "gphRdkLM").CurveList("Resistance").Points.Count)
        ' The structural analysis module's Abort path clears the selection this way.
        lst.SelectedIndex = -1
        Assert.Equal(-1, f.objStructure.lstRdSelectedIndex)
        Assert.Equal(0, Graph(f, "gphRdkLM").CurveList("Resistance").Points.Count)
    End Sub

    <Fact>
    Public Sub HystereticModelWithAccumulatedDamageStartsFromTheResidual()
        Dim f As frmSDOF = NewWindow()
        Hysteresis(f)
        Assert.Equal("10", Ctl(Of TextBox)(f, "txtUnloadingStiffness").Text)
        Assert.Equal(100, f.objStructure.CustomResistancefunction.Ry_pos)
        Enter(f, "txtNegYieldD", "4")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtNegYieldD").Text)
        Assert.Equal(-10, f.objStructure.CustomResistancefunction.δy_neg)
        Ctl(Of CheckBox)(f, "chkAccumulatedDamage").Checked = True
        Enter(f, "txtResidualDisplacement", "5")
        Enter(f, "txtPrevMaxInboundDisplacement", "15")
        Enter(f, "txtPrevMaxReboundDisplacement", "-10")
        Run(f, "btnSDOF_Click", "My_SDOFBgWorker")
        Assert.Equal(5, f.objStructure.SDOF.Results(0)(1))
    End Sub

    <Fact>
    Public Sub ChargeWeightAndStandOffGiveTheBlastLoad()
        Dim f As frmSDOF = NewWindow()
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 1
        Enter(f, "txtStandoff", "-4")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtStandoff").Text)
        Enter(f, "txtTNTMass", "8")
        Enter(f, "txtStandoff", "4")
        ' 4 m from 8 kg: Z = 4 / 8^(1/3) = 2.
        Assert.Equal("2.00", Ctl(Of Label)(f, "lblZ").Text)
        Assert.True(Val(Ctl(Of Label)(f, "lblPosPr").Text.Replace(",", "")) > 0)
        Assert.Equal(31, Graph(f, "gphPr").CurveList("Applied Pressure").Points.Count)
        ' A custom time-history is drawn from its grid, a blank cell read as zero.
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 2
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdCustomPr")
        grd.Rows.Add("0", "300") : grd.Rows.Add("5", "") : grd.Rows.Add("10", "0")
        Raise(f, "grdCustomPr_CellEndEdit", grd)
        Assert.Equal(New Double() {300, 0, 0}, Ys(Graph(f, "gphPr").CurveList("Applied Pressure")))
    End Sub

    <Fact>
    Public Sub SdofRunPlotsTheHistoryAndLoopAndClears()
        Dim f As frmSDOF = NewWindow()
        Run(f, "btnSDOF_Click", "My_SDOFBgWorker")
        Dim status As ToolStripItem = Ctl(Of StatusStrip)(f, "stsMain").Items("tslblStatus")
        Assert.StartsWith("Analysis successfully completed", status.Text)
        ' Impulse 1000 N·s on 500 kg x 0.78: past yield (10 mm), short of the 100 mm end.
        Dim peak As Double = f.objStructure.SDOF.Results.Max(Function(r) r(1))
        Assert.InRange(peak, 12, 25)
        Assert.Equal(f.objStructure.SDOF.Results.Count, Graph(f, "gphSDOF").CurveList("SDOF Displacement").Points.Count)
        Assert.True(Graph(f, "gphRdkLM").CurveList("Hysteretic Loop").Points.Count > 100)
        Raise(f, "ClearResultsToolStripMenuItem_Click")
        Assert.Equal(0, f.objStructure.SDOF.Results.Count)
        Assert.Equal(0, Graph(f, "gphSDOF").CurveList.Count)
    End Sub

    <Fact>
    Public Sub PIDiagramRunsForEachTarget()
        Dim f As frmSDOF = NewWindow()
        Hysteresis(f)
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("20")
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("40")
        Run(f, "btnRunPI_Click", "My_PIBgWorker")
        Assert.Equal(2, Graph(f, "gphPI").CurveList.Count)
        Dim pi As List(Of Double()) = f.objStructure.PI.PI_Results(0).PI
        Assert.Equal(18, pi.Count)
        ' 20 mm is ductility 2. Long pulses: P = Ru (1 - 1/(2μ)) / A = 75 kPa. Short pulses:
        ' I = √(2 M kLM Ru (δm - δy/2)) / A = √(2 x 500 x 0.78 x 100000 x 0.015) ≈ 1082 kPa-ms.
        Assert.InRange(pi.Last()(1), 70, 80)
        Assert.InRange(pi.First()(0), 950, 1200)
    End Sub

    <Fact>
    Public Sub ExportsAndCopiesWriteTheResults()
        Dim f As frmSDOF = NewWindow()
        ' Free vibration (no pressure): the pressure column stays empty and the loop stays under
        ' its headers.
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 3
        Enter(f, "txtInitialVelocity", "2")
        Run(f, "btnSDOF_Click", "My_SDOFBgWorker")
        Dim path As String = TempFile(".csv")
        AnswerFileDialog(path)
        Raise(f, "ExportSDOFToolStripMenuItem_Click")
        Dim lines() As String = IO.File.ReadAllLines(path)
        Assert.Equal("t (ms), dSDOF (mm), dexp (mm), Pr (kPa), d (mm), R (kN)", lines(6))
        Dim row() As String = lines(8).Split(","c)
        Assert.Equal(6, row.Length)
        Assert.Equal("", row(3))
        Assert.Equal(f.objStructure.SDOF.HystereticLoop(1)(1).ToString, row(5))

        Hysteresis(f)
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("20")
        Run(f, "btnRunPI_Click", "My_PIBgWorker")
        IO.File.Delete(path)
        AnswerFileDialog(path)
        Raise(f, "ExportCSVToolStripMenuItem_Click")
        lines = IO.File.ReadAllLines(path)
        IO.File.Delete(path)
        Assert.Equal("d:=20 mm, ,", lines(6))
        Assert.Equal(18, lines.Length - 8)

        Raise(f, "CopyPlotDataToClipboardRd", New ToolStripMenuItem With {.Tag = 0})
        Assert.Contains("-100" & vbTab & "-100", Clipboard.GetText)
        Raise(f, "CopyPlotDataToClipboardPI", New ToolStripMenuItem With {.Tag = 0})
        Assert.StartsWith("δ:=20.0 mm", Clipboard.GetText)
    End Sub
End Class
