' Generates, plots and validates the resistance–deflection (R-d) curves of a member, and keeps the
' input panel and status labels in step with the shared objStructure. GenerateResistanceCurves
' checks the inputs and picks one of four routines from SupportType and LoadType. That routine
' asks a load-case solver for one curve set, stores it in objStructure.BuiltInResistanceFunctions
' and, for analysis types 2 to 4, puts one extra curve at index 0. The caller then computes yield
' points, adjusts the CMA curve's yield values, draws every curve on gphRd and gphkLM, and clears
' RdIsDirty. The remaining handlers show material stress-strain curves on hover, keep the inputs
' matched to the analysis type and support type, and mark stages out of date when the M-Phi
' settings change.
Imports ZedGraph

Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

#Region "Buttons"

    ''' <summary>
    ''' Builds the curve set for a simply supported member under a mid-span point load.
    ''' GenerateResistanceCurves calls it when SupportType = 1 and LoadType = 1, then runs
    ''' CalculateYieldPoints on the result.
    ''' </summary>
    Private Sub SimplySupportedMidSpanPointLoad()

        ' The solver object exists only for this call; the rest of the program sees its output
        ' only through objStructure.BuiltInResistanceFunctions.
        Dim objRm As New clsSS_MS_PL
        ' Every solver call below appends its log text here, and the whole log is written to
        ' txtRdConsole in one step at the end.
        Dim sbRd As New System.Text.StringBuilder
        Dim sw As New Stopwatch()

        ' The timer starts before the first solver call, so the reported run time covers every
        ' curve-generation step but not the console update.
        sw.Start()

        ' The wait cursor stays on through all the solver calls and is set back to default just
        ' before the console is filled.
        Me.Cursor = Cursors.WaitCursor

        '********************************************************
        '     Generate primary resistance curve
        '       - set hinge characteristics
        '********************************************************
        objRm.GenerateResistanceFunctions(objStructure.HingeArray, _
                                          objStructure.Length, _
                                          sbRd)

        '************************************************************************************
        '     Assign generated resistance curves to primary structural analysis class
        '************************************************************************************
        objStructure.BuiltInResistanceFunctions = objRm.ResistanceFunctions

        'Generate hydraulic jack response. 
        If objStructure.AnalysisType = 2 Then                                             'if analysis type is variable axial load with hydraulic jack

            ' Reads the list that was assigned just above, so the assignment must come first.
            ' AnalysisType holds a single value, so no more than one of the three extra curves is
            ' built per run.
            Dim dHydrJacekData As arrLoadDeformation = objRm.calcHydralicJackShortening(objStructure.Length, _
                                                                                        objStructure.HingeArray, _
                                                                                        objStructure.BuiltInResistanceFunctions, _
                                                                                        sbRd)

            ' The extra curve goes to index 0. GenerateResistanceCurves depends on that position:
            ' it colours BuiltInResistanceFunctions(0) black for types 3 and 4, and for type 4 it
            ' reads the first built-in curve from index 1.
            objStructure.BuiltInResistanceFunctions.Insert(0, dHydrJacekData)
        End If

        '--- Generate debonded FRP resistance curve
        If objStructure.AnalysisType = 3 Then                                             'if analysis type is debonded FRP

            ' The debonded-FRP curve is built from the curves already in the list, so the order
            ' here matters too.
            Dim dDebondedData As arrLoadDeformation = objRm.calcDebondedFRPCurve(objStructure.BuiltInResistanceFunctions, sbRd)

            objStructure.BuiltInResistanceFunctions.Insert(0, dDebondedData)
        End If

        '--- Generate CMA resistance curve
        If objStructure.AnalysisType = 4 Then                                             'if analysis type is CMA

            ' Takes the unconfined concrete stress-strain array, the length, the axial support
            ' stiffness, the load type and the cross-section, plus the user's chkOutputCMA choice.
            ' UpdateMemberProperties clears that choice every time the analysis type changes.
            Dim dCMAData As arrLoadDeformation = objRm.calcCompressionMembraneArching(objStructure.BuiltInResistanceFunctions, _
                                                                                      sbRd, _
                                                                                      objStructure.Materials.UnconfinedConcrete.ssConcrete, _
                                                                                      objStructure.Length, _
                                                                                      objStructure.AxialSupportStiffness, _
                                                                                      objStructure.LoadType, _
                                                                                      objStructure.CrossSection, _
                                                                                      chkOutputCMA.Checked)                                                   'value depends on whether load is uniformly dist or mid-span load

            ' Like the other extra curves, the CMA curve goes first. GenerateResistanceCurves
            ' later overwrites its yield values using the curve that now sits at index 1.
            objStructure.BuiltInResistanceFunctions.Insert(0, dCMAData)
        End If

        sw.Stop()
        ' ElapsedMilliseconds is a whole number, so a run of 1.7 ms is logged as 1.
        sbRd.AppendLine(vbCrLf & "Analysis run time:= " & sw.ElapsedMilliseconds.ToString)

        'Update status
        Me.Cursor = Cursors.Default

        'Print console
        txtRdConsole.Text = sbRd.ToString

    End Sub


    ''' <summary>
    ''' Same sequence as the mid-span routine, but it uses clsSS2. GenerateResistanceCurves calls it
    ''' for SupportType = 1 and LoadType = 2.
    ''' </summary>
    Private Sub SimplySupportedUniformlyDistributedLoad()


        ' Only the solver type differs from the simply supported point-load routine. The calls
        ' that follow have the same argument lists.
        Dim objRm As New clsSS2

        Dim sbRd As New System.Text.StringBuilder
        Dim sw As New Stopwatch()

        sw.Start()

        Me.Cursor = Cursors.WaitCursor

        '********************************************************
        '     Generate primary resistance curve
        '       - set hinge characteristics
        '********************************************************
        objRm.GenerateResistanceFunctions(objStructure.HingeArray, _
                                          objStructure.Length, _
                                          sbRd)

        '************************************************************************************
        '     Assign generated resistance curves to primary structural analysis class
        '************************************************************************************
        objStructure.BuiltInResistanceFunctions = objRm.ResistanceFunctions

        'Generate hydraulic jack response. 
        If objStructure.AnalysisType = 2 Then                                             'if analysis type is variable axial load with hydraulic jack

            ' As in the other routines, this step needs the freshly assigned list and runs only
            ' for analysis type 2.
            Dim dHydrJacekData As arrLoadDeformation = objRm.calcHydralicJackShortening(objStructure.Length, _
                                                                                        objStructure.HingeArray, _
                                                                                        objStructure.BuiltInResistanceFunctions, _
                                                                                        sbRd)

            ' Index 0 is kept for the extra curve, so the later colouring and CMA yield adjustment
            ' find it in the same place for every load case.
            objStructure.BuiltInResistanceFunctions.Insert(0, dHydrJacekData)
        End If

        '--- Generate debonded FRP resistance curve
        If objStructure.AnalysisType = 3 Then                                             'if analysis type is debonded FRP

            Dim dDebondedData As arrLoadDeformation = objRm.calcDebondedFRPCurve(objStructure.BuiltInResistanceFunctions, sbRd)

            objStructure.BuiltInResistanceFunctions.Insert(0, dDebondedData)
        End If

        '--- Generate CMA resistance curve
        If objStructure.AnalysisType = 4 Then                                             'if analysis type is CMA

            Dim dCMAData As arrLoadDeformation = objRm.calcCompressionMembraneArching(objStructure.BuiltInResistanceFunctions, _
                                                                                      sbRd, _
                                                                                      objStructure.Materials.UnconfinedConcrete.ssConcrete, _
                                                                                      objStructure.Length, _
                                                                                      objStructure.AxialSupportStiffness, _
                                                                                      objStructure.LoadType, _
                                                                                      objStructure.CrossSection, _
                                                                                      chkOutputCMA.Checked)                                                   'value depends on whether load is uniformly dist or mid-span load

            objStructure.BuiltInResistanceFunctions.Insert(0, dCMAData)
        End If

        sw.Stop()
        ' The timing line always ends the log, after any output from the extra-curve steps.
        sbRd.AppendLine(vbCrLf & "Analysis run time:= " & sw.ElapsedMilliseconds.ToString)

        'Update status
        Me.Cursor = Cursors.Default

        'Print console
        txtRdConsole.Text = sbRd.ToString

    End Sub


    ''' <summary>
    ''' Fully fixed version for a mid-span point load, used when SupportType = 2 and LoadType = 1.
    ''' Unlike the simply supported routines, it also passes the rotational support stiffness to the
    ''' solver.
    ''' </summary>
    Private Sub FullyFixedMidSpanPointLoad()

        Dim objRm As New clsFF_MS_PL

        Dim sbRd As New System.Text.StringBuilder
        Dim sw As New Stopwatch()

        sw.Start()
        Me.Cursor = Cursors.WaitCursor 'change cursor to hour glass

        ' RotationalSpringStiffness comes from the txtkrot input, which is visible only when the
        ' fully-fixed support option is selected. CheckGeneralMemberProperties accepts zero for it
        ' and rejects only negative values.
        objRm.GenerateResistanceFunctions(objStructure.HingeArray, objStructure.Length, objStructure.RotationalSpringStiffness, sbRd)
        objStructure.BuiltInResistanceFunctions = objRm.ResistanceFunctions


        'Generate hydraulic jack response. 
        If objStructure.AnalysisType = 2 Then                                             'if analysis type is variable axial load with hydraulic jack

            Dim dHydrJacekData As arrLoadDeformation = objRm.calcHydralicJackShortening(objStructure.Length, _
                                                                                        objStructure.HingeArray, _
                                                                                        objStructure.BuiltInResistanceFunctions, _
                                                                                        sbRd)

            objStructure.BuiltInResistanceFunctions.Insert(0, dHydrJacekData)
        End If

        '--- Generate debonded FRP resistance curve
        If objStructure.AnalysisType = 3 Then                                             'if analysis type is debonded FRP

            ' Same debonding step as the other routines; it works on whatever curves the fully
            ' fixed solver produced.
            Dim dDebondedData As arrLoadDeformation = objRm.calcDebondedFRPCurve(objStructure.BuiltInResistanceFunctions, sbRd)

            objStructure.BuiltInResistanceFunctions.Insert(0, dDebondedData)
        End If

        '--- Generate CMA resistance curve
        If objStructure.AnalysisType = 4 Then                                             'if analysis type is CMA

            ' The concrete curve, length, support stiffness, load type and cross-section come from
            ' objStructure as they stand when the run starts; nothing here checks them again.
            Dim dCMAData As arrLoadDeformation = objRm.calcCompressionMembraneArching(objStructure.BuiltInResistanceFunctions, _
                                                                                      sbRd, _
                                                                                      objStructure.Materials.UnconfinedConcrete.ssConcrete, _
                                                                                      objStructure.Length, _
                                                                                      objStructure.AxialSupportStiffness, _
                                                                                      objStructure.LoadType, _
                                                                                      objStructure.CrossSection, _
                                                                                      chkOutputCMA.Checked)                                                   'value depends on whether load is uniformly dist or mid-span load

            objStructure.BuiltInResistanceFunctions.Insert(0, dCMAData)
        End If

        sw.Stop()
        sbRd.AppendLine(vbCrLf & "Analysis run time:= " & sw.ElapsedMilliseconds.ToString)

        'Update status
        Me.Cursor = Cursors.Default 'set cursor back to default

        'Print console
        txtRdConsole.Text = sbRd.ToString

        ' The caution is shown after every fully fixed mid-span run, once the console is already
        ' filled. It is modal, so GenerateResistanceCurves goes on to yield points and plotting
        ' only after the user closes it.
        MsgBox("Note that the fixed-fixed beam mid-span load module assumes that the positive and negative moment hinge properties are practically identical (i.e. symmetric reinforcement) and therefore the positive and negative rotations are the same at each analysis step.", MsgBoxStyle.Exclamation, "Caution")
    End Sub


    ''' <summary>
    ''' Fully fixed routine for a uniformly distributed load, used when SupportType = 2 and LoadType
    ''' = 2. It matches the fully fixed point-load routine except for the solver type and the
    ''' closing caution.
    ''' </summary>
    Private Sub FullyFixedUniformlyDistributedLoad()

        Dim objRm As New clsFF2

        Dim sbRd As New System.Text.StringBuilder
        Dim sw As New Stopwatch()

        sw.Start()
        Me.Cursor = Cursors.WaitCursor 'change cursor to hour glass

        ' Uses the same four-argument form as the other fully fixed solver, with the rotational
        ' stiffness included.
        objRm.GenerateResistanceFunctions(objStructure.HingeArray, objStructure.Length, objStructure.RotationalSpringStiffness, sbRd)
        objStructure.BuiltInResistanceFunctions = objRm.ResistanceFunctions


        'Generate hydraulic jack response. 
        If objStructure.AnalysisType = 2 Then                                             'if analysis type is variable axial load with hydraulic jack

            Dim dHydrJacekData As arrLoadDeformation = objRm.calcHydralicJackShortening(objStructure.Length, _
                                                                                        objStructure.HingeArray, _
                                                                                        objStructure.BuiltInResistanceFunctions, _
                                                                                        sbRd)

            ' The jack-shortening curve is placed first, so the type-2 colouring in
            ' GenerateResistanceCurves can find it by name.
            objStructure.BuiltInResistanceFunctions.Insert(0, dHydrJacekData)
        End If

        '--- Generate debonded FRP resistance curve
        If objStructure.AnalysisType = 3 Then                                             'if analysis type is debonded FRP

            Dim dDebondedData As arrLoadDeformation = objRm.calcDebondedFRPCurve(objStructure.BuiltInResistanceFunctions, sbRd)

            objStructure.BuiltInResistanceFunctions.Insert(0, dDebondedData)
        End If

        '--- Generate CMA resistance curve
        If objStructure.AnalysisType = 4 Then                                             'if analysis type is CMA

            ' The CMA curve built here is the one whose yield values GenerateResistanceCurves
            ' replaces afterwards.
            Dim dCMAData As arrLoadDeformation = objRm.calcCompressionMembraneArching(objStructure.BuiltInResistanceFunctions, _
                                                                                      sbRd, _
                                                                                      objStructure.Materials.UnconfinedConcrete.ssConcrete, _
                                                                                      objStructure.Length, _
                                                                                      objStructure.AxialSupportStiffness, _
                                                                                      objStructure.LoadType, _
                                                                                      objStructure.CrossSection, _
                                                                                      chkOutputCMA.Checked)                                                   'value depends on whether load is uniformly dist or mid-span load

            objStructure.BuiltInResistanceFunctions.Insert(0, dCMAData)
        End If

        sw.Stop()
        ' Timing and console output work the same way in all four routines.
        sbRd.AppendLine(vbCrLf & "Analysis run time:= " & sw.ElapsedMilliseconds.ToString)

        'Update status
        Me.Cursor = Cursors.Default 'set cursor back to default

        'Print console
        txtRdConsole.Text = sbRd.ToString

    End Sub

#End Region

#Region "Input properties events"

    'Unconfined concrete model
    Private Sub lblUnconfinedConcreteModel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUnconfinedConcreteModel.MouseHover
        ' A concrete_type of 0 or less means no model has been chosen, and then nothing is drawn.
        ' This also avoids reading the upper bound of an array that may not exist yet.
        If objStructure.Materials.UnconfinedConcrete.concrete_type > 0 Then
            ' Plots the full row range of the unconfined stress-strain array, from row 0 to its
            ' upper bound.
            plotData(gphStressStrain, objStructure.Materials.UnconfinedConcrete.ssConcrete, "Unconfined concrete stress-strain curve", 0, objStructure.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0), 1, True)
            gphStressStrain.GraphPane.Title.Text = "Unconfined concrete stress-strain curve"
        End If
    End Sub

    Private Sub lblUnconfinedConcreteModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUnconfinedConcreteModel.MouseLeave
        ' Each MouseLeave handler clears every curve, so only one material curve is ever on the
        ' graph. AxisChange rescales the empty pane, and Invalidate makes it repaint.
        gphStressStrain.GraphPane.CurveList.Clear()
        gphStressStrain.GraphPane.Title.Text = "Stress-strain curve"
        gphStressStrain.GraphPane.AxisChange()
        gphStressStrain.Invalidate()

    End Sub

    'Confined concrete model
    Private Sub lblConfinedConcreteModel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConfinedConcreteModel.MouseHover
        ' Same guard as the unconfined model; a type of 0 or less draws nothing.
        If objStructure.Materials.ConfinedConcrete.concrete_type > 0 Then
            ' Plots every row of the confined concrete array, using the same call pattern as the
            ' unconfined curve.
            plotData(gphStressStrain, objStructure.Materials.ConfinedConcrete.ssConcrete, "Confined concrete stress-strain curve", 0, objStructure.Materials.ConfinedConcrete.ssConcrete.GetUpperBound(0), 1, True)
            gphStressStrain.GraphPane.Title.Text = "Confined concrete stress-strain curve"
        End If
    End Sub

    Private Sub lblConfinedConcreteModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConfinedConcreteModel.MouseLeave
        ' Sets the pane back to its neutral title so the next hover starts from an empty graph.
        gphStressStrain.GraphPane.CurveList.Clear()
        gphStressStrain.GraphPane.Title.Text = "Stress-strain curve"
        gphStressStrain.GraphPane.AxisChange()
        gphStressStrain.Invalidate()
    End Sub

    'Tension steel 
    Private Sub lblTensionSteelModel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTensionSteelModel.MouseHover
        ' Steel models are guarded by steel_type in the same way the concrete models are guarded
        ' by concrete_type.
        If objStructure.Materials.TensionSteel.steel_type > 0 Then
            ' Plots every row of the tension steel array.
            plotData(gphStressStrain, objStructure.Materials.TensionSteel.ssSteel, "Tension steel stress-strain curve", 0, objStructure.Materials.TensionSteel.ssSteel.GetUpperBound(0), 1, True)
            gphStressStrain.GraphPane.Title.Text = "Tension steel stress-strain curve"
        End If
    End Sub

    Private Sub lblTensionSteelModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTensionSteelModel.MouseLeave
        ' The clear-and-reset steps match every other MouseLeave handler on this panel.
        gphStressStrain.GraphPane.CurveList.Clear()
        gphStressStrain.GraphPane.Title.Text = "Stress-strain curve"
        gphStressStrain.GraphPane.AxisChange()
        gphStressStrain.Invalidate()
    End Sub

    'Compression steel model
    Private Sub lblCompressionSteelModel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompressionSteelModel.MouseHover
        ' Compression steel uses the same guard and plotting call as tension steel.
        If objStructure.Materials.CompressionSteel.steel_type > 0 Then
            ' Plots every row of the compression steel array.
            plotData(gphStressStrain, objStructure.Materials.CompressionSteel.ssSteel, "Compression steel stress-strain curve", 0, objStructure.Materials.CompressionSteel.ssSteel.GetUpperBound(0), 1, True)
            gphStressStrain.GraphPane.Title.Text = "Compression steel stress-strain curve"
        End If
    End Sub

    Private Sub lblCompressionSteelModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompressionSteelModel.MouseLeave
        ' Resets the shared stress-strain graph after the compression steel curve.
        gphStressStrain.GraphPane.CurveList.Clear()
        gphStressStrain.GraphPane.Title.Text = "Stress-strain curve"
        gphStressStrain.GraphPane.AxisChange()
        gphStressStrain.Invalidate()
    End Sub

    'FRP 
    Private Sub lblFRPModel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFRPModel.MouseHover
        ' The FRP material has no type flag, so the array itself is tested: first for Nothing,
        ' then for size.
        If Not objStructure.Materials.FRP.ssFRP Is Nothing Then
            ' An upper bound greater than 0 means at least two rows, the fewest that can form a
            ' line. A single-row array is therefore never plotted.
            If objStructure.Materials.FRP.ssFRP.GetUpperBound(0) > 0 Then
                plotData(gphStressStrain, objStructure.Materials.FRP.ssFRP, "Externally bonded FRP sress-strain curve", 0, objStructure.Materials.FRP.ssFRP.GetUpperBound(0), 1, True)
                gphStressStrain.GraphPane.Title.Text = "Externally nonded FRP stress-strain curve"
            End If
        End If
    End Sub

    Private Sub lblFRPModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFRPModel.MouseLeave
        ' Same reset as the other material labels.
        gphStressStrain.GraphPane.CurveList.Clear()
        gphStressStrain.GraphPane.Title.Text = "Stress-strain curve"
        gphStressStrain.GraphPane.AxisChange()
        gphStressStrain.Invalidate()
    End Sub

    'Analysis type
    Private Sub rdoMultipleAxialLoads_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoMultipleAxialLoads.MouseHover
        ' Each analysis-type radio button explains its option on hover through DisplayToolTip.
        DisplayToolTip(sender, "One or more axial loads", "Select this option if you wish to generate" & vbNewLine & "resistance curves for one or more axial load levels.", 1)
    End Sub

    Private Sub rdoVariableAxialLoad_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoVariableAxialLoad.MouseHover
        ' The tooltip text is split with vbNewLine so it stays narrow on screen.
        DisplayToolTip(sender, "Variable axial load", "Select this option if you wish to generate" & vbNewLine & "resistance curves for variable axial load to model" & vbNewLine & "the change in axial load as a function of lateral" & vbNewLine & "displacement.", 1)
    End Sub

    Private Sub rdoFRPDebonding_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFRPDebonding.MouseHover
        ' The hover text for the debonding option, shown the same way as the others.
        DisplayToolTip(sender, "Debonding of FRP", "Select this option if you wish to generate resistance curves " & vbNewLine & "incorporating debonding of externally bonded FRP.", 1)
    End Sub

    Private Sub rdoCMA_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoCMA.MouseHover
        ' The CMA option gets its explanation through the same helper.
        DisplayToolTip(sender, "Compression membrane arching", "Select this option if you wish to generate" & vbNewLine & "resistance curves incorporating compression membrane" & vbNewLine & "arching action.", 1)
    End Sub

    ''' <summary>
    ''' The radio group maps buttons to AnalysisType values 1 to 4. Those same values choose the
    ''' extra-curve steps in the four routines above and are range-checked in
    ''' CheckGeneralMemberProperties.
    ''' </summary>
    Private Sub rdoMultipleAxialLoads_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoMultipleAxialLoads.CheckedChanged
        ' CheckedChanged fires when a button is cleared as well as when it is set. The value is
        ' written only when the button becomes checked, while the panel layout is refreshed in
        ' both cases.
        If rdoMultipleAxialLoads.Checked = True Then objStructure.AnalysisType = 1
        UpdateMemberProperties()
    End Sub


    Private Sub rdoVariableAxialLoad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoVariableAxialLoad.CheckedChanged
        ' Value 2 makes the generation routines build and prepend the hydraulic-jack curve.
        If rdoVariableAxialLoad.Checked = True Then objStructure.AnalysisType = 2
        UpdateMemberProperties()
    End Sub


    Private Sub rdoFRPDebonding_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFRPDebonding.CheckedChanged
        ' Value 3 makes the generation routines build and prepend the debonded-FRP curve.
        If rdoFRPDebonding.Checked = True Then objStructure.AnalysisType = 3
        UpdateMemberProperties()
    End Sub


    Private Sub rdoCMA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoCMA.CheckedChanged
        ' Value 4 makes the generation routines build the CMA curve, and it also enables the axial
        ' support stiffness check.
        If rdoCMA.Checked = True Then objStructure.AnalysisType = 4
        UpdateMemberProperties()
    End Sub

    ''' <summary>
    ''' Shows only the inputs the current analysis type uses. Any value outside 1 to 4 matches no
    ''' case and leaves the panel unchanged.
    ''' </summary>
    Private Sub UpdateMemberProperties()

        Select Case objStructure.AnalysisType

            ' Types 1 and 2 take an axial load range: initial load, end load and number of
            ' increments.
            Case 1

                txtInitialAxialLoad.Visible = True
                Label14.Visible = True
                Label13.Visible = True
                txtEndAxialLoad.Visible = True
                Label16.Visible = True
                txtNumAxialIncrements.Visible = True
                chkOutputCMA.Checked = False
                gpbCMA.Visible = False

            Case 2

                txtInitialAxialLoad.Visible = True
                Label14.Visible = True
                Label13.Visible = True
                txtEndAxialLoad.Visible = True
                Label16.Visible = True
                txtNumAxialIncrements.Visible = True
                chkOutputCMA.Checked = False
                gpbCMA.Visible = False

            ' Types 3 and 4 take only the initial axial load, so the end-load and increment inputs
            ' are hidden.
            Case 3

                txtInitialAxialLoad.Visible = True
                Label14.Visible = False
                Label13.Visible = False
                txtEndAxialLoad.Visible = False
                Label16.Visible = False
                txtNumAxialIncrements.Visible = False
                ' chkOutputCMA is cleared for every type, including 4, so a CMA output choice
                ' never carries over from an earlier selection.
                chkOutputCMA.Checked = False
                gpbCMA.Visible = False

            Case 4

                txtInitialAxialLoad.Visible = True
                Label14.Visible = False
                Label13.Visible = False
                txtEndAxialLoad.Visible = False
                Label16.Visible = False
                txtNumAxialIncrements.Visible = False
                chkOutputCMA.Checked = False
                ' The CMA group, which holds txtksup, is visible only for type 4.
                gpbCMA.Visible = True
                ' The text box is filled from the stored stiffness, so reselecting CMA shows the
                ' value last accepted by txtksup_Leave.
                txtksup.Text = objStructure.AxialSupportStiffness


        End Select

    End Sub

    ''' <summary>
    ''' Index 0 is simply supported and index 1 is fully fixed. Any other index changes nothing.
    ''' SupportType is what GenerateResistanceCurves uses to choose between the simply supported and
    ''' fully fixed routines.
    ''' </summary>
    Private Sub cboSupportConditions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupportConditions.SelectedIndexChanged
        If cboSupportConditions.SelectedIndex = 0 Then
            ' A simply supported member has no rotational spring, so its stiffness box and labels
            ' are hidden.
            txtkrot.Visible = False
            Label31.Visible = False
            Label29.Visible = False
            objStructure.SupportType = 1              '1 = simply supported, 2 = fully-fixed
        ElseIf cboSupportConditions.SelectedIndex = 1 Then
            ' The fully fixed routines pass RotationalSpringStiffness to their solvers, so the
            ' input is shown for this option.
            txtkrot.Visible = True
            Label31.Visible = True
            Label29.Visible = True
            objStructure.SupportType = 2              '1 = simply supported, 2 = fully-fixed
        End If
    End Sub

    'Structural properties
    Private Function CheckGeneralMemberProperties() As Boolean
        ' Every check runs, and each failure appends its own line to strErr. The user sees all the
        ' problems in one message box instead of one at a time.
        Dim L_status As Boolean = True
        Dim strErr As String = ""

        If cboLoadType.SelectedIndex = -1 Then
            strErr = strErr & "Select a load type." & vbNewLine
            L_status = False
        End If

        If cboSupportConditions.SelectedIndex = -1 Then
            strErr = strErr & "Select a boundary condition type." & vbNewLine
            L_status = False
        End If

        ' Only negative values fail here, so a rotational stiffness of 0 passes.
        If objStructure.RotationalSpringStiffness < 0 Then
            strErr = strErr & "Rotational support stiffness must be positive." & vbNewLine
            L_status = False
        End If

        ' A length of exactly 0.0 is rejected along with negative lengths.
        If objStructure.Length <= 0.0 Then
            strErr = strErr & "Length must be non-zero and positive." & vbNewLine
            L_status = False
        End If

        If objStructure.MPhi.PlasticHingeLength <= 0 Then
            strErr = strErr & "Plastic hinge length must be non-zero and positive." & vbNewLine
            L_status = False
        End If

        ' This accepts only the four values the radio buttons can set. For example, 0 is rejected.
        If objStructure.AnalysisType < 1 Or objStructure.AnalysisType > 4 Then
            strErr = strErr & "Specify an analysis type." & vbNewLine
            L_status = False
        End If

        ' Axial support stiffness matters only for the CMA analysis, so it is required only when
        ' AnalysisType = 4.
        If objStructure.AnalysisType = 4 Then
            If objStructure.AxialSupportStiffness <= 0 Then
                strErr = strErr & "Please enter a non-zero positive axial support stiffness." & vbNewLine
                L_status = False
            End If
        End If

        ' The message box appears only when at least one check failed. The caller gets the same
        ' result through the return value.
        If Not L_status Then MessageBox.Show(strErr.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Return L_status

    End Function
    Private Sub txtksup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtksup.Leave
        ' PositiveNumbersOnly decides whether the text is kept. If it returns False, the stored
        ' stiffness keeps its earlier value.
        If PositiveNumbersOnly(sender, e, sender.tag) Then
            ' Val reads the leading numeric part of the text, so "250kN" is stored as 250.
            objStructure.AxialSupportStiffness = Val(txtksup.Text)
        End If

    End Sub


#End Region

#Region "Form events"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'the curve of the hinge selected in the M-θ tree, found by its key
        Dim rf As arrLoadDeformation = objStructure.BuiltInResistanceFunctions.Find(Function(r) tvwMRot.SelectedNode IsNot Nothing AndAlso r.keyP = tvwMRot.SelectedNode.Name)
        ' Find gives back nothing when no curve's keyP matches the selected node, or when no node
        ' is selected. In that case the clipboard is left unchanged.
        If rf Is Nothing Then Exit Sub
        ' Copies the selected curve's increments as text, so they can be pasted outside the
        ' program.
        My.Computer.Clipboard.SetText(rf.IncrementsAsText())

    End Sub

    ''' <summary>
    ''' Updates the three stage labels (M-Phi, M-Rot and R-d) from their dirty flags. Image index 1
    ''' means up to date and 2 means out of date.
    ''' </summary>
    Public Sub UpdateStatus()
        'update status bar
        If Not objStructure.MPhiIsDirty Then 'If M-Phi is not modified then...
            lblMPhiStatus.Text = "M-Phi is up-to-date."
            lblMPhiStatus.ImageIndex = 1
        ElseIf objStructure.MPhiIsDirty Then
            lblMPhiStatus.Text = "M-Phi is out-of-date."
            lblMPhiStatus.ImageIndex = 2
        End If

        ' The same two-state mapping is applied to the M-Rot flag.
        If Not objStructure.MRotIsDirty Then
            lblMRotStatus.Text = "M-Rot is up-to-date."
            lblMRotStatus.ImageIndex = 1
        ElseIf objStructure.MRotIsDirty Then
            lblMRotStatus.Text = "M-Rot is out-of-date."
            lblMRotStatus.ImageIndex = 2
        End If

        ' RdIsDirty is cleared at the end of GenerateResistanceCurves and set again by
        ' ToolStripButton4_Click when the M-Phi settings change.
        If Not objStructure.RdIsDirty Then
            lblRdStatus.Text = "R-d is up-to-date."
            lblRdStatus.ImageIndex = 1
        ElseIf objStructure.RdIsDirty Then
            lblRdStatus.Text = "R-d is out-of-date."
            lblRdStatus.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Runs a full R-d analysis: it validates, builds curves for the chosen support and load case,
    ''' computes yield points, adjusts the CMA curve, plots, and marks R-d as up to date.
    ''' </summary>
    Public Sub GenerateResistanceCurves()
        ' Nothing is generated or cleared if CheckRdValues fails, so the earlier curves and plots
        ' stay as they were.
        If Not CheckRdValues() Then Exit Sub

        ' LoadType 1 is the mid-span point load and 2 is the uniformly distributed load;
        ' SupportType 1 is simply supported and 2 is fully fixed. If none of the four combinations
        ' matches, no routine runs and the existing list is plotted again.
        If objStructure.SupportType = 1 And objStructure.LoadType = 1 Then                'if simply supported and mid-span point load
            SimplySupportedMidSpanPointLoad()
            CalculateYieldPoints()
        ElseIf (objStructure.SupportType = 1 And objStructure.LoadType = 2) Then          'if simply supported and uniformly distributed load
            SimplySupportedUniformlyDistributedLoad()
            CalculateYieldPoints()
        ElseIf (objStructure.SupportType = 2 And objStructure.LoadType = 1) Then          'if fully fixed and mid span point load
            FullyFixedMidSpanPointLoad()
            CalculateYieldPoints()
        ElseIf (objStructure.SupportType = 2 And objStructure.LoadType = 2) Then          'if fully fixed and uniformly distributed load
            FullyFixedUniformlyDistributedLoad()
            CalculateYieldPoints()
        End If


        ' For CMA, index 0 holds the inserted CMA curve and index 1 holds the first curve from the
        ' solver.
        If objStructure.AnalysisType = 4 Then

            Dim data As arrLoadDeformation
            data = objStructure.BuiltInResistanceFunctions(0)

            'Set the positive elastic properties to the second value (first value is a dummy but it has the correct key so i readjust).
            data.δy_pos = objStructure.BuiltInResistanceFunctions(1).δy_pos
            ' The displacement comes from the other curve, but the resistance is read from the CMA
            ' curve's own data (columns 0 and 1, rows up to its upper bound). The plotted yield
            ' point therefore lies on the CMA curve.
            data.Ry_pos = Linterp_Standard_Binary_Search(data.ResistanceFunction, 0, 1, data.δy_pos, data.ResistanceFunction.GetUpperBound(0))

            'Set the negative elastic properties to the second value (first value is a dummy but it has the correct key so i readjust).
            data.δy_neg = objStructure.BuiltInResistanceFunctions(1).δy_neg
            data.Ry_neg = Linterp_Standard_Binary_Search(data.ResistanceFunction, 0, 1, data.δy_neg, data.ResistanceFunction.GetUpperBound(0))

            ' The larger of the two secant stiffnesses R/δ becomes the unloading stiffness. For
            ' example, Ry_pos = 120 at δy_pos = 10 gives 12, and Ry_neg = -90 at δy_neg = -10
            ' gives 9, so 12 is used.
            If (data.Ry_pos / data.δy_pos) > (data.Ry_neg / data.δy_neg) Then
                data.unloadingstiffness = data.Ry_pos / data.δy_pos
            Else
                data.unloadingstiffness = data.Ry_neg / data.δy_neg
            End If

            data = Nothing

        End If

        'plot resistance graph
        Dim yielddata(1, 1) As Double

        'clear resistance curve
        gphRd.GraphPane.CurveList.Clear()
        ' Both graphs are cleared before the loop, so curves from an earlier run never mix with
        ' the new ones.
        gphkLM.GraphPane.CurveList.Clear()

        For Each data As arrLoadDeformation In objStructure.BuiltInResistanceFunctions

            ' The two graphs get identical calls except for the column argument: 1 for gphRd and 2
            ' for gphkLM. Each curve is labelled by its keyP.
            plot1AxisData(gphRd, data.ResistanceFunction, data.keyP, data.keyP, 0, data.ResistanceFunction.GetUpperBound(0), 1, False)
            plot1AxisData(gphkLM, data.ResistanceFunction, data.keyP, data.keyP, 0, data.ResistanceFunction.GetUpperBound(0), 2, False)

            'plot yield points
            ReDim yielddata(1, 1)
            ' Row 0 holds the positive yield point and row 1 the negative one, each as a
            ' (displacement, resistance) pair.
            yielddata(0, 0) = data.δy_pos
            yielddata(0, 1) = data.Ry_pos
            yielddata(1, 0) = data.δy_neg
            yielddata(1, 1) = data.Ry_neg
            ' The dot series is named keyP plus " yield points". The next line looks it up by that
            ' exact name to hide its legend entry, so the two strings must match.
            plotDotData(gphRd, yielddata, data.keyP & " yield points", 0, 2, 1, False)
            gphRd.GraphPane.CurveList.Item(data.keyP & " yield points").Label.IsVisible = False

        Next

        gphRd.GraphPane.Legend.IsVisible = True
        gphkLM.GraphPane.Legend.IsVisible = True

        If objStructure.AnalysisType = 2 Then
            ' This name must equal the keyP given to the hydraulic-jack curve, because the curve
            ' was plotted under its keyP.
            gphRd.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
            gphkLM.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
        End If

        If objStructure.AnalysisType = 3 Or objStructure.AnalysisType = 4 Then
            ' For types 3 and 4, the extra curve is found through index 0 and drawn in black so it
            ' stands out from the built-in curves.
            gphRd.GraphPane.CurveList.Item(objStructure.BuiltInResistanceFunctions(0).keyP).Color = Color.Black
            gphkLM.GraphPane.CurveList.Item(objStructure.BuiltInResistanceFunctions(0).keyP).Color = Color.Black
        End If

        ' Cleared unconditionally at the end, even when no routine matched. UpdateStatus shows
        ' this flag.
        objStructure.RdIsDirty = False
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim frm_MPhiSettings As New frmMPhiSettings
        ' The dialog opens showing the current M-Phi solver settings.
        frm_MPhiSettings.txtEpsilon.Text = objStructure.MPhi.epsilon
        frm_MPhiSettings.txtMaxIter.Text = objStructure.MPhi.maxIter
        frm_MPhiSettings.txtStrainInc.Text = objStructure.MPhi.CompressiveStrainIncrement
        frm_MPhiSettings.txtNoSlices.Text = objStructure.MPhi.NumLayers


        If frm_MPhiSettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
            objStructure.MPhi.epsilon = Convert.ToDouble(frm_MPhiSettings.txtEpsilon.Text)
            objStructure.MPhi.maxIter = Convert.ToInt32(frm_MPhiSettings.txtMaxIter.Text)
            objStructure.MPhi.CompressiveStrainIncrement = Convert.ToDouble(frm_MPhiSettings.txtStrainInc.Text)
            objStructure.MPhi.NumLayers = Convert.ToInt32(frm_MPhiSettings.txtNoSlices.Text)
            ' Both panels are repainted so they reflect the new settings.
            panelCrossSection.Invalidate()
            panelIdealization.Invalidate()

            ' When the dialog reports a change, M-Phi, M-Rot and R-d are all marked out of date
            ' together, and the status labels are refreshed right away.
            If frm_MPhiSettings.is_Dirty Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True
                UpdateStatus()
            End If

        End If
        frm_MPhiSettings = Nothing
    End Sub

#End Region

End Class
