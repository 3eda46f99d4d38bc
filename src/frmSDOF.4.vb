Imports System.IO
Imports System.Math
Imports ZedGraph
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing

Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton1.Click
        ' Moving focus to the tool strip makes the control being edited fire its Leave handler
        ' first, so a value typed but not yet committed reaches objStructure before it is
        ' serialized.
        tspMain.Focus()
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Save structural analysis"
        SaveFileDialog1.Filter = "sdof (*.sdof)|*.sdof"
        ' RestoreDirectory puts the process working directory back after the dialog closes, so
        ' relative paths used elsewhere are unaffected by where the user browsed.
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        'If the file name has been defined, then simply save the structure
        If objStructure.FileName <> "" Then
            ' A structure that already has a file name is written straight to FilePath, the full
            ' path kept from the last save or open, without showing the dialog.
            Dim filestream As Stream
            Dim binaryfmtr As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' FileMode.Create truncates an existing file, so the old content is replaced entirely
            ' by the new serialization; FileShare.None keeps other handles out while writing.
            filestream = New FileStream(FilePath, FileMode.Create, FileAccess.Write, FileShare.None)
            Try
                Me.Text = "RCBlast - " & objStructure.FileName.ToString
                ' The whole objStructure graph, including results and plotted series, is written
                ' with BinaryFormatter, so every type it reaches must be serializable.
                binaryfmtr.Serialize(filestream, objStructure)
            Finally
                ' Closing in Finally releases the file even if serialization throws; the exception
                ' itself still propagates out of the handler.
                filestream.Close()
            End Try
        ElseIf SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Ok was pressed, so the file will be saved
            Dim filestream As Stream
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' The stream is opened before FilePath and FileName are updated, so if the path cannot
            ' be opened the structure keeps its previous name and path.
            filestream = New FileStream(SaveFileDialog1.FileName.ToString(), FileMode.Create, FileAccess.Write, FileShare.None)
            Try
            FilePath = SaveFileDialog1.FileName.ToString
            ' Only the file name with extension is stored here (for example "beam.sdof"), while
            ' loading stores it without the extension.
            objStructure.FileName = System.IO.Path.GetFileName(SaveFileDialog1.FileName.ToString)
            Me.Text = "RCBlast - " & objStructure.FileName.ToString
            bf.Serialize(filestream, objStructure)
            Finally
                filestream.Close()
            End Try
        End If

        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing
        GC.Collect()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton1.Click
        ' As in saving, focus moves off the current control so its Leave validation runs before a
        ' new file replaces the inputs.
        tspMain.Focus()
        Try
            Dim OpenFileDialog1 As New OpenFileDialog
            With OpenFileDialog1

                .Title = "Open SDOF settings file"
                .Filter = "sdof (*.sdof)|*.sdof"
                .FilterIndex = 2
                .RestoreDirectory = True

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' FilePath is assigned only after LoadSDOFFile returns, so a file that fails
                    ' to load does not become the target of later quick saves.
                    LoadSDOFFile(.FileName.ToString)
                    FilePath = .FileName
                End If
            End With

            OpenFileDialog1.Dispose()
            OpenFileDialog1 = Nothing
            GC.Collect()

            'Error occured while trying to open the file
        Catch myerror As Exception
            ' The full exception text, including the stack trace, is appended to the message to
            ' help diagnose files that fail to load.
            MsgBox("An error occured while trying to open the file. Contact Alex Doe alex.doe@support.example if the problem persists." & vbCrLf & myerror.ToString)
            ' Clearing after a failure leaves the form empty instead of partly filled from a file
            ' that did not load completely.
            ClearInputsForNewAnalysis()
        End Try
    End Sub

    'Clear all of the inputs and load SDOF file
    Sub LoadSDOFFile(ByVal filepath As String)

        ' Inputs are cleared first so grids and graphs are refilled from the file rather than
        ' appended to what the previous analysis left.
        ClearInputsForNewAnalysis()

        Dim binaryformatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ' The binder decides which types the stored type names resolve to during deserialization,
        ' so saved files are read through clsSavedFileBinder instead of the formatter's default
        ' lookup.
        binaryformatter.Binder = New clsSavedFileBinder
        Dim fileStream As Stream
        ' FileShare.None opens the file exclusively for the duration of the read.
        fileStream = New FileStream(filepath, FileMode.Open, FileAccess.Read, FileShare.None)
        Try
        ' Deserialize replaces objStructure wholesale; every control below is then filled from
        ' this new object.
        objStructure = binaryformatter.Deserialize(fileStream)

        'Sets the RCBlast form to display the file name
        'Use of with statement enable the name of the .sdof file to be saved without the extension
        With Me.objStructure
            ' The name stored inside the file is overwritten with the name of the file actually
            ' opened, without extension, so a renamed file shows its current name.
            .FileName = Path.GetFileNameWithoutExtension(filepath)
            Me.Text = "RCBlast - " & .FileName
            txtAnalysisTitle.Text = objStructure.Title
            txtAuthor.Text = objStructure.Analyst

            ' DateTimePicker throws if Value is set outside MinDate to MaxDate, so a saved date is
            ' applied only when strictly inside that range; otherwise the picker keeps its current
            ' date.
            If objStructure.AnalysisDate > Me.dateMain.MinDate And objStructure.AnalysisDate < Me.dateMain.MaxDate Then Me.dateMain.Value = objStructure.AnalysisDate.Date
            txtComments.Text = objStructure.Comments 'Displays the notes
            'SDOF SYSTEM TAB
            'Section properties
            'Sets the mass and area inputs in section properties
            txtMass.Text = .SDOF.Properties.Mass
            txtArea.Text = .SDOF.Properties.Area
            txtDamping.Text = .SDOF.Properties.Damping

            'Showing custom resistance function
            For intCounter As Integer = 0 To .CustomResistancefunction.Rd_kLM.Count - 1
                ' A row is added and then addressed by intCounter, so row i of the grid holds
                ' point i of Rd_kLM with displacement, resistance and kLM in columns 0, 1 and 2.
                grdRdkLM.Rows.Add()
                grdRdkLM.Rows.Item(intCounter).Cells(0).Value = .CustomResistancefunction.Rd_kLM(intCounter).δ
                grdRdkLM.Rows.Item(intCounter).Cells(1).Value = .CustomResistancefunction.Rd_kLM(intCounter).R
                grdRdkLM.Rows.Item(intCounter).Cells(2).Value = .CustomResistancefunction.Rd_kLM(intCounter).kLM
            Next
            ' Set after the grid is filled: choosing the type draws the curve from the grid.
            cboLoadDeformationCurveType.SelectedIndex = .SDOF.Properties.RdType

            ' The list is filled with the built-in functions and the stored selection; the
            ' selection is reapplied only when there is more than one function.
            PopulateRdListBox(lstRd, .BuiltInResistanceFunctions, .lstRdSelectedIndex)
            If .BuiltInResistanceFunctions.Count > 1 Then lstRd.SelectedIndex = .lstRdSelectedIndex
            ' Setting Checked raises CheckedChanged, which writes the same value back into
            ' ResistanceCurve.ConsiderHysteresis.
            chkHystereticModel.Checked = .SDOF.Properties.ResistanceCurve.ConsiderHysteresis
            cboHystereticType.SelectedIndex = .SDOF.Properties.ResistanceCurve.HystereticModelType
            chkAccumulatedDamage.Checked = .SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage

            'LOAD TAB
            cboBlastPressureType.SelectedIndex = .SDOF.Properties.PrType
            ' The loaded values go straight into the text boxes; the blast labels and pressure
            ' graph are refreshed only when a Leave handler runs for these fields.
            txtPeakPosPr.Text = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.Pr_pos
            txtPosDuration.Text = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.td_pos
            txtPeakNegPr.Text = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.Pr_neg
            txtNegDuration.Text = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.td_neg
            txtStandoff.Text = .SDOF.Properties.ChargeStandoffBlastParameters.StandoffDistance
            txtTNTMass.Text = .SDOF.Properties.ChargeStandoffBlastParameters.ChargeMass

            'Project specific tab
            If Not .SDOF.Properties.CustomPr Is Nothing Then
                ' CustomPr is a two-column array; column 0 and column 1 of each copied row go into
                ' grid cells 0 and 1.
                For intCounter As Integer = 0 To .SDOF.Properties.CustomPr.GetUpperBound(0) - 1
                    grdCustomPr.Rows.Add()
                    grdCustomPr.Rows(intCounter).Cells(0).Value = .SDOF.Properties.CustomPr(intCounter, 0)
                    grdCustomPr.Rows(intCounter).Cells(1).Value = .SDOF.Properties.CustomPr(intCounter, 1)
                Next
            End If

            txtTimeStep.Text = .SDOF.Properties.TimeStep
            txtMaximumAnalysisTime.Text = .SDOF.Properties.MaxTime

            ' Setting SelectedIndex fires cboSDOFAnalysisType_SelectedIndexChanged, which stores
            ' the same index back on the structure.
            cboSDOFAnalysisType.SelectedIndex = .SDOF.Properties.SDOFAnalysisType

            txtInitialDisplacement.Text = .SDOF.Properties.InitialDisplacement
            txtInitialVelocity.Text = .SDOF.Properties.InitialVelocity

            'Plots the sdof curve
            If .SDOF.Results.Count > 0 Then
                ' The displacement graph is cleared only when saved results exist; the overlay
                ' below is added to the same graph after this curve.
                gphSDOF.GraphPane.CurveList.Clear()
                plotData(gphSDOF, objStructure.SDOF.Results, "SDOF Displacement", 0, 1, False, Color.Red, 3, Drawing2D.DashStyle.Solid, False)
            End If
            If .SDOF.HystereticLoop.Count > 0 Then
                ' The hysteretic loop is drawn on the resistance graph, separate from the
                ' displacement plot.
                plotData(gphRdkLM, objStructure.SDOF.HystereticLoop, "Hysteretic Loop", 0, 1, False, False)
            End If

            If .SDOF.SDOFOverlay.Count > 0 Then
                ' The overlay is drawn dashed in black on top of the red displacement curve so the
                ' two can be compared.
                plotData(gphSDOF, objStructure.SDOF.SDOFOverlay, "Displacement overlay", 0, 1, False, Color.Black, 4, Drawing2D.DashStyle.Dash, False)
            End If

            ' PI ANALYSIS
            If Not IsNothing(.PI.PI_Results) Then
                If .PI.PI_Results.Count > 0 Then
                    gphPI.GraphPane.CurveList.Clear()
                    plotPIDiagram(gphPI, objStructure.PI.PI_Results, False)
                End If
            End If

            If Not IsNothing(.PI.PI_Results) Then
                ' The PI grid is rebuilt with one row per saved curve, each showing that curve's
                ' target displacement.
                grdPI.Rows.Clear()
                For Each arr As clsPI_Curve In objStructure.PI.PI_Results
                    grdPI.Rows.Add(arr.TargetDisplacement)
                Next
            End If
        End With

        Finally
            ' The stream closes even when deserialization or filling the controls throws; the
            ' exception then reaches OpenToolStripMenuItem_Click, which reports it.
            fileStream.Close()
        End Try
    End Sub

    'The sub takes the value in the text boxes and throws it into the form internally
    'I am trying to have validations whenever the data leaves the controls

    Private Sub txtPeakPosPr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeakPosPr.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Peak positive pressure") = True Then
            ' The peak is stored first because CalcTriangularBlastEffects builds the triangular
            ' pressure history from the current peak pressures and durations.
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.Pr_pos = Val(txtPeakPosPr.Text)
            objStructure.SDOF.Properties.TriangularPr = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcTriangularBlastEffects
            ' GetUpperBound(0) of the new history is passed along with the column indices 0 and 1
            ' so the whole array is plotted.
            plotData(gphPr, objStructure.SDOF.Properties.TriangularPr, "Applied Pressure", 0, objStructure.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
        End If
    End Sub

    Private Sub txtPosDuration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosDuration.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Positive phase duartion") = True Then
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.td_pos = Val(txtPosDuration.Text)
            objStructure.SDOF.Properties.TriangularPr = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcTriangularBlastEffects
            plotData(gphPr, objStructure.SDOF.Properties.TriangularPr, "Applied Pressure", 0, objStructure.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
        End If
    End Sub


    Private Sub txtPeakNegPr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeakNegPr.Leave
        'Checks to make sure data exists and that it is negative
        If NegativeNumbersOnly(sender, e, "Peak negative pressure") = True Then
            ' Same recompute-and-plot sequence as the positive peak, guarded by the
            ' negative-number check instead.
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.Pr_neg = Val(txtPeakNegPr.Text)
            objStructure.SDOF.Properties.TriangularPr = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcTriangularBlastEffects
            plotData(gphPr, objStructure.SDOF.Properties.TriangularPr, "Applied Pressure", 0, objStructure.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
        End If
    End Sub

    Private Sub txtNegDuration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegDuration.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Negative phase duartion") = True Then
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.td_neg = Val(txtNegDuration.Text)
            objStructure.SDOF.Properties.TriangularPr = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcTriangularBlastEffects
            plotData(gphPr, objStructure.SDOF.Properties.TriangularPr, "Applied Pressure", 0, objStructure.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
        End If
    End Sub

    Private Sub txtTNTMass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTNTMass.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "TNT mass") = True Then
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.ChargeMass = Val(txtTNTMass.Text)
            ' Mass and standoff feed the full blast calculation rather than the triangular one, so
            ' the recompute is shared with txtStandoff_Leave.
            UpdateChargeWeightStandoffParams()
        End If
    End Sub

    Private Sub txtStandoff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandoff.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Standoff distance") = True Then
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.StandoffDistance = Val(txtStandoff.Text)
            UpdateChargeWeightStandoffParams()
        End If
    End Sub

    'Updates charge weight and standoff parameters based on the checks made by CalcBlastEffects
    Private Sub UpdateChargeWeightStandoffParams()
        ' Both the charge mass and the standoff must be positive before any blast calculation
        ' runs; with either missing the pressure graph is simply cleared.
        If objStructure.SDOF.Properties.ChargeStandoffBlastParameters.ChargeMass > 0 And _
            objStructure.SDOF.Properties.ChargeStandoffBlastParameters.StandoffDistance > 0 Then
            'Recomputes blast loading parameters and updates the graph
            With objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcBlastEffects(False)
                'Only displays blast if Z is in the valid range
                If .chkPosZ = False Then
                    'Displays an error message if the stand-off distance is not in the right range
                    DisplayToolTip(txtStandoff, "Stand-off distance for positive phase", .strWarnings, 3)
                    lblZ.Text = "NA"
                    lblPosPr.Text = "NA"
                    lblPosIr.Text = "NA"
                    lblPostd.Text = "NA"
                    lblθ.Text = "NA"
                    lblNegPr.Text = "NA"
                    lblNegIr.Text = "NA"
                    lblNegtd.Text = "NA"
                    ' A 2 by 2 array of zeros replaces the previous history so an analysis cannot
                    ' reuse pressures from an earlier valid standoff.
                    Dim arrPressureTimeHistory(1, 1) As Double
                    objStructure.SDOF.Properties.PressureTimeHistory = arrPressureTimeHistory
                    gphPr.GraphPane.CurveList.Clear()
                Else
                    ' "n2" formats with two decimals and group separators, so 1234.567 shows as
                    ' 1,234.57 in an English culture.
                    lblZ.Text = .Z.ToString("n2")
                    lblPosPr.Text = .Pr_pos.ToString("n1")
                    lblPosIr.Text = .Ir_pos.ToString("n1")
                    lblPostd.Text = .td_pos.ToString("n1")
                    lblθ.Text = .theta.ToString("n2")

                    ' The negative phase is checked on its own: when only it is out of range the
                    ' positive values are still shown and the pressure history is still taken from
                    ' .Pr.
                    If .chkNegZ = False Then
                        lblNegPr.Text = "NA"
                        lblNegIr.Text = "NA"
                        lblNegtd.Text = "NA"
                        DisplayToolTip(txtStandoff, "Stand-off distance for negative phase", .strWarnings, 3)
                    Else
                        lblNegPr.Text = .Pr_neg.ToString("n1")
                        lblNegIr.Text = .Ir_neg.ToString("n1")
                        lblNegtd.Text = .td_neg.ToString("n1")
                    End If

                    ' The calculated pressure history is stored on the structure before plotting,
                    ' so the graph shows exactly what the analysis will use.
                    objStructure.SDOF.Properties.PressureTimeHistory = .Pr
                    plotData(gphPr, objStructure.SDOF.Properties.PressureTimeHistory, "Applied Pressure", 0, objStructure.SDOF.Properties.PressureTimeHistory.GetUpperBound(0), 1, True)

                End If
            End With
        Else
            gphPr.GraphPane.CurveList.Clear()
        End If
    End Sub

    'Updates the values for the resistance function
    Private Sub txtMass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMass.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Mass") = True Then
            ' Only values that pass the positive check are stored; a rejected entry leaves the
            ' previous Mass in place.
            objStructure.SDOF.Properties.Mass = Val(txtMass.Text)
        End If
    End Sub

    Private Sub txtArea_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Area") = True Then
            objStructure.SDOF.Properties.Area = Val(txtArea.Text)
        End If
    End Sub

    Private Sub txtDamping_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDamping.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Damping") = True Then
            objStructure.SDOF.Properties.Damping = Val(txtDamping.Text)
        End If
    End Sub

    Private Sub cboLoadDeformationCurveType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoadDeformationCurveType.SelectedIndexChanged
        ' SelectedIndex becomes -1 when the combo is cleared; that case is ignored so RdType keeps
        ' its last valid value.
        If cboLoadDeformationCurveType.SelectedIndex > -1 Then
            objStructure.SDOF.Properties.RdType = cboLoadDeformationCurveType.SelectedIndex
        End If
    End Sub

    ' On leaving the grid, not each row: Mono also raises RowLeave between cells of one row, and
    ' re-sorting the grid then puts the typed values into other rows.
    Private Sub grdRdkLM_RowLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRdkLM.Leave
        ' CommitEdit pushes the value still being edited in the current cell into the grid before
        ' the points are read, otherwise the last typed number would be lost.
        grdRdkLM.CommitEdit(CType(0, DataGridViewDataErrorContexts))
        ' The stored resistance function is rebuilt from the whole grid each time the grid loses
        ' focus.
        objStructure.CustomResistancefunction.Rd_kLM = getRdkLM(-1)

        'Sorts the resistance curve so it is plotted from the smallest value to the biggest value of delta
        '- and + sign is inverted to sort
        objStructure.CustomResistancefunction.Rd_kLM.Sort(AddressOf compareDisplacements)

        'Shows the results in the data grid just in case things were not sorted properly
        For intCounter As Integer = 0 To objStructure.CustomResistancefunction.Rd_kLM.Count - 1
            ' The sorted points are written back row by row so the grid shows the same order that
            ' is stored and plotted.
            grdRdkLM.Rows.Item(intCounter).Cells(0).Value = objStructure.CustomResistancefunction.Rd_kLM(intCounter).δ
            grdRdkLM.Rows.Item(intCounter).Cells(1).Value = objStructure.CustomResistancefunction.Rd_kLM(intCounter).R
            grdRdkLM.Rows.Item(intCounter).Cells(2).Value = objStructure.CustomResistancefunction.Rd_kLM(intCounter).kLM
        Next
        ' With -1 the custom function is plotted, not an entry from the built-in list.
        PlotRdkLMHysteresis(-1)
    End Sub

    Private Sub txtNegYieldD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNegYieldD.Leave

        ' Empty text is reported before the numeric checks so the user sees which problem applies.
        If String.IsNullOrEmpty(sender.Text) Then
            DisplayToolTip(sender, "Negative yield displacement", "Negative yield displacement cannot be left empty.", 3)
        ElseIf Val(sender.text) = 0 Then
            DisplayToolTip(sender, "Negative yield displacement", "Negative yield displacement cannot be zero.", 3)
        Else
            If NegativeNumbersOnly(sender, e, "Negative yield displacement") = True Then
                ' Index 0 edits the custom function and index 1 edits the built-in function
                ' selected in lstRd; other indices store nothing.
                If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                    With objStructure.CustomResistancefunction
                        .δy_neg = Val(txtNegYieldD.Text)
                        ' The yield resistance is interpolated from the custom curve at the new
                        ' yield displacement, so both halves of the yield point stay consistent
                        ' with the curve.
                        .Ry_neg = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_neg)
                        PlotRdkLMHysteresis(-1)
                    End With
                ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then 'Load-Deformation curve is built-in (ie has Rd_lK tuples)
                    If lstRd.SelectedIndex > -1 Then
                        With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                            .δy_neg = Val(txtNegYieldD.Text)
                            ' For a built-in function the lookup uses column 0 as displacement and
                            ' column 1 as resistance over rows 0 to GetUpperBound(0).
                            .Ry_neg = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δy_neg, .ResistanceFunction.GetUpperBound(0))
                            ' The selected index is passed as text, while the custom branch passes
                            ' -1, to choose which function PlotRdkLMHysteresis draws.
                            PlotRdkLMHysteresis(lstRd.SelectedIndex.ToString)
                        End With
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtPosYieldD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPosYieldD.Leave

        If String.IsNullOrEmpty(sender.Text) Then
            DisplayToolTip(sender, "Positive yield displacement", "Positive yield displacement cannot be left empty.", 3)
        ElseIf Val(sender.text) = 0 Then
            DisplayToolTip(sender, "Positive yield displacement", "Positive yield displacement cannot be zero.", 3)
        Else
            If PositiveNumbersOnly(sender, e, "Positive yield displacement") = True Then
                If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                    With objStructure.CustomResistancefunction
                        .δy_pos = Val(txtPosYieldD.Text)
                        ' Mirror of the negative side: Ry_pos is interpolated at δy_pos on the
                        ' custom curve before replotting.
                        .Ry_pos = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_pos)
                        PlotRdkLMHysteresis(-1)
                    End With
                ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then 'Load-Deformation curve is built-in (ie has Rd_lK tuples)
                    If lstRd.SelectedIndex > -1 Then
                        With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                            .δy_pos = Val(txtPosYieldD.Text)
                            ' Same interpolation on the selected built-in table, using its
                            ' displacement and resistance columns.
                            .Ry_pos = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δy_pos, .ResistanceFunction.GetUpperBound(0))
                            PlotRdkLMHysteresis(lstRd.SelectedIndex.ToString)
                        End With
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub txtUnloadingStiffness_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnloadingStiffness.Leave

        If String.IsNullOrEmpty(sender.Text) Then
            DisplayToolTip(sender, "Unloading stiffness", "Unloading stiffness cannot be left empty.", 3)
        ElseIf Val(sender.text) = 0 Then
            DisplayToolTip(sender, "Unloading stiffness", "Unloading stiffness cannot be zero.", 3)
        Else
            ' The empty and zero checks run first, so PositiveNumbersOnly here only decides the
            ' sign.
            If PositiveNumbersOnly(sender, e, "Unloading stiffness") = True Then
                If sender.text = String.Empty Or Val(sender.text) = 0 Then
                    DisplayToolTip(sender, "Unloading stiffness", "Unloading stiffenss cannot be zero.", 3)
                Else
                    If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                        objStructure.CustomResistancefunction.UnloadingStiffness = Val(txtUnloadingStiffness.Text)
                    ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then 'Load-Deformation curve is built-in (ie has Rd_lK tuples)
                        If lstRd.SelectedIndex > -1 Then
                            ' The value is stored on the built-in function chosen in lstRd and its
                            ' curve is redrawn.
                            objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex).unloadingstiffness = Val(txtUnloadingStiffness.Text)
                            PlotRdkLMHysteresis(lstRd.SelectedIndex.ToString)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cboBlastPressureType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBlastPressureType.Leave
        ' Only indices 0 to 3 are accepted as pressure types; anything else, including no
        ' selection, is stored as -1.
        If cboBlastPressureType.SelectedIndex >= 0 And cboBlastPressureType.SelectedIndex <= 3 Then
            objStructure.SDOF.Properties.PrType = cboBlastPressureType.SelectedIndex
        Else
            objStructure.SDOF.Properties.PrType = -1
        End If
    End Sub

    'Updates the Analysis parameters
    Private Sub txtTimeStep_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeStep.Leave

        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Time step") = True Then
            objStructure.SDOF.Properties.TimeStep = Val(txtTimeStep.Text)
            ' A step below 0.0001 still gets stored; the tooltip only warns that the run may be
            ' slow.
            If objStructure.SDOF.Properties.TimeStep < 0.0001 Then DisplayToolTip(sender, "Extremely small time step", "The specified time step is extremely small and may affect the performance of RCBlast.", 2)
        End If
    End Sub

    Private Sub txtMaximumAnalysisTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaximumAnalysisTime.Leave
        'Checks to make sure data exists and that it is positive
        If PositiveNumbersOnly(sender, e, "Maximum analysis time") = True Then
            ' As with the other fields, a rejected entry leaves the previous MaxTime unchanged.
            objStructure.SDOF.Properties.MaxTime = Val(txtMaximumAnalysisTime.Text)
        End If
    End Sub

    Private Sub cboSDOFAnalysisType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSDOFAnalysisType.SelectedIndexChanged
        ' As with the curve type, an index of -1 is ignored so the stored analysis type keeps its
        ' last value.
        If cboSDOFAnalysisType.SelectedIndex > -1 Then
            objStructure.SDOF.Properties.SDOFAnalysisType = cboSDOFAnalysisType.SelectedIndex
        End If
    End Sub

    Private Sub chkHystereticModel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHystereticModel.CheckedChanged
        ' Written on every change, including the programmatic one made while a file is loading.
        objStructure.SDOF.Properties.ResistanceCurve.ConsiderHysteresis = chkHystereticModel.Checked
    End Sub
End Class
