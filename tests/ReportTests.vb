Public Class ReportTests

    ''' <summary>
    ''' A 300 x 500 mm member with a built-in elastic-plastic resistance function (yield 100 kN at
    ''' ±10 mm), compression membrane action with 150 kN axial load and 250 kN/mm supports, 500 kg
    ''' on 1 m² under a 200 kPa, 10 ms triangular pulse (-20 kPa over a 20 ms negative phase). The
    ''' SDOF analysis and a PI curve for a 20 mm target are run as the form's workers run them.
    ''' </summary>
    Private Shared Function Analysis() As clsStructuralAnalysis
        Dim a As New clsStructuralAnalysis With {.Title = "Report test wall", .Analyst = "QA", .AnalysisType = 4, .Length = 3, .AxialSupportStiffness = 250}
        a.MPhi.MinAxialLoad = 150000
        a.CrossSection.SectionType = 2
        a.CrossSection.RectangularXS.UnconfinedWidth = 300
        a.CrossSection.RectangularXS.UnconfinedDepth = 500
        a.Materials.UnconfinedConcrete.ssConcrete = New Double(,) {{0, 0}, {0.002, 30}, {0.0035, 25}}
        Dim rd As New arrLoadDeformation With {.keyP = "P = 150 kN", .δy_pos = 10, .δy_neg = -10, .Ry_pos = 100, .Ry_neg = -100, .unloadingstiffness = 10,
            .ResistanceFunction = New Double(,) {{-100, -100, 0.66}, {-10, -100, 0.78}, {0, 0, 0.78}, {10, 100, 0.78}, {100, 100, 0.66}, {0, 0, 0}}}
        a.BuiltInResistanceFunctions.Add(rd)
        a.lstRdSelectedIndex = 0

        Dim worker As New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
        Dim e As New System.ComponentModel.DoWorkEventArgs(Nothing)
        With a.SDOF.Properties
            .Mass = 500 : .Area = 1 : .RdType = 1 : .PrType = 0
            .ResistanceCurve = Curve(rd, False)
            With .ChargeStandoffBlastParameters
                .Pr_pos = 200 : .td_pos = 10 : .Pr_neg = -20 : .td_neg = 20
            End With
            .TriangularPr = .ChargeStandoffBlastParameters.CalcTriangularBlastEffects()
            .PressureTimeHistory = .TriangularPr
        End With
        a.SDOF.SDOF_Analysis(worker, e)
        With a.PI.SDOF.Properties
            .Mass = 500 : .Area = 1 : .RdType = 1 : .PrType = 4
            .ResistanceCurve = Curve(rd, True)
        End With
        a.PI.PI_Results.Add(New clsPI_Curve With {.TargetDisplacement = 20})
        a.PI.GeneratePI(worker, e)
        Return a
    End Function

    Private Shared Function Curve(rd As arrLoadDeformation, hysteresis As Boolean) As clsResistanceCurve
        Dim c As New clsResistanceCurve With {.ConsiderHysteresis = hysteresis, .Rd_kLM = modMisc.getRdkLM(rd.ResistanceFunction), .UnloadingStiffness = rd.unloadingstiffness}
        c.SetYieldResistance(rd.δy_pos, rd.δy_neg, rd.unloadingstiffness)
        c.ResetHystereticVariables()
        Return c
    End Function

    ''' <summary>Writes the report and returns the text of its pages, read with pdftotext.</summary>
    Private Shared Function ReportPages(a As clsStructuralAnalysis) As String()
        Dim pdf As String = modMisc.GeneratePDFReport(a, "/tmp/report test.sdof", New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True})
        Try
            Dim psi As New System.Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8}
            Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' pdftotext ends every page with a form feed.
                Return text.Split(ChrW(12)).Take(text.Count(Function(ch) ch = ChrW(12))).ToArray
            End Using
        Finally
            System.IO.File.Delete(pdf)
        End Try
    End Function

    ' The report's section switches are the program's user settings, reached here by name.
    Private Shared Sub SetSection(name As String, value As Boolean)
        Dim settings As Object = GetType(clsStructuralAnalysis).Assembly.GetType("WindowsApplication1.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings.Item(name) = value
    End Sub

    <Fact> Public Sub ReportWithEverySectionHasNumberedSectionsAndPageFooters()
        Dim pages As String() = ReportPages(Analysis())
        Dim all As String = String.Join("", pages)

        Assert.InRange(pages.Length, 4, 8)
        For i As Integer = 0 To pages.Length - 1
            Assert.Contains("Page " & (i + 1), pages(i))
            Assert.Contains("Blast Analysis Software - Report Output", pages(i))
        Next
        For Each heading In {"Report test wall", "1. General Information", "2. Structure Properties", "3. Resistance Curve",
                             "4. Applied Pressure", "5. SDOF Time-History", "6. PI Diagram", "Figure: Pressure-impulse PI diagram."}
            Assert.Contains(heading, all)
        Next
        ' Axial load is stored in N and support stiffness in kN/mm.
        Assert.Matches("Axial load: +150 kN", all)
        Assert.Matches("Axial stiffness of lateral supports: +250 kN/mm", all)
        Assert.Contains("Resistance Function Name: P = 150 kN", all)
        Assert.Matches("Peak positive pressure: +200 kPa", all)
    End Sub

    <Fact> Public Sub LongCustomPressureTableIsFollowedByItsNote()
        Dim a As clsStructuralAnalysis = Analysis()
        Dim pr(20, 1) As Double
        For i As Integer = 0 To 20
            pr(i, 0) = i : pr(i, 1) = 200 - 10 * i
        Next
        a.SDOF.Properties.PrType = 2
        a.SDOF.Properties.CustomPr = pr
        Dim all As String = String.Join("", ReportPages(a))
        Assert.Contains("Custom time-history", all)
        Assert.Contains("Only displaying the first 15 rows of the custom pressure time-history.", all)
    End Sub

    <Fact> Public Sub UntickedPIDiagramIsLeftOutButSDOFStays()
        SetSection("chkPIDiagram", False)
        Try
            Dim all As String = String.Join("", ReportPages(Analysis()))
            Assert.Contains("5. SDOF Time-History", all)
            Assert.DoesNotContain("PI Diagram", all)
        Finally
            SetSection("chkPIDiagram", True)
        End Try
    End Sub

End Class
