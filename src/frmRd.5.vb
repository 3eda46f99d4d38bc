' Runs the moment-curvature step of the form: it validates the section, material and axial-load
' inputs, runs one or more analyses into the structure's hinge array, plots the results and lists
' the failure modes. The leave handlers on the input boxes feed the axial-load, hinge-length and
' increment values into objStructure.MPhi before the analysis button reads them. ZedGraph
' context-menu builders add a "Copy data" submenu whose items are tagged with a curve key. The
' copy handlers then find the hinge set or resistance function with that key and put its points on
' the clipboard as tab-separated text. A completed analysis marks the moment-rotation and
' resistance stages dirty and blanks their plots, so those later steps must be rerun.
Imports ZedGraph
Imports WindowsApplication1.clsStructuralAnalysis
Imports WindowsApplication1.modMisc
Imports WindowsApplication1.clsEBFRP

Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the toolbar button and the form button. Nothing changes unless validation passes
    ''' and the user confirms, because the hinge array is cleared before any new analysis runs.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, Button9.Click

        If CheckMPhiValues() Then

            Dim response As DialogResult
            response = MessageBox.Show("Continuing with the moment-curvature analysis will clear existing hinge properties and resistance curves: Would you like to continue?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If response = Windows.Forms.DialogResult.OK Then

                ' Cleared before the Select Case so that the analyses below start from an empty
                ' list; the index-based renaming in case 3 depends on this.
                objStructure.HingeArray.Clear()

                Cursor = Cursors.WaitCursor

                OK_Button.Enabled = False
                OK_Button.Text = "Wait"

                With objStructure
                    ' An AnalysisType outside 1 to 4 runs no analysis, but the hinge array stays
                    ' cleared and the later plots are still wiped.
                    Select Case .AnalysisType
                        Case 1 'positive and negative moment-curvature
                            ' Whichever axial load is larger is always passed first. For example,
                            ' Min = 500000 and Max = 100000 passes (500000, 100000), and Min =
                            ' 100000 and Max = 200000 passes (200000, 100000). Equal values take
                            ' the ElseIf branch.
                            If .MPhi.MinAxialLoad > .MPhi.MaxAxialLoad Then
                                .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MinAxialLoad, .MPhi.MaxAxialLoad, .MPhi.NumAxialLoadIncrements, .HingeArray)
                            ElseIf .MPhi.MaxAxialLoad >= .MPhi.MinAxialLoad Then
                                .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MaxAxialLoad, .MPhi.MinAxialLoad, .MPhi.NumAxialLoadIncrements, .HingeArray)
                            End If
                        Case 2 'reversed cyclic
                            ' Same ordering as case 1, larger axial load first; both cases make
                            ' identical calls here.
                            If .MPhi.MinAxialLoad > .MPhi.MaxAxialLoad Then
                                .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MinAxialLoad, .MPhi.MaxAxialLoad, .MPhi.NumAxialLoadIncrements, .HingeArray)
                            ElseIf .MPhi.MaxAxialLoad >= .MPhi.MinAxialLoad Then
                                .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MaxAxialLoad, .MPhi.MinAxialLoad, .MPhi.NumAxialLoadIncrements, .HingeArray)
                            End If
                        Case 3 'bonded/debonded FRP
                            ' Two single-load runs at MinAxialLoad with zero increments. The first
                            ' includes the FRP layers, and the second passes an empty ArrayList so
                            ' it models the debonded section. The keyP suffixes tag entries 0 and
                            ' 1 in that order.
                            .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MinAxialLoad, .MPhi.MinAxialLoad, 0, .HingeArray)
                            .HingeArray(0).keyP &= " with FRP"
                            .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, New ArrayList, .MPhi.MinAxialLoad, .MPhi.MinAxialLoad, 0, .HingeArray)
                            .HingeArray(1).keyP &= " without FRP (debonded)"
                        Case 4 'compression membrane arching
                            ' One run at MinAxialLoad with zero increments; no suffix is added to
                            ' the key.
                            .MPhi.MPhiAnalyses(.CrossSection, .Materials, .Rebar.Rebar, .EBFRP.EBFRP, .MPhi.MinAxialLoad, .MPhi.MinAxialLoad, 0, .HingeArray)
                    End Select
                End With

                'plot moment-curvature
                gphMPhi.GraphPane.CurveList.Clear()
                ' AppendLine returns the same builder, so the reassignment inside the loop keeps
                ' one running text of failure modes for every hinge set in plotting order.
                Dim strBuilder As New System.Text.StringBuilder
                For Each hingePropertySet As clsHingeProperty In objStructure.HingeArray
                    ' Each hinge set becomes one curve labelled with its keyP. The copy-data menus
                    ' rely on that label to find the hinge set again.
                    plotData(gphMPhi, hingePropertySet.MPhi_Global, hingePropertySet.keyP, 3, 2, False, False, 0)
                    strBuilder = strBuilder.AppendLine("Positive moment-curvature failure mode:" & vbCrLf & hingePropertySet.PositiveFailureString.ToString)
                    strBuilder = strBuilder.AppendLine("Negative moment-curvature failure mode:" & vbCrLf & hingePropertySet.NegativeFailureString.ToString)
                Next
                txtMPhi.Text = strBuilder.ToString

                Cursor = Cursors.Default

                OK_Button.Enabled = True
                OK_Button.Text = "Next >>"


                ' The moment-curvature results are now current. Moment-rotation and resistance
                ' results built from the old hinges are flagged stale before the status display is
                ' refreshed.
                objStructure.MPhiIsDirty = False
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True
                UpdateStatus()


                'move to moment-curvature tab
                tabMain.SelectTab(tabpageMPhi)


                'clear moment-rotation amd resistance model plots
                gphMPhiMRot.GraphPane.CurveList.Clear()
                ' The downstream plots and labels are blanked because they described the hinge
                ' properties that were just discarded. Invalidate forces each graph to repaint
                ' empty.
                gphPositiveHinge.GraphPane.CurveList.Clear()
                gphNegativeHinge.GraphPane.CurveList.Clear()
                lblPosEI.Text = ""
                lblNegEI.Text = ""
                lblAxialLoad.Text = ""
                gphMPhiMRot.Invalidate()
                gphPositiveHinge.Invalidate()
                gphNegativeHinge.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects every input problem into one message instead of stopping at the first one. The
    ''' dialog is shown once, and False is returned if any check failed.
    ''' </summary>
    Private Function CheckMPhiValues() As Boolean

        Dim blnCheck As Boolean = True
        Dim strError As String = ""


        'check that cross-sectional dimensions are specified
        If objStructure.CrossSection.SectionType = clsSection.enumSectionType.None Then
            strError &= "Please define a cross-section." & vbCrLf
            blnCheck = False
        Else

            If objStructure.CrossSection.SectionType = clsSection.enumSectionType.Circular Then
                If objStructure.CrossSection.CircularXS.UnconfinedDiameter <= 0 Then
                    strError &= "Unconfined cross-section diameter must be defined." & vbCrLf
                    blnCheck = False
                End If
                ' Confined dimensions are required only when the confined flag is set for that
                ' shape.
                If objStructure.CrossSection.CircularXS.Confined And objStructure.CrossSection.CircularXS.ConfinedDiameter <= 0 Then
                    strError &= "Confined cross-section diameter must be defined." & vbCrLf
                    blnCheck = False
                End If
            ElseIf objStructure.CrossSection.SectionType = clsSection.enumSectionType.Rectangular Then
                If objStructure.CrossSection.RectangularXS.UnconfinedDepth <= 0 Or objStructure.CrossSection.RectangularXS.UnconfinedWidth <= 0 Then
                    strError &= "Unconfined cross-sectional dimensions must be defined." & vbCrLf
                    blnCheck = False
                End If
                If objStructure.CrossSection.RectangularXS.Confined And (objStructure.CrossSection.RectangularXS.ConfinedDepth <= 0 Or objStructure.CrossSection.RectangularXS.ConfinedWidth <= 0) Then
                    strError &= "Confined cross-sectional dimensions must be defined." & vbCrLf
                    blnCheck = False
                End If
            End If

        End If

        'check that unconfined concrete stress-strain relationship is defined and that there are several data points
        If IsNothing(objStructure.Materials.UnconfinedConcrete.ssConcrete) Then
            strError &= "Unconfined concrete stress-strain relationship must be defined." & vbCrLf
            blnCheck = False
        ElseIf objStructure.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0) < 2 Then
            strError &= "Unconfined concrete stress-strain relationship must contain more than 2 data points." & vbCrLf
            blnCheck = False
        End If

        'check that confined concrete stress-strain relationship is defined if structure is confined, and that there are several data points if confined stress-strain relationship is defined
        If objStructure.CrossSection.CircularXS.Confined Or objStructure.CrossSection.RectangularXS.Confined Then
            If IsNothing(objStructure.Materials.ConfinedConcrete.ssConcrete) Then
                strError &= "Confined concrete stress-strain relationship must be defined." & vbCrLf
                blnCheck = False
            ElseIf objStructure.Materials.ConfinedConcrete.ssConcrete.GetUpperBound(0) < 2 Then
                strError &= "Confined concrete stress-strain relationship must contain more than 2 data points." & vbCrLf
                blnCheck = False
            End If
        End If


        'check that stribe steels' stress-strain relationship is defined if any steel is present
        If objStructure.Rebar.Rebar.Count > 0 Then
            If IsNothing(objStructure.Materials.TensionSteel.ssSteel) Then
                strError &= "Tension steel stress-strain relationship must be defined." & vbCrLf
                blnCheck = False
            ElseIf objStructure.Materials.TensionSteel.ssSteel.GetUpperBound(0) < 2 Then
                strError &= "Tension steel stress-strain relationship must contain more than 2 data points." & vbCrLf
                blnCheck = False
            End If
        End If
        If objStructure.Rebar.Rebar.Count > 0 Then
            If IsNothing(objStructure.Materials.CompressionSteel.ssSteel) Then
                strError &= "Compression steel stress-strain relationship must be defined." & vbCrLf
                blnCheck = False
            ElseIf objStructure.Materials.CompressionSteel.ssSteel.GetUpperBound(0) < 2 Then
                strError &= "Compression steel stress-strain relationship must contain more than 2 data points." & vbCrLf
                blnCheck = False
            End If
        End If

        'check that external FRP stress-strain relationship is defined if FRP layers exist
        If objStructure.EBFRP.EBFRP.Count > 0 Then
            If IsNothing(objStructure.Materials.FRP.ssFRP) Then
                strError &= "Externally bonded FRP stress-strain relationship must be defined." & vbCrLf
                blnCheck = False

            ElseIf objStructure.Materials.FRP.ssFRP.GetUpperBound(0) < 2 Then
                strError &= "Externally bonded FRP stress-strain relationship must contain more than 2 data points." & vbCrLf
                blnCheck = False
            End If
        End If

        'check that plastic hinge length is not zero
        If objStructure.MPhi.PlasticHingeLength Is Nothing Or objStructure.MPhi.PlasticHingeLength <= 0 Then
            strError &= "Plastic hinge length must be defined." & vbCrLf
            blnCheck = False
        End If

        'check that initial and final axial loads are defined
        If objStructure.MPhi.MinAxialLoad Is Nothing Then
            strError &= "Initial axial load must be specified." & vbCrLf
            blnCheck = False
        End If
        If objStructure.MPhi.MaxAxialLoad Is Nothing Then
            strError &= "End axial load must be specified." & vbCrLf
            blnCheck = False
        End If
        If objStructure.MPhi.NumAxialLoadIncrements Is Nothing Then
            strError &= "Number of axial load increments must be specified." & vbCrLf
            blnCheck = False
        End If

        'display errors, if any
        If Not blnCheck Then
            MessageBox.Show(strError.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'check that there is more than one material model point for the unconfined concrete stress-strain data points if analysis is compression membrane analysis
        If objStructure.AnalysisType = 4 Then 'compression membrane analysis

            If IsNothing(objStructure.Materials.UnconfinedConcrete.ssConcrete) Then
                strError &= "Unconfined concrete stress-strain relationship must be defined for compression membrane arching analysis." & vbCrLf
                blnCheck = False
            ElseIf objStructure.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0) < 2 Then
                strError &= "Unconfined concrete stress-strain relationship for compression membrane arching analysis must contain more than 2 data points." & vbCrLf
                blnCheck = False
            End If
        End If

        Return blnCheck
    End Function



    ''' <summary>
    ''' Non-numeric input is cleared and focus is returned to the box. Otherwise the entry is
    ''' multiplied by 1000 before storing, so 250 is stored as 250000.
    ''' </summary>
    Private Sub txtEndAxialLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEndAxialLoad.Leave
        If IsNumeric(sender.text) Then
            objStructure.MPhi.MaxAxialLoad = Val(txtEndAxialLoad.Text) * 1000
        Else
            DisplayToolTip(sender, "End axial load", "Must enter a number.", ToolTipIcon.Info)
            sender.text = ""
            sender.focus()
        End If
    End Sub

    ''' <summary>
    ''' Same handling as the end load. An entry of 100 is stored as MinAxialLoad = 100000.
    ''' </summary>
    Private Sub txtInitialAxialLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInitialAxialLoad.Leave
        If IsNumeric(sender.text) Then
            objStructure.MPhi.MinAxialLoad = Val(txtInitialAxialLoad.Text) * 1000
        Else
            DisplayToolTip(sender, "Initial axial load", "Must enter a number.", ToolTipIcon.Info)
            sender.text = ""
            sender.focus()
        End If
    End Sub

    ''' <summary>
    ''' The value is stored only when PositiveNumbersOnly accepts the entry, and it is divided by
    ''' 1000. An entry of 300 is stored as 0.3.
    ''' </summary>
    Private Sub txtLpl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLpl.Leave
        If PositiveNumbersOnly(sender, e, "Plastic hinge length") Then
            objStructure.MPhi.PlasticHingeLength = Val(txtLpl.Text) / 1000
        End If
    End Sub

    ''' <summary>
    ''' Stored as entered, with no scaling, once PositiveNumbersOnly accepts it.
    ''' </summary>
    Private Sub txtNumAxialIncrements_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumAxialIncrements.Leave
        If PositiveNumbersOnly(sender, e, "Number of axial load increments") Then
            objStructure.MPhi.NumAxialLoadIncrements = Val(txtNumAxialIncrements.Text)
        End If
    End Sub

#Region "ZedGraph custom event handlers"

    ''' <summary>
    ''' Builds the same menu as MyContextMenuBuilder. The difference is that submenu items are
    ''' labelled from HingeArray by curve index, which assumes one plotted curve per hinge set in
    ''' the same order.
    ''' </summary>
    Private Sub MyContextMenuBuilderMPhi(ByVal control As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState)

        ' With no curves, no "Copy data" item is inserted, so the separator below lands among
        ' ZedGraph's built-in items.
        If control.GraphPane.CurveList.Count > 0 Then 'check if there are curves in graph

            'add menu item to copy data points to clipboard
            Dim copyDataToClipboardMenuItem As New System.Windows.Forms.ToolStripMenuItem
            With copyDataToClipboardMenuItem
                .Name = "copy_CSV_data"
                .Tag = control.Name.ToString
                .Text = "Copy data"

            End With
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                Dim withinCopyDataMenuItem As New System.Windows.Forms.ToolStripMenuItem
                withinCopyDataMenuItem.Text = objStructure.HingeArray(i).keyP
                withinCopyDataMenuItem.Tag = objStructure.HingeArray(i).keyP
                ' Each item's Tag holds the hinge key. The click handler matches it against keyP
                ' to pick the hinge set to copy.
                AddHandler withinCopyDataMenuItem.Click, AddressOf CopyPlotDataToClipboardAsCSVFromContextMenuMPhi
                copyDataToClipboardMenuItem.DropDownItems.Add(withinCopyDataMenuItem)
            Next
            menuStrip.Items.Insert(0, copyDataToClipboardMenuItem)
        End If

        Dim blankMenuItem As New System.Windows.Forms.ToolStripSeparator
        With blankMenuItem
            .Name = "Line1"
            .Tag = "Line1"
            .Text = "Line1"

        End With
        ' Index 2 places the separator after "Copy data" and the first built-in item when curves
        ' exist.
        menuStrip.Items.Insert(2, blankMenuItem)

        'modify tool strip item to copy image
        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub

    ''' <summary>
    ''' Copies one hinge set as tab-separated text under a header row. Each row reorders the stored
    ''' point fields as curvature (3), moment (2), top strain (0) and bottom strain (1).
    ''' </summary>
    Private Sub CopyPlotDataToClipboardAsCSVFromContextMenuMPhi(ByVal sender As Object, ByVal e As EventArgs)

        Dim strBuilder As New System.Text.StringBuilder
        Dim intCounter As Integer = 0
        strBuilder.AppendLine("φ (1/m)" & vbTab & "M (Nm)" & vbTab & "εtop" & vbTab & "εbtm")

        For Each hingeSet As clsHingeProperty In objStructure.HingeArray

            ' Only the first hinge set whose key equals the clicked item's Tag is copied. If none
            ' match, only the header reaches the clipboard.
            If hingeSet.keyP = sender.tag Then
                For intCounter = 0 To hingeSet.MPhi_Global.Count - 1
                    strBuilder = strBuilder.AppendLine(hingeSet.MPhi_Global.Item(intCounter)(3) & vbTab & hingeSet.MPhi_Global.Item(intCounter)(2) & vbTab & hingeSet.MPhi_Global.Item(intCounter)(0) & vbTab & hingeSet.MPhi_Global.Item(intCounter)(1))
                Next
                Exit For
            End If
        Next

        'copy to clipboard
        My.Computer.Clipboard.SetText(strBuilder.ToString)

    End Sub

    ''' <summary>
    ''' Copies the built-in resistance function whose keyP matches the clicked item's Tag. Columns
    ''' 0, 1 and 2 are written as deflection, resistance and kLM, separated by tabs.
    ''' </summary>
    Private Sub CopyPlotDataToClipboardAsCSVFromContextMenuRdklm(ByVal sender As Object, ByVal e As EventArgs)

        Dim strBuilder As New System.Text.StringBuilder
        Dim intCounter As Integer = 0
        strBuilder.AppendLine("d (mm)" & vbTab & "R (kN)" & vbTab & "kLM")

        For Each resistanceSet As arrLoadDeformation In objStructure.BuiltInResistanceFunctions
            If resistanceSet.keyP = sender.tag Then
                For intCounter = 0 To resistanceSet.ResistanceFunction.GetUpperBound(0) - 1
                    strBuilder = strBuilder.AppendLine(resistanceSet.ResistanceFunction(intCounter, 0) & vbTab & resistanceSet.ResistanceFunction(intCounter, 1) & vbTab & resistanceSet.ResistanceFunction(intCounter, 2))
                Next
                Exit For
            End If
        Next

        'copy to clipboard
        My.Computer.Clipboard.SetText(strBuilder.ToString)
    End Sub

    ''' <summary>
    ''' Shared by the resistance and kLM graphs. Each item's Tag is the curve label, so a label must
    ''' equal a resistance function's keyP for its copy to produce data rows.
    ''' </summary>
    Private Sub MyContextMenuBuilderRdklm(ByVal control As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) _
        Handles gphRd.ContextMenuBuilder, gphkLM.ContextMenuBuilder

        If control.GraphPane.CurveList.Count > 0 Then 'check if there are curves in graph

            'add menu item to copy data points to clipboard
            Dim copyDataToClipboardMenuItem As New System.Windows.Forms.ToolStripMenuItem
            With copyDataToClipboardMenuItem
                .Name = "copy_CSV_data"
                .Tag = control.Name.ToString
                .Text = "Copy data"

                For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                    ' Curves whose label contains "yield points" get no copy item. Only the
                    ' resistance curves themselves are offered.
                    If Not control.GraphPane.CurveList(i).Label.Text.Contains("yield points") Then
                        Dim withinCopyDataMenuItem As New System.Windows.Forms.ToolStripMenuItem
                        withinCopyDataMenuItem.Text = control.GraphPane.CurveList(i).Label.Text
                        withinCopyDataMenuItem.Tag = control.GraphPane.CurveList(i).Label.Text
                        AddHandler withinCopyDataMenuItem.Click, AddressOf CopyPlotDataToClipboardAsCSVFromContextMenuRdklm
                        copyDataToClipboardMenuItem.DropDownItems.Add(withinCopyDataMenuItem)
                    End If
                Next
                menuStrip.Items.Insert(0, copyDataToClipboardMenuItem)

            End With
        End If

        Dim blankMenuItem As New System.Windows.Forms.ToolStripSeparator
        With blankMenuItem
            .Name = "Line1"
            .Tag = "Line1"
            .Text = "Line1"

        End With
        menuStrip.Items.Insert(2, blankMenuItem)

        'modify tool strip item to copy image
        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub

    ''' <summary>
    ''' Handles the moment-curvature graph. Items are tagged with curve labels, which equal the keyP
    ''' values passed to plotData in Button9_Click, so the MPhi copy handler can match them.
    ''' </summary>
    Private Sub MyContextMenuBuilder(ByVal control As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) _
        Handles gphMPhi.ContextMenuBuilder

        If control.GraphPane.CurveList.Count > 0 Then 'check if there are curves in graph

            'add menu item to copy data points to clipboard
            Dim copyDataToClipboardMenuItem As New System.Windows.Forms.ToolStripMenuItem
            With copyDataToClipboardMenuItem
                .Name = "copy_CSV_data"
                .Tag = control.Name.ToString
                .Text = "Copy data"

            End With
            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1
                Dim withinCopyDataMenuItem As New System.Windows.Forms.ToolStripMenuItem
                withinCopyDataMenuItem.Text = control.GraphPane.CurveList(i).Label.Text
                withinCopyDataMenuItem.Tag = control.GraphPane.CurveList(i).Label.Text
                AddHandler withinCopyDataMenuItem.Click, AddressOf CopyPlotDataToClipboardAsCSVFromContextMenuMPhi
                copyDataToClipboardMenuItem.DropDownItems.Add(withinCopyDataMenuItem)
            Next
            menuStrip.Items.Insert(0, copyDataToClipboardMenuItem)
        End If

        Dim blankMenuItem As New System.Windows.Forms.ToolStripSeparator
        With blankMenuItem
            .Name = "Line1"
            .Tag = "Line1"
            .Text = "Line1"

        End With
        menuStrip.Items.Insert(2, blankMenuItem)

        'modify tool strip item to copy image
        menuStrip.Items.Item("copy").Text = "Copy image"

    End Sub

#End Region

End Class
