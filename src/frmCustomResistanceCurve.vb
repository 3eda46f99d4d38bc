Imports System.IO

''' <summary>
''' Form that holds the hinge property list in the shared objStructure, lets the user add, edit,
''' delete and generate hinges, runs one of four resistance-function analyses on the ticked hinges,
''' plots resistance and load-mass factor against displacement, and saves or loads the whole
''' objStructure graph as a binary file.
''' </summary>
Public Class frmCustomResistanceCurve
    ''' <summary>
    ''' Opens frmSS as a modeless window, so each click creates another independent instance.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmSDOF As New frmSS
        frmSDOF.Show()
    End Sub

    ''' <summary>
    ''' Opens frmFF as a modeless window; like Button1, repeated clicks open further instances.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmFixFix As New frmFF
        frmFixFix.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from whatever HingeArray objStructure already holds, then replaces the
    ''' materials, section, rebar, EBFRP and moment-curvature objects with fresh ones. Anything
    ''' previously stored in those five members is discarded each time the form loads. Val reads
    ''' leading numeric text and returns 0 for text that does not start with a number, so "3.5m"
    ''' gives 3.5 and an empty box gives 0.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize the heirarchical tree
        PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)

        'Initialize the materials, section, rebar, ebfrp and mphi objects
        objStructure.Materials = New clsMaterials
        objStructure.CrossSection = New clsSection
        objStructure.Rebar = New clsReinforcingSteel
        objStructure.EBFRP = New clsEBFRP
        objStructure.MPhi = New clsMomentCurvature
        objStructure.Length = Val(txtL.Text)
        objStructure.RotationalSpringStiffness = Val(txtkrot.Text)

        'initialize the chart
        initializeGraph(gphRd, "Displacement (mm)", "Resistance (kN)", "Resistance Functions")
        initializeGraph(gphkLM, "Displacement (mm)", "Load-mass Factor", "Load-mass Factors")
    End Sub

    ''' <summary>
    ''' Copies the new check state of the clicked node onto all of its children, so ticking a parent
    ''' node selects or clears its hinges in one step.
    ''' </summary>
    Private Sub tvwMain_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMain.AfterCheck

        'When users check a node, set its child nodes to checked or not
        Dim pn, cn As TreeNode
        pn = e.Node

        'Store check state into variable
        Dim zStatKeep As Boolean = pn.Checked

        For k As Integer = 0 To e.Node.Nodes.Count - 1
            SetSubtreeChecked(pn.Nodes(k), zStatKeep)
        Next
    End Sub

    ''' <summary>
    ''' Moves the selection to the node under the cursor before anything else, because the edit,
    ''' delete and copy handlers all read tvwMain.SelectedNode rather than the clicked node.
    ''' </summary>
    Private Sub tvwMrotP_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMain.NodeMouseClick
        tvwMain.SelectedNode = tvwMain.GetNodeAt(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The "M-θ-P" node carries no hinge key, so the menu entries at positions 2 and 4 are
            ' disabled for it. The choice is by index, so reordering the context menu in the
            ' designer changes which entries are affected.
            If tvwMain.SelectedNode.Text = "M-θ-P" Then
                ctxMRotPTreeView.Items.Item(2).Enabled = False
                ctxMRotPTreeView.Items.Item(4).Enabled = False
                ctxMRotPTreeView.Show(MousePosition)
            Else
                ' Any other node re-enables the two entries that the root-node case may have
                ' disabled.
                ctxMRotPTreeView.Items.Item(2).Enabled = True
                ctxMRotPTreeView.Items.Item(4).Enabled = True
                ctxMRotPTreeView.Show(MousePosition)
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            For Each cMPRotP As clsHingeProperty In objStructure.HingeArray
                If tvwMain.SelectedNode.Text = cMPRotP.keyP Then
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds a hinge from frmAddEditHinge. The key is the parsed axial load followed by " kN": text
    ''' "250" gives keyP "250 kN" and P = 250 × 1000 = 250000. Keys stay unique because an existing
    ''' key leads to a replace-or-discard prompt instead of a second entry.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim frmAddEdit As New frmAddEditHinge
        Dim bFoundMatch As Boolean = False
        Dim lFoundIndex As Integer = 0
        Dim rdObjHingeMatch As clsHingeProperty
        'determine whether the selected hinge (axial load) already exists - if it does exist, then ask to replace
        If frmAddEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Scans every hinge for the same key. If several matched, the last index found would
            ' win, but the add and replace paths never create a duplicate key.
            For Each rdObjHinge As clsHingeProperty In objStructure.HingeArray
                If rdObjHinge.keyP = Val(frmAddEdit.txtAxialLoad.Text) & " kN" Then
                    bFoundMatch = True
                    lFoundIndex = objStructure.HingeArray.IndexOf(rdObjHinge)
                End If
            Next
            If bFoundMatch Then
                Dim boxRes As DialogResult
                boxRes = MessageBox.Show("Specified axial load level already exists. Replace hinge properties?", _
                "Axial load", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If boxRes = Windows.Forms.DialogResult.Yes Then
                    ' Builds a new object and writes it into the matched slot, so the hinge keeps
                    ' its position in HingeArray and the tree order does not change.
                    rdObjHingeMatch = New clsHingeProperty
                    With rdObjHingeMatch
                        .keyP = Val(frmAddEdit.txtAxialLoad.Text) & " kN"
                        .P = Val(frmAddEdit.txtAxialLoad.Text) * 1000
                        .EIPos = Val(frmAddEdit.txtEIPos.Text)
                        .PositiveHinge = getHingeProperties(frmAddEdit.grdPositiveHinge)
                        ' NPBH and NNBH are stored as one less than each grid's row count. A grid
                        ' with 4 rows gives 3.
                        .NPBH = frmAddEdit.grdPositiveHinge.RowCount - 1
                        .EINeg = Val(frmAddEdit.txtEIneg.Text)
                        .NegativeHinge = getHingeProperties(frmAddEdit.grdNegativeHinge)
                        .NNBH = frmAddEdit.grdNegativeHinge.RowCount - 1
                    End With
                    objStructure.HingeArray(lFoundIndex) = rdObjHingeMatch
                    PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
                ElseIf boxRes = Windows.Forms.DialogResult.No Then
                    MsgBox("Hinge properties for specified axial load already exist and have been discarded.", MsgBoxStyle.Information, "Hinge properties discarded")
                End If
            Else
                ' No match, so the new hinge is appended to the end of HingeArray and the tree is
                ' rebuilt to show it.
                rdObjHingeMatch = New clsHingeProperty
                With rdObjHingeMatch
                    .keyP = Val(frmAddEdit.txtAxialLoad.Text) & " kN"
                    .P = Val(frmAddEdit.txtAxialLoad.Text) * 1000
                    .EIPos = Val(frmAddEdit.txtEIPos.Text)
                    .PositiveHinge = getHingeProperties(frmAddEdit.grdPositiveHinge)
                    .NPBH = frmAddEdit.grdPositiveHinge.RowCount - 1
                    .EINeg = Val(frmAddEdit.txtEIneg.Text)
                    .NegativeHinge = getHingeProperties(frmAddEdit.grdNegativeHinge)
                    .NNBH = frmAddEdit.grdNegativeHinge.RowCount - 1
                End With
                objStructure.HingeArray.Add(rdObjHingeMatch)
                PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
            End If
        End If
        'free up memory
        frmAddEdit = Nothing
    End Sub

    ''' <summary>
    ''' Edits the hinge whose key equals the selected node's text. rdObjHinge starts as a new
    ''' unlisted object, so if no hinge matches (for example, when the root node is selected), the
    ''' dialog's values go into that object and HingeArray is left unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim rdObjHinge As New clsHingeProperty
        For Each rdObjHingeItem As clsHingeProperty In objStructure.HingeArray
            If rdObjHingeItem.keyP = tvwMain.SelectedNode.Text Then
                rdObjHinge = rdObjHingeItem
            End If
        Next
        Dim frmAddEdit As New frmAddEditHinge(rdObjHinge)
        If frmAddEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The values are written onto the entry found in HingeArray instead of placing a new
            ' object in the list. Unlike the add handler, a changed axial load is not checked
            ' against the other keys.
            With rdObjHinge
                .keyP = Val(frmAddEdit.txtAxialLoad.Text) & " kN"
                .P = Val(frmAddEdit.txtAxialLoad.Text) * 1000
                .EIPos = Val(frmAddEdit.txtEIPos.Text)
                .PositiveHinge = getHingeProperties(frmAddEdit.grdPositiveHinge)
                .NPBH = frmAddEdit.grdPositiveHinge.RowCount - 1
                .EINeg = Val(frmAddEdit.txtEIneg.Text)
                .NegativeHinge = getHingeProperties(frmAddEdit.grdNegativeHinge)
                .NNBH = frmAddEdit.grdNegativeHinge.RowCount - 1
            End With
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
        End If
        'free up memory
        frmAddEdit = Nothing
    End Sub

    ''' <summary>
    ''' Removes the first hinge whose key matches the selected node.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        'find the selected node in the hinge properties list
        For Each rdObjHinge As clsHingeProperty In objStructure.HingeArray
            If rdObjHinge.keyP = tvwMain.SelectedNode.Text Then
                objStructure.HingeArray.Remove(rdObjHinge)
                ' Exit For is required because removing from a List while a For Each is still
                ' enumerating it raises an exception on the next step.
                Exit For
            End If
        Next
        PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
    End Sub

    ''' <summary>
    ''' Empties HingeArray only after a Yes answer, then rebuilds the tree so the view matches the
    ''' empty list.
    ''' </summary>
    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        Dim boxres As DialogResult
        boxres = MessageBox.Show("Are you sure you want to clear all hinge properties?", "Clear hinge properties", _
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If boxres = Windows.Forms.DialogResult.Yes Then
            objStructure.HingeArray.Clear()
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
        End If
    End Sub

    ''' <summary>
    ''' Hands the shared material, section, rebar, EBFRP, moment-curvature and hinge objects to
    ''' frmMPhi, which may add hinges. The tree is rebuilt only when the dialog returns OK.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmMoment_Phi As New frmMPhi(objStructure.Materials, objStructure.CrossSection, objStructure.Rebar, objStructure.EBFRP, objStructure.MPhi, objStructure.HingeArray)
        If frmMoment_Phi.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
        End If
        frmMoment_Phi = Nothing
    End Sub

    ''' <summary>
    ''' Passes HingeArray and the image list to frmMRot. As with the other hinge-producing dialogs,
    ''' only an OK result refreshes the tree.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmMrot As New frmMRot(objStructure.HingeArray, imgMain)
        If frmMrot.ShowDialog = Windows.Forms.DialogResult.OK Then
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
        End If
        frmMrot = Nothing
    End Sub

    ''' <summary>
    ''' Runs the clsSS2 analysis on the ticked hinges, replaces
    ''' objStructure.BuiltInResistanceFunctions with its results, plots them on both graphs and
    ''' writes the analysis log with its run time to txtRdConsole.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim objSS2 As New clsSS2
        Dim rdObjHinge As New List(Of clsHingeProperty)
        Dim AnalysisLog As New Text.StringBuilder
        Dim stpWatch As New Stopwatch
        stpWatch.Start()

        Me.Cursor = Cursors.WaitCursor
        ' n2.Index is the node's position among its siblings and is used directly as a HingeArray
        ' index, so the child nodes must keep the same order as HingeArray. A hinge whose
        ' checkHinge is False is skipped even when ticked. And, not AndAlso, evaluates checkHinge
        ' for unticked nodes as well.
        For Each n1 As TreeNode In tvwMain.Nodes
            For Each n2 As TreeNode In n1.Nodes
                If n2.Checked = True And objStructure.HingeArray.Item(n2.Index).checkHinge Then
                    rdObjHinge.Add(objStructure.HingeArray.Item(n2.Index))
                End If
            Next
        Next

        objSS2.GenerateResistanceFunctions(rdObjHinge, objStructure.Length, AnalysisLog)
        ' The previous results are replaced, not merged, so only the latest run is kept, saved and
        ' offered for copying.
        objStructure.BuiltInResistanceFunctions = objSS2.ResistanceFunctions

        If Me.chkVariableAxialLoadHydraulicJack.Checked Then
            ' The jack curve is computed from the results just produced and inserted at index 0.
            ' Because the plot loop and the graph context menu both follow list order, this curve
            ' becomes the first plotted curve and the first entry in the copy submenu.
            objStructure.BuiltInResistanceFunctions.Insert(0, objSS2.calcHydralicJackShortening(objStructure.Length, rdObjHinge, objStructure.BuiltInResistanceFunctions, AnalysisLog))
        End If

        'Clear gphRd curvelist and gphkLM curvelist
        gphRd.GraphPane.CurveList.Clear()
        gphkLM.GraphPane.CurveList.Clear()

        'Plot all the curves in BuiltInResistanceFunctions
        For Each rfResistanceFunction In objStructure.BuiltInResistanceFunctions
            ' Each function is drawn once per pane, labelled by its keyP. The two calls differ
            ' only in the argument 1 versus 2, which matches the R and kLM columns that
            ' CopyPlotDataToClipboardAsCSVFromContextMenu reads from ResistanceFunction.
            plot1AxisData(gphRd, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 1, False)
            plot1AxisData(gphkLM, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 2, False)
        Next

        'remove legend
        gphRd.GraphPane.Legend.IsVisible = False
        gphkLM.GraphPane.Legend.IsVisible = False

        If chkVariableAxialLoadHydraulicJack.Checked Then
            ' Looks up the jack curve by its label, which comes from the keyP given to
            ' plot1AxisData, and draws it in black so it stands apart from the hinge curves.
            gphRd.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
            gphkLM.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
        End If

        stpWatch.Stop()
        ' ElapsedMilliseconds covers everything from gathering the hinges to plotting, not only
        ' the analysis call.
        AnalysisLog.AppendLine(vbCrLf & "Analysis run time:= " & stpWatch.ElapsedMilliseconds.ToString)

        Me.Cursor = Cursors.Default
        txtRdConsole.Text = AnalysisLog.ToString
    End Sub

    ''' <summary>
    ''' Same sequence as Button7 but with clsFF2, which also receives
    ''' objStructure.RotationalSpringStiffness from txtkrot.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim objFF2 As New clsFF2
        Dim rdObjHinge As New List(Of clsHingeProperty)
        Dim AnalysisLog As New Text.StringBuilder
        Dim stpWatch As New Stopwatch
        stpWatch.Start()

        Me.Cursor = Cursors.WaitCursor
        ' Same sibling-index lookup into HingeArray as in Button7, so the tree's child order must
        ' match HingeArray here too.
        For Each n1 As TreeNode In tvwMain.Nodes
            For Each n2 As TreeNode In n1.Nodes
                If n2.Checked = True And objStructure.HingeArray.Item(n2.Index).checkHinge Then
                    rdObjHinge.Add(objStructure.HingeArray.Item(n2.Index))
                End If
            Next
        Next

        objFF2.GenerateResistanceFunctions(rdObjHinge, objStructure.Length, objStructure.RotationalSpringStiffness, AnalysisLog)
        objStructure.BuiltInResistanceFunctions = objFF2.ResistanceFunctions

        ' Inserting the jack curve at index 0 keeps the list order, the plot order and the context
        ' menu entries aligned.
        If Me.chkVariableAxialLoadHydraulicJack.Checked Then
            objStructure.BuiltInResistanceFunctions.Insert(0, objFF2.calcHydralicJackShortening(objStructure.Length, rdObjHinge, objStructure.BuiltInResistanceFunctions, AnalysisLog))
        End If

        'Clear gphRd curvelist and gphkLM curvelist
        gphRd.GraphPane.CurveList.Clear()
        gphkLM.GraphPane.CurveList.Clear()

        'Plot all the curves in BuiltInResistanceFunctions
        For Each rfResistanceFunction In objStructure.BuiltInResistanceFunctions
            plot1AxisData(gphRd, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 1, False)
            plot1AxisData(gphkLM, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 2, False)
        Next

        'remove legend
        gphRd.GraphPane.Legend.IsVisible = False
        gphkLM.GraphPane.Legend.IsVisible = False

        If chkVariableAxialLoadHydraulicJack.Checked Then
            gphRd.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
            gphkLM.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
        End If

        stpWatch.Stop()
        AnalysisLog.AppendLine(vbCrLf & "Analysis run time:= " & stpWatch.ElapsedMilliseconds.ToString)

        Me.Cursor = Cursors.Default
        txtRdConsole.Text = AnalysisLog.ToString
    End Sub

    ''' <summary>
    ''' Restricts keystrokes in the rotational stiffness box through PositiveNumericCharactersOnly;
    ''' pasted text does not pass through this filter.
    ''' </summary>
    Private Sub txtkrot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtkrot.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the length box.
    ''' </summary>
    Private Sub txtL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtL.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    ''' <summary>
    ''' Shows the selected curve's key and P, then copies its increments as text to the clipboard.
    ''' Find returns Nothing when the last analysis did not produce that key, and the message then
    ''' asks the user to run one first.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Integer = 0
        Dim rfSelected As arrLoadDeformation = objStructure.BuiltInResistanceFunctions.Find(Function(rf) rf.keyP = Me.tvwMain.SelectedNode.Text)
        If rfSelected Is Nothing Then MsgBox("Run a batch analysis that includes " & Me.tvwMain.SelectedNode.Text & " first.") : Exit Sub
        MsgBox(Me.tvwMain.SelectedNode.Text.ToString & vbCrLf & rfSelected.P.ToString)
        My.Computer.Clipboard.SetText(rfSelected.IncrementsAsText())
    End Sub

    ''' <summary>
    ''' Writes the entire objStructure graph, including hinges, section data and the latest
    ''' resistance functions, with BinaryFormatter. FileMode.Create overwrites an existing file of
    ''' the same name.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.Title = "Save structural analysis"
        SaveFileDialog1.Filter = "bin (*.bin)|*.bin"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim fileSerialization As Stream = New FileStream(SaveFileDialog1.FileName.ToString(), FileMode.Create, FileAccess.Write, FileShare.None)
            formatter.Serialize(fileSerialization, objStructure)
            fileSerialization.Close()
        End If
        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Replaces objStructure with the deserialized file, then rebuilds the tree, plots and text
    ''' boxes from it so the form shows the loaded state.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        'Create an open file dialog box
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Title = "Open SDOF settings file"
        OpenFileDialog1.Filter = "bin (*.bin)|*.bin"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' The binder is consulted for each type name in the stream and decides which type is
            ' instantiated for it.
            formatter.Binder = New clsSavedFileBinder
            Dim fileSerialization As Stream = New FileStream(OpenFileDialog1.FileName.ToString(), FileMode.Open, FileAccess.Read, FileShare.None)
            ' DirectCast throws if the root object in the file is not a clsStructuralAnalysis. In
            ' that case objStructure keeps its previous value.
            objStructure = DirectCast(formatter.Deserialize(fileSerialization), clsStructuralAnalysis)
            fileSerialization.Close()
            'OK now that we have deserialized objStructure, we need to get fill in the rest of the program

            'Initialize the heirarchical tree
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)

            'Clear gphRd curvelist and gphkLM curvelist
            gphRd.GraphPane.CurveList.Clear()
            gphkLM.GraphPane.CurveList.Clear()

            'Plot all the curves in BuiltInResistanceFunctions
            For Each rfResistanceFunction In objStructure.BuiltInResistanceFunctions
                ' Replots the stored results in list order, keeping curve i aligned with
                ' BuiltInResistanceFunctions(i) for the graph context menu.
                plot1AxisData(gphRd, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 1, False)
                plot1AxisData(gphkLM, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 2, False)
            Next

            'update txtL and txtrot
            txtL.Text = objStructure.Length
            txtkrot.Text = objStructure.RotationalSpringStiffness
        End If

        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Length is committed to objStructure only when the box loses focus. Clicking a standard
    ''' Button moves focus first, so the analysis handlers see the typed value.
    ''' </summary>
    Private Sub txtL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtL.Leave
        objStructure.Length = Val(txtL.Text)
    End Sub

    ''' <summary>
    ''' Stores the rotational spring stiffness when the box loses focus. Button8 and Button17 pass
    ''' this value to their analyses.
    ''' </summary>
    Private Sub txtkrot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkrot.Leave
        objStructure.RotationalSpringStiffness = Val(txtkrot.Text)
    End Sub

    ''' <summary>
    ''' Button2 is the default answer, so pressing Enter on the prompt keeps the current data.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to begin a new analysis?" & vbCrLf & "All existing data will be lost.", "Create new analysis", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then
            Dim objStructureNew As New clsStructuralAnalysis
            ' Swaps in a new clsStructuralAnalysis and refreshes every view from it. The five
            ' sub-objects set in frmMain_Load are not recreated here.
            objStructure = objStructureNew
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)

            gphRd.GraphPane.CurveList.Clear()
            ' Invalidate repaints the emptied panes, because no plotting call follows that would
            ' redraw them.
            gphRd.Invalidate()

            gphkLM.GraphPane.CurveList.Clear()
            gphkLM.Invalidate()

            txtL.Text = objStructure.Length
            txtkrot.Text = objStructure.RotationalSpringStiffness

        End If
    End Sub

    ''' <summary>
    ''' Adds a "Copy data" item wired to modMisc.CopyPlotDataToClipboardAsCSV at the top of a
    ''' ZedGraph context menu, tagged with the graph control's name. It also inserts a separator and
    ''' renames ZedGraph's built-in "copy" item to "Copy image". No Handles clause attaches this
    ''' builder.
    ''' </summary>
    Private Sub MyContextMenuBuilder1(ByVal control As ZedGraph.ZedGraphControl, _
            ByVal menuStrip As ContextMenuStrip, _
            ByVal mousePt As Point, _
            ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState)

        'Copy data to clipboard
        Dim copyCurveData As New ToolStripMenuItem()
        copyCurveData.Name = "copy_CSV_data"
        copyCurveData.Tag = control.Name.ToString
        copyCurveData.Text = "Copy data"
        AddHandler copyCurveData.Click, AddressOf modMisc.CopyPlotDataToClipboardAsCSV
        menuStrip.Items.Insert(0, copyCurveData)

        Dim tsLine1 As New ToolStripSeparator()
        tsLine1.Name = "Line1"
        tsLine1.Tag = "Line1"
        tsLine1.Text = "Line1"
        ' After the insertion at 0, index 2 falls just after the menu's original first item.
        menuStrip.Items.Insert(2, tsLine1)

        menuStrip.Items("copy").Text = "Copy image"
    End Sub

    ''' <summary>
    ''' Builds both graphs' context menus. When the pane has curves, it adds a "Copy data" submenu
    ''' with one entry per curve, each tagged with its keyP. The separator insert and the built-in
    ''' "copy" rename always run.
    ''' </summary>
    Private Sub MyContextMenuBuilder2(ByVal control As ZedGraph.ZedGraphControl, _
    ByVal menuStrip As ContextMenuStrip, _
    ByVal mousePt As Point, _
    ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphRd.ContextMenuBuilder, gphkLM.ContextMenuBuilder

        If control.GraphPane.CurveList.Count > 0 Then
            'Copy data to clipboard
            Dim copyCurveData As New ToolStripMenuItem()
            copyCurveData.Name = "copy_CSV_data"
            copyCurveData.Tag = control.Name.ToString
            copyCurveData.Text = "Copy data"

            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                Dim curveDropDown As New ToolStripMenuItem()
                ' Entry i takes its text from BuiltInResistanceFunctions(i). This is correct only
                ' because every plot refresh clears the pane and draws the list in order, one
                ' curve per function.
                curveDropDown.Text = objStructure.BuiltInResistanceFunctions.Item(i).keyP
                curveDropDown.Tag = objStructure.BuiltInResistanceFunctions.Item(i).keyP
                AddHandler curveDropDown.Click, AddressOf CopyPlotDataToClipboardAsCSVFromContextMenu
                copyCurveData.DropDownItems.Add(curveDropDown)
            Next
            menuStrip.Items.Insert(0, copyCurveData)
        End If

        Dim tsLine1 As New ToolStripSeparator()
        tsLine1.Name = "Line1"
        tsLine1.Tag = "Line1"
        tsLine1.Text = "Line1"
        ' When the pane is empty, no item is inserted at 0, so the separator lands one item later
        ' among the built-in entries.
        menuStrip.Items.Insert(2, tsLine1)

        menuStrip.Items("copy").Text = "Copy image"
    End Sub

    ''' <summary>
    ''' Finds the graph the menu was opened on through the owning ContextMenuStrip's SourceControl,
    ''' and shows that graph's curve count.
    ''' </summary>
    Private Sub CopyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyDataToolStripMenuItem.Click
        Dim sndrItem As Windows.Forms.ToolStripMenuItem = CType(sender, Windows.Forms.ToolStripMenuItem)
        Dim cxtOwner As Windows.Forms.ContextMenuStrip = CType(sndrItem.Owner, Windows.Forms.ContextMenuStrip)
        Dim zgcControl As ZedGraph.ZedGraphControl = CType(cxtOwner.SourceControl, ZedGraph.ZedGraphControl)
        MsgBox(zgcControl.GraphPane.CurveList.Count)
    End Sub

    ''' <summary>
    ''' Copies one function to the clipboard as tab-separated rows of displacement, resistance and
    ''' load-mass factor (columns 0, 1 and 2 of ResistanceFunction). The function is chosen by
    ''' matching the clicked entry's Tag to keyP. For example, a row reads
    ''' "12.5&lt;tab&gt;340&lt;tab&gt;0.66".
    ''' </summary>
    Private Sub CopyPlotDataToClipboardAsCSVFromContextMenu(ByVal sender As Object, ByVal e As EventArgs)
        Dim CopiedData As New Text.StringBuilder
        Dim i As Integer = 0
        CopiedData.AppendLine("d (mm)" & vbTab & "R (kN)" & vbTab & "kLM")
        For Each rfArrResistanceFunction As arrLoadDeformation In objStructure.BuiltInResistanceFunctions
            ' sender.tag is resolved late-bound at run time. The same three columns are copied
            ' whichever graph the menu came from.
            If rfArrResistanceFunction.keyP = sender.tag Then
                ' The row count comes from IncrementalResponse.Count, so ResistanceFunction must
                ' hold at least that many rows.
                For r As Integer = 0 To rfArrResistanceFunction.IncrementalResponse.Count - 1
                    CopiedData.AppendLine(rfArrResistanceFunction.ResistanceFunction(r, 0).ToString & vbTab & rfArrResistanceFunction.ResistanceFunction(r, 1).ToString & vbTab & _
                                          rfArrResistanceFunction.ResistanceFunction(r, 2).ToString)
                Next
                Exit For
            End If
        Next
        ' If no key matched, only the header line is copied.
        My.Computer.Clipboard.SetText(CopiedData.ToString)
    End Sub

    ''' <summary>
    ''' Gives frmAutomatedEI the shared hinge list and image list, and refreshes the tree only on
    ''' OK.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim frmAutoEI As New frmAutomatedEI(objStructure.HingeArray, imgMain)
        If frmAutoEI.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMain, False)
        End If
        frmAutoEI = Nothing
    End Sub

    ''' <summary>
    ''' Runs the clsSS_MS_PL analysis with the same steps as Button7: gather the ticked hinges,
    ''' replace the results, add the optional jack curve at index 0, plot, and log the run time.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim objSS_MS_PL As New clsSS_MS_PL
        Dim rdObjHinge As New List(Of clsHingeProperty)
        Dim AnalysisLog As New Text.StringBuilder
        Dim stpWatch As New Stopwatch
        stpWatch.Start()

        Me.Cursor = Cursors.WaitCursor
        ' Same sibling-index lookup into HingeArray as the other analysis handlers, so the tree
        ' order must match the list order.
        For Each n1 As TreeNode In tvwMain.Nodes
            For Each n2 As TreeNode In n1.Nodes
                If n2.Checked = True And objStructure.HingeArray.Item(n2.Index).checkHinge Then
                    rdObjHinge.Add(objStructure.HingeArray.Item(n2.Index))
                End If
            Next
        Next

        'Simply supported beam created with midspan point load
        objSS_MS_PL.GenerateResistanceFunctions(rdObjHinge, objStructure.Length, AnalysisLog)
        objStructure.BuiltInResistanceFunctions = objSS_MS_PL.ResistanceFunctions

        If Me.chkVariableAxialLoadHydraulicJack.Checked Then
            objStructure.BuiltInResistanceFunctions.Insert(0, objSS_MS_PL.calcHydralicJackShortening(objStructure.Length, rdObjHinge, objStructure.BuiltInResistanceFunctions, AnalysisLog))
        End If

        'Clear gphRd curvelist and gphkLM curvelist
        gphRd.GraphPane.CurveList.Clear()
        gphkLM.GraphPane.CurveList.Clear()

        'Plot all the curves in BuiltInResistanceFunctions
        For Each rfResistanceFunction In objStructure.BuiltInResistanceFunctions
            plot1AxisData(gphRd, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 1, False)
            plot1AxisData(gphkLM, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 2, False)
        Next

        'remove legend
        gphRd.GraphPane.Legend.IsVisible = False
        gphkLM.GraphPane.Legend.IsVisible = False

        If chkVariableAxialLoadHydraulicJack.Checked Then
            gphRd.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
            gphkLM.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
        End If

        stpWatch.Stop()
        AnalysisLog.AppendLine(vbCrLf & "Analysis run time:= " & stpWatch.ElapsedMilliseconds.ToString)

        Me.Cursor = Cursors.Default
        txtRdConsole.Text = AnalysisLog.ToString
    End Sub

    ''' <summary>
    ''' Opens frmSDOF as a modeless window, leaving this form usable.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim sdof_dynamic As New frmSDOF
        sdof_dynamic.Show()
    End Sub

    ''' <summary>
    ''' Runs clsFF_MS_PL with the length and rotational stiffness using the shared analysis
    ''' sequence, then shows a caution about the symmetric hinge assumption once the results are
    ''' displayed.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim objFF_MS_PL As New clsFF_MS_PL
        Dim rdObjHinge As New List(Of clsHingeProperty)
        Dim AnalysisLog As New Text.StringBuilder
        Dim stpWatch As New Stopwatch
        stpWatch.Start()

        Me.Cursor = Cursors.WaitCursor
        ' Ticked nodes are mapped to hinges by sibling index, as in the other analysis handlers.
        For Each n1 As TreeNode In tvwMain.Nodes
            For Each n2 As TreeNode In n1.Nodes
                If n2.Checked = True And objStructure.HingeArray.Item(n2.Index).checkHinge Then
                    rdObjHinge.Add(objStructure.HingeArray.Item(n2.Index))
                End If
            Next
        Next

        'Fixed-fixed beam created with midspan point load
        objFF_MS_PL.GenerateResistanceFunctions(rdObjHinge, objStructure.Length, objStructure.RotationalSpringStiffness, AnalysisLog)
        objStructure.BuiltInResistanceFunctions = objFF_MS_PL.ResistanceFunctions

        If Me.chkVariableAxialLoadHydraulicJack.Checked Then
            ' The jack curve goes to index 0 so that the plots and the context menu entries follow
            ' the same order.
            objStructure.BuiltInResistanceFunctions.Insert(0, objFF_MS_PL.calcHydralicJackShortening(objStructure.Length, rdObjHinge, objStructure.BuiltInResistanceFunctions, AnalysisLog))
        End If

        'Clear gphRd curvelist and gphkLM curvelist
        gphRd.GraphPane.CurveList.Clear()
        gphkLM.GraphPane.CurveList.Clear()

        'Plot all the curves in BuiltInResistanceFunctions
        For Each rfResistanceFunction In objStructure.BuiltInResistanceFunctions
            plot1AxisData(gphRd, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 1, False)
            plot1AxisData(gphkLM, rfResistanceFunction.ResistanceFunction, rfResistanceFunction.keyP, rfResistanceFunction.keyP, 0, rfResistanceFunction.IncrementalResponse.Count, 2, False)
        Next

        'remove legend
        gphRd.GraphPane.Legend.IsVisible = False
        gphkLM.GraphPane.Legend.IsVisible = False

        If chkVariableAxialLoadHydraulicJack.Checked Then
            gphRd.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
            gphkLM.GraphPane.CurveList.Item("Variable Axial Load - Hydraulic Jack").Color = Color.Black
        End If

        stpWatch.Stop()
        AnalysisLog.AppendLine(vbCrLf & "Analysis run time:= " & stpWatch.ElapsedMilliseconds.ToString)

        Me.Cursor = Cursors.Default
        txtRdConsole.Text = AnalysisLog.ToString
        ' The warning appears only after plotting, so it is shown on every run, whatever hinge
        ' properties were selected.
        MsgBox("Note that the fixed-fixed beam mid-span load module assumes that the positive and negative moment hinge properties are practically identical (i.e. symmetric reinforcement) and therefore the positive and negative rotations are the same at each analysis step.", MsgBoxStyle.Exclamation, "Caution")
    End Sub
End Class
