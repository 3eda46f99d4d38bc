' Lets the user inspect and adjust plastic hinge definitions built from moment-curvature data. On
' load, each hinge not flagged by checkHinge gets an elastic stiffness and hinge table chosen by a
' least-squares search, then the tree view is filled. Left-clicking a hinge node plots its
' moment-curvature curve, its elastic lines and its positive and negative hinge tables.
' Shift-left-clicking a point on the moment-curvature graph replaces the stiffness and rebuilds
' the hinge table from that point. The hinge list is shared with the caller, so every edit lands
' in the caller's objects, and tree node positions serve as list indexes.
Option Explicit On
Option Infer On


Imports ZedGraph
Imports System.Math
Public Class frmMRot

    ''' <summary>
    ''' Same list instance the caller passed in, so hinge objects edited here are the caller's. Node
    ''' Index values in tvwMain are used as positions in this list, so the tree order must match the
    ''' list order.
    ''' </summary>
    Public objHingeArray As List(Of clsHingeProperty)


    ''' <summary>
    ''' Image list supplied by the caller and assigned to the tree view on load, before nodes are
    ''' created.
    ''' </summary>
    Private imgMain As ImageList

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult is what a ShowDialog caller reads to tell OK from Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByRef Hinges As List(Of clsHingeProperty), ByRef imgList As ImageList)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objHingeArray = Hinges
        imgMain = imgList
    End Sub

    Private Sub frmMRot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before the tree is populated, so the tree is built from hinges that already have
        ' generated properties.
        AutoGenerateHingeProperties()
        Me.tvwMain.ImageList = imgMain

        PopulateMPRotTreeView(objHingeArray, Me.tvwMain, False)
    End Sub

    Private Sub PlotHingeData(ByVal index As Integer)
        ' The node labelled "M-θ-P" has no hinge behind it, so nothing is plotted for it.
        If Me.tvwMain.SelectedNode.Text = "M-θ-P" Then Exit Sub
        Dim localHinge As clsHingeProperty

        Dim EIdata(1, 1) As Double

        localHinge = objHingeArray(index)
        lblAxialLoad.Text = localHinge.keyP

        plotData(gphMPhi, localHinge.MPhi_Global, "Moment-Curvature", 3, 2, False, True, 0)
        If localHinge.NPBH > 0 Then

            EIdata(0, 0) = 0 'Start point at origin
            EIdata(0, 1) = 0
            EIdata(1, 1) = localHinge.PositiveHinge(0, 1) * 1 'we need to at least have two points to draw a line (0,0 is the first point)
            EIdata(1, 0) = EIdata(1, 1) / localHinge.EIPos
            plotEIData(gphMPhi, EIdata, "EIpos", 0, 2, 1)
        Else
            ' With no positive hinge points, the old "EIpos" curve's points are cleared rather
            ' than removing the curve, so it stays in the list but draws nothing.
            For Each Curve As CurveItem In gphMPhi.GraphPane.CurveList
                If Curve.Label.Text = "EIpos" Then
                    gphMPhi.GraphPane.CurveList.Item("EIpos").Clear()
                End If
            Next
        End If

        If localHinge.NNBH > 0 Then

            EIdata(0, 0) = 0 'Start point at origin
            EIdata(0, 1) = 0
            ' On the negative side the stored moment is negated so the line runs into the third
            ' quadrant, and dividing by EINeg keeps the curvature negative as well.
            EIdata(1, 1) = localHinge.NegativeHinge(0, 1) * -1
            EIdata(1, 0) = EIdata(1, 1) / localHinge.EINeg
            plotEIData(gphMPhi, EIdata, "EIneg", 0, 2, 1)
            gphMPhi.Invalidate()

        Else
            For Each Curve As CurveItem In gphMPhi.GraphPane.CurveList
                If Curve.Label.Text = "EIneg" Then
                    gphMPhi.GraphPane.CurveList.Item("EIneg").Clear()
                    gphMPhi.Invalidate()
                End If
            Next
        End If


        lblPosEI.Text = localHinge.EIPos.ToString("g0") & " Nm2"
        plotData(gphPositiveHinge, localHinge.PositiveHinge, "Positive Hinge", 0, localHinge.NPBH, 1, True)

        lblNegEI.Text = localHinge.EINeg.ToString("g0") & " Nm2"
        plotData(gphNegativeHinge, localHinge.NegativeHinge, "Negative Hinge", 0, localHinge.NNBH, 1, True)
    End Sub

    Private Sub tvwMain_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMain.NodeMouseClick
        ' Selects the node under the pointer explicitly, so right clicks also act on the clicked
        ' node.
        tvwMain.SelectedNode = tvwMain.GetNodeAt(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If tvwMain.SelectedNode.Text = "M-θ-P" Then
                'no menu for this one
            Else
                'hinge menu
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' Node Index is the position among its siblings and is used directly as the list
            ' index.
            PlotHingeData(tvwMain.SelectedNode.Index)
        End If
    End Sub

    Private Sub gphMPhi_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gphMPhi.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If (Control.ModifierKeys And Keys.Shift) <> 0 Then
                Dim localHinge As clsHingeProperty
                Dim tmpNode() As TreeNode
                Dim curvePoint(1) As Double
                Dim EIdata(1, 1) As Double
                Dim ptsNegHinge(1, 1) As Double

                Dim i As Integer

                localHinge = objHingeArray(tvwMain.SelectedNode.Index)

                Dim crvEI As CurveItem = Nothing
                ' Searches only the Moment-Curvature curve; crvEI and i receive the nearest curve
                ' and point index.
                If gphMPhi.GraphPane.FindNearestPoint(New PointF(e.X, e.Y), gphMPhi.GraphPane.CurveList("Moment-Curvature"), crvEI, i) Then


                    Dim x As Double = crvEI.Points(i).X
                    Dim y As Double = crvEI.Points(i).Y

                    ' The quadrant picks the side: both coordinates positive edits the positive
                    ' hinge, both negative edits the negative one, and points on an axis or in
                    ' mixed quadrants change nothing.
                    If x > 0 And y > 0 Then
                        ' Secant stiffness to the chosen point; for example, moment 300 at
                        ' curvature 0.002 gives EIPos 150000.
                        localHinge.EIPos = Abs(y / x)
                        ' Locates the chosen curvature in column 3 of the positive branch; the
                        ' hinge table starts at that row.
                        Dim index As Integer = BinarySearch(localHinge.MPhi_Positive, x, 3, 0, localHinge.MPhi_Positive.Count - 1)

                        ' Rows from index to the end become hinge points, so 50 rows with index 20
                        ' give NPBH 30. The array is declared with upper bound ct, so it has ct+1
                        ' rows and the last one stays zero.
                        Dim ct As Integer = localHinge.MPhi_Positive.Count - index
                        localHinge.NPBH = ct
                        localHinge.PositiveHinge = New Double(ct, 1) {}
                        For i = index To localHinge.MPhi_Positive.Count - 1
                            ' Column 0 is rotation past the chosen point, the curvature beyond x
                            ' times Lpl; column 1 takes the moment from column 2.
                            localHinge.PositiveHinge(i - index, 0) = (localHinge.MPhi_Positive(i)(3) - x) * localHinge.Lpl
                            localHinge.PositiveHinge(i - index, 1) = localHinge.MPhi_Positive(i)(2)
                        Next

                        PlotHingeData(tvwMain.SelectedNode.Index)
                        ' Repopulating rebuilds the nodes, so the hinge is reselected by its keyP
                        ' key afterwards.
                        PopulateMPRotTreeView(objHingeArray, tvwMain, False)

                        tmpNode = tvwMain.Nodes.Find(localHinge.keyP, True)
                        tvwMain.SelectedNode = tmpNode(0)


                    ElseIf x < 0 And y < 0 Then
                        localHinge.EINeg = Abs(y / x)


                        ' The negative branch is searched with Abs(x), so its curvatures are
                        ' compared as magnitudes.
                        Dim index As Integer = BinarySearch(localHinge.MPhi_Negative, Abs(x), 3, 0, localHinge.MPhi_Negative.Count - 1)

                        Dim ct As Integer = localHinge.MPhi_Negative.Count - index
                        localHinge.NNBH = ct
                        localHinge.NegativeHinge = New Double(ct, 1) {}
                        For i = index To localHinge.MPhi_Negative.Count - 1
                            localHinge.NegativeHinge(i - index, 0) = (localHinge.MPhi_Negative(i)(3) - Abs(x)) * localHinge.Lpl
                            localHinge.NegativeHinge(i - index, 1) = localHinge.MPhi_Negative(i)(2)
                        Next

                        PlotHingeData(tvwMain.SelectedNode.Index)
                        PopulateMPRotTreeView(objHingeArray, tvwMain, False)
                        tmpNode = tvwMain.Nodes.Find(localHinge.keyP, True)
                        tvwMain.SelectedNode = tmpNode(0)
                    End If


                End If


            End If

        End If
    End Sub

    ''' <summary>
    ''' For every hinge not flagged by checkHinge, chooses an elastic segment on each
    ''' moment-curvature branch and builds the hinge table from the points after it.
    ''' </summary>
    Private Sub AutoGenerateHingeProperties()
        'this sub will calculate the hinge properties based on the mp rot curves and EI calculated with least squares
        'Yhe criteria:
        '   1. Number of points for EI > 10
        '   2. Coefficient of Determination, Rc >= 0.98
        '   3. Linearity (average value of the sum of the squared differences divided by the number of points - think poor man's way to look @ variance)

        Dim localHinge As clsHingeProperty
        ' Receives the regression slope, which becomes the candidate EI.
        Dim ptsRegression As Double
        Dim intercept As Double
        ' Curve index where the hinge starts; the negative branch reuses this variable too.
        Dim ptPosHingeStart As Double
        Dim linearity As Double

        Dim EI_Linearity As Double
        Dim EI As Double
        Dim R2 As Double
        Dim PositiveHingeStart As Integer
        Dim I As Integer
        Const minPointsOnEI As Integer = 10 'MINIMUM number of points that are considered on the EI line
        Const minR2 As Double = 0.98 'MINIMUM OK value for the coefficient of determination





        For Each localHinge In objHingeArray
            If Not localHinge.checkHinge Then
                'for NPBH
                EI_Linearity = 10000000
                ptPosHingeStart = 0
                EI = 0
                ' The search starts one before the index FindMax returns on moment column 2 and
                ' walks down toward the first point.
                I = FindMax(localHinge.MPhi_Positive, 2, 0, localHinge.MPhi_Positive.Count - 1, 1) - 1
                While I >= 1
                    ' Fits the leading segment ending at I, with column 3 as x and column 2 as y.
                    linearity = FindLinearLeastSquaresFit(localHinge.MPhi_Positive, I, ptsRegression, intercept, R2, 3, 2)
                    If I > minPointsOnEI And R2 >= minR2 And linearity / I < EI_Linearity Then
                        EI_Linearity = linearity / I
                        ptPosHingeStart = I
                        EI = ptsRegression
                    End If
                    I -= 1
                End While

                localHinge.EIPos = EI

                PositiveHingeStart = CInt(localHinge.MPhi_Positive.Count - ptPosHingeStart)
                localHinge.NPBH = PositiveHingeStart
                localHinge.PositiveHinge = New Double(PositiveHingeStart, 1) {}

                For I = CInt(ptPosHingeStart) To localHinge.MPhi_Positive.Count - 1
                    ' Rotation is measured from the curvature at the start point, so the first
                    ' hinge row has rotation 0.
                    localHinge.PositiveHinge(CInt(I - ptPosHingeStart), 0) = (localHinge.MPhi_Positive(I)(3) - localHinge.MPhi_Positive(CInt(ptPosHingeStart))(3)) * localHinge.Lpl
                    localHinge.PositiveHinge(CInt(I - ptPosHingeStart), 1) = localHinge.MPhi_Positive(I)(2)
                Next


                'for NNBH
                EI_Linearity = 10000000
                ptPosHingeStart = 0
                EI = 0
                I = FindMax(localHinge.MPhi_Negative, 2, 0, localHinge.MPhi_Negative.Count - 1, 1) - 1
                While I >= 1
                    linearity = FindLinearLeastSquaresFit(localHinge.MPhi_Negative, I, ptsRegression, intercept, R2, 3, 2)
                    If I > minPointsOnEI And R2 >= minR2 And linearity / I < EI_Linearity Then
                        EI_Linearity = linearity / I
                        ptPosHingeStart = I
                        EI = ptsRegression
                    End If
                    I -= 1
                End While

                localHinge.EINeg = EI

                PositiveHingeStart = CInt(localHinge.MPhi_Negative.Count - ptPosHingeStart)
                localHinge.NNBH = PositiveHingeStart
                localHinge.NegativeHinge = New Double(PositiveHingeStart, 1) {}

                For I = CInt(ptPosHingeStart) To localHinge.MPhi_Negative.Count - 1
                    localHinge.NegativeHinge(CInt(I - ptPosHingeStart), 0) = (localHinge.MPhi_Negative(I)(3) - localHinge.MPhi_Negative(CInt(ptPosHingeStart))(3)) * localHinge.Lpl
                    localHinge.NegativeHinge(CInt(I - ptPosHingeStart), 1) = localHinge.MPhi_Negative(I)(2)
                Next
            End If
        Next
    End Sub

End Class
