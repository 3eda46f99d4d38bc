' Shows a tree of hinge properties and plots the selected hinge's moment-curvature data in
' gphMPhi, with straight lines from the origin whose slopes come from the hinge's stiffness values
' or from a fitted slope. The selected tree node's Index is used throughout as the position in
' objHingeArray, so node order must match list order. A shift-click on the plot writes EIPos into
' the shared hinge object. The buttons scan rows for the best linear fit and list each fit in
' ListView1. They then draw the chosen line and yield point, and Button3 copies the list as
' tab-separated text.
Imports ZedGraph
Imports System.Text
Public Class frmAutomatedEI
    ''' <summary>
    ''' Holds the caller's list itself, so changes to a hinge's EIPos made here are seen by the
    ''' caller.
    ''' </summary>
    Public objHingeArray As List(Of clsHingeProperty)
    Dim imgMain As ImageList
    Public Sub New(ByRef Hinges As List(Of clsHingeProperty), ByRef imgList As ImageList)

        InitializeComponent()
        objHingeArray = Hinges
        imgMain = imgList
    End Sub
    Private Sub frmMRot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        tvwMain.ImageList = imgMain
        PopulateMPRotTreeView(objHingeArray, tvwMain, False)

    End Sub

    Private Sub PlotHingeData(ByVal index As Integer)
        ' The "M-θ-P" node has no hinge behind it, so clicking it plots nothing.
        If tvwMain.SelectedNode.Text = "M-θ-P" Then Exit Sub
        ' Row 0 is the origin and row 1 the line's end; column 1 is the moment and column 0 that
        ' moment divided by the stiffness. For example, NegativeHinge(0,1) = 100 gives y = 125,
        ' and with EINeg = 50000, x = 0.0025.
        Dim keyNeg(1, 1) As Double

        Dim objHinge As clsHingeProperty

        objHinge = objHingeArray.Item(index)
        lblAxialLoad.Text = objHinge.keyP
        plotData(gphMPhi, objHinge.MPhi_Negative, "Moment-Curvature", 3, 2, False, True, 0.0F)
        If objHinge.NNBH > 0 Then
            'plot EIneg = Myn/theta y
            keyNeg(0, 0) = 0
            keyNeg(0, 1) = 0
            keyNeg(1, 1) = objHinge.NegativeHinge(0, 1) * 1.25
            keyNeg(1, 0) = keyNeg(1, 1) / objHinge.EINeg
            plotEIData(gphMPhi, keyNeg, "EIneg", 0, 2, 1)
        Else
            For Each member As CurveItem In gphMPhi.GraphPane.CurveList
                If member.Label.Text = "EIpos" Then gphMPhi.GraphPane.CurveList("EIpos").Clear()
            Next
        End If

        If objHinge.NNBH > 0 Then
            'plot EIpos = Myp/Theta y
            keyNeg(0, 0) = 0
            keyNeg(0, 1) = 0
            keyNeg(1, 1) = objHinge.NegativeHinge(0, 1) * -1.25
            keyNeg(1, 0) = keyNeg(1, 1) / objHinge.EIPos
            plotEIData(gphMPhi, keyNeg, "EIpos", 0, 2, 1)
            gphMPhi.Invalidate()
        Else
            For Each member As CurveItem In gphMPhi.GraphPane.CurveList
                If member.Label.Text = "EIneg" Then gphMPhi.GraphPane.CurveList("EIneg").Clear() : gphMPhi.Invalidate()
            Next
        End If


    End Sub
    Private Sub tvwMain_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMain.NodeMouseClick
        ' Selects the node under the mouse, because a TreeView doesn't select on right click by
        ' itself, so later handlers read the clicked node.
        tvwMain.SelectedNode = tvwMain.GetNodeAt(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If tvwMain.SelectedNode.Text = "M-θ-P" Then

            Else

            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' Index is the node's position among its siblings and is used directly as the hinge's
            ' position in objHingeArray.
            PlotHingeData(tvwMain.SelectedNode.Index)

        End If
    End Sub
    Private Sub gphMPhi_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gphMPhi.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If (Control.ModifierKeys And Keys.Shift) <> Keys.None Then 'Find EI point
                Dim x, y As Double
                Dim pt(1) As Double
                Dim keyPos(1, 1) As Double
                Dim keyNeg(1, 1) As Double
                Dim objHinge As clsHingeProperty
                'Get plot
                objHinge = objHingeArray.Item(tvwMain.SelectedNode.Index)
                Dim myCurve As CurveItem = Nothing
                Dim isFound As Boolean

                Dim index As Integer
                ' Searches only the curve plotted as "Moment-Curvature"; isFound is False when the
                ' click isn't near any of its points.
                isFound = gphMPhi.GraphPane.FindNearestPoint(New PointF(CType(e.X, Single), CType(e.Y, Single)), gphMPhi.GraphPane.CurveList("Moment-Curvature"), myCurve, index)
                If isFound Then
                    x = myCurve.Points(index).X
                    y = myCurve.Points(index).Y
                    ' Only first-quadrant points set EIPos, as the secant slope moment over
                    ' curvature. For example, y = 200 and x = 0.004 give 50000.
                    If x > 0 And y > 0 Then
                        objHinge.EIPos = Math.Abs(y / x)
                        Dim dummy As Integer = BinarySearch(objHinge.MPhi_Positive, x, 3, 0, objHinge.MPhi_Positive.Count - 1)
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim optm As Double = 0
        Dim optrow As Double = 0
        ' Only rows whose error per point falls below this start value can be chosen.
        Dim optError As Double = 10 ^ 7
        Dim m As Double
        Dim b As Double
        Dim R2 As Double
        Dim error1 As Double
        ListView1.Items.Clear()
        MsgBox("max row:=" & FindMax(objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative, 2, 0, objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative.Count - 1, 1))
        ' Walks downward from one row below the row FindMax reports (also shown above as "max
        ' row") to row 1, fitting the first row points each time.
        For row As Integer = FindMax(objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative, 2, 0, objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative.Count - 1, 1) - 1 To 1 Step -1
            error1 = FindLinearLeastSquaresFit(objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative, row, m, b, R2, 3, 2)
            ' A row is kept only if it has more than 10 points, R2 below 0.98 and a smaller error
            ' per point than any row kept so far.
            If row > 10 And R2 < 0.98 And error1 / row < optError Then

                optError = error1 / row
                optrow = row
                optm = m
            End If
            Dim item1 As ListViewItem = New ListViewItem
            item1 = ListView1.Items.Add(row)
            item1.SubItems.Add(R2)
            item1.SubItems.Add(error1)
            item1.SubItems.Add(error1 / row)
            item1.SubItems.Add(m)
            item1.SubItems.Add(b)

        Next
        Dim keyPos(1, 1) As Double
        keyPos(0, 0) = 0
        keyPos(0, 1) = 0
        ' If no row qualified, optrow and optm stay 0, and the endpoint x below is a Double
        ' division by zero, giving Infinity or NaN.
        keyPos(1, 1) = objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative(optrow)(2)
        keyPos(1, 0) = keyPos(1, 1) / optm
        plotEIData(gphMPhi, keyPos, "EIpicker", 0, 2, 1)
        gphMPhi.Invalidate()
        ' Reuses the array for one point: the chosen row's curvature (column 3) and moment (column
        ' 2), plotted as the yield dot.
        ReDim keyPos(1, 1)
        keyPos(0, 0) = objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative(optrow)(3)
        keyPos(0, 1) = objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Negative(optrow)(2)
        plotDotData(gphMPhi, keyPos, "yield", 0, 1, 1, False)
        gphMPhi.Invalidate()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim objHinge As clsHingeProperty
        objHinge = objHingeArray.Item(tvwMain.SelectedNode.Index)
        Dim numPts As Double
        ' Val returns 0 for text that isn't a number, so the loop below doesn't run and the means
        ' become 0/0 (NaN).
        numPts = Val(txtNumPts.Text)
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim E1 As Double
        Dim r2 As Double
        Dim K As Integer

        ' Needs numPts no larger than the number of MPhi_Positive rows, or the row index goes out
        ' of range.
        For K = 0 To numPts - 1
            A = A + objHinge.MPhi_Positive(K)(3) * objHinge.MPhi_Positive(K)(2)
            B = B + objHinge.MPhi_Positive(K)(3) ^ 2
            C = C + objHinge.MPhi_Positive(K)(2) ^ 2
            D = D + objHinge.MPhi_Positive(K)(3)
            E1 = E1 + objHinge.MPhi_Positive(K)(2)
        Next K

        D = D / numPts
        E1 = E1 / numPts

        ' Squared correlation of curvature (x) and moment (y) over the first numPts rows. A is
        ' Σxy, B is Σx², C is Σy², and D and E1 are the means of x and y.
        r2 = ((A - numPts * D * E1) / (Math.Sqrt((B - numPts * D ^ 2) * ((C - numPts * E1 ^ 2)))) ^ 2)
        MsgBox(r2)


        objHinge = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim optm As Double = 0
        Dim optrow As Double = 0
        ' Starting error bound for Button2; only a smaller error per point can be chosen.
        Dim optError As Double = 10 ^ 11
        Dim m As Double
        Dim b As Double
        Dim R2 As Double
        Dim error1 As Double
        Dim curRow As Integer
        Dim z(objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Positive.Count - 2, 3) As Double
        Dim points As New ArrayList
        Dim row_mPhi(2) As Double
        'Generate EI vs Phi Plot
        row_mPhi(0) = 0
        row_mPhi(1) = 0
        row_mPhi(2) = 0

        ' Builds Count-2 points: each holds the curvature and moment of row+1 and the secant slope
        ' from row to row+1. For example, rows (M = 0, φ = 0) and (M = 10, φ = 0.001) give a slope
        ' of 10000. Equal curvatures in two rows give Infinity or NaN.
        For row As Integer = 0 To objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Positive.Count - 3 Step 1
            ' A new array is needed each pass, because the ArrayList stores references; without it
            ' every entry would show the last row's values.
            ReDim row_mPhi(2)
            With objHingeArray.Item(tvwMain.SelectedNode.Index)
                row_mPhi(0) = .MPhi_Positive(row + 1)(3)
                row_mPhi(1) = .MPhi_Positive(row + 1)(2)
                row_mPhi(2) = (.MPhi_Positive(row + 1)(2) - .MPhi_Positive(row)(2)) / (.MPhi_Positive(row + 1)(3) - .MPhi_Positive(row)(3)) 'slope at point 2
            End With

            points.Add(row_mPhi)
        Next

        MsgBox("number of points in z:=" + points.Count.ToString)
        ListView1.Items.Clear()
        For row As Integer = 0 To points.Count - 2 Step 1
            error1 = FindLinearLeastSquaresFit(points, row + 2, m, b, R2, 0, 2)
            ' Unlike Button1, there is no R2 limit here: the pick is the lowest error per point
            ' among fits of more than 10 points.
            If row + 2 > 10 And error1 / (row + 2) < optError Then

                optError = error1 / (row + 2)
                ' points(row) comes from MPhi_Positive row+1, so row+1 maps the pick back to the
                ' original data.
                optrow = row + 1
                optm = m
            Else
            End If
            Dim item1 As ListViewItem = New ListViewItem
            item1 = ListView1.Items.Add(row + 1)
            item1.SubItems.Add(row + 2)
            item1.SubItems.Add(points(row)(2))
            item1.SubItems.Add(error1)
            item1.SubItems.Add(error1 / (row + 2))
            item1.SubItems.Add(m)
            item1.SubItems.Add(b)
        Next
        MsgBox("minimum row:=" & optrow & vbCrLf & "Error/n:=" & optError & "phiy:=" & objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Positive(optrow)(3) & vbCrLf & "My:=" & objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Positive(optrow)(2))


        Dim keyPos(1, 1) As Double
        keyPos(0, 0) = 0
        keyPos(0, 1) = 0
        keyPos(1, 1) = objHingeArray.Item(tvwMain.SelectedNode.Index).MPhi_Positive(optrow)(2)
        keyPos(1, 0) = keyPos(1, 1) / optm
        plotEIData(gphMPhi, keyPos, "EIpicker", 0, 2, 1)
        gphMPhi.Invalidate()
        ' Plots the secant slope (column 2) against curvature (column 0) in the second graph.
        plotData(ZedGraphControl1, points, "EIvsPhi", 0, 2, False, True, 0.0F)
        ZedGraphControl1.Invalidate()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim str As New StringBuilder

        ' Header line from the column titles, then one tab-separated line per item. Each item
        ' needs at least as many subitems as there are columns.
        For i As Integer = 0 To ListView1.Columns.Count - 1
            str.Append(ListView1.Columns(i).Text)
            str.Append(vbTab)
        Next

        str.Append(vbCrLf)

        For j As Integer = 0 To ListView1.Items.Count - 1
            For k As Integer = 0 To ListView1.Columns.Count - 1
                str.Append(ListView1.Items(j).SubItems(k).Text)
                str.Append(vbTab)
            Next
            str.Append(vbCrLf)
        Next

        My.Computer.Clipboard.SetText(str.ToString)

    End Sub

End Class
