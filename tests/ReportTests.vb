Imports System.Windows.Forms

Public Class ReportTests
    Inherits WindowTests

    ''' <summary>
    ''' Report > Generate New Report with the named section items of the Report menu unticked (and
    ''' ticked again after); the text of the PDF's pages, read with pdftotext.
    ''' </summary>
    Private Shared Function Report(f As frmSDOF, title As String, ParamArray unticked As String()) As String()
        For Each name In unticked
            Item(f, name).PerformClick()
        Next
        Try
            ' Opening the written PDF is the desktop's part; with no viewer Mono's error box is answered.
            Using New Boxes("OK")
                Run(f, "GenerateNewReportToolStripMenuItem", "My_pdfBGWorker")
            End Using
        Finally
            For Each name In unticked
                Item(f, name).PerformClick()
            Next
        End Try
        Dim pdf As String = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "*_" & title & ".pdf", IO.SearchOption.AllDirectories).Single
        Dim text As String() = Pages(pdf)
        IO.File.Delete(pdf)
        Return text
    End Function

    Private Shared Function Pages(pdf As String) As String()
        Dim psi As New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            ' pdftotext ends every page with a form feed.
            Return text.Split(ChrW(12)).Take(text.Count(Function(ch) ch = ChrW(12))).ToArray
        End Using
    End Function

    ''' <summary>
    ''' An analysis built, run and reported from the main window with General Information
    ''' unticked in the Report menu: the other sections are numbered from 1, each page has its
    ''' footer and number.
    ''' </summary>
    <Fact>
    Public Sub ReportLeavesOutAnUntickedSectionAndNumbersTheRest()
        Dim title As String = "Report" & Guid.NewGuid.ToString("N")
        Dim f As frmSDOF = NewAnalysis()
        Enter(f, "txtAnalysisTitle", title)
        Enter(f, "txtAuthor", "QA")
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        Hysteresis(f)
        Ctl(Of DataGridView)(f, "grdPI").Rows.Add("20")
        Run(f, "RunPIToolStripMenuItem", "My_PIBgWorker")
        Dim general As ToolStripMenuItem = CType(Item(f, "GeneralPropertiesToolStripMenuItem"), ToolStripMenuItem)
        Assert.True(general.Checked)
        Dim text As String() = Report(f, title, "GeneralPropertiesToolStripMenuItem")
        Dim all As String = String.Join("", text)
        Assert.InRange(text.Length, 3, 8)
        For i As Integer = 0 To text.Length - 1
            Assert.Contains("Page " & (i + 1), text(i))
            Assert.Contains("Blast Analysis Software - Report Output", text(i))
        Next
        For Each heading In {"1. Structure Properties", "User-defined custom resistance function", "2. Resistance Curve", "3. Applied Pressure",
                             "4. SDOF Time-History", "5. PI Diagram", "Figure: Pressure-impulse PI diagram."}
            Assert.Contains(heading, all)
        Next
        Assert.Matches("Peak positive pressure: +200 kPa", all)
        Assert.DoesNotContain("General Information", all)
        Assert.DoesNotContain(title, all)
    End Sub

    ''' <summary>
    ''' A 20-point custom pressure history with the first three sections unticked: the table shows
    ''' the first 15 rows above its note, and the pressure chart stays on the page that has room for it.
    ''' </summary>
    <Fact>
    Public Sub LongCustomPressureShowsFifteenRowsAndItsChartWhereItFits()
        Dim title As String = "Report" & Guid.NewGuid.ToString("N")
        Dim f As frmSDOF = NewAnalysis(False)
        Enter(f, "txtAnalysisTitle", title)
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 2
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdCustomPr")
        Clipboard.SetText(String.Join(vbLf, Enumerable.Range(0, 20).Select(Function(i) (2 * i) & vbTab & (300 - 15 * i))) & vbLf)
        GridMenu(grd)("PasteToolStripMenuItem").PerformClick()
        Dim text As String() = Report(f, title, "GeneralPropertiesToolStripMenuItem", "StructurePropertiesToolStripMenuItem", "ResistanceCurveToolStripMenuItem")
        Dim rows As String() = text(0).Split(ChrW(10)).Select(Function(l) l.Trim).Where(Function(l) System.Text.RegularExpressions.Regex.IsMatch(l, "^\d+ +\d+$")).ToArray
        Assert.Equal(15, rows.Length)
        Assert.Matches("^28 +90$", rows.Last)
        ' The chart (180 pt) fits below the note on the first page.
        Assert.Contains("Only displaying the first 15 rows", text(0))
        Assert.Contains("Figure: Applied pressure time-history.", text(0))
    End Sub

End Class
