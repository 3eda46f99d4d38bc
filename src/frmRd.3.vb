' Runs a three-step wizard that gathers member properties, runs a moment-curvature analysis,
' defines moment-rotation hinges and then shows resistance curves, all stored on the shared
' objStructure. Only one of panelRdAnalysisType, panelMPhi, panelMRot and panelRd is visible at a
' time, and that visibility is the wizard's state: OK_Button_Click moves forward and
' Back_Button_Click moves back. Input controls are wired in frmRd_Load to set the MPhi, MRot and
' Rd dirty flags and discard results computed from earlier input. Closing reports OK, Cancel or
' Abort depending on those flags.
Imports ZedGraph
Imports System.ComponentModel

Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigns an event to change the status of the MPhi model flag (IsDirty) to dirty
    ''' if the user changes any of the input data 
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <remarks></remarks>
    Private Sub AddMPhiDirtyEvent(ByVal ctrl As Control)
        ' Walks every child of the given container. Matching TextBoxes and ComboBoxes are
        ' subscribed on TextChanged and RadioButtons on CheckedChanged. The container passed in is
        ' never subscribed itself, only its descendants. Calling this again for the same container
        ' adds a second subscription, so the handler then runs once per subscription.
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = CType(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetMPhiIsDirty
            End If
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                AddHandler cbo.TextChanged, AddressOf SetMPhiIsDirty
            End If
            If TypeOf c Is RadioButton Then
                Dim rdo As RadioButton = CType(c, RadioButton)
                AddHandler rdo.CheckedChanged, AddressOf SetMPhiIsDirty
            End If
            ' Recurses into nested containers such as group boxes and panels, so controls at any
            ' depth are reached.
            If c.Controls.Count > 0 Then
                AddMPhiDirtyEvent(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Assigns an event to change the status of the MRot model flag (IsDirty) to dirty
    ''' if the user changes any of the input data 
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <remarks></remarks>
    Private Sub AddMRotDirtyEvent(ByVal ctrl As Control)
        ' Same walk as AddMPhiDirtyEvent, but the subscribed handler clears the moment-rotation
        ' hinge data instead.
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = CType(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetMRotIsDirty
            End If
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                AddHandler cbo.TextChanged, AddressOf SetMRotIsDirty
            End If
            If TypeOf c Is RadioButton Then
                Dim rdo As RadioButton = CType(c, RadioButton)
                AddHandler rdo.CheckedChanged, AddressOf SetMRotIsDirty
            End If
            If c.Controls.Count > 0 Then
                AddMRotDirtyEvent(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Assigns an event to change the status of the Resistance model flag (IsDirty) to dirty
    ''' if the user changes any of the input data 
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <remarks></remarks>
    Private Sub AddRdDirtyEvent(ByVal ctrl As Control)
        ' Same walk again, subscribing SetRdIsDirty so that any edit discards the built-in
        ' resistance functions.
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = CType(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetRdIsDirty
            End If
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                AddHandler cbo.TextChanged, AddressOf SetRdIsDirty
            End If
            If TypeOf c Is RadioButton Then
                Dim rdo As RadioButton = CType(c, RadioButton)
                AddHandler rdo.CheckedChanged, AddressOf SetRdIsDirty
            End If
            If c.Controls.Count > 0 Then
                AddRdDirtyEvent(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every keystroke or selection change in a subscribed control. It is not only called
    ''' when a value is committed.
    ''' </summary>
    Private Sub SetRdIsDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        objStructure.RdIsDirty = True
        ' Drops resistance functions built from the old input so that stale curves cannot be
        ' reused after an edit.
        objStructure.BuiltInResistanceFunctions.Clear()
        UpdateStatus()
    End Sub

    Private Sub SetMPhiIsDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Also empties HingeArray completely, which removes every hinge together with its
        ' moment-curvature data. OK_Button_Click refuses to leave the MPhi step while this flag is
        ' True, so the analysis must be run again before hinges can be defined.
        objStructure.MPhiIsDirty = True

        'Clear hinge property information
        objStructure.HingeArray.Clear()

        'Clear graph data
        gphMPhi.GraphPane.CurveList.Clear()
        gphMPhiMRot.GraphPane.CurveList.Clear()
        gphPositiveHinge.GraphPane.CurveList.Clear()
        gphNegativeHinge.GraphPane.CurveList.Clear()

        'Clear Summary data
        lblPosEI.Text = ""
        ' The summary labels are blanked so they cannot show values from the discarded analysis.
        lblNegEI.Text = ""
        lblAxialLoad.Text = ""

        'Update status
        UpdateStatus()
    End Sub

    Private Sub SetMRotIsDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike SetMPhiIsDirty, this keeps every hinge in HingeArray and only resets its
        ' moment-rotation results.
        objStructure.MRotIsDirty = True

        'Clear each hinge property 
        For Each objHinge As clsHingeProperty In objStructure.HingeArray
            ' The positive and negative hinge curves are set to Nothing and their counts and
            ' stiffnesses to 0, which leaves only the moment-curvature part of each hinge.
            Dim myHinge As clsHingeProperty = objHinge
            myHinge.PositiveHinge = Nothing
            myHinge.NPBH = 0
            myHinge.EIPos = 0
            myHinge.NegativeHinge = Nothing
            myHinge.NNBH = 0
            myHinge.EINeg = 0
        Next

        'Update status
        UpdateStatus()
    End Sub


    ''' <summary>
    ''' Keeps references to the shared structural model and the main image list, and opens on step
    ''' 1. The image list is attached to controls later, in frmRd_Load.
    ''' </summary>
    Public Sub New(ByRef myStructure As clsStructuralAnalysis, _
                   ByRef imgList As ImageList)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objStructure = myStructure
        imgMain = imgList

        ' Fills the material labels before the form is shown. frmRd_Load refreshes them again.
        UpdateSummaryInfo()

        ' Step 1 starts visible, and Back is disabled because there is no earlier step.
        panelRdAnalysisType.Visible = True
        panelMPhi.Visible = False
        panelMRot.Visible = False
        panelRd.Visible = False
        Back_Button.Enabled = False

    End Sub

    ''' <summary>
    ''' Chooses the help topic from the visible panel and, on the MPhi step, from the selected tab.
    ''' The help file is looked up in a Help folder under the application's startup path.
    ''' </summary>
    Protected Overrides Sub OnHelpButtonClicked(ByVal e As CancelEventArgs)

        If panelRdAnalysisType.Visible = True Then
            Help.ShowHelp(Me, Application.StartupPath & _
                         "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "21")

        ElseIf panelMPhi.Visible = True Then
            ' The console tab and any other tab not listed here both open the same topic.
            If tabMain.SelectedTab Is tabpageMaterialSummary Then
                Help.ShowHelp(Me, Application.StartupPath & _
                             "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "22")
            ElseIf tabMain.SelectedTab Is tabpageSectionSummary Then
                Help.ShowHelp(Me, Application.StartupPath & _
                             "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "25")
            ElseIf tabMain.SelectedTab Is tabpageMPhiConsole Then
                Help.ShowHelp(Me, Application.StartupPath & _
                              "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "27")
            Else
                Help.ShowHelp(Me, Application.StartupPath & _
                             "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "27")
            End If
            
        ElseIf panelMRot.Visible = True Then
            Help.ShowHelp(Me, Application.StartupPath & _
                          "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "23")

        ElseIf panelRd.Visible = True Then
            Help.ShowHelp(Me, Application.StartupPath & _
                              "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "24")
        Else
            ' Used only when none of the four panels is visible.
            Help.ShowHelp(Me, Application.StartupPath & _
                              "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "9")

        End If
        
    End Sub

    ''' <summary>
    ''' Copies the checked state of the node the user toggled onto each of its direct children
    ''' through SetSubtreeChecked.
    ''' </summary>
    Private Sub tvwRd_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim node As TreeNode = e.Node
        Dim bChecked As Boolean = node.Checked

        'Propagete changes to all children nodes
        Dim i As Integer
        ' A node with no children gives a range of 0 To -1, so the loop body never runs.
        For i = 0 To e.Node.Nodes.Count - 1
            SetSubtreeChecked(node.Nodes(i), bChecked)
        Next i
    End Sub

    ''' <summary>
    ''' The length is stored only if PositiveNumbersOnly accepts the text. Otherwise
    ''' objStructure.Length keeps its previous value.
    ''' </summary>
    Private Sub txtL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtL.Leave
        If modMisc.PositiveNumbersOnly(sender, e, sender.tag) = True Then
            objStructure.Length = Val(txtL.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same validation as the length box. Rejected text leaves RotationalSpringStiffness unchanged.
    ''' </summary>
    Private Sub txtkrot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtkrot.Leave
        If modMisc.PositiveNumbersOnly(sender, e, sender.tag) = True Then
            objStructure.RotationalSpringStiffness = Val(txtkrot.Text)
        End If
    End Sub

    ''' <summary>
    ''' The branches act as a step machine driven by whichever panel is visible, and their order
    ''' matters. Each step's checks run only on that step.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'Analysis type window is visible, moving to the moment-curvature window
        If panelRdAnalysisType.Visible = True AndAlso CheckGeneralMemberProperties() Then
            ' Reached only when CheckGeneralMemberProperties returns True. If it returns False,
            ' each later ElseIf also fails because only one panel is visible, so the wizard stays
            ' on step 1.
            Me.Text = "Step 2/3 - Perform moment-curvature analysis"
            panelRdAnalysisType.Visible = False
            panelMPhi.Visible = True
            panelMRot.Visible = False
            panelRd.Visible = False
            panelMPhi.Left = 2
            panelMPhi.Top = 2
            Me.Size = New Size(778, 475)
            Back_Button.Enabled = True

            ' Index 0 maps to pinned-pinned and 1 to partial fixity, the inverse of the mapping in
            ' frmRd_Load. If nothing is selected (-1), SupportType is left unchanged.
            If cboSupportConditions.SelectedIndex = 0 Then
                'Pinned-pinned conditions
                objStructure.SupportType = clsStructuralAnalysis.enumSupportType.PinnedPinned

            ElseIf cboSupportConditions.SelectedIndex = 1 Then
                'Partial rotational fixity
                objStructure.SupportType = clsStructuralAnalysis.enumSupportType.PartialRotationalFixity

            End If

            'Add load type
            If cboLoadType.SelectedIndex = 0 Then
                'P-Delta
                objStructure.LoadType = clsStructuralAnalysis.enumLoadType.P_delta

            ElseIf cboLoadType.SelectedIndex = 1 Then
                'P-small delta
                objStructure.LoadType = clsStructuralAnalysis.enumLoadType.P_small_delta
            End If


            ' Refreshes the status display for the newly shown step.
            UpdateStatus()

        ElseIf panelMPhi.Visible = True And objStructure.MPhiIsDirty = False Then
            'Moment-curvature data is visible
            Me.Text = "Step 3/3 - Define moment-rotation spring properties"
            ' Reached only when the moment-curvature results are current, that is when MPhiIsDirty
            ' is False.
            panelRdAnalysisType.Visible = False
            panelMPhi.Visible = False
            panelMRot.Visible = True
            panelMRot.Left = 2
            panelMRot.Top = 2
            Me.Size = New Size(684, 691)
            panelRd.Visible = False
            Back_Button.Enabled = True

            ' Rebuilds the hinge tree from HingeArray each time the step is entered, so it
            ' reflects any hinges added by the analysis.
            PopulateMPRotTreeView(objStructure.HingeArray, tvwMRot, objStructure.MRotIsDirty)

            UpdateStatus()

        ElseIf panelMPhi.Visible = True And objStructure.MPhiIsDirty = True Then
            'MPhi has resistance data is visible, hinge data has not ben defined yet
            MessageBox.Show("Perform moment-curvature analysis prior to generating moment-rotation hinge properties.", "Errors detected in input data", _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf panelMRot.Visible = True AndAlso CheckRdValues() Then
            'MRot data is visible, proceed to resistance curves
            Me.Text = "Review resistance curves"
            ' CheckRdValues has already passed at this point. When it fails, it shows its own
            ' message box and no branch runs.
            panelRdAnalysisType.Visible = False
            panelMPhi.Visible = False
            panelMRot.Visible = False
            panelRd.Visible = True
            Back_Button.Enabled = True
            panelRd.Left = 2
            panelRd.Top = 2
            Me.Size = New Size(797, 492)

            'Plot resistance curves
            GenerateResistanceCurves()

            'Update status
            UpdateStatus()

        ElseIf panelRd.Visible = True Then
            ' The final OK sets DialogResult before closing. Form_FormClosing keeps OK only when
            ' no dirty flag is set.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Back from step 1 closes the dialog with Cancel, although the button is disabled on that
    ''' step.
    ''' </summary>
    Private Sub Back_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Back_Button.Click

        'Analysis type window is visible, closing the window
        If panelRdAnalysisType.Visible = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

        ElseIf panelMPhi.Visible = True Then
            ' Returning to step 1 disables Back again, which mirrors the constructor.
            Me.Text = "Step 1/3: Define General Member Properties"
            panelRdAnalysisType.Visible = True
            panelMPhi.Visible = False
            panelMRot.Visible = False
            panelRd.Visible = False
            panelRdAnalysisType.Left = 2
            panelRdAnalysisType.Top = 2
            Me.Size = New Size(550, 504)
            Back_Button.Enabled = False


        ElseIf panelMRot.Visible = True Then
            ' Going back to the MPhi step does not set any dirty flag, so the user can move
            ' forward again without rerunning the analysis.
            Me.Text = "Step 2/3 - Perform moment-curvature analysis"
            panelRdAnalysisType.Visible = False
            panelMPhi.Visible = True
            panelMRot.Visible = False
            panelMRot.Left = 2
            panelMRot.Top = 2
            Me.Size = New Size(778, 475)
            panelRd.Visible = False
            Back_Button.Enabled = True

            'Clear graph data
            ClearMPhiMRotGraphs()

        ElseIf panelRd.Visible = True Then
            ' Returning from the resistance view rebuilds the hinge tree and clears the combined
            ' MPhi/MRot graphs before the step is shown.
            Me.Text = "Step 3/3 - Define moment-rotation spring properties"
            panelMPhi.Visible = False
            panelMRot.Visible = True
            panelMRot.Left = 2
            panelMRot.Top = 2
            Me.Size = New Size(684, 691)
            panelRd.Visible = False

            PopulateMPRotTreeView(objStructure.HingeArray, tvwMRot, objStructure.MRotIsDirty)

            'Clear graph data
            ClearMPhiMRotGraphs()

            'Update status
            UpdateStatus()
        End If
    End Sub

    ''' <summary>
    ''' DialogResult is Abort whenever any dirty flag is set, and otherwise Cancel unless the last
    ''' step set it to OK.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Example: if only RdIsDirty is True, the result is still Abort, even when the last step
        ' had set OK.
        If objStructure.MPhiIsDirty Or objStructure.MRotIsDirty Or objStructure.RdIsDirty Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Dispose()
        Else
            ' Closing with the title-bar button leaves DialogResult unset, so it becomes Cancel
            ' here.
            If Me.DialogResult <> Windows.Forms.DialogResult.OK Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Dispose()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Applies the same rule as Form_FormClosing, so the caller can tell a cancel with dirty
        ' model data (Abort) from a clean one (Cancel).
        If objStructure.MPhiIsDirty Or objStructure.MRotIsDirty Or objStructure.RdIsDirty Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the model's state into the controls. The dirty handlers are attached only at the end
    ''' of this method, so these programmatic assignments do not mark anything dirty.
    ''' </summary>
    Private Sub frmRd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Show the member properties 
        Call UpdateMemberProperties()
   
        'If support is PinnedPinned hide the krot input txtbox and labels
        Select Case objStructure.SupportType

            Case clsStructuralAnalysis.enumSupportType.PinnedPinned    'Pinned-Pinned
                ' Pinned-pinned ends have no rotational spring, so the stiffness box and its
                ' labels are hidden.
                cboSupportConditions.SelectedIndex = 0
                txtkrot.Visible = False
                Label31.Visible = False
                Label29.Visible = False


            Case clsStructuralAnalysis.enumSupportType.PartialRotationalFixity    'Partial Rotational Fixity
                cboSupportConditions.SelectedIndex = 1
                txtkrot.Visible = True
                Label31.Visible = True
                Label29.Visible = True

        End Select

        'Update load type
        Select Case objStructure.LoadType

            Case clsStructuralAnalysis.enumLoadType.P_delta 'P_delta
                cboLoadType.SelectedIndex = 0

            Case clsStructuralAnalysis.enumLoadType.P_small_delta   'P-small delta
                cboLoadType.SelectedIndex = 1

        End Select

        Select Case objStructure.AnalysisType   'Update analyis type

            ' The circular-section case checks no radio button.
            Case Is = clsStructuralAnalysis.enumAnalysisType.CircularSection   'Circular Section

            Case Is = clsStructuralAnalysis.enumAnalysisType.MultipleAxialLoads  'Multiple constant axial loads
                rdoMultipleAxialLoads.Checked = True

            Case Is = clsStructuralAnalysis.enumAnalysisType.VariableAxialLoad  'Variable axial load
                rdoVariableAxialLoad.Checked = True

            Case Is = clsStructuralAnalysis.enumAnalysisType.FRP_Debonding   'FRP debonding
                rdoFRPDebonding.Checked = True
         
            Case Is = clsStructuralAnalysis.enumAnalysisType.ConcentricallyBraced 'Concentically Braced Analysis

                ' Only the concentrically braced analysis shows the CMA group and fills in its
                ' axial support stiffness.
                rdoCMA.Checked = True   'Update window
                gpbCMA.Visible = True
                txtksup.Text = CStr(objStructure.AxialSupportStiffness)

        End Select

        'Update Summary data
        Call UpdateSummaryInfo()

        txtNumAxialIncrements.Text = CStr(objStructure.MPhi.NumAxialLoadIncrements) 'Update Mphi properties
        ' The stored value is scaled by 1000 for display, so a plastic hinge length of 0.3 is
        ' shown as 300.
        txtLpl.Text = CStr(objStructure.MPhi.PlasticHingeLength * 1000)
        ' The stored axial loads are divided by 1000, so a stored 250000 is shown as 250.
        txtInitialAxialLoad.Text = CStr(objStructure.MPhi.MinAxialLoad / 1000)    'Initial and End axial loads are displayed kips
        txtEndAxialLoad.Text = CStr(objStructure.MPhi.MaxAxialLoad / 1000)

        txtL.Text = CStr(objStructure.Length)
        txtkrot.Text = CStr(objStructure.RotationalSpringStiffness)

        'Initialize graphs
        initializeGraph(gphStressStrain, "Strain ε (mm/m)", "Stress, σ (MPa)", "Stress-Strain Curve")
        ' Each graph is set up with its axis titles and chart title before any curve is plotted
        ' into it.
        initializeGraph(gphMPhi, "Curvature, ϕ (1/m)", "Moment, M (Nm)", "Moment-curvature")
        initializeGraph(gphMPhiMRot, "Curvature, ϕ (1/m)", "Moment, M (Nm)", "Moment-curvature")
        initializeGraph(gphPositiveHinge, "Rotation, θ (rad)", "Moment, M (Nm)", "Positive Moment-rotation")
        initializeGraph(gphNegativeHinge, "Rotation, θ (rad)", "Moment, M (Nm)", "Negative Moment-rotation")
        initializeGraph(gphRd, "Displacement, (mm)", "Resistance, R (kN)", "Resistance Functions")
        initializeGraph(gphkLM, "Displacement, (mm)", "Load-mass Factor", "Load-mass Factors")

        'Update Moment-curvature data
        gphMPhi.GraphPane.CurveList.Clear()
        ' Replots every hinge's global moment-curvature curve, keyed by its keyP, so results from
        ' an earlier session appear at once.
        For Each objHinge As clsHingeProperty In objStructure.HingeArray
            Call plotData(gphMPhi, objHinge.MPhi_Global, objHinge.keyP, 3, 2, False, False, 0)
        Next


        ' The tree and status strip use the image list passed to the constructor.
        tvwMRot.ImageList = imgMain     'Assign imagelist to treeview
        stsMPhi.ImageList = imgMain

        ' Builds the hinge tree now so that step 3 already has content.
        PopulateMPRotTreeView(objStructure.HingeArray, tvwMRot, objStructure.MRotIsDirty)

        'Define windows
        Me.Size = New Size(550, 482)
        ' Every step panel is placed at the same 2,2 offset inside the form.
        panelRdAnalysisType.Left = 2
        panelRdAnalysisType.Top = 2

        'Initally assign events to change the status of the MPhi & MRot model flag (IsDirty) to dirty
        'if the user changes any of the input data
        AddRdDirtyEvent(gpbRdProperties)
        ' Each group decides which flags an edit sets. For example, a change in gpbAxialLoad marks
        ' Rd, MPhi and MRot dirty, while gpbRdProperties marks only Rd.
        AddMRotDirtyEvent(txtLpl)
        AddRdDirtyEvent(gpbAnalysisType)
        AddMPhiDirtyEvent(gpbAnalysisType)
        AddMRotDirtyEvent(gpbAnalysisType)
        AddRdDirtyEvent(gpbAxialLoad)
        AddMPhiDirtyEvent(gpbAxialLoad)
        AddMRotDirtyEvent(gpbAxialLoad)
        AddMRotDirtyEvent(panelLpl)
        AddRdDirtyEvent(gpbAxialLoad)
        AddRdDirtyEvent(gpbCMA)
        ' Shows the flag states as loaded from the model, before the user has edited anything.
        UpdateStatus()
    End Sub

    ''' <summary>
    ''' Runs every check and collects all messages, so the user sees every problem in one message
    ''' box instead of only the first.
    ''' </summary>
    Private Function CheckRdValues() As Boolean
        Dim bStatus As Boolean = True   'Assume no errors exists
        Dim sError As String = ""   'Assume no error
        Dim nHingesDefined As Integer = 0   'Count of defined hinges

        ' Counts the hinges whose checkHinge call returns True.
        For Each objHinge As clsHingeProperty In objStructure.HingeArray
            If objHinge.checkHinge = True Then
                nHingesDefined += 1
            End If
        Next

        ' Fails when there are no hinges (0 < 1) or when any hinge fails its check. For example, 3
        ' hinges with 2 passing gives 2 < 3, which is an error.
        If nHingesDefined < 1 Or nHingesDefined < objStructure.HingeArray.Count Then
            sError += "Please verify that all hinges have been properly defined." & vbCrLf
            bStatus = False
        End If

        'Check to see if load type has been selected
        If cboLoadType.SelectedIndex = -1 Then
            sError += "Select a load type." & vbCrLf
            bStatus = False
        End If

        'Check to see if the user selected a boundary condition
        If cboSupportConditions.SelectedIndex = -1 Then
            sError += "Select a boundary condition type." & vbCrLf
            bStatus = False
        End If

        'Check to see if the spring stiffness is positive. 
        If objStructure.RotationalSpringStiffness < 0 Then
            ' Zero passes this check because only negative stiffness is rejected. Length, checked
            ' next, must be strictly greater than zero.
            sError += "Rotational support stiffness must be positive." & vbCrLf
            bStatus = False
        End If

        'Check to see if the length is positive. 
        If objStructure.Length <= 0 Then
            sError += "Length must be non-zero and positive." & vbCrLf
            bStatus = False
        End If


        ' The message box appears only when at least one check failed. The combined text has one
        ' line per failed check.
        If bStatus = False Then
            MessageBox.Show(sError.ToString(), "Errors detected in input data", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return bStatus  'bStatus is True if no errors exists. 

    End Function

    Private Sub FRPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRPToolStripMenuItem.Click, lblFRPModel.LinkClicked
        ' The dialog is given the current FRP object to edit.
        Dim f As frmFRPSS = New frmFRPSS(objStructure.Materials.FRP)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Get the points from list box and put them in FPRSS to be returned
            objStructure.Materials.FRP.ssFRP = f.getFRPSS()
            ' Val reads the leading number from each text box, so non-numeric text becomes 0.
            objStructure.Materials.FRP.ElasticModulus = Val(f.txtElasticModulus.Text)
            objStructure.Materials.FRP.DIF_ElasticModulus = Val(f.txtDIF_Ef.Text)
            objStructure.Materials.FRP.RuptureStress = Val(f.txtRuptureStress.Text)
            objStructure.Materials.FRP.DIF_RuptureStress = Val(f.txtDIF_Ffrpu.Text)
            objStructure.Materials.FRP.DebondingStrain = Val(f.txtDebondingStrain.Text)

            ' Results are invalidated only when the dialog reports that something changed.
            ' Accepting an unchanged dialog keeps all three flags as they were.
            If f.is_Dirty = True Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True
                UpdateStatus()

            End If

        End If

        ' Runs whether the dialog was accepted or cancelled, so the summary tab always reflects
        ' the current material.
        UpdateSummaryInfo()
        tabMain.SelectTab(tabpageMaterialSummary)
        ' The dialog is disposed only after its controls have been read above.
        f.Dispose()
        f = Nothing
    End Sub

    Private Sub CompressionSteelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompressionSteelToolStripMenuItem.Click, lblCompressionSteelModel.LinkClicked
        ' Follows the same sequence as the FRP handler: edit in a dialog, copy the fields back on
        ' OK, set the dirty flags only when the dialog reports a change, then refresh the summary.
        Dim f As frmCompressionSteelSS = New frmCompressionSteelSS(objStructure.Materials.CompressionSteel)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Get the steel properties from the dialog

            Select Case f.cboType.SelectedItem
                'Get the steel type
                Case "No bar buckling"
                    ' These codes 1, 2 and 3 are what UpdateSummaryInfo reads back to choose the
                    ' label. If the selected item matches none of the three strings, steel_type
                    ' keeps its previous value.
                    objStructure.Materials.CompressionSteel.steel_type = 1
                Case "Bar buckling"
                    objStructure.Materials.CompressionSteel.steel_type = 2
                Case "Custom"
                    objStructure.Materials.CompressionSteel.steel_type = 3
            End Select
            ' The stress-strain points come from the dialog's own table, not from the text boxes
            ' read below.
            objStructure.Materials.CompressionSteel.ssSteel = f.getSteelSS()
            objStructure.Materials.CompressionSteel.YieldStrength = Val(f.txtYieldStrength.Text)
            objStructure.Materials.CompressionSteel.Modulus = Val(f.txtModulus.Text)
            objStructure.Materials.CompressionSteel.UltimateStrain = Val(f.txtUltimateStrain.Text)
            objStructure.Materials.CompressionSteel.UltimateStrength = Val(f.txtUltimateStrength.Text)
            objStructure.Materials.CompressionSteel.HardeningStrain = Val(f.txtHardeningStrain.Text)
            objStructure.Materials.CompressionSteel.HardeningStrength = Val(f.txtHardeningStrength.Text)
            objStructure.Materials.CompressionSteel.DIFYield = Val(f.txtDIFYield.Text)
            objStructure.Materials.CompressionSteel.DIFUltimate = Val(f.txtDIFUltimate.Text)
            objStructure.Materials.CompressionSteel.s = Val(f.txtS.Text)
            objStructure.Materials.CompressionSteel.db = Val(f.txtdb.Text)
            ' A change marks all three stages dirty, because the moment-curvature, hinge and
            ' resistance results all depend on the material.
            If f.is_Dirty = True Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True
                UpdateStatus()
            End If
        End If

        UpdateSummaryInfo()
        tabMain.SelectTab(tabpageMaterialSummary)
        f.Dispose()
        f = Nothing
    End Sub


    ''' <summary>
    ''' Turns each material's stored type code into the text of its summary label. A code that
    ''' matches no Case leaves that label's text unchanged.
    ''' </summary>
    Private Sub UpdateSummaryInfo()

        'Cycle thru all materials and update the labels
        Select Case objStructure.Materials.UnconfinedConcrete.concrete_type
            ' A code of 0 means no model has been chosen for the material.
            Case Is = 0
                lblUnconfinedConcreteModel.Text = "None defined"
            Case Is = clsMaterials.Concrete_type.Hognestad
                lblUnconfinedConcreteModel.Text = "NSC - Hognestads"
            Case Is = clsMaterials.Concrete_type.Popovics
                lblUnconfinedConcreteModel.Text = "HSC - Popovics"
            Case Is = 3
                lblUnconfinedConcreteModel.Text = "Custom"
        End Select

        Select Case objStructure.Materials.ConfinedConcrete.concrete_type
            Case Is = 0
                lblConfinedConcreteModel.Text = "None defined"
            Case Is = clsMaterials.Concrete_type.Hognestad
                lblConfinedConcreteModel.Text = "NSC - Saatcioglu"
            Case Is = clsMaterials.Concrete_type.Popovics
                lblConfinedConcreteModel.Text = "HSC - Saatcioglu"
            Case Is = 3
                lblConfinedConcreteModel.Text = "Custom"
        End Select

        Select Case objStructure.Materials.TensionSteel.steel_type
            Case Is = 0
                lblTensionSteelModel.Text = "None defined"
            Case Is = clsMaterials.Reinforcing_steel_type.strain_hardening
                lblTensionSteelModel.Text = "Strain hardening"
            Case Is = 2
                lblTensionSteelModel.Text = "Custom"
        End Select

        Select Case objStructure.Materials.CompressionSteel.steel_type
            Case Is = 0
                lblCompressionSteelModel.Text = "None defined"
            Case Is = clsMaterials.Reinforcing_steel_type.strain_hardening
                lblCompressionSteelModel.Text = "Strain hardening"
            Case Is = clsMaterials.Reinforcing_steel_type.bar_buckling
                lblCompressionSteelModel.Text = "Bar buckling"
            Case Is = 3
                lblCompressionSteelModel.Text = "Custom"
        End Select

        ' The Nothing test comes first so that the array is never indexed before it exists.
        If IsNothing(objStructure.Materials.FRP.ssFRP) Then
            'User has not defined FRP stress strain model
            lblFRPModel.Text = "None defined"
        ElseIf objStructure.Materials.FRP.ssFRP(2, 1) = 0 Then
            ' Row 1 is the origin (frmFRPSS.getFRPSS), so the tension end in row 2 tells.
            lblFRPModel.Text = "None defined"
        Else
            lblFRPModel.Text = "Linear elastic"
        End If


    End Sub

End Class
