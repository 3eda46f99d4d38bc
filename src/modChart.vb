''' <summary>
''' Draws engineering data onto ZedGraph controls. Each routine reads values from arrays, row lists
''' or records and builds a PointPairList. It adds that list to the control's single GraphPane as a
''' styled LineItem, then calls AxisChange so the scales fit the new data and Invalidate so the
''' control repaints. Most routines first look up a curve by its label text and remove it, so
''' calling them again with the same title replaces that series instead of stacking copies; the
''' dual-axis and resistance routines skip that step, and plotDotDataLabel appends to an existing
''' curve instead. Curve labels are therefore the shared key between calls, while initializeGraph
''' only sets titles and fills and touches no curves.
''' </summary>
Module modChart
    ''' <summary>
    ''' Replaces every curve on the pane with one line per clsPI_Curve, keeping only a curve
    ''' labelled "PI Overlay", and leaves both axes logarithmic. Each entry of a curve's PI
    ''' collection is read as a pair, with index 0 as x and index 1 as y.
    ''' </summary>
    Public Sub plotPIDiagram(ByVal graph As ZedGraph.ZedGraphControl, ByVal curves As List(Of clsPI_Curve), ByVal bolClear As Boolean)
        Dim bolCurveExists As Boolean = False
        Dim colors As ArrayList = New ArrayList
        Dim sym_styles As ArrayList = New ArrayList
        Dim cnt As Integer = 0
        Dim piCurve As ZedGraph.LineItem

        Dim paneCurrent As ZedGraph.GraphPane
        Dim data(,) As Double = New Double(1, 1) {}
        Dim list As New ZedGraph.PointPairList
        Dim crv As ZedGraph.CurveItem
        Dim overLayCurve As ZedGraph.CurveItem

        ' Finds the overlay before the clear. If several curves share that label, the last one
        ' found is the one kept.
        For Each crv In graph.GraphPane.CurveList
            If crv.Label.Text = "PI Overlay" Then
                overLayCurve = crv
            End If
        Next

        ' Clearing removes old PI curves from earlier calls, so repeated calls redraw rather than
        ' accumulate. The overlay is re-added straight away, so it survives and sits first in the
        ' curve list.
        graph.GraphPane.CurveList.Clear()

        If Not IsNothing(overLayCurve) Then
            graph.GraphPane.CurveList.Add(overLayCurve)
        End If


        ' The color and symbol tables are indexed by the same counter, so the n-th curve takes the
        ' n-th entry of both. Both tables need seven entries because the counter reaches 6.
        colors.Add(System.Drawing.Color.Red)
        colors.Add(System.Drawing.Color.Blue)
        colors.Add(System.Drawing.Color.Black)
        colors.Add(System.Drawing.Color.Green)
        colors.Add(System.Drawing.Color.Pink)
        colors.Add(System.Drawing.Color.HotPink)
        colors.Add(System.Drawing.Color.AliceBlue)

        sym_styles.Add(ZedGraph.SymbolType.Square)
        sym_styles.Add(ZedGraph.SymbolType.Circle)
        sym_styles.Add(ZedGraph.SymbolType.Diamond)
        sym_styles.Add(ZedGraph.SymbolType.Star)
        sym_styles.Add(ZedGraph.SymbolType.Triangle)
        sym_styles.Add(ZedGraph.SymbolType.XCross)
        sym_styles.Add(ZedGraph.SymbolType.Plus)

        paneCurrent = graph.GraphPane
        ReDim data(1, 1)

        list = New ZedGraph.PointPairList
        cnt = 0
        For Each curve As clsPI_Curve In curves
            list = New ZedGraph.PointPairList
            ' Resizes the scratch array to exactly PI.Count rows for each curve. A curve with no
            ' points gives an upper bound of -1, so the array is empty, the loop is skipped and
            ' the series has no points.
            ReDim data(curve.PI.Count - 1, 1)
            For i As Integer = 0 To curve.PI.Count - 1
                data(i, 0) = curve.PI(i)(0)
                data(i, 1) = curve.PI(i)(1)
                list.Add(data(i, 0), data(i, 1))
            Next


            ' The legend shows the target displacement with one decimal; for example, 12.345 gives
            ' "δ:=12.3 mm" with a culture-dependent decimal sign. The color and symbol come out of
            ' ArrayLists as Object and are converted implicitly to the parameter types.
            piCurve = paneCurrent.AddCurve("δ:=" + curve.TargetDisplacement.ToString("n1") + " mm", list, colors.Item(cnt), sym_styles.Item(cnt))

            ' The thick line and size-1 red-filled symbol make each series read as a line while
            ' still marking every point.
            DirectCast(piCurve.Line, ZedGraph.LineBase).Width = 3
            piCurve.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.Red)
            piCurve.Symbol.Size = 1
            DirectCast(piCurve.Line, ZedGraph.LineBase).IsAntiAlias = True

            ' The reset happens only after index 6 has been used, so the counter runs 0 through 6
            ' and then wraps. With eight curves the indices are 0,1,2,3,4,5,6,0, so the eighth
            ' curve repeats the red square style.
            If cnt > 5 Then
                cnt = 0
            Else
                cnt += 1
            End If

        Next
        ' The auto-range flags are set while the type is Linear, and the type then changes to Log.
        ' The axis therefore ends logarithmic with automatic limits, and its data need positive
        ' values to place meaningfully.
        graph.GraphPane.XAxis.Type = ZedGraph.AxisType.Linear
        graph.GraphPane.XAxis.Scale.MinAuto = True
        graph.GraphPane.XAxis.Scale.MaxAuto = True

        graph.GraphPane.XAxis.Type = ZedGraph.AxisType.Log
        ' Same sequence for Y: the auto flags are set first and the final type is Log.
        graph.GraphPane.YAxis.Type = ZedGraph.AxisType.Linear
        graph.GraphPane.YAxis.Scale.MinAuto = True
        graph.GraphPane.YAxis.Scale.MaxAuto = True

        graph.GraphPane.YAxis.Type = ZedGraph.AxisType.Log

        ' AxisChange recomputes the automatic ranges from the curves now present. Invalidate then
        ' requests the repaint that makes the change visible.
        graph.AxisChange()
        graph.Invalidate()
    End Sub


    ''' <summary>
    ''' Plots columns x and y of the first num_rows rows as a plain black width-2 line without
    ''' symbols, replacing any curve with the same label. The parameter order here is x, num_rows,
    ''' y.
    ''' </summary>
    Public Sub plotEIData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal curve_title As String, ByVal x As Integer, ByVal num_rows As Integer, ByVal y As Integer)


        Dim bolCurveExists As Boolean = False

        ' Detects an existing curve by exact comparison of its label text with curve_title.
        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        ' Removal goes through the CurveList label indexer, which yields a single curve, so each
        ' call removes one same-titled curve.
        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane

        Dim Lineitem As ZedGraph.LineItem

        Dim list As New ZedGraph.PointPairList

        ' num_rows may be smaller than the array's row count, so only a filled prefix of the array
        ' is plotted. A value above the row count raises an index-out-of-range exception.
        For i As Integer = 0 To num_rows - 1
            list.Add(data(i, x), data(i, y))
        Next
        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Black, ZedGraph.SymbolType.None)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2

        graph.AxisChange()
        graph.Invalidate()
    End Sub

    ''' <summary>
    ''' Each element of data is one row, and columns x and y become the point coordinates. The curve
    ''' is blue with white-filled circles, and optionally thinned when there are many rows.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data As List(Of Double()), ByVal curve_title As String, ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, Optional ByVal limit_data_pts As Boolean = False)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If


        ' Sized to the full row count even when thinning, so row index i can address it directly.
        Dim dataArr(,) As Double = New Double(data.Count - 1, 1) {}

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem


        Dim step_val As Integer
        ' Thinning applies only when requested and above 1000 rows, and the integer-divided step
        ' keeps between 1000 and just under 2000 points. For example, 2500 rows give step 2 and
        ' 1250 points, while 3000 rows give step 3 and exactly 1000 points.
        If limit_data_pts And data.Count > 1000 Then
            step_val = data.Count \ 1000
        Else
            step_val = 1
        End If

        ' Rows skipped by the step leave zeros in dataArr but never enter the list, so they are
        ' not drawn.
        For i As Integer = 0 To data.Count - 1 Step step_val
            dataArr(i, 0) = data.Item(i)(x)
            dataArr(i, 1) = data.Item(i)(y)
            list.Add(dataArr(i, 0), dataArr(i, 1))
        Next

        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)

        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            ' Fills the area under the line with a white-to-red gradient at 45 degrees.
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)

        ' Only the "Resistance Curve" title gets a fixed x range of 0 to 0.25, with major ticks
        ' every 0.05 and minor ticks every 0.01. ZedGraph treats assigned Min and Max as fixed, so
        ' AxisChange keeps this range, and it stays for later curves on the pane.
        If curve_title = "Resistance Curve" Then
            graph.GraphPane.XAxis.Scale.Max = 0.25
            graph.GraphPane.XAxis.Scale.Min = 0.0
            graph.GraphPane.XAxis.Scale.MajorStep = 0.05
            graph.GraphPane.XAxis.Scale.MinorStep = 0.01
        End If

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Same row-list plotting and thinning as the overload above. This one draws no symbols and
    ''' uses a caller-chosen line color, width and dash style.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data As List(Of Double()), ByVal curve_title As String, ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, ByVal line_color As System.Drawing.Color, ByVal line_width As Integer, ByVal line_style As Drawing.Drawing2D.DashStyle, Optional ByVal limit_data_pts As Boolean = False)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim dataArr(,) As Double = New Double(data.Count - 1, 1) {}

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem


        Dim step_val As Integer
        If limit_data_pts And data.Count > 1000 Then
            step_val = data.Count \ 1000
        Else
            step_val = 1
        End If

        For i As Integer = 0 To data.Count - 1 Step step_val
            dataArr(i, 0) = data.Item(i)(x)
            dataArr(i, 1) = data.Item(i)(y)
            list.Add(dataArr(i, 0), dataArr(i, 1))
        Next

        ' Blue is only the initial color; the line_color assignment below replaces it.
        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = line_width
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Style = line_style
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = line_color

        graph.AxisChange()
        graph.Invalidate()

    End Sub


    ''' <summary>
    ''' Works like the styled row-list overload, but each point also carries a text built from the
    ''' first four columns of its row. Every row therefore needs at least four values, whatever x
    ''' and y are.
    ''' </summary>
    Public Sub plotSDOFData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data As List(Of Double()), ByVal curve_title As String, ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, ByVal line_color As System.Drawing.Color, ByVal line_width As Integer, ByVal line_style As Drawing.Drawing2D.DashStyle, Optional ByVal limit_data_pts As Boolean = False)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim dataArr(,) As Double = New Double(data.Count - 1, 1) {}

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem

        Dim strToolTip As String

        Dim step_val As Integer
        If limit_data_pts And data.Count > 1000 Then
            step_val = data.Count \ 1000
        Else
            step_val = 1
        End If

        For i As Integer = 0 To data.Count - 1 Step step_val
            dataArr(i, 0) = data.Item(i)(x)
            dataArr(i, 1) = data.Item(i)(y)
            ' For a row of (12.34, 0.5, 1.234, 9.8), this gives "t:=12.3 ms", "δi:=0.50 mm",
            ' "Vi:=1.23 m/s" and "Ai:=9.80 m/s2" on four lines. The n formats add group separators
            ' to large values.
            strToolTip = "t:=" + data.Item(i)(0).ToString("n1") + " ms" + _
                vbNewLine
            strToolTip = strToolTip + "δi:=" + data.Item(i)(1).ToString("n2") + " mm" + _
                vbNewLine
            strToolTip = strToolTip + "Vi:=" + data.Item(i)(2).ToString("n2") + " m/s" + _
                vbNewLine
            strToolTip = strToolTip + "Ai:=" + data.Item(i)(3).ToString("n2") + " m/s2"
            ' The three-argument Add stores the text in the point's Tag, which ZedGraph can show
            ' as a tooltip when point values are enabled on the control.
            list.Add(dataArr(i, 0), dataArr(i, 1), strToolTip)
        Next

        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = line_width
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Style = line_style
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = line_color

        graph.AxisChange()
        graph.Invalidate()

    End Sub


    ''' <summary>
    ''' Plots the first num_rows rows of columns x and y from a 2-D array with caller-chosen color,
    ''' width and dash style, and no symbols.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal curve_title As String, ByVal x As Integer, ByVal y As Integer, ByVal num_rows As Integer, ByVal fill_curve As Boolean, ByVal line_color As System.Drawing.Color, ByVal line_width As Integer, ByVal line_style As Drawing.Drawing2D.DashStyle, Optional ByVal limit_data_pts As Boolean = False)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem

        ' Every row from 0 to num_rows - 1 is added; this overload does no thinning.
        For i As Integer = 0 To num_rows - 1
            list.Add(data(i, x), data(i, y))
        Next

        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = line_width
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Style = line_style
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = line_color

        graph.AxisChange()
        graph.Invalidate()

    End Sub


    ''' <summary>
    ''' Each ArrayList item is indexed late-bound with (x) and (y), so items can be any indexable
    ''' row such as Double arrays. The symbols flag switches white-filled circles on or off.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data As ArrayList, ByVal curve_title As String, ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, Optional ByVal symbols As Boolean = True, Optional ByVal line_width As Single = Nothing)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If


        Dim dataArr(,) As Double = New Double(data.Count - 1, 1) {}

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To data.Count - 1
            ' The indexing is resolved at run time under Option Strict Off, so an item that can't
            ' be indexed fails only when it is reached.
            dataArr(i, 0) = data(i)(x)
            dataArr(i, 1) = data(i)(y)
            list.Add(dataArr(i, 0), dataArr(i, 1))
        Next

        ' The ElseIf covers exactly the remaining case, so Lineitem is assigned on both paths
        ' before use.
        If symbols Then
            Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)
            Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)
        ElseIf Not symbols Then
            Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)
        End If
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        ' line_width defaults to Nothing, which for Single is 0, so this test means "not zero". A
        ' width of 0 therefore keeps ZedGraph's default width.
        If line_width <> Nothing Then
            DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = line_width
        End If

        ' Applies the same title-specific fixed x range as the row-list overload.
        If curve_title = "Resistance Curve" Then
            graph.GraphPane.XAxis.Scale.Max = 0.25
            graph.GraphPane.XAxis.Scale.Min = 0.0
            graph.GraphPane.XAxis.Scale.MajorStep = 0.05
            graph.GraphPane.XAxis.Scale.MinorStep = 0.01
        End If

        graph.AxisChange()
        graph.Invalidate()
    End Sub

    ''' <summary>
    ''' Uses the same x, num_rows, y argument order as plotEIData, but draws blue with white-filled
    ''' circle symbols and an optional gradient fill.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal curve_title As String, ByVal x As Integer, ByVal num_rows As Integer, ByVal y As Integer, ByVal fill_curve As Boolean)

        ' Under Mono a closing form's grids raise RowsRemoved after its graphs are disposed.
        If graph.GraphPane Is Nothing Then Exit Sub
        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To num_rows - 1
            list.Add(data(i, x), data(i, y))
        Next

        ' Circles are set here and given a white fill below, after the optional area fill.
        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If
        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Same array plotting as the overload above, but with red circles filled black at size 10.
    ''' Lines still join the points because the line is left visible.
    ''' </summary>
    Public Sub plotDotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal curve_title As String, ByVal x As Integer, ByVal num_rows As Integer, ByVal y As Integer, ByVal fill_curve As Boolean)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim list As New ZedGraph.PointPairList

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To num_rows - 1
            list.Add(data(i, x), data(i, y))
        Next

        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Red, ZedGraph.SymbolType.Circle)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.Black)
        Lineitem.Symbol.Size = 10

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Builds a growing series of labelled points. The first call for a title creates a red-circle
    ''' curve, later calls append to it, and every call adds a text label at the new point.
    ''' </summary>
    Public Sub plotDotDataLabel(ByVal graph As ZedGraph.ZedGraphControl, ByVal x As Double, ByVal y As Double, ByVal label As String, ByVal curve_title As String, ByVal fill_curve As Boolean)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane

        ' Declared without a type so it can hold either a new PointPairList or the existing
        ' CurveItem. The Add and AddPoint calls on it are late-bound.
        Dim list
        Dim Lineitem As ZedGraph.LineItem

        If bolCurveExists = False Then

            list = New ZedGraph.PointPairList
            list.add(x, y)

            Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Red, ZedGraph.SymbolType.Circle)
        Else

            ' For an existing title, the CurveItem itself is fetched and AddPoint appends to its
            ' points, so earlier points remain.
            list = graph.GraphPane.CurveList.Item(curve_title)
            list.AddPoint(x, y)

        End If


        ' Create the text object
        Dim message As ZedGraph.TextObj
        ' Anchors the text at the data point in axis scale coordinates. It is left-aligned so the
        ' text starts at the point and is centered on it vertically.
        message = New ZedGraph.TextObj(label, x, y, ZedGraph.CoordType.AxisXYScale, ZedGraph.AlignH.Left, ZedGraph.AlignV.Center)
        message.ZOrder = ZedGraph.ZOrder.A_InFront

        ' Hide the border and the fill
        DirectCast(message.FontSpec.Border, ZedGraph.LineBase).IsVisible = False
        message.FontSpec.Fill.IsVisible = False
        message.FontSpec.Size = 10
        ' Text objects live in GraphObjList, which curve removal and CurveList.Clear leave alone,
        ' so labels pile up across calls until that list is cleared.
        paneCurrent.GraphObjList.Add(message)

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Replaces a single-point marker: any curve with the title is removed and a one-point red
    ''' curve with a large yellow-filled symbol is added.
    ''' </summary>
    Public Sub plotDot(ByVal graph As ZedGraph.ZedGraphControl, ByVal x As Double, ByVal y As Double, ByVal label As String, ByVal curve_title As String)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList
            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        Dim list = New ZedGraph.PointPairList
        Dim Lineitem As ZedGraph.LineItem

        list.add(x, y)

        ' This AddCurve overload takes no symbol type, so the symbol starts as ZedGraph's default;
        ' its size and fill are then set explicitly.
        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Red)
        Lineitem.Symbol.Size = 15
        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.Yellow)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2
        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Plots column y1 against x as a red width-2 line with no symbols, replacing any curve with
    ''' the same title. It also colors the primary Y axis red to match and stores tag in the curve's
    ''' Tag property.
    ''' </summary>
    Public Sub plot1AxisData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal tag As String, ByVal curve_title As String, ByVal x As Integer, ByVal num_rows As Integer, ByVal y1 As Integer, ByVal fill_curve As Boolean)

        Dim bolCurveExists As Boolean = False

        For Each crv As ZedGraph.CurveItem In graph.GraphPane.CurveList

            If crv.Label.Text = curve_title Then
                bolCurveExists = True
            End If
        Next

        If bolCurveExists Then
            graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList.Item(curve_title))
        End If

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane

        Dim color As New System.Drawing.Color
        Dim list As New ZedGraph.PointPairList

        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To num_rows - 1
            list.Add(data(i, x), data(i, y1))
        Next

        color = Drawing.Color.Black

        ' Coloring the axis line, scale labels and title in the same red as the curve visually
        ' ties the left axis to this series.
        Lineitem = paneCurrent.AddCurve(curve_title, list, System.Drawing.Color.Red, ZedGraph.SymbolType.None)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = System.Drawing.Color.Red
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        If fill_curve Then
            Lineitem.Line.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.Red, 45)
        End If

        paneCurrent.YAxis.Color = Drawing.Color.Red
        paneCurrent.YAxis.Scale.FontSpec.FontColor = System.Drawing.Color.Red
        paneCurrent.YAxis.Title.FontSpec.FontColor = Drawing.Color.Red
        Lineitem.Tag = tag

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws two series against column x: y1 as a solid red line on the left axis and y2 as a
    ''' dashed blue line with tiny circles on Y2. Nothing is looked up or removed, so each call adds
    ''' two more curves.
    ''' </summary>
    Public Sub plot2AxisData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal tag As String, ByVal curve_Y1_title As String, ByVal curve_Y2_title As String, ByVal x As Integer, ByVal num_rows As Integer, ByVal y1 As Integer, ByVal y2 As Integer)

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane

        Dim color As New System.Drawing.Color
        Dim list_Y1 As New ZedGraph.PointPairList
        Dim list_Y2 As New ZedGraph.PointPairList

        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To num_rows - 1
            list_Y1.Add(data(i, x), data(i, y1))
            list_Y2.Add(data(i, x), data(i, y2))
        Next

        color = Drawing.Color.Black

        Lineitem = paneCurrent.AddCurve(curve_Y1_title, list_Y1, System.Drawing.Color.Red, ZedGraph.SymbolType.None)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = System.Drawing.Color.Red
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        Lineitem = paneCurrent.AddCurve(curve_Y2_title, list_Y2, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)
        Lineitem.Symbol.Size = 0.5
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Style = Drawing.Drawing2D.DashStyle.Dash
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = System.Drawing.Color.Blue
        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)

        ' Binds only the second curve to the right-hand axis. ZedGraph hides Y2 by default, so its
        ' scale shows only once it is made visible, as the three-title initializeGraph does.
        Lineitem.IsY2Axis = True

        paneCurrent.YAxis.Color = Drawing.Color.Red
        paneCurrent.YAxis.Scale.FontSpec.FontColor = System.Drawing.Color.Red
        paneCurrent.YAxis.Title.FontSpec.FontColor = Drawing.Color.Red

        paneCurrent.Y2Axis.Color = Drawing.Color.Blue
        paneCurrent.Y2Axis.Scale.FontSpec.FontColor = System.Drawing.Color.Blue
        paneCurrent.Y2Axis.Title.FontSpec.FontColor = Drawing.Color.Blue

        ' Lineitem refers to the second curve at this point, so only the Y2 series receives the
        ' tag.
        Lineitem.Tag = tag

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Clears every curve first, then plots y1 as red diamonds on the left axis and y2 as blue
    ''' circles on the right, both against x.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraph.ZedGraphControl, ByVal data(,) As Double, ByVal num_rows As Integer, ByVal tag As String, ByVal curve_Y1_title As String, ByVal curve_Y2_title As String, ByVal x As Integer, ByVal y1 As Integer, ByVal y2 As Integer)

        graph.GraphPane.CurveList.Clear()

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane
        ' Scratch array shared by both loops. The second loop overwrites the first loop's values
        ' without affecting list_Y1, because Add stores the numbers themselves.
        Dim dataArr(,) As Double = New Double(num_rows - 1, 1) {}
        Dim list_Y1 As New ZedGraph.PointPairList
        Dim list_Y2 As New ZedGraph.PointPairList

        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To num_rows - 1
            dataArr(i, 0) = data(i, x)
            dataArr(i, 1) = data(i, y1)
            list_Y1.Add(dataArr(i, 0), dataArr(i, 1))
        Next

        For i As Integer = 0 To num_rows - 1
            dataArr(i, 0) = data(i, x)
            dataArr(i, 1) = data(i, y2)
            list_Y2.Add(dataArr(i, 0), dataArr(i, 1))
        Next

        Lineitem = paneCurrent.AddCurve(curve_Y1_title, list_Y1, System.Drawing.Color.Red, ZedGraph.SymbolType.Diamond)
        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)

        Lineitem = paneCurrent.AddCurve(curve_Y2_title, list_Y2, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)

        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)

        ' After the second AddCurve, Lineitem is the y2 curve, so only it gets Y2 binding,
        ' anti-aliasing and the tag.
        Lineitem.IsY2Axis = True
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        paneCurrent.YAxis.Color = Drawing.Color.Red
        paneCurrent.YAxis.Scale.FontSpec.FontColor = System.Drawing.Color.Red
        paneCurrent.YAxis.Title.FontSpec.FontColor = Drawing.Color.Red

        paneCurrent.Y2Axis.Color = Drawing.Color.Blue
        paneCurrent.Y2Axis.Scale.FontSpec.FontColor = System.Drawing.Color.Blue
        paneCurrent.Y2Axis.Title.FontSpec.FontColor = Drawing.Color.Blue

        Lineitem.Tag = tag

        graph.AxisChange()
        graph.Invalidate()

    End Sub


    ''' <summary>
    ''' Sets the chart and axis titles plus gradient backgrounds for the plot area and the
    ''' surrounding pane. It calls AxisChange but not Invalidate, so the change appears on the next
    ''' repaint.
    ''' </summary>
    Public Sub initializeGraph(ByVal graph As ZedGraph.ZedGraphControl, ByVal x_axis_title As String, ByVal y_axis_title As String, ByVal title As String)

        ' Get a reference to the GraphPane instance in the ZedGraphControl
        Dim myPane As ZedGraph.GraphPane = graph.GraphPane

        ' Set the Titles
        myPane.Title.Text = title
        myPane.XAxis.Title.Text = x_axis_title
        myPane.YAxis.Title.Text = y_axis_title

        ' Fill the axis background with a gradient
        myPane.Chart.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.LightGoldenrodYellow, 45.0F)

        ' Fill the pane background with a color gradient
        myPane.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.FromArgb(220, 220, 255), 45.0F)

        graph.AxisChange()

    End Sub

    ''' <summary>
    ''' Two-axis variant that also titles the Y2 axis and makes it visible, which the Y2-bound
    ''' curves need for their scale to be seen.
    ''' </summary>
    Public Sub initializeGraph(ByVal graph As ZedGraph.ZedGraphControl, ByVal x_axis_title As String, ByVal y_axis1_title As String, ByVal y_axis2_title As String, ByVal title As String)

        ' Get a reference to the GraphPane instance in the ZedGraphControl
        Dim myPane As ZedGraph.GraphPane = graph.GraphPane

        ' Set the Titles
        myPane.Title.Text = title
        myPane.XAxis.Title.Text = x_axis_title
        myPane.YAxis.Title.Text = y_axis1_title
        myPane.Y2Axis.Title.Text = y_axis2_title
        myPane.Y2Axis.IsVisible = True

        ' Fill the axis background with a gradient
        myPane.Chart.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.LightGoldenrodYellow, 45.0F)

        ' Fill the pane background with a color gradient
        myPane.Fill = New ZedGraph.Fill(System.Drawing.Color.White, System.Drawing.Color.FromArgb(220, 220, 255), 45.0F)

        graph.AxisChange()

    End Sub



    ''' <summary>
    ''' Builds a color whose red, green and blue components each fall between 0 and 254, because
    ''' Random.Next excludes its upper bound.
    ''' </summary>
    Private Function GetRandomColor() As System.Drawing.Color

        Dim myColor As System.Drawing.Color = New System.Drawing.Color
        Dim rndObject As New Random

        Dim randR As Integer
        Dim randG As Integer
        Dim randB As Integer

        ' Convert.ToInt16 narrows and the assignment widens back to Integer; values from 0 to 254
        ' pass through unchanged.
        randR = Convert.ToInt16(rndObject.Next(0, 255))
        randG = Convert.ToInt16(rndObject.Next(0, 255))
        randB = Convert.ToInt16(rndObject.Next(0, 255))

        myColor = System.Drawing.Color.FromArgb(randR, randG, randB)
        Return myColor

    End Function


    ''' <summary>
    ''' Plots R on the left axis as a solid red line and kLM on the right axis as a dashed blue line
    ''' with small circles, both against δ for every ResistancePoint. Like plot2AxisData, it adds
    ''' curves without removing earlier ones with the same titles.
    ''' </summary>
    Public Sub plotResistanceCurve(ByVal graph As ZedGraph.ZedGraphControl, ByVal data As List(Of clsResistanceCurve.ResistancePoint), ByVal tag As String, ByVal curve_Y1_title As String, ByVal curve_Y2_title As String)

        Dim paneCurrent As ZedGraph.GraphPane = graph.GraphPane

        Dim color As New System.Drawing.Color
        Dim list_Y1 As New ZedGraph.PointPairList
        Dim list_Y2 As New ZedGraph.PointPairList

        Dim Lineitem As ZedGraph.LineItem

        For i As Integer = 0 To data.Count - 1
            list_Y1.Add(data(i).δ, data(i).R)
            list_Y2.Add(data(i).δ, data(i).kLM)
        Next

        color = Drawing.Color.Black

        Lineitem = paneCurrent.AddCurve(curve_Y1_title, list_Y1, System.Drawing.Color.Red, ZedGraph.SymbolType.None)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = System.Drawing.Color.Red
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2


        Lineitem = paneCurrent.AddCurve(curve_Y2_title, list_Y2, System.Drawing.Color.Blue, ZedGraph.SymbolType.Circle)
        Lineitem.Symbol.Size = 0.5
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Width = 2
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Style = Drawing.Drawing2D.DashStyle.Dash
        DirectCast(Lineitem.Line, ZedGraph.LineBase).Color = System.Drawing.Color.Blue
        Lineitem.Symbol.Fill = New ZedGraph.Fill(System.Drawing.Color.White)
        DirectCast(Lineitem.Line, ZedGraph.LineBase).IsAntiAlias = True

        ' Lineitem holds the kLM curve here, so only that curve is moved to Y2 and tagged.
        Lineitem.IsY2Axis = True

        paneCurrent.YAxis.Color = Drawing.Color.Red
        paneCurrent.YAxis.Scale.FontSpec.FontColor = System.Drawing.Color.Red
        paneCurrent.YAxis.Title.FontSpec.FontColor = Drawing.Color.Red

        paneCurrent.Y2Axis.Color = Drawing.Color.Blue
        paneCurrent.Y2Axis.Scale.FontSpec.FontColor = System.Drawing.Color.Blue
        paneCurrent.Y2Axis.Title.FontSpec.FontColor = Drawing.Color.Blue

        Lineitem.Tag = tag

        graph.AxisChange()
        graph.Invalidate()

    End Sub

End Module
