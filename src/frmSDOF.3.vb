Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel
Imports System.Threading
Imports ZedGraph

Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread once the background SDOF run has ended, however it ended. The duration
    ''' is measured from the dtStart field, so it is only meaningful if dtStart was set when the run
    ''' began. For example, 2345 ms is shown as "2.35" seconds through the "n2" format.
    ''' </summary>
    Private Sub My_SDOFBgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles My_SDOFBgWorker.RunWorkerCompleted
        dtEnd = Date.Now
        Dim ts As New TimeSpan
        ts = dtEnd.Subtract(dtStart)

        ' Three outcomes are checked in this order: cancelled, failed, completed. Every branch
        ' hides gphPI and shows SplitContainer1, and the code after End If resets the Run and Stop
        ' controls for all three.
        If e.Cancelled = True Then

            'plot results
            gphSDOF.GraphPane.CurveList.Clear()
            ' Curves are cleared first, so the graph shows only what the run had stored in Results
            ' before it stopped, with no curves left from earlier runs.
            plotData(gphSDOF, objStructure.SDOF.Results, "SDOF Displacement", 0, 1, True, True)
            ' The overlay is drawn only when it has points. It is drawn as a black dashed line on
            ' top of the displacement curve.
            If objStructure.SDOF.SDOFOverlay.Count > 0 Then
                plotData(gphSDOF, objStructure.SDOF.SDOFOverlay, "Displacement overlay", 0, 1, False, Color.Black, 4, Drawing2D.DashStyle.Dash, False)
            End If
            ' The hysteretic loop goes on its own graph, gphRdkLM, with the loop points the run
            ' had collected so far.
            plotData(gphRdkLM, objStructure.SDOF.HystereticLoop, "Hysteretic Loop", 0, 1, False, True)

            tslblStatus.Text = "Analysis cancelled (duration " & (ts.TotalMilliseconds / 1000).ToString("n2") & " seconds)"

            ' gphPI covers the same area as SplitContainer1, so hiding one and showing the other
            ' switches the view back to the time history and curve graphs.
            gphPI.Visible = False
            Me.SplitContainer1.Visible = True
        ElseIf e.Error IsNot Nothing Then
            ' On failure nothing is plotted and only the exception text is reported.
            tslblStatus.Text = "Analysis failed: " & e.Error.Message

            gphPI.Visible = False
            Me.SplitContainer1.Visible = True
        Else
            'plot results
            If objStructure.SDOF.SDOFOverlay.Count > 0 Then
                ' In this branch only the overlay is plotted, and gphSDOF is not cleared before
                ' it.
                plotData(gphSDOF, objStructure.SDOF.SDOFOverlay, "Displacement overlay", 0, 1, False, Color.Black, 4, Drawing2D.DashStyle.Dash, False)
            End If

            tslblStatus.Text = "Analysis successfully completed (duration " & (ts.TotalMilliseconds / 1000).ToString("n2") & " seconds)"
            ' Fills the progress bar so a finished run always shows full progress, whatever value
            ' the worker reported last.
            tsProgress.Value = tsProgress.Maximum

            gphPI.Visible = False
            Me.SplitContainer1.Visible = True
        End If
        ' This is reached by all three outcomes. Run is enabled and Stop disabled only here, so a
        ' new run can start only after the worker has fully finished.
        Me.UseWaitCursor = False

        btnRunSDOF.Enabled = True
        RunSDOFToolStripMenuItem.Enabled = True
        btnStopSDOF.Enabled = False
        SDOFStopToolStripMenuItem.Enabled = False
        Exit Sub

    End Sub
    ''' <summary>
    ''' Shared by the Stop button and its menu item. CancelAsync only requests a stop, and the
    ''' worker has to notice it. The form then finishes up in RunWorkerCompleted with e.Cancelled
    ''' set.
    ''' </summary>
    Private Sub btnStopSDOF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopSDOF.Click, SDOFStopToolStripMenuItem.Click

        ' Moving focus raises Leave on the control being edited, such as lstRd_Leave, which stores
        ' the list selection before the action runs.
        tspMain.Focus()

        If My_SDOFBgWorker.IsBusy Then
            If My_SDOFBgWorker.WorkerSupportsCancellation = True Then
                My_SDOFBgWorker.CancelAsync()
            End If
        End If

        ' IsBusy is normally still True right after CancelAsync, so Run stays disabled until the
        ' completed handler enables it again.
        btnRunSDOF.Enabled = Not My_SDOFBgWorker.IsBusy
        RunSDOFToolStripMenuItem.Enabled = Not My_SDOFBgWorker.IsBusy
        btnStopSDOF.Enabled = False
        SDOFStopToolStripMenuItem.Enabled = False

        Exit Sub
    End Sub

    Public Sub New()

        ' objStructure is created before InitializeComponent, so any handler raised while the
        ' designer code sets control properties finds it already created.
        objStructure = New clsStructuralAnalysis

        'This call is required by the designer.
        Call InitializeComponent()

    End Sub
    ''' <summary>
    ''' Decides whether to offer a save by comparing serialized byte lengths. An analysis that was
    ''' never saved is compared with a fresh clsStructuralAnalysis, and a saved one with its file
    ''' read back from disk. Only lengths are compared, so an edit that leaves the serialized length
    ''' unchanged counts as no change.
    ''' </summary>
    Private Sub frmSDOF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        tspMain.Focus()
        'make sure the user wants to continue

        'need to calculate the size of the savefile before versus now
        '     (objStructure has changed from the instance that was first instantiated.)
        '     should give a good estimate if the file has changed much
        Dim initialFileSize As Long = 0
        Using init As Stream = New MemoryStream()
            Dim formatter As BinaryFormatter = New BinaryFormatter()
            ' A new, untouched analysis is the baseline for the case where nothing has been saved
            ' yet.
            formatter.Serialize(init, New clsStructuralAnalysis())
            initialFileSize = init.Length()
        End Using

        Dim currentFileSize As Long = 0
        Using cur As Stream = New MemoryStream()
            Dim formatter As BinaryFormatter = New BinaryFormatter()
            formatter.Serialize(cur, objStructure)
            currentFileSize = cur.Length()
        End Using

        ' An empty FilePath means no file has been saved or loaded in this session.
        If FilePath = "" And initialFileSize.Equals(currentFileSize) Then
            'user hasn't saved and hasn't changed anything: no prompt
            Exit Sub
        ElseIf FilePath = "" And Not initialFileSize.Equals(currentFileSize) Then
            'file has changed but not been saved: prompt user
            Select Case MsgBox("Do you want to save your analysis before closing?", vbOKCancel + vbAbortRetryIgnore + vbQuestion, "Save before closing?")
                ' The two button flags add up to 3, which is the Yes/No/Cancel style. That is why
                ' the cases test Yes, No and Cancel.
                Case MsgBoxResult.Yes
                    'open a SaveasDialog
                    Dim fd As SaveFileDialog = New SaveFileDialog()
                    fd.Title = "Save structural analysis"
                    fd.Filter = "sdof (*.sdof)|*.sdof"
                    fd.FilterIndex = 2
                    fd.RestoreDirectory = True
                    ' Dismissing the save dialog cancels the close, so unsaved work is never
                    ' dropped silently.
                    If fd.ShowDialog() = DialogResult.OK Then
                        Dim formatter As BinaryFormatter = New BinaryFormatter()
                        ' FileMode.Create truncates an existing file of the same name before it is
                        ' written.
                        Dim stream As Stream = New FileStream(CType(fd.FileName.ToString, String), FileMode.Create, FileAccess.Write, FileShare.None)
                        ' FilePath and the title are set, so a later close compares against this
                        ' file instead of a blank analysis.
                        FilePath = CType(fd.FileName.ToString, String)
                        objStructure.FileName = Path.GetFileName(fd.FileName.ToString)
                        Text = "RCBlast - " & objStructure.FileName.ToString
                        formatter.Serialize(stream, objStructure)
                        stream.Close()
                    Else
                        ' Setting e.Cancel keeps the form open.
                        e.Cancel = True
                    End If
                    fd.Dispose()
                    fd = Nothing
                    GC.Collect()
                ' GoTo only jumps past the Select, and the form then closes without saving.
                Case MsgBoxResult.No
                    'don't save and close without prompting
                    GoTo ELimit
                Case MsgBoxResult.Cancel
                    ' Cancel, or closing the message box, keeps the form open.
                    e.Cancel = True
            End Select
