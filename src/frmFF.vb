''' <summary>
''' Collects inputs for a fixed-fixed beam analysis and charts both the hinge curves and the
''' analysis results. Each hinge grid (positive and negative bending) has copy, paste and clear menu
''' items. Edits, pastes, clears and row removals each re-read that grid with getHingeProperties and
''' redraw its chart. The Analyze button copies span length, rotational support stiffness, flexural
''' rigidities and hinge tables into the shared clsFF object, runs it, and plots displacement,
''' resistance and load-mass factor. Leaving the rotational stiffness box redraws both hinge curves
''' shifted by the support rotation, reading the tables stored by the last analysis, so Analyze must
''' have run first.
''' </summary>
Public Class frmFF

    ''' <summary>
    ''' Single analysis object kept for the form's lifetime, so txtkrot_Leave reads whatever
    ''' btnAnalyze last stored in it.
    ''' </summary>
    Dim FFAnalysis As New clsFF
    '
    'create a new fixed-fixed finite element analysis object that will hold our data as well as
    'do the analyses.
    '
    Private Sub frmFF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets axis titles and chart title before any data arrives; the two hinge charts share the
        ' same axes.
        initializeGraph(gphPositiveHinge, _
                        "Rotation, θ (rad)", _
                        "Moment, M (Nm", _
                        "Positive Hinge Moment Rotation")

        initializeGraph(gphNegativeHinge, _
                        "Rotation, θ (rad)", _
                        "Moment, M (Nm", _
                        "Negative Hinge Moment Rotation")

        ' This chart gets a third label for the load-mass factor, which btnAnalyze plots alongside
        ' resistance.
        initializeGraph(gphRd, _
                        "Displacement, d (mm)", _
                        "Resistance, R (kN)", _
                        "Load-mass Factor, kLM", _
                        "Load-Deformation Characteristics")

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        CopyFromDGV(Me.grdPositiveHinge)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Pasting replaces grid contents, so the chart is rebuilt from the grid immediately
        ' afterwards.
        PasteNumericDataToDGV(Me.grdPositiveHinge, True)

        Dim chartData(,) As Double = getHingeProperties(Me.grdPositiveHinge)
        ' The point count passed is RowCount - 1, which leaves out the grid's last row.
        plotData(Me.gphPositiveHinge, chartData, "Positive Bending Hinge", 0, Me.grdPositiveHinge.RowCount - 1, 1, True)

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Clearing is followed by a replot so the chart does not keep showing the removed data.
        ClearDGV(Me.grdPositiveHinge)

        Dim chartData(,) As Double = getHingeProperties(Me.grdPositiveHinge)
        plotData(Me.gphPositiveHinge, chartData, "Positive Bending Hinge", 0, Me.grdPositiveHinge.RowCount - 1, 1, True)

    End Sub

    Private Sub grdPositiveHinge_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPositiveHinge.CellEndEdit

        ' Redraws after each committed cell edit so the curve always matches the table.
        Dim chartData(,) As Double = getHingeProperties(Me.grdPositiveHinge)
        plotData(Me.gphPositiveHinge, chartData, "Positive Bending Hinge", 0, Me.grdPositiveHinge.RowCount - 1, 1, True)

    End Sub

    Private Sub grdPositiveHinge_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdPositiveHinge.RowsRemoved
        ' Row deletion does not raise CellEndEdit, so it needs its own replot.
        Dim chartData(,) As Double = getHingeProperties(Me.grdPositiveHinge)
        plotData(Me.gphPositiveHinge, chartData, "Positive Bending Hinge", 0, Me.grdPositiveHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(Me.grdNegativeHinge)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ' Same paste-then-replot sequence as the positive grid, applied to the negative hinge.
        PasteNumericDataToDGV(Me.grdNegativeHinge, True)
        Dim chartData(,) As Double = getHingeProperties(Me.grdNegativeHinge)
        plotData(Me.gphNegativeHinge, chartData, "Negative Bending Hinge", 0, Me.grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(Me.grdNegativeHinge)
        Dim chartData(,) As Double = getHingeProperties(Me.grdNegativeHinge)
        plotData(Me.gphNegativeHinge, chartData, "Negative Bending Hinge", 0, Me.grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub grdNegativeHinge_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdNegativeHinge.CellEndEdit

        Dim chartData(,) As Double = getHingeProperties(Me.grdNegativeHinge)
        plotData(Me.gphNegativeHinge, chartData, "Negative Bending Hinge", 0, Me.grdNegativeHinge.RowCount - 1, 1, True)

    End Sub

    Private Sub grdNegativeHinge_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdNegativeHinge.RowsRemoved

        Dim chartData(,) As Double = getHingeProperties(Me.grdNegativeHinge)
        plotData(Me.gphNegativeHinge, chartData, "Negative Bending Hinge", 0, Me.grdNegativeHinge.RowCount - 1, 1, True)

    End Sub

    Private Sub btnAnalyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyze.Click

        '
        'assign properties from the user interface to the analysis object.
        '

        FFAnalysis.Length = Val(Me.txtL.Text)
        ' Stores half the span separately; Val returns 0 for text that does not start with a
        ' number, so a bad entry gives zero length.
        FFAnalysis.HalfLength = 0.5 * Val(Me.txtL.Text)
        FFAnalysis.RotationalSupportStiffness = Val(Me.txtkrot.Text)

        ' Hinge table rows as read from the grid; column 0 is used as rotation and column 1 as
        ' moment elsewhere in this form.
        Dim chartData(,) As Double = getHingeProperties(Me.grdPositiveHinge)

        'assign the data for the Positive Bending Hinge to the analysis object
        FFAnalysis.PositiveBendingHinge = chartData
        ' Point count excludes the grid's last row, matching what the chart handlers pass to
        ' plotData.
        FFAnalysis.NumberPositiveHingePts = Me.grdPositiveHinge.RowCount - 1
        FFAnalysis.PositiveFlexuralRigidity = Val(Me.txtEIPos.Text)

        ' Unchecked means a symmetric section: the negative hinge is copied from the positive grid
        ' and the positive rigidity.
        If Not Me.chkDifferentHingeProperties.Checked Then

            'assign the data for the Negative Bending Hinge to the analysis object
            chartData = getHingeProperties(Me.grdPositiveHinge)
            FFAnalysis.NegativeBendingHinge = chartData

            FFAnalysis.NumberNegativeHingePts = Me.grdPositiveHinge.RowCount - 1

            ' Negative rigidity is taken from txtEIPos here, so txtEIneg is ignored unless the box
            ' is checked.
            FFAnalysis.NegativeFlexuralRigidity = Val(Me.txtEIPos.Text)

        Else

            'assign the data for the Negative Bending Hinge to the analysis object
            chartData = getHingeProperties(Me.grdNegativeHinge)
            FFAnalysis.NegativeBendingHinge = chartData

            'assign the data for the Negative Bending Hinge to the analysis object
            FFAnalysis.NumberNegativeHingePts = Me.grdNegativeHinge.RowCount - 1

            ' Only in this branch is txtEIneg read.
            FFAnalysis.NegativeFlexuralRigidity = Val(Me.txtEIneg.Text)

        End If

        '
        'do the finite element analysis now..
        '
        FFAnalysis.GenerateResistanceFunciton()

        '
        'now plot the results on the screen
        '
        Dim resPts(FFAnalysis.AnalysisResults.Count, 3) As Double
        ' Arrays are declared by upper bound, so resPts has one spare row and column that stay
        ' zero.
        Dim i As Integer = 0
        ' Each result is read late-bound through Object, so its d, R and klm members are resolved
        ' at run time.
        For Each DisplacementResultPair As Object In FFAnalysis.AnalysisResults
            ' Scales for the chart axes: displacement times 1000 and resistance times 0.001, e.g.
            ' d = 0.012 becomes 12 and R = 45000 becomes 45, matching the mm and kN labels.
            resPts(i, 0) = DisplacementResultPair.d * 1000
            resPts(i, 1) = DisplacementResultPair.R * 0.001
            resPts(i, 2) = DisplacementResultPair.klm

            i = i + 1

        Next


        ' Passes the filled result count, not the array size, along with column indices 0, 1 and 2
        ' for displacement, resistance and kLM.
        plotData(Me.gphRd, resPts, FFAnalysis.AnalysisResults.Count, CStr(0), "Resistance", "kLM", 0, 1, 2)

    End Sub

    Private Sub txtkrot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtkrot.KeyPress
        ' Each numeric box filters keystrokes through the same helper.
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtL.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtEIneg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEIneg.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtEIPos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEIPos.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtkrot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkrot.Leave

        ' Sized one row beyond the hinge table so a leading origin point can be prepended.
        Dim plotDataPos(FFAnalysis.NumberPositiveHingePts + 1, 2) As Double
        Dim plotDataNeg(FFAnalysis.NumberNegativeHingePts + 1, 2) As Double
        '
        'if we've input a rotational stiffness of zero, then just leave it alone,
        'anything time allow rotation.
        '
        If Not Val(Me.txtkrot.Text) = 0 Then

            '
            'if we've added any rotational stiffness to make sure our 
            'dimensions are kosher, need to modify the analysis data
            '
            plotDataPos(0, 0) = 0
            ' The shifted curve starts at zero rotation and zero moment.
            plotDataPos(0, 1) = 0

            ' Extra rotation from the elastic support at the first hinge moment; e.g. first moment
            ' 5000 and stiffness 1000000 give 0.005.
            Dim newAngle As Double = FFAnalysis.PositiveBendingHinge(0, 1) / FFAnalysis.RotationalSupportStiffness
            ' Every hinge rotation is shifted by that same angle, so a point at 0.002 rad moves to
            ' 0.007 rad while its moment stays unchanged.
            For i As Integer = 0 To FFAnalysis.NumberPositiveHingePts - 1

                plotDataPos(i + 1, 0) = FFAnalysis.PositiveBendingHinge(i, 0) + newAngle
                plotDataPos(i + 1, 1) = FFAnalysis.PositiveBendingHinge(i, 1)

            Next

            plotDataNeg(0, 0) = 0
            plotDataNeg(0, 1) = 0

            ' The negative curve is shifted by its own first moment divided by the same support
            ' stiffness.
            newAngle = FFAnalysis.NegativeBendingHinge(0, 1) / FFAnalysis.RotationalSupportStiffness
            For i As Integer = 0 To FFAnalysis.NumberNegativeHingePts - 1

                plotDataNeg(i + 1, 0) = FFAnalysis.NegativeBendingHinge(i, 0) + newAngle
                plotDataNeg(i + 1, 1) = FFAnalysis.NegativeBendingHinge(i, 1)

            Next

            ' Drawn under new series names with the final argument False, unlike the grid
            ' handlers, which pass True.
            plotData(Me.gphPositiveHinge, plotDataPos, "Positive Bending Hinge2", 0, FFAnalysis.NumberPositiveHingePts + 1, 1, False)
            plotData(Me.gphNegativeHinge, plotDataNeg, "Negative Bending Hinge2", 0, FFAnalysis.NumberNegativeHingePts + 1, 1, False)

        End If

    End Sub

End Class
