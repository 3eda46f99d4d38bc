''' <summary>
''' Form for checking a hysteretic resistance model by eye: it replays a grid of displacements
''' through a branch-based state machine and plots each displacement/resistance point, labelled with
''' its row index. The constructor caches the yield points from the SDOF resistance curve (by
''' interpolation) and the unloading stiffness. Two variants, HystereticResistance and
''' HystereticResistance2, read and update the same fields: peak excursions, zero-resistance
''' displacements, previous point and yield flag. Each call leaves its result as the previous point,
''' so displacements must be fed in history order, and Button2/Button3 reset that state before each
''' replay. On load the form fills the grid with a default history and plots the backbone curve with
''' its yield points.
''' </summary>
Public Class frmHystereticModelCheck
    Dim SDOF As clsSDOF
    Private δyp As Double
    Private Ryp As Double
    Private δyn As Double
    Private Ryn As Double
    Private δup As Double
    Private Rup As Double
    Private δun As Double
    Private Run As Double
    Private δmp As Double
    Private Rmp As Double
    Private δmn As Double
    Private Rmn As Double
    Private δop As Double
    Private Rop As Double
    Private δon As Double
    Private Ron As Double
    Private δprevious As Double
    Private yield As Boolean
    ''' <summary>
    ''' Yield displacements and their resistances, read from the backbone curve once in the
    ''' constructor and used as the reset values of the peak fields.
    ''' </summary>
    Private _δy_pos As Double
    Private _Ry_pos As Double
    Private _δy_neg As Double
    Private _Ry_neg As Double
    Private _unloadingstiffness As Double
    Private _unloading As Boolean
    Private _δu As Double
    Private _Ru As Double
    Dim strRegion As String
    Dim intReload As Integer
    ''' <summary>
    ''' Displacement at which resistance returns to zero along the unloading line from the last
    ''' positive or negative point.
    ''' </summary>
    Dim _δpos_zero As Double
    Dim _δneg_zero As Double
    ''' <summary>
    ''' Largest excursions reached so far in each direction and their backbone resistances; they
    ''' start at the yield points, so the envelope branch only fires once a yield displacement is
    ''' reached or passed.
    ''' </summary>
    Dim _δpos_max As Double
    Dim _Rpos_max As Double
    Dim _δneg_max As Double
    Dim _Rneg_max As Double
    ''' <summary>
    ''' Last plotted point; the unloading and reloading lines are built from it, so it must be the
    ''' point from the call just before.
    ''' </summary>
    Dim _previousδ As Double
    Dim _previousR As Double
    Dim _HystereticRd As New List(Of Double(,))
    Public Sub New(ByRef _SDOF As clsSDOF)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SDOF = _SDOF
        ' Resistance at yield comes from linear interpolation on the Rd_kLM curve rather than from
        ' a stored value.
        _δy_pos = SDOF.Properties.ResistanceCurve.δy_pos
        _Ry_pos = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δy_pos)
        _δy_neg = SDOF.Properties.ResistanceCurve.δy_neg
        _Ry_neg = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δy_neg)
        _unloadingstiffness = SDOF.Properties.ResistanceCurve.UnloadingStiffness
        _unloading = False
        ' Same starting state as the reset in Button2_Click and Button3_Click, except the zero
        ' crossings, which keep their field default of 0.
        _δpos_max = _δy_pos
        _Rpos_max = _Ry_pos
        _δneg_max = _δy_neg
        _Rneg_max = _Ry_neg
        _previousδ = 0.0
        _previousR = 0.0
        yield = False
        Dim norows(0, 0) As Double
        _HystereticRd.Add(norows)


        ' A legend would list every labelled dot curve, so it is hidden.
        gphHysteretic.GraphPane.Legend.IsVisible = False
    End Sub
    ''' <summary>
    ''' Classifies d against the stored state into a branch, computes its resistance, plots it with
    ''' the given label and shows the state in the labels. If no branch matches (for example d = 0
    ''' with both zero crossings at 0), Rd(0, 1) keeps its initial value of 0.
    ''' </summary>
    Public Sub HystereticResistance(ByVal d As Double, ByVal label As Integer)
        Dim Rd(1, 1) As Double
        Rd(0, 0) = d
        'region in which the target displacement is less than that at yield returning the resistance that corresponds to it
        If (d > 0.0 And d <= _δy_pos And yield = False) Or (d < 0.0 And d >= _δy_neg And yield = False) Then
            strRegion = 0
            Rd(0, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, d)
            MsgBox("hi")
            'Region in which displacement exceeds largest positive displacement and largest negative displacement
        ElseIf (d > 0.0 And d >= _δpos_max) Or (d < 0.0 And d <= _δneg_max) Then
            yield = True
            strRegion = 0
            If d > 0.0 And d >= _δpos_max Then
                _δpos_max = d
                _Rpos_max = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δpos_max)
            ElseIf d < 0.0 And d <= _δneg_max Then
                _δneg_max = d
                _Rneg_max = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δneg_max)
            Else
                'error
            End If
            Rd(0, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, d)

            ' The unloading line through (d, R) with slope k hits zero at d - R/k; e.g. d = 2, R =
            ' 10, k = 20 gives 1.5.
            If d > 0 Then
                _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
            ElseIf d < 0 Then
                _δneg_zero = d - Rd(0, 1) / _unloadingstiffness
            End If
        ElseIf (d > 0.0 And d >= _δpos_zero And d <= _δpos_max And d <= _previousδ) Or (d < 0.0 And d <= _δneg_zero And d >= _δneg_max And d >= _previousδ) Then
            If d > 0 Then
                MsgBox("following unloading stiffness in positive region")
                'Region in which the displacement is between zero and the previous peak displacement in the positive direction by unloading stiffness
                strRegion = "1a"
                ' Straight line from the previous point with the unloading slope; e.g. previous
                ' (2, 10), k = 20, d = 1.8 gives 10 - 0.2 * 20 = 6.
                Rd(0, 1) = _previousR + (d - _previousδ) * _unloadingstiffness
                ' Along one unloading line d - R/k reduces to previous δ - previous R/k, so this
                ' only moves the zero crossing when the previous point was not on that line.
                If d <> _δpos_zero Then
                    _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
                End If
            ElseIf d < 0 Then
                MsgBox("following reloading stiffness in negative region")
                'region in which displacement is between zero and the previous peak displacement in the negative direction by unloading stiffness
                strRegion = "1b"
                Rd(0, 1) = _previousR + (d - _previousδ) * _unloadingstiffness
                If d <> _δneg_zero Then
                    _δneg_zero = d - Rd(0, 1) / _unloadingstiffness
                End If
            End If
            'region 2
        ElseIf (d >= _δneg_max And d < _δpos_zero) Or (d <= _δpos_max And d > _δneg_zero) Then
            'tracking towards last positive during loading --> a newly calculated displacement in the inbound region (reloading)
            If d <= _δpos_max And d >= _δneg_zero And d >= _previousδ Then
                MsgBox("tracking towards last positive - inbound (reloading)")
                strRegion = "2b"
                ' Line from (_δneg_zero, 0) to the positive peak; e.g. _δneg_zero = -1, peak (2,
                ' 10), d = 0.5 gives 10 / 3 * 1.5 = 5.
                Rd(0, 1) = (_Rpos_max - 0) / (_δpos_max - _δneg_zero) * (d - _δneg_zero)
                ' The zero crossing is recomputed from the reloading point, as if unloading would
                ' start there on the next step.
                _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
                'tracking towards last negative during loading --> a newly calculated displacement in the rebound region (unloading)
            ElseIf d >= _δneg_max And d <= _δpos_zero And d <= _previousδ Then
                MsgBox("tracking towards last negative - rebound (unloading)")
                strRegion = "2a"
                ' Equivalent to _Rneg_max * (d - _δpos_zero) / (_δneg_max - _δpos_zero), a line
                ' from (_δpos_zero, 0) that reaches _Rneg_max at _δneg_max.
                Rd(0, 1) = -_Rneg_max / (_δneg_max - _δpos_zero) * (_δpos_zero - d)
                _δneg_zero = d - Rd(0, 1) / _unloadingstiffness
            End If
        End If
        ' The state labels are filled before the previous point is overwritten, so they show the
        ' point from the step before this one.
        plotDotDataLabel(gphHysteretic, Rd(0, 0), Rd(0, 1), label, "Hysteretic Loop", False)
        lblcurrentd.Text = d
        lblCurrentR.Text = Rd(0, 1)
        lblpreviousd.Text = _previousδ
        lblpreviousR.Text = _previousR
        lblintregion.Text = strRegion
        lblbolyield.Text = yield.ToString
        lbldposmax.Text = _δpos_max
        lblrposmax.Text = _Rpos_max
        lbldnegmax.Text = _δneg_max
        lblrnegmax.Text = _Rneg_max
        lbldposzero.Text = _δpos_zero
        lbldnegzero.Text = _δneg_zero

        ' Saved last so that the next call builds its unloading or reloading line from this point.
        _previousδ = d
        _previousR = Rd(0, 1)

    End Sub
    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
    CopyToolStripMenuItem.Click
        ' Each grid menu handler finds its target grid through the menu's SourceControl, so one
        ' menu serves whichever grid it was opened on.
        Dim tsmi As ToolStripMenuItem = sender
        Dim cms As ContextMenuStrip = tsmi.Owner
        Dim Dgv As DataGridView = cms.SourceControl
        modDGV_Tools.CopyFromDGV(Dgv)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
    ClearAllToolStripMenuItem.Click
        Dim tsmi As ToolStripMenuItem = sender
        Dim cms As ContextMenuStrip = tsmi.Owner
        Dim Dgv As DataGridView = cms.SourceControl
        modDGV_Tools.ClearDGV(Dgv)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
    PasteToolStripMenuItem.Click
        Dim tsmi As ToolStripMenuItem = sender
        Dim cms As ContextMenuStrip = tsmi.Owner
        Dim Dgv As DataGridView = cms.SourceControl
        PasteNumericDataToDGV(Dgv, False)
    End Sub

    Private Sub frmHystereticModelCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Default history: displacements alternate in sign with growing amplitude so that the
        ' replay passes through the elastic, envelope, unloading and reloading branches; only
        ' column 0 is read by the replay.
        grdCustomPr.Rows.Add(New String() {0, 0})
        grdCustomPr.Rows.Add(New String() {0.5, 0})
        grdCustomPr.Rows.Add(New String() {-0.5, 0})
        grdCustomPr.Rows.Add(New String() {1.5, 0})
        grdCustomPr.Rows.Add(New String() {1, 0})
        grdCustomPr.Rows.Add(New String() {-2, 0})
        grdCustomPr.Rows.Add(New String() {-1.5, 0})
        grdCustomPr.Rows.Add(New String() {2, 0})
        grdCustomPr.Rows.Add(New String() {-1.5, 0})
        grdCustomPr.Rows.Add(New String() {0, 0})
        grdCustomPr.Rows.Add(New String() {-3, 0})
        grdCustomPr.Rows.Add(New String() {3, 0})
        grdCustomPr.Rows.Add(New String() {-1, 0})
        grdCustomPr.Rows.Add(New String() {0.5, 0})

        gphRdkLM.GraphPane.CurveList.Clear()
        ' Plots the backbone resistance curve that every branch interpolates from.
        plotResistanceCurve(gphRdkLM, SDOF.Properties.ResistanceCurve.Rd_kLM, "ok?", "Resistance", "Transformation Factor")
        Dim ypointsRd(1, 1) As Double
        If SDOF.Properties.ResistanceCurve.Rd_kLM.Count > 0 Then
            If SDOF.Properties.ResistanceCurve.ConsiderHysteresis Then
                ' Yield points are marked only when hysteresis is enabled and the yield
                ' displacements and unloading stiffness have the expected signs.
                If SDOF.Properties.ResistanceCurve.δy_pos >= 0.0 And SDOF.Properties.ResistanceCurve.δy_neg <= 0.0 And SDOF.Properties.ResistanceCurve.UnloadingStiffness >= 0.0 Then
                    ypointsRd = New Double(1, 1) {}
                    ypointsRd(0, 0) = SDOF.Properties.ResistanceCurve.δy_pos
                    ypointsRd(0, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, ypointsRd(0, 0))
                    ypointsRd(1, 0) = SDOF.Properties.ResistanceCurve.δy_neg
                    ypointsRd(1, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, ypointsRd(1, 0))
                    plotDotData(gphRdkLM, ypointsRd, "Yield points", 0, 2, 1, False)
                End If
            End If
        End If
        initializeGraph(gphHysteretic, "Displacement, δ (mm)", "Resistance, R (kN)", "Hysteretic Plot")
        gphHysteretic.GraphPane.CurveList.Clear()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        HystereticResistance3(Val(TextBox1.Text))

    End Sub
    Public Sub HystereticResistance3(ByVal d As Double)
        Dim Rd(1, 1) As Double
        Rd(0, 0) = d

    End Sub
    ''' <summary>
    ''' Variant that keeps a single zero crossing in _δpos_zero for both directions and chooses the
    ''' reloading target by the direction of motion instead of by which zero crossing d lies beyond.
    ''' </summary>
    Public Sub HystereticResistance2(ByVal d As Double, ByVal label As Integer)
        Dim Rd(1, 1) As Double
        Rd(0, 0) = d
        'region in which the target displacement is less than that at yield returning the resistance that corresponds to it
        If (d > 0.0 And d <= _δy_pos And yield = False) Or (d < 0.0 And d >= _δy_neg And yield = False) Then
            strRegion = 0
            Rd(0, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, d)
            'Region in which displacement exceeds largest positive displacement and largest negative displacement
        ElseIf (d > 0.0 And d >= _δpos_max) Or (d < 0.0 And d <= _δneg_max) Then
            yield = True
            strRegion = 0
            If d > 0.0 And d >= _δpos_max Then
                _δpos_max = d
                _Rpos_max = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δpos_max)
            ElseIf d < 0.0 And d <= _δneg_max Then
                _δneg_max = d
                _Rneg_max = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, _δneg_max)
            Else
                'error
            End If
            Rd(0, 1) = Linterp_Standard_Binary_Search_R(SDOF.Properties.ResistanceCurve.Rd_kLM, d)

            If d > 0 Then
                _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
            ElseIf d < 0 Then
                _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
            End If
        ElseIf (d >= _δpos_zero And d <= _δpos_max And d <= _previousδ And ((_previousR + (d - _previousδ) * _unloadingstiffness) * _previousR >= 0.0)) Or (d <= _δpos_zero And d >= _δneg_max And d >= _previousδ And ((_previousR + (d - _previousδ) * _unloadingstiffness) * _previousR >= 0.0)) Then
            'Region in which the displacement is between zero and the previous peak displacement in the positive direction by unloading stiffness
            strRegion = "1"
            Rd(0, 1) = _previousR + (d - _previousδ) * _unloadingstiffness
            If d <> _δpos_zero Then
                _δpos_zero = d - Rd(0, 1) / _unloadingstiffness
            End If
            'region 2
        ElseIf (d >= _δneg_max And d < _δpos_zero) Or (d <= _δpos_max And d > _δpos_zero) Then
            'tracking towards last positive during loading --> a newly calculated displacement in the inbound region (reloading)
            If (_previousR + (d - _previousδ) * _unloadingstiffness) * _previousR < 0.0 Then
                _δpos_zero = _previousδ - _previousR / _unloadingstiffness
            End If
            ' Moving toward larger d aims at the positive peak, otherwise at the negative peak;
            ' both lines pass through (_δpos_zero, 0).
            If d >= _previousδ Then
                MsgBox("tracking towards last positive - inbound (reloading)")
                strRegion = "2b"
                Rd(0, 1) = (_Rpos_max - 0) / (_δpos_max - _δpos_zero) * (d - _δpos_zero)
                'tracking towards last negative during loading --> a newly calculated displacement in the rebound region (unloading)
            ElseIf d <= _previousδ Then
                MsgBox("tracking towards last negative - rebound (unloading)")
                strRegion = "2a"
                Rd(0, 1) = -_Rneg_max / (_δneg_max - _δpos_zero) * (_δpos_zero - d)
            End If
        End If
        plotDotDataLabel(gphHysteretic, Rd(0, 0), Rd(0, 1), label, "Hysteretic Loop", False)
        lblcurrentd.Text = d
        lblCurrentR.Text = Rd(0, 1)
        lblpreviousd.Text = _previousδ
        lblpreviousR.Text = _previousR
        lblintregion.Text = strRegion
        lblbolyield.Text = yield.ToString
        lbldposmax.Text = _δpos_max
        lblrposmax.Text = _Rpos_max
        lbldnegmax.Text = _δneg_max
        lblrnegmax.Text = _Rneg_max
        lbldposzero.Text = _δpos_zero
        ' This variant has no separate negative zero crossing to show.
        lbldnegzero.Text = "N/A"

        _previousδ = d
        _previousR = Rd(0, 1)

    End Sub

    ''' <summary>
    ''' Resets all model state to the constructor values, with both zero crossings at 0, clears the
    ''' plot, then replays every grid row in order through HystereticResistance, pausing after each
    ''' point.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        strRegion = 0
        yield = False
        _previousδ = 0.0
        _previousR = 0.0
        _δpos_max = _δy_pos
        _Rpos_max = _Ry_pos
        _δneg_max = _δy_neg
        _Rneg_max = _Ry_neg
        _previousδ = 0.0
        _previousR = 0.0
        _δpos_zero = 0.0
        _δneg_zero = 0.0
        lbldypos.Text = _δy_pos
        lblrypos.Text = _Ry_pos
        lbldyneg.Text = _δy_neg
        lblryneg.Text = _Ry_neg
        gphHysteretic.GraphPane.CurveList.Clear()
        gphHysteretic.GraphPane.GraphObjList.Clear()

        For Each row As DataGridViewRow In grdCustomPr.Rows
            ' The row index becomes the point label, so each dot on the plot can be matched to its
            ' grid row.
            HystereticResistance(row.Cells(0).Value, row.Index)
            lblitext.Text = row.Index.ToString
            MsgBox("Pausing to check values")
        Next

    End Sub

    ''' <summary>
    ''' Same reset and replay as Button2_Click, but through HystereticResistance2.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        strRegion = 0
        yield = False
        _previousδ = 0.0
        _previousR = 0.0
        _δpos_max = _δy_pos
        _Rpos_max = _Ry_pos
        _δneg_max = _δy_neg
        _Rneg_max = _Ry_neg
        _previousδ = 0.0
        _previousR = 0.0
        _δpos_zero = 0.0
        _δneg_zero = 0.0
        lbldypos.Text = _δy_pos
        lblrypos.Text = _Ry_pos
        lbldyneg.Text = _δy_neg
        lblryneg.Text = _Ry_neg
        gphHysteretic.GraphPane.CurveList.Clear()
        gphHysteretic.GraphPane.GraphObjList.Clear()

        For Each row As DataGridViewRow In grdCustomPr.Rows
            HystereticResistance2(row.Cells(0).Value, row.Index)
            lblitext.Text = row.Index.ToString
            MsgBox("Pausing to check values")
        Next

    End Sub

    ''' <summary>
    ''' Adds a "Copy data" item at the top of the graph's context menu and a separator at position
    ''' 2, and renames the built-in "copy" item; the new item's tag carries the graph's name.
    ''' </summary>
    Private Sub MyContextMenuBuilder1(ByVal control As ZedGraph.ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphHysteretic.ContextMenuBuilder
        Dim Ot_CopyCSV As New ToolStripMenuItem
        With Ot_CopyCSV
            .Name = "copy_CSV_data"
            .Tag = control.Name.ToString
            .Text = "Copy data"
            AddHandler Ot_CopyCSV.Click, AddressOf modMisc.CopyPlotDataToClipboardAsCSV
        End With
        menuStrip.Items.Insert(0, Ot_CopyCSV)

        Dim Ot_Line As New ToolStripSeparator
        With Ot_Line
            .Name = "Line1"
            .Tag = "Line1"
            .Text = "Line1"
        End With

        menuStrip.Items.Insert(2, Ot_Line)

        Dim tsi As ToolStripItem = menuStrip.Items("copy")
        tsi.Text = "Copy image"

    End Sub


End Class