ELimit:
        Else
            'sdof analysis is being worked on
            Dim savedFile As clsStructuralAnalysis = New clsStructuralAnalysis
            Dim formatter As BinaryFormatter = New BinaryFormatter()
            ' Deserialization goes through clsSavedFileBinder, which chooses the types the stored
            ' data is read into.
            formatter.Binder = New clsSavedFileBinder
            ' Opening with FileShare.None fails if the file is missing or held open elsewhere.
            ' Such an exception leaves this handler.
            Dim stream As Stream = New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.None)
            savedFile = CType(formatter.Deserialize(stream), clsStructuralAnalysis)
            stream.Close()

            'need to calculate the size of the savefile AND the workstored in the variables right now
            Dim savedFileSize As Long = 0
            Using cur As Stream = New MemoryStream()
                Dim sfZmier As BinaryFormatter = New BinaryFormatter()
                ' The loaded copy is serialized again instead of measuring the file, so both sides
                ' are measured by the same formatter.
                sfZmier.Serialize(cur, savedFile)
                savedFileSize = cur.Length()
            End Using

            Dim workingFileSize As Long = 0
            Using cur As Stream = New MemoryStream()
                Dim cfZmier As BinaryFormatter = New BinaryFormatter()
                cfZmier.Serialize(cur, objStructure)
                workingFileSize = cur.Length()
            End Using

            ' Any difference in length, however small, leads to the prompt.
            If savedFileSize <> workingFileSize Then
                'if they differ at all, prompt the user to save
                Select Case MsgBox("Your SDOF analysis has changed since the last time you saved your work. Would you like to save your " & _
                                       "analysis before closing RCBlast?", vbOKCancel + vbAbortRetryIgnore + vbQuestion, "Save before closing?")
                    ' Yes overwrites the file at FilePath directly, with no dialog.
                    Case MsgBoxResult.Yes
                        'save and close
                        Dim formatter2 As BinaryFormatter = New BinaryFormatter()
                        Dim stream2 As Stream = New FileStream(FilePath, FileMode.Create, FileAccess.Write, FileShare.None)
                        formatter2.Serialize(stream2, objStructure)
                        stream2.Close()
                    Case MsgBoxResult.No
                        'don't save and close
                        GoTo ELimit2
                    Case MsgBoxResult.Cancel
                        ' Cancel keeps the form open, and the working analysis is left unsaved.
                        e.Cancel = True
                End Select
