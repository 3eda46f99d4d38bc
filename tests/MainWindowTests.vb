Imports System.Windows.Forms

''' <summary>
''' The main window's jobs, driven through its boxes, grids, menu items and graph menus as a user
''' works them (helpers in Ui).
''' </summary>
Public Class MainWindowTests
    Inherits WindowTests

    ''' <summary>
    ''' The GUID in "N" format (32 hex digits, no hyphens) keeps names from colliding across runs.
    ''' Only a path is made; no file is created.
    ''' </summary>
    Private Shared Function TempFile(ext As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath, "mainwindow" & Guid.NewGuid.ToString("N") & ext)
    End Function

    <Fact>
    Public Sub SavedAnalysisOpensWithItsInputsCurveAndResults()
        ' No pressure chosen: the member starts moving at 2 m/s.
        Dim f As frmSDOF = NewAnalysis(False)
        Enter(f, "txtAnalysisTitle", "Wall W1")
        Enter(f, "txtInitialVelocity", "2")
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        ' Column 0 of each result row is time and column 1 is displacement, as the export header
        ' and the failure test bear out.
        Assert.InRange(f.objStructure.SDOF.Results.Max(Function(r) r(1)), 10, 100)
        Dim path As String = TempFile(".sdof")
        ' The dialog answer is set before the click so that the dialog Save As opens receives this
        ' path. Open below is answered the same way.
        AnswerFileDialog(path)
        Item(f, "SaveAsToolStripButton").PerformClick()
        ' Save writes to the file saved as, without asking.
        Enter(f, "txtAuthor", "QA")
        ' Save is clicked after the author changes, so "QA" in the reopened window proves Save
        ' wrote to the saved-as path.
        Item(f, "SaveToolStripButton1").PerformClick()
        Dim f2 As frmSDOF = MainWindow()
        AnswerFileDialog(path)
        Item(f2, "OpenToolStripButton1").PerformClick()
        ' The file is deleted before the asserts, so a failing assert never leaves it behind.
        IO.File.Delete(path)
        Assert.Equal("Wall W1", Ctl(Of TextBox)(f2, "txtAnalysisTitle").Text)
        Assert.Equal("QA", Ctl(Of TextBox)(f2, "txtAuthor").Text)
        ' Mass is never typed here, so "500" can only come from the file.
        Assert.Equal("500", Ctl(Of TextBox)(f2, "txtMass").Text)
        Assert.Equal("2", Ctl(Of TextBox)(f2, "txtInitialVelocity").Text)
        ' Five curve points plus the grid's new-row line give 6 rows.
        Assert.Equal(6, Ctl(Of DataGridView)(f2, "grdRdkLM").Rows.Count)
        Assert.Equal(5, Graph(f2, "gphRdkLM").CurveList("Resistance").Points.Count)
        Assert.Equal(f.objStructure.SDOF.Results.Count, f2.objStructure.SDOF.Results.Count)
        Assert.Equal(1, Graph(f2, "gphSDOF").CurveList.Count)
    End Sub

    <Fact>
    Public Sub NewAnalysisStartsWithoutTheLastPressure()
        Dim f As frmSDOF = NewAnalysis()
        Hysteresis(f)
        Using boxes As New Boxes("Yes")
            Item(f, "NewToolStripButton1").PerformClick()
        End Using
        ' The analysis had a pressure set before New was answered Yes. A PrType of -1, a null
        ' TriangularPr and an empty pressure graph show that none of it was kept.
        Assert.Equal(-1, f.objStructure.SDOF.Properties.PrType)
        Assert.Null(f.objStructure.SDOF.Properties.TriangularPr)
        Assert.Equal(0, Graph(f, "gphPr").CurveList.Count)
    End Sub

    <Fact>
    Public Sub StructurePropertiesRejectTextAndNegatives()
        Dim f As frmSDOF = NewAnalysis()
        Enter(f, "txtMass", "abc")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtMass").Text)
        Enter(f, "txtArea", "-2")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtArea").Text)
        ' Both rejected entries blank their box, and the model keeps its earlier mass of 500 and
        ' area of 1.
        Assert.Equal(500, f.objStructure.SDOF.Properties.Mass)
        Assert.Equal(1, f.objStructure.SDOF.Properties.Area)
    End Sub

    <Fact>
    Public Sub CustomCurveIsSortedDrawnAndSurvivesABlankCell()
        Dim f As frmSDOF = NewAnalysis()
        Assert.Equal(New Double() {-100, -10, 0, 10, 100}, f.objStructure.CustomResistancefunction.Rd_kLM.Select(Function(p) p.δ).ToArray)
        ' Resistance is flat at ±100 beyond ±10, so its δ list and Y list differ only at the ends.
        Assert.Equal(New Double() {-100, -100, 0, 100, 100}, Ys(Graph(f, "gphRdkLM").CurveList("Resistance")))
        ' A cell emptied while typing holds "".
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        ' Rows.Add puts this row before the new-row line. Once sorted by δ, 50 falls between 10
        ' and 100: -100, -10, 0, 10, 50, 100 places it at index 4, and its blank kLM reads as 0.
        grd.Rows.Add("50", "100", "")
        Raise(grd, "OnLeave", EventArgs.Empty)
        Assert.Equal(0, f.objStructure.CustomResistancefunction.Rd_kLM(4).kLM)
    End Sub

    <Fact>
    Public Sub PastedCurveIsSortedAndCopiesBack()
        Dim f As frmSDOF = NewAnalysis()
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        ' Three tab-separated rows in the order δ = 5, -5, 0. Only these three remain after the
        ' paste, so the paste replaces the default rows before sorting.
        Clipboard.SetText("5" & vbTab & "50" & vbTab & "0.7" & vbCrLf & "-5" & vbTab & "-50" & vbTab & "0.7" & vbCrLf & "0" & vbTab & "0" & vbTab & "0.7")
        GridMenu(grd)("PasteToolStripMenuItem").PerformClick()
        Assert.Equal(New Double() {-5, 0, 5}, f.objStructure.CustomResistancefunction.Rd_kLM.Select(Function(p) p.δ).ToArray)
        Assert.Equal("-50", grd.Rows(0).Cells(1).Value.ToString)
        ' Selected rows copied, the grid cleared and the copy pasted give the same rows back.
        grd.Rows(0).Selected = True : grd.Rows(2).Selected = True
        grd.ContextMenuStrip.Items("CopyToolStripMenuItem").PerformClick()
        grd.ContextMenuStrip.Items("ClearAllToolStripMenuItem").PerformClick()
        grd.ContextMenuStrip.Items("PasteToolStripMenuItem").PerformClick()
        Assert.Equal(New Double() {-5, 5}, f.objStructure.CustomResistancefunction.Rd_kLM.Select(Function(p) p.δ).ToArray)
        Assert.Equal("0.7", grd.Rows(1).Cells(2).Value.ToString)
    End Sub

    <Fact>
    Public Sub HystereticModelWithAccumulatedDamageStartsFromTheResidual()
        Dim f As frmSDOF = NewAnalysis()
        Hysteresis(f)
        ' The default curve yields at 100 at δ = 10, so the unloading stiffness is 100 / 10 = 10.
        Assert.Equal("10", Ctl(Of TextBox)(f, "txtUnloadingStiffness").Text)
        Assert.Equal(100, f.objStructure.CustomResistancefunction.Ry_pos)
        ' A positive value for the negative-side yield is blanked, and δy_neg stays at -10.
        Enter(f, "txtNegYieldD", "4")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtNegYieldD").Text)
        Assert.Equal(-10, f.objStructure.CustomResistancefunction.δy_neg)
        Ctl(Of CheckBox)(f, "chkAccumulatedDamage").Checked = True
        Enter(f, "txtResidualDisplacement", "5")
        Enter(f, "txtPrevMaxInboundDisplacement", "15")
        Enter(f, "txtPrevMaxReboundDisplacement", "-10")
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        ' With accumulated damage on, the first step's displacement is the residual 5, not zero.
        Assert.Equal(5, f.objStructure.SDOF.Results(0)(1))
    End Sub

    <Fact>
    Public Sub ChargeWeightAndStandOffGiveTheBlastLoad()
        Dim f As frmSDOF = NewAnalysis()
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 1
        ' A negative stand-off is blanked before any charge mass is entered.
        Enter(f, "txtStandoff", "-4")
        Assert.Equal("", Ctl(Of TextBox)(f, "txtStandoff").Text)
        Enter(f, "txtTNTMass", "8")
        Enter(f, "txtStandoff", "4")
        ' 4 m from 8 kg: Z = 4 / 8^(1/3) = 2.
        Assert.Equal("2.00", Ctl(Of Label)(f, "lblZ").Text)
        ' Kingery-Bulmash hemispherical surface burst, metric fits, at ln Z = 0.6931:
        ' ln Pr = 9.006 - 2.6893 lnZ - 0.6295 lnZ² + 0.1011 lnZ³ + 0.29255 lnZ⁴ + 0.13505 lnZ⁵ + 0.019736 lnZ⁶
        ' = 6.965, Pr = 1059 kPa; ln(ir / W^(1/3)) = 6.7853 - 1.3466 lnZ + 0.101 lnZ² - 0.01123 lnZ³
        ' = 5.897, ir = 364 kPa·ms/kg^(1/3), Ir = 364 · 8^(1/3) = 728 kPa·ms.
        Assert.InRange(CDbl(Ctl(Of Label)(f, "lblPosPr").Text), 1059 * 0.97, 1059 * 1.03)
        Assert.InRange(CDbl(Ctl(Of Label)(f, "lblPosIr").Text), 728 * 0.97, 728 * 1.03)
        Assert.Equal(31, Graph(f, "gphPr").CurveList("Applied Pressure").Points.Count)
        ' Beyond the positive phase's range (Z = 50) the warning names that range, 0.1 to 80 m.
        Enter(f, "txtStandoff", "100")
        ' 100 m from 8 kg gives Z = 100 / 2 = 50, outside the positive phase's range, so Z shows
        ' "NA".
        Assert.Equal("NA", Ctl(Of Label)(f, "lblZ").Text)
        Assert.Equal("Range for this TNT charge weight should be between 0.1 m and 80.0 m.", f.objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcBlastEffects(False).strWarnings)
        ' A custom time-history is drawn from its grid, a blank cell read as zero.
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 2
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdCustomPr")
        ' The middle row's blank pressure is read as 0, so the Y values are 300, 0, 0.
        grd.Rows.Add("0", "300") : grd.Rows.Add("5", "") : grd.Rows.Add("10", "0")
        ' The event names column 1, row 1, which is the cell left blank.
        Raise(grd, "OnCellEndEdit", New DataGridViewCellEventArgs(1, 1))
        Assert.Equal(New Double() {300, 0, 0}, Ys(Graph(f, "gphPr").CurveList("Applied Pressure")))
    End Sub

    <Fact>
    Public Sub SdofRunPlotsTheHistoryAndLoopAndClears()
        Dim f As frmSDOF = NewAnalysis()
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        Dim status As ToolStripItem = Ctl(Of StatusStrip)(f, "stsMain").Items("tslblStatus")
        Assert.StartsWith("Analysis successfully completed", status.Text)
        ' Impulse 1000 N·s on 500 kg x 0.78: past yield (10 mm), short of the 100 mm end.
        Dim peak As Double = f.objStructure.SDOF.Results.Max(Function(r) r(1))
        Assert.InRange(peak, 12, 25)
        Assert.Equal(f.objStructure.SDOF.Results.Count, Graph(f, "gphSDOF").CurveList("SDOF Displacement").Points.Count)
        Assert.True(Graph(f, "gphRdkLM").CurveList("Hysteretic Loop").Points.Count > 100)
        Item(f, "ClearResultsToolStripMenuItem").PerformClick()
        Assert.Equal(0, f.objStructure.SDOF.Results.Count)
        Assert.Equal(0, Graph(f, "gphSDOF").CurveList.Count)
        ' Stop leaves Run off until the stopped run has ended.
        Item(f, "RunSDOFToolStripMenuItem").PerformClick()
        Item(f, "SDOFStopToolStripMenuItem").PerformClick()
        Assert.False(Item(f, "RunSDOFToolStripMenuItem").Enabled)
        WaitFor(Function() Item(f, "RunSDOFToolStripMenuItem").Enabled)
        Assert.True(Item(f, "RunSDOFToolStripMenuItem").Enabled)
    End Sub

    <Fact>
    Public Sub SdofRunStopsAtTheMembersFailureWithItsBox()
        Dim f As frmSDOF = NewAnalysis(False)
        Enter(f, "txtMass", "1000")
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        ' The new-row line is skipped, so only the five curve points get kLM = 1.
        For Each row As DataGridViewRow In grd.Rows
            If Not row.IsNewRow Then row.Cells(2).Value = "1"
        Next
        Raise(grd, "OnLeave", EventArgs.Empty)
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 0
        Enter(f, "txtPeakPosPr", "1000")
        Enter(f, "txtPosDuration", "20")
        Using boxes As New Boxes("OK")
            Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
            ' The box reports the step that passed 100 mm (101 mm at 18 ms). That step is not kept
            ' in Results.
            Assert.Equal({"Structure failed on inbound (positive) thrust - maximum inbound displacement exceeded @ 101 mm at time 18 ms."}, boxes.Texts)
        End Using
        ' The last step kept is the one before the curve's end (100 mm) is passed.
        Dim results As List(Of Double()) = f.objStructure.SDOF.Results
        ' Steps of 0.1 ms from 0 to 17.8 give 17.8 / 0.1 + 1 = 179 rows.
        Assert.Equal(179, results.Count)
        Assert.Equal(17.8, results.Last()(0), 6)
        Assert.InRange(results.Last()(1), 99, 100)
        ' A run that ends at the member's failure still reports successful completion in the
        ' status bar.
        Assert.StartsWith("Analysis successfully completed", Ctl(Of StatusStrip)(f, "stsMain").Items("tslblStatus").Text)
    End Sub

    <Fact>
    Public Sub PIDiagramRunsForEachTarget()
        Dim f As frmSDOF = NewAnalysis()
        Hysteresis(f)
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("20")
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("40")
        Run(f, "RunPIToolStripMenuItem", "My_PIBgWorker")
        Assert.Equal(2, Graph(f, "gphPI").CurveList.Count)
        ' Each PI row holds impulse in column 0 and pressure in column 1. The curve runs from the
        ' impulse-controlled end (first row) to the pressure-controlled end (last row).
        Dim pi As List(Of Double()) = f.objStructure.PI.PI_Results(0).PI
        Assert.Equal(18, pi.Count)
        ' 20 mm is ductility 2. Long pulses: P = Ru (1 - 1/(2μ)) / A = 75 kPa. Short pulses:
        ' I = √(2 M kLM Ru (δm - δy/2)) / A = √(2 x 500 x 0.78 x 100000 x 0.015) ≈ 1082 kPa-ms.
        Assert.InRange(pi.Last()(1), 70, 80)
        Assert.InRange(pi.First()(0), 950, 1200)
    End Sub

    <Fact>
    Public Sub ExportsAndCopiesWriteTheResults()
        Dim f As frmSDOF = NewAnalysis()
        ' Free vibration (no pressure): the pressure column stays empty and the loop stays under
        ' its headers.
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 3
        Enter(f, "txtInitialVelocity", "2")
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        Dim path As String = TempFile(".csv")
        AnswerFileDialog(path)
        Item(f, "ExportSDOFToolStripMenuItem").PerformClick()
        Dim lines() As String = IO.File.ReadAllLines(path)
        Assert.Equal("t (ms), dSDOF (mm), dexp (mm), Pr (kPa), d (mm), R (kN)", lines(6))
        Dim row() As String = lines(8).Split(","c)
        Assert.Equal(6, row.Length)
        Assert.Equal("", row(3))
        Assert.Equal(f.objStructure.SDOF.HystereticLoop(1)(1).ToString, row(5))

        ' Stop PI once the second curve has begun: the export writes every curve, the shorter one
        ' with empty cells where it ends.
        Hysteresis(f)
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("20")
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("40")
        Item(f, "RunPIToolStripMenuItem").PerformClick()
        Dim curves As List(Of clsPI_Curve) = f.objStructure.PI.PI_Results
        ' Waits until the second target's curve has begun, so the stop lands partway through it.
        WaitFor(Function() curves(1).PI.Count > 0)
        Item(f, "StopPIToolStripMenuItem").PerformClick()
        Assert.False(Item(f, "RunPIToolStripMenuItem").Enabled)
        WaitFor(Function() Item(f, "RunPIToolStripMenuItem").Enabled)
        Dim stopped As Integer = curves(1).PI.Count
        ' A stopped curve holds at least one point and fewer than the full 18.
        Assert.InRange(stopped, 1, 17)
        IO.File.Delete(path)
        AnswerFileDialog(path)
        Item(f, "ExportCSVToolStripMenuItem").PerformClick()
        lines = IO.File.ReadAllLines(path)
        IO.File.Delete(path)
        Assert.Equal("d:=20 mm, ,d:=40 mm, ,", lines(6))
        ' 18 data rows follow the 8 lines before them, one per point of the full curve.
        Assert.Equal(18, lines.Length - 8)
        ' Row 8 + stopped is the first row past the stopped curve's end, so that curve's cells are
        ' empty.
        Assert.EndsWith(",,,", lines(8 + stopped))

        ' Each graph's menu offers Copy data per curve.
        CType(GraphMenu(f, "gphRdkLM")("copy_CSV_data"), ToolStripMenuItem).DropDownItems(0).PerformClick()
        Assert.Contains("-100" & vbTab & "-100", Clipboard.GetText)
        CType(GraphMenu(f, "gphPI")("copy_CSV_data"), ToolStripMenuItem).DropDownItems(0).PerformClick()
        Assert.StartsWith("δ:=20.0 mm", Clipboard.GetText)
    End Sub
End Class
