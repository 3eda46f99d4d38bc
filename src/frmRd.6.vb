Imports Guifreaks.Navisuite
Imports ZedGraph

Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tree node index is used directly as the HingeArray index, so child node order must match
    ''' HingeArray.
    ''' </summary>
    Private Sub PlotHingeData(ByVal index As Integer)

        'Check that we are clicking on a valid tree-view node

        If Me.tvwMRot.SelectedNode.Text = "M-θ-P" Then Exit Sub

        Me.gphMPhiMRot.GraphPane.CurveList.Clear()

        Dim arrMPhi(1, 1) As Double
        'get array of moment curvature values
        Dim objHingeProp As clsHingeProperty
        objHingeProp = objStructure.HingeArray.Item(index)

        Me.lblAxialLoad.Text = objHingeProp.keyP
        modChart.plotData(Me.gphMPhiMRot, objHingeProp.MPhi_Global, "Moment-Curvature", 3, 2, False, False, 3)
        If objHingeProp.NPBH > 0 Then
            'Default the position
            arrMPhi(0, 0) = 0
            arrMPhi(0, 1) = 0
            ' Row 0 of PositiveHinge is the yield row, so its moment is the yield moment.
            arrMPhi(1, 1) = objHingeProp.PositiveHinge(0, 1) * 1
            ' The yield point is placed on the secant stiffness line at curvature = yield moment /
            ' EIPos, e.g. 200000 / 4e7 = 0.005.
            arrMPhi(1, 0) = arrMPhi(1, 1) / objHingeProp.EIPos

            'plot hinge rotations
            modChart.plotEIData(Me.gphMPhiMRot, arrMPhi, "EIpos", 0, 2, 1)
            Me.gphMPhiMRot.GraphPane.CurveList.Item("EIpos").Label.IsVisible = False

            'mark points along curve
            Call modChart.plotDot(gphMPhiMRot, arrMPhi(1, 0), arrMPhi(1, 1), "My_pos", "Positive yield point")
            Me.gphMPhiMRot.GraphPane.CurveList.Item("Positive yield point").Label.IsVisible = False
            Me.gphMPhiMRot.Invalidate()
        Else
            For Each thiscurve As CurveItem In Me.gphMPhiMRot.GraphPane.CurveList
                If thiscurve.Label.Text = "EIpos" Then
                    Me.gphMPhiMRot.GraphPane.CurveList.Item("EIpos").Clear()
                End If
            Next
        End If
        'Add the ultimate curvature point location on the graph
        If objHingeProp.ϕpos_ult > 0 Then
            arrMPhi = New Double(1, 1) {}
            arrMPhi(0, 0) = objHingeProp.ϕpos_ult
            ' The moment at ϕu is read from the row found by curvature search. The two rows draw a
            ' vertical marker from the curve down to the axis.
            arrMPhi(0, 1) = objHingeProp.MPhi_Positive.Item(BinarySearch(objHingeProp.MPhi_Positive, objHingeProp.ϕpos_ult, 3, 0, objHingeProp.MPhi_Positive.Count - 1))(2)
            arrMPhi(1, 0) = objHingeProp.ϕpos_ult
            arrMPhi(1, 1) = 0
            Call modChart.plotData(Me.gphMPhiMRot, arrMPhi, "Ultimate positive curvature", 0, 1, 2, False, System.Drawing.Color.Gray, 2, Drawing2D.DashStyle.Dash, False)
            Me.gphMPhiMRot.GraphPane.CurveList.Item("Ultimate positive curvature").Label.IsVisible = False
        End If

        If objHingeProp.NNBH > 0 Then
            'Default the position to zero
            arrMPhi(0, 0) = 0
            arrMPhi(0, 1) = 0
            ' Negative hinge moments are stored as magnitudes, so they are negated to plot in the
            ' third quadrant. Dividing by the positive EINeg then gives a negative curvature.
            arrMPhi(1, 1) = (objHingeProp.NegativeHinge(0, 1) * -1)
            arrMPhi(1, 0) = arrMPhi(1, 1) / objHingeProp.EINeg

            'plot hinge rotations
            Call modChart.plotEIData(Me.gphMPhiMRot, arrMPhi, "EIneg", 0, 2, 1)
            Me.gphMPhiMRot.GraphPane.CurveList.Item("EIneg").Label.IsVisible = False

            'mark points along curve
            Call modChart.plotDot(Me.gphMPhiMRot, arrMPhi(1, 0), arrMPhi(1, 1), "My_neg", "Negative yield point")
            Me.gphMPhiMRot.GraphPane.CurveList.Item("Negative yield point").Label.IsVisible = False
            Me.gphMPhiMRot.Invalidate()
        Else
            For Each thiscurve As CurveItem In Me.gphMPhiMRot.GraphPane.CurveList
                If thiscurve.Label.Text = "EIneg" Then
                    Me.gphMPhiMRot.GraphPane.CurveList.Item("EIneg").Clear()
                    Me.gphMPhiMRot.Invalidate()
                End If
            Next
        End If


        'Add the ultimate curvature point location on the graph
        If objHingeProp.ϕneg_ult < 0 Then
            arrMPhi = New Double(1, 1) {}
            arrMPhi(0, 0) = objHingeProp.ϕneg_ult
            ' Column 2 holds a magnitude, so it is negated to sit beside the negative ϕneg_ult.
            arrMPhi(0, 1) = -1 * objHingeProp.MPhi_Negative.Item(BinarySearch(objHingeProp.MPhi_Negative, Math.Abs(objHingeProp.ϕneg_ult), 3, 0, objHingeProp.MPhi_Negative.Count - 1))(2)
            arrMPhi(1, 0) = objHingeProp.ϕneg_ult
            arrMPhi(1, 1) = 0
            Call modChart.plotData(Me.gphMPhiMRot, arrMPhi, "Ultimate negative curvature", 0, 1, 2, False, System.Drawing.Color.Gray, 2, Drawing2D.DashStyle.Dash, False)
            Me.gphMPhiMRot.GraphPane.CurveList.Item("Ultimate negative curvature").Label.IsVisible = False
        End If

        'add the plastic hinges
        Me.lblPosEI.Text = objHingeProp.EIPos.ToString("n0") & " Nm²"
        modChart.plotData(Me.gphPositiveHinge, objHingeProp.PositiveHinge, "Positive Hinge", 0, objHingeProp.NPBH, 1, True)

        Me.lblNegEI.Text = objHingeProp.EINeg.ToString("n0") & " Nm²"
        modChart.plotData(Me.gphNegativeHinge, objHingeProp.NegativeHinge, "Negative Hinge", 0, objHingeProp.NNBH, 1, True)

    End Sub

    Public Sub ClearMPhiMRotGraphs()
        Me.gphMPhiMRot.GraphPane.CurveList.Clear()
        Me.gphMPhiMRot.GraphPane.AxisChange()
        Me.gphMPhiMRot.Invalidate()

        Me.gphPositiveHinge.GraphPane.CurveList.Clear()
        Me.gphPositiveHinge.GraphPane.AxisChange()
        Me.gphPositiveHinge.Invalidate()

        Me.gphNegativeHinge.GraphPane.CurveList.Clear()
        Me.gphNegativeHinge.GraphPane.AxisChange()
        Me.gphNegativeHinge.Invalidate()

        Me.lblPosEI.Text = ""
        Me.lblNegEI.Text = ""
        Me.lblAxialLoad.Text = ""
    End Sub

    Private Sub tvwMRot_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMRot.NodeMouseClick
        'Check where user did the click and display information in the property table for that particular node
        Dim selectedNode As TreeNode
        ' The node is resolved under the mouse so that a right-click also moves the selection.
        selectedNode = Me.tvwMRot.GetNodeAt(e.X, e.Y)
        'allow user to select node by clicking on it
        Me.tvwMRot.SelectedNode = selectedNode

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            ' The root node has no hinge, so clicking it clears the graphs instead of plotting.
            If Me.tvwMRot.SelectedNode.Text = "M-θ-P" Then
                ClearMPhiMRotGraphs()
            Else
                Me.PlotHingeData(Me.tvwMRot.SelectedNode.Index())

            End If
        End If

    End Sub
    Private Sub gphMPhiMRot_MouseMouse(sender As Object, e As EventArgs) Handles gphMPhiMRot.MouseMove
        ' The hand cursor signals a pick mode: Shift picks the yield point and Alt the ultimate
        ' point.
        If (System.Windows.Forms.Control.ModifierKeys And (Keys.Shift Or Keys.Alt)) <> 0 Then
            Cursor.Current = Cursors.Hand
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub


    Private Sub gphMPhiMRot_MouseClick(sender As Object, e As MouseEventArgs) Handles gphMPhiMRot.MouseClick
        Dim objHingeProp As clsHingeProperty
        If Me.tvwMRot.SelectedNode Is Nothing Then Exit Sub
        If Me.tvwMRot.SelectedNode.Text() Is "M-θ-P" Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Shift is tested first, so Shift+Alt selects a yield point.
            If Not (System.Windows.Forms.Control.ModifierKeys And Keys.Shift) = 0 Then
                Dim MvM_bar(1) As Double
                Dim PhiaPhi_bar(1, 1) As Double
                Dim PhslashPhi_bar(1, 1) As Double

                objHingeProp = objStructure.HingeArray.Item(tvwMRot.SelectedNode.Index())
                ' The plastic hinge length is refreshed from the structure before rotations are
                ' recomputed.
                objHingeProp.Lpl = objStructure.MPhi.PlasticHingeLength
                'find closest point to click location
                Dim nearestPoint As Integer
                Dim moment As Double
                Dim curvature As Double
                Dim nearestCurve As CurveItem = Nothing

                ' Only points of the Moment-Curvature curve are candidates, so a pick always lands
                ' on a computed data point. A click too far from the curve returns False and does
                ' nothing.
                If Me.gphMPhiMRot.GraphPane.FindNearestPoint(New PointF(e.X, e.Y), Me.gphMPhiMRot.GraphPane.CurveList.Item("Moment-Curvature"), nearestCurve, nearestPoint) Then
                    'returns the X,Y coordinates of the point clicked

                    '--- look for the closest point
                    curvature = DirectCast(nearestCurve.Points(nearestPoint), PointPair).X
                    moment = DirectCast(nearestCurve.Points(nearestPoint), PointPair).Y

                    ' The quadrant decides which side is edited. Points with a zero or mixed-sign
                    ' curvature and moment are ignored.
                    If curvature > 0 And moment > 0 Then
                        ' Yield must be strictly below the ultimate curvature, so equal values are
                        ' rejected too.
                        If curvature >= objHingeProp.ϕpos_ult Then
                            MessageBox.Show("Selected yield point, ϕy, cannot be greater than the ultimate curvature point, ϕu.", "Yield Point Selection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else

                            'set new yield point based on selected values
                            objHingeProp.ϕpos_y = curvature

                            'update hinge properties and plot new results
                            Call MomentRotationHingeProperties(objHingeProp, True)

                            'update graphs
                            Call PlotHingeData(tvwMRot.SelectedNode.Index())

                            'update treeview
                            '-------------------------------------------------------------------------------------
                            modTreeViewTools.PopulateMPRotTreeView(objStructure.HingeArray, Me.tvwMRot, objStructure.MRotIsDirty)
                            '------------------------------------------------------------------------------------

                            'update status bar
                            UpdateStatus()

                            'Set focus to the moment rotation property
                            Dim nodes() As TreeNode : nodes = Me.tvwMRot.Nodes.Find(objHingeProp.keyP, True)
                            ' PopulateMPRotTreeView rebuilds the nodes, so the hinge is reselected
                            ' by a node named keyP. nodes(0) needs such a node to exist.
                            Me.tvwMRot.SelectedNode = nodes(0)

                        End If


                    ElseIf curvature < 0 And moment < 0 Then
                        ' Negative curvatures grow downward, so a value at or below ϕneg_ult lies
                        ' at or beyond the ultimate point.
                        If curvature <= objHingeProp.ϕneg_ult Then
                            MessageBox.Show("Selected yield point, ϕy, cannot be greater than the ultimate curvature point, ϕu.", "Yield Point Selection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else
                            'set new yield point based on selected values
                            objHingeProp.ϕneg_y = curvature

                            'update hinge properties and plot new results
                            Call MomentRotationHingeProperties(objHingeProp, False)

                            'update graphs
                            Call PlotHingeData(tvwMRot.SelectedNode.Index())

                            'update treeview
                            '-------------------------------------------------------------------------------------
                            modTreeViewTools.PopulateMPRotTreeView(objStructure.HingeArray, Me.tvwMRot, objStructure.MRotIsDirty)
                            '------------------------------------------------------------------------------------

                            'update status bar
                            UpdateStatus()

                            'Set focus to the moment rotation property
                            Dim nodes() As TreeNode : nodes = Me.tvwMRot.Nodes.Find(objHingeProp.keyP, True)
                            Me.tvwMRot.SelectedNode = nodes(0)

                        End If

                    End If
                End If
            ElseIf Not (System.Windows.Forms.Control.ModifierKeys And Keys.Alt) = 0 Then
                Dim nearestPoint As Integer
                Dim moment As Double
                Dim curvature As Double
                Dim nearestCurve As CurveItem = Nothing
                Dim sp1 As Integer

                objHingeProp = objStructure.HingeArray.Item(tvwMRot.SelectedNode.Index())
                objHingeProp.Lpl = objStructure.MPhi.PlasticHingeLength

                If Me.gphMPhiMRot.GraphPane.FindNearestPoint(New PointF(e.X, e.Y), Me.gphMPhiMRot.GraphPane.CurveList.Item("Moment-Curvature"), nearestCurve, nearestPoint) Then
                    'returns the X,Y coordinates of the point clicked

                    '--- look for the closest point
                    curvature = DirectCast(nearestCurve.Points(nearestPoint), PointPair).X
                    moment = DirectCast(nearestCurve.Points(nearestPoint), PointPair).Y

                    If curvature > 0 And moment > 0 Then
                        'If clicked in the positive quadrant and below the first yield point selected for that curve then
                        If curvature <= objHingeProp.ϕpos_y Then
                            MessageBox.Show("Selected ultimate curvature point, ϕu, cannot be less than the yield point, ϕy.", "Ultimate Point Selection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else
                            'set new ultimate point based on selected values
                            sp1 = BinarySearch(objHingeProp.MPhi_Positive, curvature, 3, 0, objHingeProp.MPhi_Positive.Count - 1)
                            objHingeProp.ϕpos_ult = curvature

                            'update hinge properties and plot new results
                            Call MomentRotationHingeProperties(objHingeProp, True)

                            'update graphs
                            Call PlotHingeData(tvwMRot.SelectedNode.Index())
                            '-------------------------------------------------------------------------------------
                            modTreeViewTools.PopulateMPRotTreeView(objStructure.HingeArray, Me.tvwMRot, objStructure.MRotIsDirty)
                            '------------------------------------------------------------------------------------

                            'update status bar
                            UpdateStatus()

                            'Set focus to the moment rotation property
                            Dim nodes() As TreeNode : nodes = Me.tvwMRot.Nodes.Find(objHingeProp.keyP, True)
                            Me.tvwMRot.SelectedNode = nodes(0)

                        End If

                    ElseIf curvature < 0 And moment < 0 Then
                        ' On the negative side the ultimate point must be more negative than
                        ' ϕneg_y.
                        If curvature >= objHingeProp.ϕneg_y Then
                            MessageBox.Show("Selected ultimate curvature point, ϕu, cannot be less than the yield point, ϕy.", "Ultimate Point Selection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else
                            'set new ultimate point based on selected values
                            sp1 = BinarySearch(objHingeProp.MPhi_Negative, Math.Abs(curvature), 3, 0, objHingeProp.MPhi_Negative.Count - 1)
                            objHingeProp.ϕneg_ult = curvature

                            'update hinge properties and plot new results
                            Call MomentRotationHingeProperties(objHingeProp, False)

                            'update graphs
                            Call PlotHingeData(tvwMRot.SelectedNode.Index())

                            'update treeview
                            '-------------------------------------------------------------------------------------
                            modTreeViewTools.PopulateMPRotTreeView(objStructure.HingeArray, Me.tvwMRot, objStructure.MRotIsDirty)
                            '------------------------------------------------------------------------------------

                            'update status bar
                            UpdateStatus()

                            'Set focus to the moment rotation property
                            Dim nodes() As TreeNode : nodes = Me.tvwMRot.Nodes.Find(objHingeProp.keyP, True)
                            Me.tvwMRot.SelectedNode = nodes(0)

                        End If

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds one side's stiffness and plastic hinge table from its current yield and ultimate
    ''' curvatures. Stiffness is the secant yieldMoment / ϕy, e.g. 150000 / 0.003 = 5e7.
    ''' </summary>
    Private Sub MomentRotationHingeProperties(ByRef hinge As clsHingeProperty, ByVal bolPositiveProperties As Boolean)

        Dim yieldMoment As Double = 0 'moment at the yield point
        Dim yieldPointLocation As Integer = 0 'location of the yield point in the moment-curvature relationship
        Dim NumberOfYieldPoints As Integer = 0 'Number of pl. hinge rotations to be used in the MRot relationship
        Dim sp2 As Integer = 0 'Search parameter. The index variable of the ultimate curvature point.

        Dim i As Integer
        ' Column 3 holds curvature and column 2 holds moment. BinarySearch on column 3 needs the
        ' curve rows ordered by ascending curvature.
        If bolPositiveProperties = True Then
            'Find the index of the yield point in the moment curvature relationship
            yieldPointLocation = BinarySearch(hinge.MPhi_Positive, hinge.ϕpos_y, 3, 0, hinge.MPhi_Positive.Count - 1)
            'Store the yieldmoment in the variable yieldMoment
            yieldMoment = hinge.MPhi_Positive(yieldPointLocation)(2)
            'calculate the stiffness at yield curvature
            hinge.EIPos = Math.Abs(yieldMoment / hinge.ϕpos_y)
            'find the index of the ultimate curvature point, this is done to determine the number of plastic hinge rotations to consider
            sp2 = BinarySearch(hinge.MPhi_Positive, hinge.ϕpos_ult, 3, 0, hinge.MPhi_Positive.Count - 1)
            ' Both the yield row and the ultimate row are included, e.g. yield at index 12 and
            ' ultimate at index 30 give 19 rows.
            NumberOfYieldPoints = sp2 - yieldPointLocation + 1
            hinge.NPBH = NumberOfYieldPoints
            'dimension value of the plastic hinge array
            ReDim hinge.PositiveHinge(NumberOfYieldPoints, 1)
            'calculate plastic hinge rotations and adds them to the array
            For i = yieldPointLocation To yieldPointLocation + NumberOfYieldPoints - 1
                ' Plastic rotation is the curvature beyond yield times the plastic hinge length,
                ' e.g. (0.010 - 0.004) * 0.5 = 0.003. The first row is zero when ϕpos_y is itself
                ' a point of the curve, and click selection snaps to curve points.
                hinge.PositiveHinge(i - yieldPointLocation, 0) = (hinge.MPhi_Positive(i)(3) - hinge.ϕpos_y) * hinge.Lpl
                hinge.PositiveHinge(i - yieldPointLocation, 1) = hinge.MPhi_Positive(i)(2)
            Next
        ElseIf bolPositiveProperties = False Then
            ' ϕneg_y and ϕneg_ult are negative, but column 3 of MPhi_Negative is searched with
            ' magnitudes, so Math.Abs is used here and in the rotation offset. EINeg therefore
            ' comes out positive.
            yieldPointLocation = BinarySearch(hinge.MPhi_Negative, Math.Abs(hinge.ϕneg_y), 3, 0, hinge.MPhi_Negative.Count - 1)
            yieldMoment = hinge.MPhi_Negative(yieldPointLocation)(2)
            hinge.EINeg = Math.Abs(yieldMoment / hinge.ϕneg_y)
            sp2 = BinarySearch(hinge.MPhi_Negative, Math.Abs(hinge.ϕneg_ult), 3, 0, hinge.MPhi_Negative.Count - 1)
            NumberOfYieldPoints = sp2 - yieldPointLocation + 1
            hinge.NNBH = NumberOfYieldPoints
            ReDim hinge.NegativeHinge(NumberOfYieldPoints, 1)
            For i = yieldPointLocation To yieldPointLocation + NumberOfYieldPoints - 1
                hinge.NegativeHinge(i - yieldPointLocation, 0) = (hinge.MPhi_Negative(i)(3) - Math.Abs(hinge.ϕneg_y)) * hinge.Lpl
                hinge.NegativeHinge(i - yieldPointLocation, 1) = hinge.MPhi_Negative(i)(2)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Runs only for hinges where checkHinge() is False. For each side, trial cut-off indices below
    ''' the peak-moment index are fitted on curvature (column 3) against moment (column 2). Among
    ''' cut-offs above 10 with an r² under 0.98, the one with the smallest squared error divided by
    ''' the index wins, and its slope becomes EI.
    ''' </summary>
    Private Sub AutoGenerateHingeProperties()
        Dim minError As Double
        Dim curLoopError As Double
        Dim curLoopSlope As Double
        Dim curLoopIntercept As Double
        Dim minLoopIndex As Double
        Dim minLoopSlope As Double
        Dim curLoopR2 As Double
        Dim x As Integer
        For Each hinge As clsHingeProperty In objStructure.HingeArray
            If hinge.checkHinge() = False Then
                'positive curvature
                minError = 10000000.0
                minLoopIndex = 0
                minLoopSlope = 0
                For x = FindMax(hinge.MPhi_Positive, 2, 0, hinge.MPhi_Positive.Count - 1, 1) - 1 To 1 Step -1
                    curLoopError = modLeastSquaresRegression.FindLinearLeastSquaresFit(hinge.MPhi_Positive, x, curLoopSlope, curLoopIntercept, curLoopR2, 3, 2)
                    If x > 10 And curLoopR2 < 0.98 And curLoopError / x < minError Then
                        minError = curLoopError / x
                        minLoopIndex = x
                        minLoopSlope = curLoopSlope
                    End If
                Next
                'output the result
                hinge.EIPos = minLoopSlope
                ' Row count from the chosen index to the end, e.g. 50 points with index 20 give 30
                ' rows.
                Dim PointOutofLoop As Integer = (hinge.MPhi_Positive.Count - minLoopIndex)
                hinge.NPBH = PointOutofLoop
                ReDim hinge.PositiveHinge(PointOutofLoop, 1)
                For x = minLoopIndex To hinge.MPhi_Positive.Count - 1 Step 1
                    ' Rotations are measured from the curvature at the chosen index, so the first
                    ' row is zero.
                    hinge.PositiveHinge(x - minLoopIndex, 0) = (hinge.MPhi_Positive(x)(3) - hinge.MPhi_Positive(minLoopIndex)(3)) * hinge.Lpl
                    hinge.PositiveHinge(x - minLoopIndex, 1) = hinge.MPhi_Positive(x)(2)
                Next
                'negative curvature
                minError = 10000000.0
                minLoopIndex = 0
                minLoopSlope = 0
                For x = FindMax(hinge.MPhi_Negative, 2, 0, hinge.MPhi_Negative.Count - 1, 1) - 1 To 1 Step -1
                    curLoopError = modLeastSquaresRegression.FindLinearLeastSquaresFit(hinge.MPhi_Negative, x, curLoopSlope, curLoopIntercept, curLoopR2, 3, 2)
                    If x > 10 And curLoopR2 < 0.98 And curLoopError / x < minError Then
                        minError = curLoopError / x
                        minLoopIndex = x
                        minLoopSlope = curLoopSlope
                    End If
                Next
                'output the result
                hinge.EINeg = minLoopSlope
                PointOutofLoop = (hinge.MPhi_Negative.Count - minLoopIndex)
                hinge.NNBH = PointOutofLoop
                ReDim hinge.NegativeHinge(PointOutofLoop, 1)
                For x = minLoopIndex To hinge.MPhi_Negative.Count - 1 Step 1
                    hinge.NegativeHinge(x - minLoopIndex, 0) = (hinge.MPhi_Negative(x)(3) - hinge.MPhi_Negative(minLoopIndex)(3)) * hinge.Lpl
                    hinge.NegativeHinge(x - minLoopIndex, 1) = hinge.MPhi_Negative(x)(2)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' For each built-in resistance function, estimates the yield deformation on each side of the
    ''' step where d is zero. It interpolates the resistance there and keeps the stiffer secant.
    ''' </summary>
    Private Sub CalculateYieldPoints()
        Dim increment As Integer
        Dim θy As Double
        Dim js As Integer

        Dim arrδ_bar(1, 1) As Double

        For Each myresistance As arrLoadDeformation In objStructure.BuiltInResistanceFunctions

            'find the point at which the structure has yielded using approximation of V-δ curve
            Dim myArray As arrLoadDeformation = myresistance
            increment = 0
            For i As Integer = 0 To myArray.IncrementalResponse.Count - 1
                If myArray.IncrementalResponse(i).d = 0 Then
                    increment = i
                    Exit For
                End If
            Next
            ' A value above zero guarantees a step before the zero step, and a step after it must
            ' also exist. A zero at step 0 skips this function.
            If increment > 0 Then
                If objStructure.SupportType = 1 Then

                    'determine the index at which the 1st corner belongs
                    js = myArray.IncrementalResponse(increment + 1).MemberResponse.GetUpperBound(0)
                    'determine the index of the left most corner of the member belonging to the corner close to the yield point
                    θy = myArray.IncrementalResponse(increment + 1).d
                    ' Scaled by 1000 before the lookup in column 0 of ResistanceFunction, e.g.
                    ' 0.004 gives 4.
                    myArray.δy_pos = θy * 1000
                    myArray.Ry_pos = Linterp_Standard_Binary_Search(myArray.ResistanceFunction, 0, 1, myArray.δy_pos, myArray.ResistanceFunction.GetUpperBound(0)) 'interpolate min resistance load at yield limit

                    'determine the index at which the 1st corner belongs
                    js = myArray.IncrementalResponse(increment + 1).MemberResponse.GetUpperBound(0)
                    'determine the index of the left most corner of the member belonging to the corner close to the yield point
                    θy = myArray.IncrementalResponse(increment - 1).d
                    myArray.δy_neg = θy * 1000
                    myArray.Ry_neg = Linterp_Standard_Binary_Search(myArray.ResistanceFunction, 0, 1, myArray.δy_neg, myArray.ResistanceFunction.GetUpperBound(0)) 'interpolate min resistance load at yield limit


                    ''mark the stiffness
                    If (myArray.Ry_pos / myArray.δy_pos) > (myArray.Ry_neg / myArray.δy_neg) Then
                        myArray.unloadingstiffness = (myArray.Ry_pos / myArray.δy_pos)
                    Else
                        myArray.unloadingstiffness = (myArray.Ry_neg / myArray.δy_neg)
                    End If
                ElseIf objStructure.SupportType = 2 Then
                    js = myArray.IncrementalResponse(increment + 1).MemberResponse.GetUpperBound(0)
                    θy = myArray.IncrementalResponse(increment + 1).d

                    ' Scans forward for the first step where column 2 of the second-to-last member
                    ' row exceeds 0.001 in magnitude. Its d is averaged with the step after zero,
                    ' e.g. 0.002 and 0.006 give 0.004. If no step qualifies, the step after zero
                    ' is kept.
                    For idx As Integer = increment To myArray.IncrementalResponse.Count - 1
                        If Math.Abs(myArray.IncrementalResponse(idx).MemberResponse((js - 1), 2)) > 0.001 Then
                            θy = 0.5 * (myArray.IncrementalResponse(idx).d + θy)
                            Exit For
                        End If
                    Next
                    myArray.δy_pos = θy * 1000
                    myArray.Ry_pos = Linterp_Standard_Binary_Search(myArray.ResistanceFunction, 0, 1, myArray.δy_pos, myArray.ResistanceFunction.GetUpperBound(0))

                    'determine the index at which the 1st corner belongs
                    js = myArray.IncrementalResponse(increment + 1).MemberResponse.GetUpperBound(0)
                    'determine the index of the left most corner of the member belonging to the corner close to the yield point
                    θy = myArray.IncrementalResponse(increment - 1).d
                    ' Same scan, run backward toward step 0, for the negative side.
                    For idx As Integer = increment To 0 Step -1
                        If Math.Abs(myArray.IncrementalResponse(idx).MemberResponse((js - 1), 2)) > 0.001 Then
                            θy = 0.5 * (myArray.IncrementalResponse(idx).d + θy)
                            Exit For
                        End If
                    Next
                    myArray.δy_neg = θy * 1000
                    myArray.Ry_neg = Linterp_Standard_Binary_Search(myArray.ResistanceFunction, 0, 1, myArray.δy_neg, myArray.ResistanceFunction.GetUpperBound(0)) 'interpolate min resistance load at yield limit


                    ''mark the stiffness
                    If (myArray.Ry_pos / myArray.δy_pos) > (myArray.Ry_neg / myArray.δy_neg) Then
                        myArray.unloadingstiffness = (myArray.Ry_pos / myArray.δy_pos)
                    Else
                        myArray.unloadingstiffness = (myArray.Ry_neg / myArray.δy_neg)
                    End If
                End If
            End If
        Next

    End Sub

End Class