ELimit2:
            Else
                'if everything else is the same, well we are home free

            End If
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs on a click of any of the six view menu items. It only stores their checked states in
    ''' My.Settings and saves them, so they come back in frmSDOF_Load, and the form is not closed.
    ''' </summary>
    Private Sub CloseForm() Handles GeneralPropertiesToolStripMenuItem.Click, StructurePropertiesToolStripMenuItem.Click, ResistanceCurveToolStripMenuItem.Click, AppliedPressureToolStripMenuItem.Click, SDOFTimehistoryToolStripMenuItem.Click, PIDiagramToolStripMenuItem.Click

        My.Settings.chkGeneralInfo = GeneralPropertiesToolStripMenuItem.Checked
        My.Settings.chkStructureProperties = StructurePropertiesToolStripMenuItem.Checked
        My.Settings.chkResistanceCurve = ResistanceCurveToolStripMenuItem.Checked
        My.Settings.chkAppliedPressure = AppliedPressureToolStripMenuItem.Checked
        My.Settings.chkSDOFHistory = SDOFTimehistoryToolStripMenuItem.Checked
        My.Settings.chkPIDiagram = PIDiagramToolStripMenuItem.Checked
        My.Settings.Save()

    End Sub
    Private Sub frmSDOF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The PI chart makes its window in its constructor and is hidden below before the form
        ' first shows; Mono then leaves that window outside the form until the chart is added again.
        Controls.Remove(gphPI)
        Controls.Add(gphPI)
        ' gphPI is given the exact bounds of SplitContainer1, so the completion handler can swap
        ' between the two by visibility alone.
        gphPI.Bounds = SplitContainer1.Bounds

        ' Only the first command-line argument is used, and it is treated as the path of a file to
        ' load.
        If My.Application.CommandLineArgs.Count = 0 Then
            'no command line arguments
            ClearInputsForNewAnalysis()
        Else
            If System.IO.File.Exists(CType(My.Application.CommandLineArgs(0).ToString, String)) Then
                LoadSDOFFile(CType(My.Application.CommandLineArgs(0).ToString, String))
                ' FilePath is set after loading, so closing the form compares against this file.
                FilePath = My.Application.CommandLineArgs(0)
            Else
                ClearInputsForNewAnalysis()
                MessageBox.Show(My.Application.CommandLineArgs(0).ToString & "File not found.")
            End If
        End If

        ' These restore the check states that CloseForm saved, and they run after the analysis has
        ' been set up.
        GeneralPropertiesToolStripMenuItem.Checked = My.Settings.chkGeneralInfo
        StructurePropertiesToolStripMenuItem.Checked = My.Settings.chkStructureProperties
        ResistanceCurveToolStripMenuItem.Checked = My.Settings.chkResistanceCurve
        AppliedPressureToolStripMenuItem.Checked = My.Settings.chkAppliedPressure
        SDOFTimehistoryToolStripMenuItem.Checked = My.Settings.chkSDOFHistory
        PIDiagramToolStripMenuItem.Checked = My.Settings.chkPIDiagram

        'version check
        Dim Thread1 As New System.Threading.Thread(AddressOf BackgroundVersionChecker)
        ' Background threads do not keep the process running once the form closes, so these
        ' threads need not finish.
        Thread1.IsBackground = True
        Thread1.Start()

        'increment program usage in the background
        Dim Thread2 As New System.Threading.Thread(AddressOf BackgroundUseageStats)
        Thread2.IsBackground = True
        Thread2.Start()

    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        ' The clicked item's Owner is the context menu, and SourceControl is the grid it was
        ' opened on. That lets one handler serve every grid that shares the menu. The cast fails
        ' if the menu was opened over a control that is not a DataGridView.
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim cms As ContextMenuStrip = CType(tsmi.Owner, ContextMenuStrip)

        CopyFromDGV(CType(cms.SourceControl, DataGridView))

    End Sub
    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click

        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim cms As ContextMenuStrip = CType(tsmi.Owner, ContextMenuStrip)

        ' Clears whichever grid the context menu was opened on, found the same way as in the Copy
        ' handler.
        ClearDGV(CType(cms.SourceControl, DataGridView))
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim cms As ContextMenuStrip = CType(tsmi.Owner, ContextMenuStrip)

        ' The paste goes to whichever grid opened the menu. Only grdRdkLM gets the extra sorting
        ' below.
        PasteNumericDataToDGV(CType(cms.SourceControl, DataGridView), False)

        If cms.SourceControl.Name = "grdRdkLM" Then
            'the kLM curve is being pasted.... sort R-d-kLM data before placing in grid
            grdRdkLM.CommitEdit(CType(0, DataGridViewDataErrorContexts))
            Dim lstRdkLM As List(Of clsResistanceCurve.ResistancePoint) = getRdkLM(-1)
            'now need to sort lstRdkLM
            lstRdkLM.Sort(Function(p1, p2) p1.δ.CompareTo(p2.δ))
            ' The sorted points are written back over the grid rows from the top, so the grid
            ' shows the sorted order.
            For i As Integer = 0 To lstRdkLM.Count - 1
                'dump into grdRdkLM
                grdRdkLM.Rows(i).Cells(0).Value = lstRdkLM(i).δ
                grdRdkLM.Rows(i).Cells(1).Value = lstRdkLM(i).R
                grdRdkLM.Rows(i).Cells(2).Value = lstRdkLM(i).kLM
            Next
            'and finally set the objStructure.Rd_kLM
            objStructure.CustomResistancefunction.Rd_kLM = getRdkLM(-1)
            PlotRdkLMHysteresis(-1)
        End If
    End Sub
    Private Sub grdCustomPr_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCustomPr.CellEndEdit

        ' CustomPr is rebuilt from the whole grid on each edit. The upper bound of its first
        ' dimension is passed to plotData as the plotting range.
        objStructure.SDOF.Properties.CustomPr = getPr()
        plotData(gphPr, objStructure.SDOF.Properties.CustomPr, "Applied Pressure", 0, objStructure.SDOF.Properties.CustomPr.GetUpperBound(0), 1, True)

    End Sub
    Private Sub grdCustomPr_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdCustomPr.RowsRemoved

        ' The same rebuild runs on row removal, so deleting rows keeps CustomPr and the plot in
        ' step with the grid.
        objStructure.SDOF.Properties.CustomPr = getPr()
        plotData(gphPr, objStructure.SDOF.Properties.CustomPr, "Applied Pressure", 0, objStructure.SDOF.Properties.CustomPr.GetUpperBound(0), 1, True)

    End Sub
    Private Sub grdRdkLM_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdRdkLM.RowsRemoved

        ' Under Mono a closing form's grids raise RowsRemoved after its graphs are disposed.
        If gphRdkLM.GraphPane Is Nothing Then Exit Sub
        ' Redraws the curve from the grid rows that remain.
        PlotRdkLMHysteresis(-1)

    End Sub
    ''' <summary>
    ''' Builds the resistance curve for the chosen curve type and resets its starting state. It then
    ''' picks the pressure history, checks the properties and only then starts the worker.
    ''' </summary>
    Private Sub btnSDOF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunSDOF.Click, RunSDOFToolStripMenuItem.Click

        tspMain.Focus()
        'run an SDOF

        If objStructure.SDOF.Properties.RdType = modMisc.Rd_Types.CustomRd Then
            'custom resistance curve
            Dim formatter As New BinaryFormatter
            ' A serialize and deserialize round trip makes a separate copy. Because of it, the
            ' settings below and the state the run changes never alter the stored
            ' CustomResistancefunction.
            Dim stream As New MemoryStream()
            formatter.Serialize(stream, objStructure.CustomResistancefunction)
            ' The stream is rewound so Deserialize reads from the start of the serialized data.
            stream.Seek(0, SeekOrigin.Begin)
            Dim obj As clsResistanceCurve = CType(formatter.Deserialize(stream), clsResistanceCurve)
            objStructure.SDOF.Properties.ResistanceCurve = obj
            objStructure.SDOF.Properties.ResistanceCurve.ConsiderHysteresis = chkHystereticModel.Checked
            objStructure.SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage = chkAccumulatedDamage.Checked
            objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType = cboHystereticType.SelectedIndex

        ElseIf objStructure.SDOF.Properties.RdType = modMisc.Rd_Types.BuiltInRd Then
            'ensure built-in resistance is actually selected
            If lstRd.SelectedIndex = -1 Then
                ' With no curve selected, the run stops here before anything is changed or
                ' started.
                MessageBox.Show("Please select a resistance curve.", "Errors detected in SDOF input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Else
                'now the properties are set
                If lstRd.SelectedIndex > -1 Then
                    'one of them is selected
                    Dim your_new_Rd As New clsResistanceCurve
                    your_new_Rd.ConsiderHysteresis = chkHystereticModel.Checked
                    your_new_Rd.ConsiderAccumulatedDamage = chkAccumulatedDamage.Checked
                    your_new_Rd.HystereticModelType = cboHystereticType.SelectedIndex
                    ' The kLM points and yield values both come from the selected index of the
                    ' built-in list.
                    your_new_Rd.Rd_kLM = getRdkLM(lstRd.SelectedIndex)
                    Dim lstRdSelected As arrLoadDeformation = objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                    your_new_Rd.SetYieldResistance(lstRdSelected.δy_pos, lstRdSelected.δy_neg, lstRdSelected.unloadingstiffness)
                    your_new_Rd.UnloadingStiffness = lstRdSelected.unloadingstiffness
                    ' Without accumulated damage, or with the Steel model, the curve starts from
                    ' its yield point with no residual. Otherwise it carries the maxima and
                    ' residual displacement from an earlier loading.
                    If Not your_new_Rd.ConsiderAccumulatedDamage Or your_new_Rd.HystereticModelType = modMisc.HystereticModelType.Steel Then
                        your_new_Rd.δpos_max = lstRdSelected.δy_pos
                        your_new_Rd.Rpos_max = lstRdSelected.Ry_pos
                        your_new_Rd.δneg_max = lstRdSelected.δy_neg
                        your_new_Rd.Rneg_max = lstRdSelected.Ry_neg
                        your_new_Rd.δ_residual = 0
                    Else
                        your_new_Rd.δpos_max = lstRdSelected.δpos_max
                        your_new_Rd.Rpos_max = lstRdSelected.Rpos_max
                        your_new_Rd.δneg_max = lstRdSelected.δneg_max
                        your_new_Rd.Rneg_max = lstRdSelected.Rneg_max
                        your_new_Rd.δ_residual = lstRdSelected.δ_residual
                    End If
                    lstRdSelected = Nothing
                    objStructure.SDOF.Properties.ResistanceCurve = your_new_Rd
                End If
            End If

        End If
        'update the objStructure.SDOF_ResistanceCurve 
        ':  shift that Rd (depending on accumulated damage or not) 
        If Not objStructure.SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage Or objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType = modMisc.HystereticModelType.Steel Then
            'always reference yield resistance
            With objStructure.SDOF.Properties.ResistanceCurve
                ' The same test runs again on whichever curve is now assigned, so custom curves
                ' are reset too. With the Steel model, the maxima equal the yield values and δzero
                ' is 0. With accumulated damage and δ_residual of 2.5, Previousδ and δzero become
                ' 2.5 and Yield is True.
                .δpos_max = .δy_pos
                .Rpos_max = .Ry_pos
                .δneg_max = .δy_neg
                .Rneg_max = .Ry_neg
                .Previousδ = 0
                .PreviousR = 0
                .δzero = 0
                .Yield = False
            End With
        Else
            'reference the residual displacement
            With objStructure.SDOF.Properties.ResistanceCurve
                .Previousδ = .δ_residual
                .PreviousR = 0
                .δzero = .δ_residual
                .Yield = True
            End With
        End If

        'assign the pressure-time history
        If objStructure.SDOF.Properties.PrType = modMisc.Pr_Types.Triangular Then
            'triangular pressure
            objStructure.SDOF.Properties.PressureTimeHistory = objStructure.SDOF.Properties.TriangularPr
        ElseIf objStructure.SDOF.Properties.PrType = modMisc.Pr_Types.ChargeStandoff Then
            'charge-standoff value
            Dim objParameters As clsBlastEffectsCalc.BlastParameters = objStructure.SDOF.Properties.ChargeStandoffBlastParameters.CalcBlastEffects(False)
            ' Blast effects are recalculated on every run, so the current charge and standoff
            ' inputs are used.
            objStructure.SDOF.Properties.PressureTimeHistory = objParameters.Pr
        ElseIf objStructure.SDOF.Properties.PrType = modMisc.Pr_Types.CustomPr Then
            'already been set
            objStructure.SDOF.Properties.PressureTimeHistory = objStructure.SDOF.Properties.CustomPr
        End If

        ' The check runs after the curve and pressure history are in place. If it returns False,
        ' the worker is not started and the buttons keep their state.
        If objStructure.SDOF.Properties.CheckSDOFProperties() Then
            btnRunSDOF.Enabled = False
            RunSDOFToolStripMenuItem.Enabled = False
            btnStopSDOF.Enabled = True
            SDOFStopToolStripMenuItem.Enabled = True
            ' The Run controls are disabled first, because RunWorkerAsync throws if the worker is
            ' already busy.
            My_SDOFBgWorker.RunWorkerAsync()
        End If

        Exit Sub
    End Sub
    Private Sub btnCheckHystereticModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckHystereticModel.Click

        Dim newRd As New clsResistanceCurve()
        ' Val reads the leading number of the text and gives 0 when there is none. For example,
        ' "12abc" gives 12 and "abc" gives 0.
        newRd.Rd_kLM = getRdkLM(-1)
        newRd.ConsiderHysteresis = chkHystereticModel.Checked
        If newRd.ConsiderHysteresis Then
            newRd.SetYieldResistance(Val(txtPosYieldD.Text), Val(txtNegYieldD.Text), Val(txtUnloadingStiffness.Text))
            newRd.δpos_max = newRd.δy_pos
            newRd.Rpos_max = newRd.Ry_pos
            newRd.δneg_max = newRd.δy_neg
            newRd.Rneg_max = newRd.Ry_neg
            newRd.UnloadingStiffness = Val(txtUnloadingStiffness.Text)
            newRd.Previousδ = 0
            newRd.PreviousR = 0
            newRd.δzero = 0
        End If
        ' Both fields refer to one object, so a change made through either one is seen through the
        ' other.
        objStructure.CustomResistancefunction = newRd
        objStructure.SDOF.Properties.ResistanceCurve = newRd

        Dim hcFrm As New frmHystereticModelCheck(objStructure.SDOF)
        ' The check window is modeless and works on objStructure.SDOF directly.
        hcFrm.Show()

    End Sub
    Private Sub HingeWorkbenchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HingeWorkbenchToolStripMenuItem.Click
        Dim frmWorkbench As New frmCustomResistanceCurve
        ' The workbench gets its own new analysis object, so work there leaves this form's
        ' analysis untouched.
        frmWorkbench.objStructure = New clsStructuralAnalysis
        frmWorkbench.Show()
    End Sub

    Private Sub ArchingActionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchingActionToolStripMenuItem.Click
        Dim frmArching As New frmArchingAction
        frmArching.Show()
    End Sub

    Private Sub btnGenerateRd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateRd.Click, ToolStripButton1.Click

        tspMain.Focus()
        'launch a resistance curve builder
        Dim RdFrm As New frmRd(objStructure, imgMain)
        Dim qalert As DialogResult = New DialogResult
        ' The builder is modal and works on objStructure itself. OK and Cancel are handled the
        ' same way, and Abort removes every curve and every result.
        qalert = RdFrm.ShowDialog
        If qalert = Windows.Forms.DialogResult.OK Then
            PopulateRdListBox(lstRd, objStructure.BuiltInResistanceFunctions, objStructure.lstRdSelectedIndex)
            Me.cboLoadDeformationCurveType.SelectedIndex = 1
            objStructure.SDOF.Properties.RdType = modMisc.Rd_Types.BuiltInRd
        ElseIf qalert = Windows.Forms.DialogResult.Cancel Then
            PopulateRdListBox(lstRd, objStructure.BuiltInResistanceFunctions, objStructure.lstRdSelectedIndex)
            Me.cboLoadDeformationCurveType.SelectedIndex = 1
            objStructure.SDOF.Properties.RdType = modMisc.Rd_Types.BuiltInRd

        ElseIf qalert = Windows.Forms.DialogResult.Abort Then
            'delete all resistance curves
            With objStructure
                .SDOF.Properties.RdType = modMisc.Rd_Types.BuiltInRd
                ' The kLM lists, results, loops and PI points are cleared in the SDOF and PI
                ' analyses alike, so no plot keeps data from deleted curves.
                .SDOF.Properties.ResistanceCurve.Rd_kLM.Clear()
                .PI.SDOF.Properties.ResistanceCurve.Rd_kLM.Clear()
                .SDOF.Results.Clear()
                .SDOF.HystereticLoop.Clear()
                For Each item In objStructure.PI.PI_Results
                    item.PI.Clear()
                Next
                .PI.SDOF.Properties.RdType = modMisc.Rd_Types.BuiltInRd
            End With

            'reset the properties
            txtPosYieldD.Text = 0
            ' The integer 0 is converted to the text "0".
            txtNegYieldD.Text = 0
            txtUnloadingStiffness.Text = 0
            txtResidualDisplacement.Text = 0
            txtPrevMaxInboundDisplacement.Text = 0
            txtPrevMaxReboundDisplacement.Text = 0

            PopulateRdListBox(lstRd, objStructure.BuiltInResistanceFunctions, objStructure.lstRdSelectedIndex)
            ' The list is filled first, and then the stored index of -1 is applied to it. That
            ' change raises lstRd_SelectedIndexChanged, which updates the text boxes and the plot.
            objStructure.lstRdSelectedIndex = -1
            lstRd.SelectedIndex = objStructure.lstRdSelectedIndex
            ' Invalidate forces a repaint after clearing. The overlay is drawn again because it is
            ' kept separately from the results.
            gphRdkLM.GraphPane.CurveList.Clear()
            gphRdkLM.Invalidate()
            gphSDOF.GraphPane.CurveList.Clear()
            If objStructure.SDOF.SDOFOverlay.Count > 0 Then
                plotData(gphSDOF, objStructure.SDOF.SDOFOverlay, "Displacement overlay", 0, 1, False, Color.Black, 4, Drawing2D.DashStyle.Dash, False)
            End If
            gphSDOF.Invalidate()
            gphPI.GraphPane.CurveList.Clear()
            gphPI.Invalidate()
        End If

        RdFrm = Nothing

        Exit Sub
    End Sub
    Private Sub lstRd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRd.Click

        ' The index is -1 when the list has no items or nothing is selected.
        If lstRd.SelectedIndex = -1 Then
            DisplayToolTip(sender, "Resistance Curves", "No resistance curves have been generated yet. Launch the" & vbCrLf _
                           & "structural analysis module to begin generating resistance curves.", 4)
        End If

    End Sub
    Private Sub lstRd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRd.Leave

        ' Saved on Leave as well as on selection change, so objStructure holds the index when
        ' focus moves away.
        objStructure.lstRdSelectedIndex = lstRd.SelectedIndex

    End Sub
    Private Sub lstRd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRd.SelectedIndexChanged

        ' The selection is stored first because the lines below read the curve through
        ' objStructure.lstRdSelectedIndex.
        objStructure.lstRdSelectedIndex = lstRd.SelectedIndex

        ' With no curves at all, the yield fields are zeroed. With curves but no selection, the
        ' text boxes keep their current text.
        If objStructure.BuiltInResistanceFunctions.Count = 0 Then
            txtPosYieldD.Text = 0
            txtNegYieldD.Text = 0
            txtUnloadingStiffness.Text = 0
        ElseIf objStructure.BuiltInResistanceFunctions.Count > 0 And objStructure.lstRdSelectedIndex > -1 Then
            ' Yield values are shown with "n2", so 12.345 becomes "12.35". The residual and maxima
            ' below use ToString without a format.
            txtPosYieldD.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δy_pos.ToString("n2")
            txtNegYieldD.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δy_neg.ToString("n2")
            txtUnloadingStiffness.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).unloadingstiffness.ToString("n2")
            txtResidualDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δ_residual.ToString
            txtPrevMaxInboundDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δpos_max.ToString
            txtPrevMaxReboundDisplacement.Text = objStructure.BuiltInResistanceFunctions(objStructure.lstRdSelectedIndex).δneg_max.ToString
        End If
        ' Runs in every case, even with index -1.
        PlotRdkLMHysteresis(objStructure.lstRdSelectedIndex)
        Exit Sub
    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton1.Click

        tspMain.Focus()
        'start a new blank analysis
        If MsgBox("Are you sure you want to clear inputs and begin a new analysis?", vbYesNo + vbQuestion) = MsgBoxResult.Yes Then
            ' Only a Yes answer clears the inputs.
            ClearInputsForNewAnalysis()
            GC.Collect()
        End If
    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripButton.Click

        tspMain.Focus()
        'open a SaveasDialog
        Dim fd As SaveFileDialog = New SaveFileDialog()
        fd.Title = "Save structural analysis"
        fd.Filter = "sdof (*.sdof)|*.sdof"
        fd.FilterIndex = 2
        fd.RestoreDirectory = True
        ' Cancelling the dialog saves nothing and leaves FilePath as it was.
        If fd.ShowDialog() = DialogResult.OK Then
            'save stuff
            Dim formatter As New BinaryFormatter
            Dim stream As Stream = New FileStream(CType(fd.FileName.ToString, String), FileMode.Create, FileAccess.Write, FileShare.None)
            ' Setting FilePath here makes the close check compare against this file from now on.
            FilePath = CType(fd.FileName.ToString, String)
            objStructure.FileName = Path.GetFileName(fd.FileName.ToString)
            Me.Text = "RCBlast - " & objStructure.FileName.ToString
            ' FileMode.Create above truncates any existing file before objStructure is written to
            ' it.
            formatter.Serialize(stream, objStructure)
            stream.Close()
        End If
        fd.Dispose()
        fd = Nothing
        GC.Collect()
        Exit Sub
    End Sub

End Class
