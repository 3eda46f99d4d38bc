Imports WindowsApplication1.clsStructuralAnalysis
Imports WindowsApplication1.clsResistanceCurve

Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when ZedGraph builds the right-click menu of the pressure-impulse graph, so the added
    ''' items match the curves on the graph at that moment. Custom items go in front of ZedGraph's
    ''' own entries, and each insertion index counts the items already placed above it.
    ''' </summary>
    Private Sub MyContextMenuBuilderPI(ByVal control As ZedGraph.ZedGraphControl, _
                                       ByVal menuStrip As ContextMenuStrip, _
                                       ByVal mousePt As Point, _
                                       ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphPI.ContextMenuBuilder
        Dim toolStripSeparator1 As New ToolStripSeparator()

        toolStripSeparator1.Name = "Line1"
        toolStripSeparator1.Tag = "Line1"
        toolStripSeparator1.Text = "Line1"
        ' Clear Results is inserted first so that Copy data, inserted later at index 0, ends up
        ' above it.
        Dim m As ToolStripMenuItem = New ToolStripMenuItem
        AddHandler m.Click, AddressOf ClearPIResults
        m.Text = "Clear Results"
        menuStrip.Items.Insert(0, m)

        ' Copy data is offered only when there is at least one curve to copy.
        If control.GraphPane.CurveList.Count > 0 Then
            Dim mnu As New ToolStripMenuItem
            mnu.Name = "copy_CSV_data"
            mnu.Tag = control.Name.ToString
            mnu.Text = "Copy data"

            Dim mnuDropDown As ToolStripMenuItem
            ' One drop-down entry per curve, labelled with the curve's legend text. For example,
            ' with two curves the entries carry Tag 0 and 1, their positions in CurveList. All
            ' entries share one click handler, so the Tag is what tells them apart.
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                mnuDropDown = New ToolStripMenuItem
                mnuDropDown.Text = control.GraphPane.CurveList.Item(i).Label.Text.ToString
                mnuDropDown.Tag = i
                AddHandler mnuDropDown.Click, AddressOf CopyPlotDataToClipboardPI
                mnu.DropDownItems.Add(mnuDropDown)
            Next
            menuStrip.Items.Insert(0, mnu)
            ' With Copy data and Clear Results on top, index 3 puts the separator right after the
            ' first of ZedGraph's own entries.
            menuStrip.Items.Insert(3, toolStripSeparator1)
        Else
            ' Without Copy data only one custom item sits on top, so index 2 keeps the separator
            ' after that same first built-in entry.
            menuStrip.Items.Insert(2, toolStripSeparator1)
        End If

        ' ZedGraph's built-in menu keys its copy item "copy".
        menuStrip.Items.Item("copy").Text = "Copy image"
    End Sub

    ''' <summary>
    ''' Same pattern for the load-deformation graph, but with no Clear Results item. Copy data is
    ''' added only when curves exist, and its drop-down entries go to CopyPlotDataToClipboardRd.
    ''' </summary>
    Private Sub MyContextMenuBuilderRdklm(ByVal control As ZedGraph.ZedGraphControl, _
                                       ByVal menuStrip As ContextMenuStrip, _
                                       ByVal mousePt As Point, _
                                       ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphRdkLM.ContextMenuBuilder

        If control.GraphPane.CurveList.Count > 0 Then
            Dim resultsMnu As New ToolStripMenuItem
            resultsMnu.Name = "copy_CSV_data"
            resultsMnu.Tag = control.Name.ToString
            resultsMnu.Text = "Copy data"

            Dim mnuDropDown As ToolStripMenuItem
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                mnuDropDown = New ToolStripMenuItem
                mnuDropDown.Text = control.GraphPane.CurveList.Item(i).Label.Text.ToString
                mnuDropDown.Tag = i
                AddHandler mnuDropDown.Click, AddressOf CopyPlotDataToClipboardRd
                resultsMnu.DropDownItems.Add(mnuDropDown)
            Next
            menuStrip.Items.Insert(0, resultsMnu)
        End If

        Dim toolStripSeparator1 As New ToolStripSeparator()
        toolStripSeparator1.Name = "Line1"
        toolStripSeparator1.Tag = "Line1"
        toolStripSeparator1.Text = "Line1"
        ' The separator index is 2 in both cases. With Copy data on top it follows the first
        ' built-in entry; without Copy data it follows the second.
        menuStrip.Items.Insert(2, toolStripSeparator1)

        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub
    ''' <summary>
    ''' Mirrors the load-deformation builder for the applied-pressure graph; its per-curve entries
    ''' go to CopyPlotDataToClipboardLoading.
    ''' </summary>
    Private Sub MyContextMenuBuilderLoading(ByVal control As ZedGraph.ZedGraphControl, _
                                   ByVal menuStrip As ContextMenuStrip, _
                                   ByVal mousePt As Point, _
                                   ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphPr.ContextMenuBuilder

        If control.GraphPane.CurveList.Count > 0 Then
            Dim resultsMnu As New ToolStripMenuItem
            resultsMnu.Name = "copy_CSV_data"
            resultsMnu.Tag = control.Name.ToString
            resultsMnu.Text = "Copy data"

            Dim mnuDropDown As ToolStripMenuItem
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                mnuDropDown = New ToolStripMenuItem
                mnuDropDown.Text = control.GraphPane.CurveList.Item(i).Label.Text.ToString
                mnuDropDown.Tag = i
                AddHandler mnuDropDown.Click, AddressOf CopyPlotDataToClipboardLoading
                resultsMnu.DropDownItems.Add(mnuDropDown)
            Next
            menuStrip.Items.Insert(0, resultsMnu)
        End If

        Dim toolStripSeparator1 As New ToolStripSeparator()
        toolStripSeparator1.Name = "Line1"
        toolStripSeparator1.Tag = "Line1"
        toolStripSeparator1.Text = "Line1"
        menuStrip.Items.Insert(2, toolStripSeparator1)

        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub

    ''' <summary>
    ''' Overlay time-history and Clear Results always head the displacement-history menu, and Copy
    ''' data joins them only when curves exist.
    ''' </summary>
    Private Sub MyContextMenuBuilderSDOF(ByVal control As ZedGraph.ZedGraphControl, _
                                       ByVal menuStrip As ContextMenuStrip, _
                                       ByVal mousePt As Point, _
                                       ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphSDOF.ContextMenuBuilder
        Dim mnuOverlay As New ToolStripMenuItem
        mnuOverlay.Name = "overlay_displacement_history"
        mnuOverlay.Tag = control.Name.ToString
        mnuOverlay.Text = "Overlay time-history"
        AddHandler mnuOverlay.Click, AddressOf OverlayDisplacementHistory
        menuStrip.Items.Insert(0, mnuOverlay)

        Dim m As ToolStripMenuItem = New ToolStripMenuItem
        AddHandler m.Click, AddressOf ClearSDOFResults
        m.Text = "Clear Results"
        ' Index 1 keeps Clear Results directly under the overlay item.
        menuStrip.Items.Insert(1, m)

        Dim toolStripSeparator1 As New ToolStripSeparator()
        toolStripSeparator1.Name = "Line1"
        toolStripSeparator1.Tag = "Line1"
        toolStripSeparator1.Text = "Line1"

        If control.GraphPane.CurveList.Count > 0 Then

            Dim resultsMnu As New ToolStripMenuItem
            resultsMnu.Name = "copy_CSV_data"
            resultsMnu.Tag = control.Name.ToString
            resultsMnu.Text = "Copy data"

            Dim mnuDropDown As ToolStripMenuItem
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                mnuDropDown = New ToolStripMenuItem
                mnuDropDown.Text = control.GraphPane.CurveList.Item(i).Label.Text.ToString
                mnuDropDown.Tag = i
                AddHandler mnuDropDown.Click, AddressOf CopyPlotDataToClipboardSDOFResults
                resultsMnu.DropDownItems.Add(mnuDropDown)
            Next

            ' The separator is inserted before Copy data. At that moment the two fixed items
            ' occupy positions 0 and 1, so index 3 lands after the first built-in entry. The later
            ' insert at 0 then shifts everything down together, keeping the separator in place.
            menuStrip.Items.Insert(3, toolStripSeparator1)
            menuStrip.Items.Insert(0, resultsMnu)
        Else
            ' Same index as the branch above, since no Copy data item is added here.
            menuStrip.Items.Insert(3, toolStripSeparator1)
        End If

        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub

    ''' <summary>
    ''' Reads the yield displacements typed by the user and looks up the resistance at each on the
    ''' active curve. It stores both, plus an unloading stiffness, in the chosen resistance function
    ''' and then replots.
    ''' </summary>
    Private Sub UpdateYieldPoints()
        Select Case cboLoadDeformationCurveType.SelectedIndex
            Case 0   ' "Custom"
                With objStructure.CustomResistancefunction
                    ' Val turns blank or non-numeric text into 0 instead of throwing, so an empty
                    ' box gives a zero yield displacement.
                    .δy_pos = CDbl(Val(txtPosYieldD.Text))
                    ' Ry is linearly interpolated on the custom δ–R–kLM table at the given
                    ' displacement.
                    .Ry_pos = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_pos)
                    .δy_neg = CDbl(Val(txtNegYieldD.Text))
                    .Ry_neg = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_neg)

                    ' The unloading stiffness is the steeper of the two secant slopes R/δ.
                    ' Example: δy_pos 10 mm at Ry_pos 200 kN gives 20, and δy_neg −8 mm at Ry_neg
                    ' −120 kN gives 15, so 20 is kept. A zero displacement makes a ratio NaN or
                    ' infinite rather than raising an error, and a comparison with NaN is False,
                    ' so the Else branch is taken.
                    If .Ry_pos / .δy_pos > .Ry_neg / .δy_neg Then
                        .UnloadingStiffness = .Ry_pos / .δy_pos
                    Else
                        .UnloadingStiffness = .Ry_neg / .δy_neg
                    End If

                    ' A NaN or infinite stiffness is shown as "-" instead of a number.
                    If Not Double.IsNaN(.UnloadingStiffness) And Not Double.IsInfinity(.UnloadingStiffness) Then
                        Me.txtUnloadingStiffness.Text = .UnloadingStiffness
                    Else : Me.txtUnloadingStiffness.Text = "-"
                    End If

                End With

                PlotRdkLMHysteresis()
            Case 1   ' "Build-in WPC structure"
                ' Nothing is updated until a built-in curve is selected, because the selection
                ' picks which function is changed.
                If lstRd.SelectedIndex > -1 Then
                    With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                        .δy_pos = CDbl(Val(txtPosYieldD.Text))
                        ' Columns 0 and 1 of the built-in table are δ and R, as getRdkLM reads
                        ' them; the search runs up to the table's last row.
                        .Ry_pos = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δy_pos, .ResistanceFunction.GetUpperBound(0))
                        .δy_neg = CDbl(Val(txtNegYieldD.Text))
                        .Ry_neg = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δy_neg, .ResistanceFunction.GetUpperBound(0))
                        If .Ry_pos / .δy_pos > .Ry_neg / .δy_neg Then
                            .unloadingstiffness = .Ry_pos / .δy_pos
                        Else
                            .unloadingstiffness = .Ry_neg / .δy_neg
                        End If

                        If Not Double.IsNaN(.unloadingstiffness) And Not Double.IsInfinity(.unloadingstiffness) Then
                            Me.txtUnloadingStiffness.Text = .unloadingstiffness
                        Else
                            Me.txtUnloadingStiffness.Text = "-"
                        End If

                    End With
                    ' The selected position is passed on so the yield points of this same function
                    ' are plotted.
                    Me.PlotRdkLMHysteresis(lstRd.SelectedIndex.ToString)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Resets the form and the analysis object to a blank state. It reinitialises every graph with
    ''' its axis titles and restores SDOF defaults from a new clsStructuralAnalysis.
    ''' </summary>
    Private Sub ClearInputsForNewAnalysis()

        grdCustomPr.Rows.Clear()
        ' The chosen types are cleared before the new analysis is made: while one is still set,
        ' each option change below would apply it (and its pressure history) to the new analysis.
        cboBlastPressureType.SelectedIndex = -1
        cboLoadDeformationCurveType.SelectedIndex = -1
        ' From here on, every default read from objStructure (time step, maximum time, initial
        ' conditions, hysteretic type) comes from this fresh instance.
        objStructure = New clsStructuralAnalysis()
        FilePath = ""
        Me.Text = "RCBlast Beta - Unsaved analysis"
        tslblStatus.Text = ""
        tsProgress.Value = 0

        ' General properties
        With txtAnalysisTitle
            .Text = ""
        End With
        TxtAuthor.Text = ""
        dateMain.Value = DateTime.Now
        txtComments.Text = ""

        ' Build load-deformation function
        gphRdkLM.GraphPane.CurveList.Clear()
        modChart.initializeGraph(gphRdkLM, "Displacement, δ (mm)", "Resistance, R (kN)", "Load-mass Factor, kLM", "Load-Deformation Characteristics")
        gphRdkLM.Invalidate()

        ' Build load function
        gphPr.GraphPane.CurveList.Clear()
        modChart.initializeGraph(gphPr, "Time, t (ms)", "Pressure, P (kPa)", "Applied Pressure")
        gphPr.Invalidate()
        gphSDOF.GraphPane.CurveList.Clear()
        modChart.initializeGraph(gphSDOF, "Time, t (ms)", "Displacement, d (mm)", "Displacement-Time History")
        gphSDOF.Invalidate()
        gphPI.GraphPane.CurveList.Clear()
        modChart.initializeGraph(gphPI, "Impulse, Ir (kPa-ms)", "Pressure, Pr (kPa)", "Pressure-Impulse Diagram")
        gphPI.Invalidate()
        txtMass.Text = ""
        txtArea.Text = ""
        txtDamping.Text = ""

        cboLoadDeformationCurveType.SelectedIndex = -1
        grdRdkLM.Rows.Clear()
        lstRd.Items.Clear()

        ' Advance Functions
        chkHystereticModel.Checked = False
        Dim dic As New Dictionary(Of String, Integer)
        ' The hysteretic combo is rebound on every reset: each enum member's description becomes
        ' the displayed key and its value the combo value. dic.Add throws if two members share a
        ' description.
        For Each foo As HystereticModelType In [Enum].GetValues(GetType(HystereticModelType))
            dic.Add(foo.GetDescription, foo)
        Next foo
        cboHystereticType.DisplayMember = "Key"
        cboHystereticType.ValueMember = "Value"
        cboHystereticType.DataSource = New BindingSource(dic, Nothing)
        ' The enum value of the new structure's default model is used directly as the list
        ' position.
        cboHystereticType.SelectedIndex = objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType

        txtPosYieldD.Text = ""
        txtNegYieldD.Text = ""
        txtUnloadingStiffness.Text = ""

        chkAccumulatedDamage.Checked = False
        txtResidualDisplacement.Text = ""
        txtPrevMaxInboundDisplacement.Text = ""
        txtPrevMaxReboundDisplacement.Text = ""

        cboBlastPressureType.SelectedIndex = -1
        txtTNTMass.Text = ""
        txtStandoff.Text = ""
        lblZ.Text = ""
        lblPosPr.Text = ""
        lblPosIr.Text = ""
        lblPostd.Text = ""
        lblθ.Text = ""
        lblNegPr.Text = ""
        lblNegIr.Text = ""
        lblNegtd.Text = ""
        txtPeakPosPr.Text = ""
        txtPosDuration.Text = ""
        txtPeakNegPr.Text = ""
        txtNegDuration.Text = ""

        'SDOF properties
        txtTimeStep.Text = objStructure.SDOF.Properties.TimeStep
        txtMaximumAnalysisTime.Text = objStructure.SDOF.Properties.MaxTime
        cboSDOFAnalysisType.SelectedIndex = 1
        txtInitialDisplacement.Text = objStructure.SDOF.Properties.InitialDisplacement
        txtInitialVelocity.Text = objStructure.SDOF.Properties.InitialVelocity

        'Clear PI Diagram 
        grdPI.Rows.Clear()
        gphPI.GraphPane.CurveList.Clear()
        gphPI.Invalidate()
        ' The P-I graph is hidden, SplitContainer1 is shown, and the navigation bar returns to the
        ' General band.
        gphPI.Visible = False
        SplitContainer1.Visible = True
        naviBar.ActiveBand = nbandGeneral
    End Sub


    ''' <summary>
    ''' Builds the δ, R, kLM point list for the active curve type: from the grid for a custom curve,
    ''' or from the built-in table at index. Any other combo state, or index −1 in built-in mode,
    ''' returns an empty list.
    ''' </summary>
    Function getRdkLM(Optional ByVal index As Integer = -1) As List(Of ResistancePoint)
        Dim RdkLM As New List(Of ResistancePoint)
        Dim element As New ResistancePoint
        Dim rowIndex As Integer
        Dim rowCount As Integer
        Dim totalRows As Integer
        If cboLoadDeformationCurveType.SelectedIndex = 0 Then
            rowIndex = 0
            totalRows = grdRdkLM.Rows.Count
            ' The loop stops before the grid's last row, treating it as the new-row placeholder,
            ' so at least two data rows are needed. With one data row plus the placeholder, 2 − 2
            ' > 0 fails and the list stays empty.
            If totalRows - 2 > 0 Then
                ' element is reset once; every field is then overwritten on each pass before Add.
                element = Nothing
                For rowIndex = 0 To grdRdkLM.RowCount - 2
                    ' Val: a cell left blank after editing holds "", which a plain conversion rejects.
                    element.δ = Val(grdRdkLM.Item(0, rowIndex).Value)
                    element.R = Val(grdRdkLM.Item(1, rowIndex).Value)
                    element.kLM = Val(grdRdkLM.Item(2, rowIndex).Value)
                    RdkLM.Add(element)
                Next
            End If
        ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
            rowCount = 0
            If index > -1 Then
                ' Rows 0 to GetUpperBound(0) − 1 of the table are copied, reading columns 0, 1 and
                ' 2 as δ, R and kLM.
                For rowCount = 0 To objStructure.BuiltInResistanceFunctions(index).ResistanceFunction.GetUpperBound(0) - 1
                    element = Nothing
                    element.δ = objStructure.BuiltInResistanceFunctions(index).ResistanceFunction(rowCount, 0)
                    element.R = objStructure.BuiltInResistanceFunctions(index).ResistanceFunction(rowCount, 1)
                    element.kLM = objStructure.BuiltInResistanceFunctions(index).ResistanceFunction(rowCount, 2)
                    RdkLM.Add(element)
                Next
            End If
        End If
        Return RdkLM
    End Function
    ''' <summary>
    ''' Copies the grid's first two columns into columns 0 and 1 of a rows-by-3 array; column 2, and
    ''' the row matching the grid's last row, stay 0. Example: three filled rows plus the last grid
    ''' row give Rows.Count 4, so Pr is 4×3 with rows 0–2 filled and row 3 all zeros.
    ''' </summary>
    Public Function getPr() As Double(,)
        Dim i As Integer
        Dim Pr(1, 2) As Double
        Dim totalIndex As Integer
        totalIndex = grdCustomPr.Rows.Count - 1
        ' ReDim discards the initial 2×3 shape. An empty grid gives an upper bound of −1, and so
        ' an array with no rows.
        ReDim Pr(totalIndex, 2)
        i = 0
        For i = 0 To grdCustomPr.RowCount - 2
            Pr(i, 0) = Val(grdCustomPr.Item(0, i).Value)
            Pr(i, 1) = Val(grdCustomPr.Item(1, i).Value)
        Next
        Return Pr
    End Function
    ''' <summary>
    ''' Clears and redraws the resistance curve for the active curve type. When they apply, it
    ''' overlays the two yield points as (δ, R) pairs, positive in row 0 and negative in row 1.
    ''' </summary>
    Private Sub PlotRdkLMHysteresis(Optional ByVal index As Integer = -1)
        Dim YieldData(1, 1) As Double
        If cboLoadDeformationCurveType.SelectedIndex = 0 Then
            ' The custom curve is read from the grid, so the plot shows what is typed there.
            Dim RdkLM As List(Of ResistancePoint) = getRdkLM(-1)
            gphRdkLM.GraphPane.CurveList.Clear()
            modChart.plotResistanceCurve(gphRdkLM, RdkLM, "ok?", "Resistance", "Transformation Factor")
            If RdkLM.Count > 0 Then
                ' For a custom curve, yield points are drawn only when the hysteretic model is on
                ' and the grid has data.
                If Me.chkHystereticModel.Checked Then
                    ReDim YieldData(1, 1)
                    YieldData(0, 0) = objStructure.CustomResistancefunction.δy_pos
                    YieldData(0, 1) = objStructure.CustomResistancefunction.Ry_pos
                    YieldData(1, 0) = objStructure.CustomResistancefunction.δy_neg
                    YieldData(1, 1) = objStructure.CustomResistancefunction.Ry_neg
                    modChart.plotDotData(gphRdkLM, YieldData, "Yield points", 0, 2, 1, False)
                End If
            End If

        ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then

            ' The curve comes from lstRd's current selection, while the yield points below come
            ' from index, so callers pass that same position.
            Dim RdkLM As List(Of ResistancePoint) = getRdkLM(lstRd.SelectedIndex)
            gphRdkLM.GraphPane.CurveList.Clear()
            modChart.plotResistanceCurve(gphRdkLM, RdkLM, "ok?", "Resistance", "Transformation Factor")
            ' Built-in yield points are drawn whenever an index is given and the list is not
            ' empty, regardless of the hysteretic check box.
            If index > -1 And objStructure.BuiltInResistanceFunctions.Count > 0 Then

                ReDim YieldData(1, 1)

                YieldData(0, 0) = objStructure.BuiltInResistanceFunctions(index).δy_pos
                YieldData(0, 1) = objStructure.BuiltInResistanceFunctions(index).Ry_pos
                YieldData(1, 0) = objStructure.BuiltInResistanceFunctions(index).δy_neg
                YieldData(1, 1) = objStructure.BuiltInResistanceFunctions(index).Ry_neg
                modChart.plotDotData(gphRdkLM, YieldData, "Yield points", 0, 2, 1, False)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the list box with each curve's keyP, then tries to restore the given selection.
    ''' </summary>
    Private Sub PopulateRdListBox(ByRef lstb As ListBox, ByRef curves As List(Of arrLoadDeformation), ByVal index As Integer)
        lstb.Items.Clear()

        For Each struct As arrLoadDeformation In curves
            lstb.Items.Add(struct.keyP)
        Next
        Try
            If (lstb.Items.Count > 0) Then
                ' Setting SelectedIndex can raise the list's change events. An index outside −1 to
                ' Count − 1 throws, and the error is shown in a message box instead of stopping
                ' the caller.
                lstb.SelectedIndex = index
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Brings the visible panels and graphs in line with the two type combos and the check boxes.
    ''' It also writes the chosen pressure type and its pressure data into
    ''' objStructure.SDOF.Properties.
    ''' </summary>
    Private Sub ValidateFormOptions()

        ' Curve for deformation and resistance
        Select Case cboLoadDeformationCurveType.SelectedIndex
            Case -1
                grdRdkLM.Visible = False
                panelBuiltInStructure.Visible = False
            Case 0
                grdRdkLM.Visible = True
                panelBuiltInStructure.Visible = False
                gphRdkLM.GraphPane.CurveList.Clear()
                PlotRdkLMHysteresis()

                ' For a custom curve, the stored yield and damage values are copied into the text
                ' boxes; the yield values and stiffness are formatted to two decimals.
                txtPosYieldD.Text = objStructure.CustomResistancefunction.δy_pos.ToString("n2")
                txtNegYieldD.Text = objStructure.CustomResistancefunction.δy_neg.ToString("n2")
                txtUnloadingStiffness.Text = objStructure.CustomResistancefunction.UnloadingStiffness.ToString("n2")
                txtResidualDisplacement.Text = objStructure.CustomResistancefunction.δ_residual.ToString()
                txtPrevMaxInboundDisplacement.Text = objStructure.CustomResistancefunction.δpos_max.ToString()
                txtPrevMaxReboundDisplacement.Text = objStructure.CustomResistancefunction.δneg_max.ToString()

            Case 1
                grdRdkLM.Visible = False
                panelBuiltInStructure.Visible = True
                ' The list is repopulated and its selection restored before plotting, because
                ' PlotRdkLMHysteresis reads the curve from lstRd's selection and the yield points
                ' from the index passed in.
                Me.PopulateRdListBox(Me.lstRd, objStructure.BuiltInResistanceFunctions, objStructure.lstRdSelectedIndex)
                gphRdkLM.GraphPane.CurveList.Clear()
                PlotRdkLMHysteresis(objStructure.lstRdSelectedIndex)

                ' With no built-in curves the yield and damage boxes show 0. Otherwise they show
                ' the selected function's values, but only when a selection exists.
                If objStructure.BuiltInResistanceFunctions.Count = 0 Then
                    txtPosYieldD.Text = 0
                    txtNegYieldD.Text = 0
                    txtUnloadingStiffness.Text = 0
                    txtResidualDisplacement.Text = 0
                    txtPrevMaxInboundDisplacement.Text = 0
                    txtPrevMaxReboundDisplacement.Text = 0
                Else
                    If objStructure.BuiltInResistanceFunctions.Count > 0 And objStructure.lstRdSelectedIndex > -1 Then
                        txtPosYieldD.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δy_pos.ToString("n2")
                        txtNegYieldD.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δy_neg.ToString("n2")
                        txtUnloadingStiffness.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).unloadingstiffness.ToString("n2")
                        txtResidualDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δ_residual.ToString()
                        txtPrevMaxInboundDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δpos_max.ToString()
                        txtPrevMaxReboundDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δneg_max.ToString()
                    End If
                End If
        End Select
        If Me.chkHystereticModel.Checked Then
            panelHystereticModel.Visible = True
            ' panelAccumulatedDamage is shown or hidden only while the hysteretic model is on;
            ' otherwise it keeps its last state.
            If Me.chkAccumulatedDamage.Checked Then
                Me.panelAccumulatedDamage.Visible = True
            Else
                Me.panelAccumulatedDamage.Visible = False
            End If
        Else
            Me.panelHystereticModel.Visible = False
        End If
        ' Blast parameter selection
        Select Case cboBlastPressureType.SelectedIndex
            Case -1
                panelBlastParameters.Visible = False
                panelChargeWeightStandoff.Visible = False
                grdCustomPr.Visible = False
            Case 0
                panelBlastParameters.Visible = True
                panelChargeWeightStandoff.Visible = False
                grdCustomPr.Visible = False
                ' The triangular pulse is recomputed from the charge-standoff parameters,
                ' replacing TriangularPr each time this runs, and then plotted.
                objStructure.SDOF.Properties.PrType = PrType.TriangularPulse
                objStructure.SDOF.Properties.TriangularPr = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcTriangularBlastEffects()

                modChart.plotData(gphPr, objStructure.SDOF.Properties.TriangularPr, "Applied Pressure", 0, objStructure.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
            Case 1
                panelBlastParameters.Visible = False
                panelChargeWeightStandoff.Visible = True
                grdCustomPr.Visible = False
                objStructure.SDOF.Properties.PrType = PrType.ChargeWeightStandoff
                ' UpdateChargeWeightStandoffParams runs before CalcBlastEffects. The resulting Pr
                ' replaces PressureTimeHistory, which is then plotted.
                UpdateChargeWeightStandoffParams()
                Dim BlastEffects As clsBlastEffectsCalc.BlastParameters = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcBlastEffects(False)
                objStructure.SDOF.Properties.PressureTimeHistory = BlastEffects.Pr

                modChart.plotData(gphPr, objStructure.SDOF.Properties.PressureTimeHistory, "Applied Pressure", 0, objStructure.SDOF.Properties.PressureTimeHistory.GetUpperBound(0), 1, True)
            Case 2
                panelBlastParameters.Visible = False
                panelChargeWeightStandoff.Visible = False
                grdCustomPr.Visible = True
                objStructure.SDOF.Properties.PrType = PrType.CustomPressure
                ' Custom pressure is plotted only if a CustomPr array has been stored; otherwise
                ' the graph keeps its current curves.
                If Not IsNothing(objStructure.SDOF.Properties.CustomPr) Then
                    modChart.plotData(gphPr, objStructure.SDOF.Properties.CustomPr, "Applied Pressure", 0, objStructure.SDOF.Properties.CustomPr.GetUpperBound(0), 1, True)
                End If

            Case 3
                objStructure.SDOF.Properties.PrType = PrType.NoPressure
                panelBlastParameters.Visible = False
                panelChargeWeightStandoff.Visible = False
                grdCustomPr.Visible = False
                ' The graph is cleared and repainted so that no earlier pressure curve remains on
                ' screen.
                gphPr.GraphPane.CurveList.Clear()
                gphPr.Invalidate()
        End Select

    End Sub
End Class
