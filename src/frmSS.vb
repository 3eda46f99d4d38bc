''' <summary>
''' Windows form that reads a span length, flexural rigidities and midspan hinge moment-rotation
''' tables, loads them into one clsSS instance and shows the resulting displacement, resistance and
''' kLM rows in a list and a chart. The inbound grid always supplies the inbound hinge. The rebound
''' hinge comes from the rebound grid only when the checkbox is ticked; otherwise the inbound grid
''' and inbound EI are reused. Every grid edit, paste, clear or row removal re-reads that grid and
''' redraws its own hinge chart, so the charts track the grids without pressing Analyze.
''' </summary>
Public Class frmSS
    ''' <summary>
    ''' Kept for the form's lifetime; each Analyze click overwrites every input property before
    ''' generating, so no values carry over from an earlier run.
    ''' </summary>
    Dim SSAnalysis As New clsSS
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize the gphInboundResponse 
        initializeGraph(gphInboundResponse, "Rotation, θ (rad)", "Moment, M (Nm", "Positive Hinge Moment Rotation")
        initializeGraph(gphReboundResponse, "Rotation, θ (rad)", "Moment, M (Nm", "Positive Hinge Moment Rotation")
        initializeGraph(gphRd, "Displacement, d (mm)", "Resistance, R (kN)", "Load-mass Factor, kLM", "Load-Deformation Characteristics")

        ' Applies the same visibility rule as the CheckedChanged handler so the form opens
        ' consistent with the checkbox's starting state; change both blocks together.
        If chkDifferentHingeProperties.Checked Then
            grdReboundHinge.Visible = True
            gphReboundResponse.Visible = True
            txtEIrebound.Visible = True
            Label5.Visible = True
            Label6.Text = "Rebound flexural rigidity, EI:="
        Else
            grdReboundHinge.Visible = False
            gphReboundResponse.Visible = False
            txtEIrebound.Visible = False
            Label5.Visible = False
            Label6.Text = "Inbound and rebound hinge properties are the same."
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyze.Click
        ' Val reads the leading number and returns 0 for non-numeric or blank text, so bad input
        ' becomes a zero length rather than an error.
        SSAnalysis.Length = Val(txtL.Text)
        ' Derived from the same text, e.g. 6 gives a half length of 3.
        SSAnalysis.HalfLength = 0.5 * Val(txtL.Text)


        Dim hinge(,) As Double
        hinge = getHingeProperties(grdInboundHinge)
        SSAnalysis.MidspanInboundHinge = hinge
        ' The point count is one less than the grid's row count, e.g. 5 rows gives 4 points,
        ' matching what the hinge charts plot.
        SSAnalysis.MidspanInboundHingePoints = grdInboundHinge.RowCount - 1
        SSAnalysis.InboundFlexuralRigidity = Val(txtEIinbound.Text)


        ' Unticked means the rebound hinge is a second read of the inbound grid plus the inbound
        ' EI, so the rebound grid and its EI box are ignored even if filled.
        If Not chkDifferentHingeProperties.Checked Then
            hinge = getHingeProperties(grdInboundHinge)
            SSAnalysis.MidspanReboundHinge = hinge
            SSAnalysis.MidspanReboundHingePoints = grdInboundHinge.RowCount - 1
            SSAnalysis.ReboundFlexuralRigidity = Val(txtEIinbound.Text)
        Else
            hinge = getHingeProperties(grdReboundHinge)
            SSAnalysis.MidspanReboundHinge = hinge
            SSAnalysis.MidspanReboundHingePoints = grdReboundHinge.RowCount - 1
            SSAnalysis.ReboundFlexuralRigidity = Val(txtEIrebound.Text)
        End If


        ' Must run after all the assignments above, since it consumes them; AnalysisResults is
        ' read only after this call.
        SSAnalysis.GenerateResistanceFunciton()
        lstvResults.Items.Clear()

        ' VB bounds are inclusive, so this is Count+1 rows by 4 columns; the last row and column 3
        ' stay zero and only Count rows are plotted.
        Dim data(SSAnalysis.AnalysisResults.Count, 3) As Double
        Dim ctr As Integer = 0
        For Each item In SSAnalysis.AnalysisResults
            ' Scaled by 1000 to millimetres and then by 0.001 to kilonewtons, matching the axis
            ' labels; e.g. d = 0.0125 shows as 12.5.
            data(ctr, 0) = item.d * 1000
            data(ctr, 1) = item.R * 0.001
            data(ctr, 2) = item.klm

            Dim listitem As New ListViewItem()
            listitem.Text = Format(data(ctr, 0), "0.0")
            listitem.SubItems.Add(Format(data(ctr, 1), "0.0"))
            listitem.SubItems.Add(Format(data(ctr, 2), "0.000"))
            lstvResults.Items.Add(listitem)
            ctr += 1
        Next
        ' Column 0 is the x value and columns 1 and 2 are the resistance and kLM series.
        plotData(gphRd, data, SSAnalysis.AnalysisResults.Count, 0, "Resistance", "kLM", 0, 1, 2)
    End Sub

    Private Sub chkDifferentHingeProperties_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDifferentHingeProperties.CheckedChanged
        ' Shows or hides the rebound inputs and chart; hiding them also makes Analyze take the
        ' rebound hinge from the inbound grid.
        If chkDifferentHingeProperties.Checked Then
            grdReboundHinge.Visible = True
            gphReboundResponse.Visible = True
            txtEIrebound.Visible = True
            Label5.Visible = True
            Label6.Text = "Rebound flexural rigidity, EI:="
        Else
            grdReboundHinge.Visible = False
            gphReboundResponse.Visible = False
            txtEIrebound.Visible = False
            Label5.Visible = False
            Label6.Text = "Inbound and rebound hinge properties are the same."
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        CopyFromDGV(grdReboundHinge)

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Pastes into the grid, then re-reads it so the chart shows the pasted values.
        PasteNumericDataToDGV(grdReboundHinge, True)
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdReboundHinge)
        ' Plots column 0 as rotation against column 1 as moment over one less than the row count.
        plotData(gphReboundResponse, hinge, "Rebound Hinge Response", 0, grdReboundHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Replotting from the emptied grid clears the chart as well.
        ClearDGV(grdReboundHinge)
        'clear Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdReboundHinge)
        plotData(gphReboundResponse, hinge, "Rebound Hinge Response", 0, grdReboundHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdInboundHinge)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdInboundHinge)
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdInboundHinge)
        plotData(gphInboundResponse, hinge, "Inbound Hinge Response", 0, grdInboundHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        PasteNumericDataToDGV(grdInboundHinge, True)
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdInboundHinge)
        plotData(gphInboundResponse, hinge, "Inbound Hinge Response", 0, grdInboundHinge.RowCount - 1, 1, True)
    End Sub


    ''' <summary>
    ''' Redraws once an edit is committed, so a half-typed value never reaches the chart.
    ''' </summary>
    Private Sub grdInboundHinge_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdInboundHinge.CellEndEdit
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdInboundHinge)
        plotData(gphInboundResponse, hinge, "Inbound Hinge Response", 0, grdInboundHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub grdReboundHinge_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdReboundHinge.CellEndEdit
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdReboundHinge)
        plotData(gphReboundResponse, hinge, "Rebound Hinge Response", 0, grdReboundHinge.RowCount - 1, 1, True)
    End Sub

    ''' <summary>
    ''' A deleted row changes the point count, so the chart is rebuilt from the grid.
    ''' </summary>
    Private Sub grdInboundHinge_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdInboundHinge.RowsRemoved
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdInboundHinge)
        plotData(gphInboundResponse, hinge, "Inbound Hinge Response", 0, grdInboundHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub grdReboundHinge_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdReboundHinge.RowsRemoved
        'update Hinge plot
        Dim hinge(,) As Double
        hinge = getHingeProperties(grdReboundHinge)
        plotData(gphReboundResponse, hinge, "Rebound Hinge Response", 0, grdReboundHinge.RowCount - 1, 1, True)
    End Sub
End Class
