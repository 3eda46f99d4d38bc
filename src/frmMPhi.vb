''' <summary>
''' Hosts a moment-curvature workspace for a reinforced concrete section. Menu handlers open modal
''' editors for each material, the cross section and the flexural reinforcement, copy accepted
''' values back into the shared objects, then refresh the summary labels and tabs. Analysis buttons
''' first have objMPhi rebuild its section, rebar and FRP layers from the current objects, then
''' either read its discretization arrays or run single-point, single-load or multi-load analyses.
''' Results land in objHingeArray, every hinge gets the plastic hinge length from txtLpl, and each
''' hinge's curve is plotted on gphMPhi, whose context menu can copy one curve's points to the
''' clipboard. Axial-load range, increment count and hinge length are written into objMPhi by the
''' text boxes' Leave handlers and loaded back into those boxes when the form opens.
''' </summary>
Public Class frmMPhi
    ''' <summary>
    ''' Material models read and written by every material editor handler; UpdateSummaryInfo
    ''' dereferences its UnconfinedConcrete, ConfinedConcrete, TensionSteel, CompressionSteel and
    ''' FRP members, so all of them must be set before the form is constructed.
    ''' </summary>
    Public objMaterialProperties As clsMaterials
    Public objSection As clsSection
    Public objReinforcement As clsReinforcingSteel
    Public objEBFRP As clsEBFRP
    ''' <summary>
    ''' Analysis engine; it also stores the axial-load range, increment count and plastic hinge
    ''' length that the text boxes edit, and the layer discretizations last built from the section,
    ''' rebar and FRP.
    ''' </summary>
    Public objMPhi As clsMomentCurvature
    ''' <summary>
    ''' Hinge results shown on the graph; being a List it is shared with the caller, so Clear and
    ''' Add here change the caller's list. The order of curves on gphMPhi is expected to match the
    ''' order of this list.
    ''' </summary>
    Public objHingeArray As List(Of clsHingeProperty)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The menu handlers have already written accepted edits into the shared objects, so the
        ' dialog result only tells the caller which button closed the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByRef materials As clsMaterials, ByRef section As clsSection, ByRef rebar As clsReinforcingSteel, ByRef frp As clsEBFRP, ByRef mphi As clsMomentCurvature, ByRef HingeArray As List(Of clsHingeProperty))
        MyBase.New()
        ' InitializeComponent must run before UpdateSummaryInfo so the labels it writes exist.
        Me.InitializeComponent()

        'Set the form variables
        Me.objMaterialProperties = materials
        Me.objSection = section
        Me.objReinforcement = rebar
        Me.objEBFRP = frp
        Me.objMPhi = mphi
        Me.objHingeArray = HingeArray
        ' Runs after all fields are assigned because it reads objMaterialProperties.
        Me.UpdateSummaryInfo()

    End Sub

    ''' <summary>
    ''' Pattern shared by all material editors: the editor is given the current model, and only on
    ''' OK are its table and text values copied back; the summary refresh and tab switch happen
    ''' after Cancel as well.
    ''' </summary>
    Private Sub FRPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRPToolStripMenuItem.Click
        Dim frm As New frmFRPSS(Me.objMaterialProperties.FRP)
        If frm.ShowDialog = DialogResult.OK Then
            ' Val parses only the leading numeric part of each text, so "210GPa" gives 210 and an
            ' empty box gives 0, and that 0 is stored as is.
            Me.objMaterialProperties.FRP.ssFRP = frm.getFRPSS()
            Me.objMaterialProperties.FRP.ElasticModulus = Val(frm.txtElasticModulus.Text)
            Me.objMaterialProperties.FRP.DIF_ElasticModulus = Val(frm.txtDIF_Ef.Text)
            Me.objMaterialProperties.FRP.RuptureStress = Val(frm.txtRuptureStress.Text)
            Me.objMaterialProperties.FRP.DIF_RuptureStress = Val(frm.txtDIF_Ffrpu.Text)
            Me.objMaterialProperties.FRP.DebondingStrain = Val(frm.txtDebondingStrain.Text)
        End If
        Me.UpdateSummaryInfo()
        Me.tabMain.SelectTab(Me.tabpageMaterialSummary)
        ' Releases the editor after its controls have been read, so any further reads of frm must
        ' come before this line.
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub CompressionSteelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompressionSteelToolStripMenuItem.Click
        Dim frm As New frmCompressionSteelSS(Me.objMaterialProperties.CompressionSteel)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Find out what steel model was selected
            Select Case frm.cboType.SelectedItem
                Case "No bar buckling"
                    Me.objMaterialProperties.CompressionSteel.steel_type = 1
                Case "Bar buckling"
                    Me.objMaterialProperties.CompressionSteel.steel_type = 2
                Case "Custom"
                    Me.objMaterialProperties.CompressionSteel.steel_type = 3
            End Select
            Me.objMaterialProperties.CompressionSteel.ssSteel = frm.getSteelSS
            Me.objMaterialProperties.CompressionSteel.YieldStrength = Val(frm.txtYieldStrength.Text)
            Me.objMaterialProperties.CompressionSteel.Modulus = Val(frm.txtModulus.Text)
            Me.objMaterialProperties.CompressionSteel.UltimateStrain = Val(frm.txtUltimateStrain.Text)
            Me.objMaterialProperties.CompressionSteel.UltimateStrength = Val(frm.txtUltimateStrength.Text)
            Me.objMaterialProperties.CompressionSteel.HardeningStrain = Val(frm.txtHardeningStrain.Text)
            Me.objMaterialProperties.CompressionSteel.HardeningStrength = Val(frm.txtHardeningStrength.Text)
            Me.objMaterialProperties.CompressionSteel.DIFYield = Val(frm.txtDIFYield.Text)
            Me.objMaterialProperties.CompressionSteel.DIFUltimate = Val(frm.txtDIFUltimate.Text)
            Me.objMaterialProperties.CompressionSteel.s = Val(frm.txtS.Text)
            Me.objMaterialProperties.CompressionSteel.db = Val(frm.txtdb.Text)
        End If
        Me.UpdateSummaryInfo()
        Me.tabMain.SelectTab(Me.tabpageMaterialSummary)
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Maps each model's numeric code to its summary label; a code outside the listed cases leaves
    ''' the previous label text in place. Called from the constructor, on load and after every
    ''' material editor closes.
    ''' </summary>
    Private Sub UpdateSummaryInfo()
        'Update the unconfined concrete text
        Select Case Me.objMaterialProperties.UnconfinedConcrete.concrete_type
            Case 0
                Me.lblUnconfinedConcreteModel.Text = "None defined"
            Case 1 'NSC
                Me.lblUnconfinedConcreteModel.Text = "NSC - Hognestads"
            Case 2 'HSC
                Me.lblUnconfinedConcreteModel.Text = "HSC - Popovics"
            Case 3
                Me.lblUnconfinedConcreteModel.Text = "Custom"
        End Select

        'Update the confined concrete text
        Select Case Me.objMaterialProperties.ConfinedConcrete.concrete_type
            Case 0 'No description selected
                Me.lblConfinedConcreteModel.Text = "None defined"
            Case 1 'NSC
                Me.lblConfinedConcreteModel.Text = "NSC - Saatcioglu"
            Case 2 'HSC
                Me.lblConfinedConcreteModel.Text = "HSC - Saatcioglu"
            Case 3
                Me.lblConfinedConcreteModel.Text = "Custom"
        End Select

        'Update the tension steel text
        Select Case Me.objMaterialProperties.TensionSteel.steel_type
            Case 0
                Me.lblTensionSteelModel.Text = "None defined"
            Case 1
                Me.lblTensionSteelModel.Text = "Strain hardening"
            Case 2
                Me.lblTensionSteelModel.Text = "Custom"
        End Select

        'Update the compression steel text
        Select Case Me.objMaterialProperties.CompressionSteel.steel_type
            Case 0
                Me.lblCompressionSteelModel.Text = "None defined"
            Case 1
                Me.lblCompressionSteelModel.Text = "Strain hardening"
            Case 2
                Me.lblCompressionSteelModel.Text = "Bar buckling"
            Case 3
                Me.lblCompressionSteelModel.Text = "Custom"
        End Select

        ' A missing FRP stress-strain table is reported as no FRP model.
        If IsNothing(Me.objMaterialProperties.FRP.ssFRP) Then
            Me.lblFRPModel.Text = "None defined"
        Else
            ' Row 1 is the origin (frmFRPSS.getFRPSS), so a table whose tension end in row 2 is
            ' zero is shown as no FRP defined, the same as a missing table.
            If Me.objMaterialProperties.FRP.ssFRP(2, 1) = 0 Then
                Me.lblFRPModel.Text = "None defined"
            Else
                Me.lblFRPModel.Text = "Linear elastic"
            End If
        End If

    End Sub

    Private Sub TensionSteelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TensionSteelToolStripMenuItem.Click
        Dim frm As New frmTensionSteelSS(Me.objMaterialProperties.TensionSteel)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Find out what steel model was selected
            Select Case frm.cboType.SelectedItem
                Case "Strain Hardening"
                    Me.objMaterialProperties.TensionSteel.steel_type = 1
                Case "Custom"
                    Me.objMaterialProperties.TensionSteel.steel_type = 2
            End Select
            Me.objMaterialProperties.TensionSteel.ssSteel = frm.getSteelSS
            Me.objMaterialProperties.TensionSteel.YieldStrength = Val(frm.txtYieldStrength.Text)
            Me.objMaterialProperties.TensionSteel.Modulus = Val(frm.txtModulus.Text)
            Me.objMaterialProperties.TensionSteel.UltimateStrain = Val(frm.txtUltimateStrain.Text)
            Me.objMaterialProperties.TensionSteel.UltimateStrength = Val(frm.txtUltimateStrength.Text)
            Me.objMaterialProperties.TensionSteel.HardeningStrain = Val(frm.txtHardeningStrain.Text)
            Me.objMaterialProperties.TensionSteel.HardeningStrength = Val(frm.txtHardeningStrength.Text)
            Me.objMaterialProperties.TensionSteel.DIFYield = Val(frm.txtDIFYield.Text)
            Me.objMaterialProperties.TensionSteel.DIFUltimate = Val(frm.txtDIFUltimate.Text)
        End If
        Me.UpdateSummaryInfo()
        Me.tabMain.SelectTab(Me.tabpageMaterialSummary)
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub UnconfinedConcreteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnconfinedConcreteToolStripMenuItem.Click
        Dim frm As New frmUnconfinedConcreteSS(Me.objMaterialProperties.UnconfinedConcrete)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Find out what concrete model was selected
            Select Case frm.cboType.SelectedItem
                Case "NSC - Hognestad" 'Hongestad's parabola
                    Me.objMaterialProperties.UnconfinedConcrete.concrete_type = 1
                    Me.objMaterialProperties.UnconfinedConcrete.Ec = 4500 * Math.Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text))
                    ' et is the dynamic tensile strength divided by the same Ec expression; a zero
                    ' DIF or f'c makes the divisor zero, which in Double arithmetic gives a
                    ' non-finite value rather than an exception.
                    Me.objMaterialProperties.UnconfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (4500 * Math.Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)))
                Case "HSC - Popovics" 'Wee's model
                    Me.objMaterialProperties.UnconfinedConcrete.concrete_type = 2
                    Me.objMaterialProperties.UnconfinedConcrete.Ec = 3320 * Math.Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)) + 6900
                    Me.objMaterialProperties.UnconfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (3320 * Math.Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)) + 6900)
                Case "Custom"
                    Me.objMaterialProperties.UnconfinedConcrete.concrete_type = 3

            End Select
            ' Table and scalar inputs are copied for every model, Custom included, after the
            ' type-specific values above.
            Me.objMaterialProperties.UnconfinedConcrete.ssConcrete = frm.getConcreteSS
            Me.objMaterialProperties.UnconfinedConcrete.ConcreteDensity = Val(frm.txtConcreteDensity.Text)
            Me.objMaterialProperties.UnconfinedConcrete.Fc = Val(frm.txtFc.Text)
            Me.objMaterialProperties.UnconfinedConcrete.eo = Val(frm.txteo.Text)
            Me.objMaterialProperties.UnconfinedConcrete.e85 = Val(frm.txte85.Text)
            ' The stored DIF and Ft are the raw inputs; the Ec and et computed above already
            ' include them.
            Me.objMaterialProperties.UnconfinedConcrete.unconfinedDIF_fc = Val(frm.txtDIF.Text)
            ''''''''' added cracking tensile strength ''''''''''''''''''''
            Me.objMaterialProperties.UnconfinedConcrete.Ft = Val(frm.txtFt.Text)
            Me.objMaterialProperties.UnconfinedConcrete.unconfinedDIF_ft = Val(frm.txtDIF_ft.Text)
        End If
        Me.UpdateSummaryInfo()
        Me.tabMain.SelectTab(Me.tabpageMaterialSummary)
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Index 0 of the section combo is a circular section (SectionType 1) and index 1 a rectangular
    ''' one (SectionType 2); any other index leaves objSection unchanged.
    ''' </summary>
    Private Sub CrossSectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrossSectionToolStripMenuItem.Click
        Dim frm As New frmXS(Me.objSection)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case frm.cboSectionType.SelectedIndex
                Case 0
                    Me.objSection.SectionType = 1
                    ' Without core confinement only the outer dimensions are written, and the
                    ' confined dimensions keep whatever values they already had.
                    If Not frm.chkCoreConfinement.Checked Then
                        Me.objSection.CircularXS.Confined = False
                        Me.objSection.CircularXS.UnconfinedDiameter = Val(frm.txt1.Text)
                    Else
                        Me.objSection.CircularXS.Confined = True
                        Me.objSection.CircularXS.UnconfinedDiameter = Val(frm.txt1.Text)
                        Me.objSection.CircularXS.ConfinedDiameter = Val(frm.txt2.Text)
                    End If
                Case 1
                    Me.objSection.SectionType = 2
                    If Not frm.chkCoreConfinement.Checked Then
                        Me.objSection.RectangularXS.Confined = False
                        Me.objSection.RectangularXS.UnconfinedWidth = Val(frm.txt1.Text)
                        Me.objSection.RectangularXS.UnconfinedDepth = Val(frm.txt2.Text)
                    Else
                        Me.objSection.RectangularXS.Confined = True
                        Me.objSection.RectangularXS.UnconfinedWidth = Val(frm.txt1.Text)
                        Me.objSection.RectangularXS.UnconfinedDepth = Val(frm.txt2.Text)
                        Me.objSection.RectangularXS.ConfinedWidth = Val(frm.txt3.Text)
                        Me.objSection.RectangularXS.ConfinedDepth = Val(frm.txt4.Text)
                    End If
            End Select

        End If
        ' The summary labels describe only materials, so no UpdateSummaryInfo call is made here;
        ' the section tab is shown even after Cancel.
        Me.tabMain.SelectTab(Me.tabpageSectionSummary)
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Draws the section outline, bars and FRP from the current objects on every repaint, so edits
    ''' appear on the next refresh.
    ''' </summary>
    Private Sub panelRebarCrossSection_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelCrossSection.Paint
        Me.objSection.DrawCrossSection(Me.objSection, Me.objReinforcement.Rebar, Me.objEBFRP.EBFRP, Me.panelCrossSection, e)
    End Sub

    ''' <summary>
    ''' Rebuilds all three discretizations from the current section, rebar and FRP, then lists them
    ''' as tab-separated columns with one decimal. The Define calls come first so the arrays read
    ''' afterwards reflect the current inputs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.objMPhi.DefineSectionLayers(Me.objSection)
        Me.objMPhi.DefineRebarLayers(Me.objReinforcement.Rebar)
        Me.objMPhi.DefineFRPLayers(Me.objEBFRP.EBFRP)
        Dim sd(,) As Double = Nothing
        Dim rd(,) As Double = Nothing
        Dim ff(,) As Double = Nothing
        Dim msg As String
        sd = Me.objMPhi.SectionDiscretization
        rd = Me.objMPhi.RebarDiscretization
        ff = Me.objMPhi.FRPDiscretization
        msg = ""
        msg &= "RCBlast Moment-Curvature Section discretization" & vbCrLf
        msg &= "di" & vbTab & "w_unconf" & vbTab & "w_conf" & vbCrLf
        ' Each row of a discretization array is one layer; column 0 holds di and the remaining
        ' columns hold the widths or areas named in the header line.
        For i = 0 To sd.GetLength(0) - 1
            msg &= sd(i, 0).ToString("n1") & vbTab & sd(i, 1).ToString("n1") & vbTab & sd(i, 2).ToString("n1") & vbCrLf
        Next
        msg &= vbCrLf & "Reinforcing steel discretization" & vbCrLf
        msg &= "di" & vbTab & "Ai" & vbCrLf
        For i = 0 To rd.GetLength(0) - 1
            msg &= rd(i, 0).ToString("n1") & vbTab & rd(i, 1).ToString("n1") & vbCrLf
        Next
        msg &= vbCrLf & "FRP discretization" & vbCrLf
        msg &= "di" & vbTab & "AFRPi" & vbCrLf
        For i = 0 To ff.GetLength(0) - 1
            msg &= ff(i, 0).ToString("n1") & vbTab & ff(i, 1).ToString("n1") & vbCrLf
        Next
        Me.txtMPhi.Text = msg

        'Force the panel to be redrawn
        Me.panelCrossSection.Refresh()
        ' Refresh repaints at once; panelIdealization_Paint redefines the section layers itself.
        Me.panelIdealization.Refresh()
    End Sub

    ''' <summary>
    ''' Redefines the section layers on every repaint, so the idealization follows objSection even
    ''' if no discretization has been listed yet; rebar and FRP are passed as they are rather than
    ''' as discretized arrays.
    ''' </summary>
    Private Sub panelIdealization_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelIdealization.Paint
        Me.objMPhi.DefineSectionLayers(Me.objSection)
        Dim sd(,) As Double = Me.objMPhi.SectionDiscretization
        Me.objSection.DrawMPhiApproximation(Me.objSection, sd, Me.objReinforcement.Rebar, Me.objEBFRP.EBFRP, Me.panelIdealization, e)
    End Sub

    ''' <summary>
    ''' On OK the rebar and externally bonded FRP layouts are replaced by the editor's results; the
    ''' section is handed to the editor but is not written back here.
    ''' </summary>
    Private Sub FlexuralReinforcementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlexuralReinforcementToolStripMenuItem.Click
        Dim frm As New frmFlexuralReinforcement(Me.objReinforcement, Me.objEBFRP, Me.objSection)
        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.objReinforcement.Rebar = frm.getRebars()
            Me.objEBFRP.EBFRP = frm.getFRP()
        End If
        Me.tabMain.SelectTab(Me.tabpageSectionSummary)
        frm = Nothing
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Evaluates the unconfined concrete stress-strain table at the value typed in TextBox1 and
        ' shows the result in MPa.
        MsgBox("Concrete Stress @: " & Val(TextBox1.Text) & vbCrLf & Me.objMPhi.ConcreteStress(Val(TextBox1.Text), Me.objMaterialProperties.UnconfinedConcrete.ssConcrete) & " MPa")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Both tension and compression steel tables are passed, so SteelStress receives either
        ' curve for the same input value.
        MsgBox("Steel Stress @: " & Val(TextBox1.Text) & vbCrLf & Me.objMPhi.SteelStress(Val(TextBox1.Text), Me.objMaterialProperties.TensionSteel.ssSteel, Me.objMaterialProperties.CompressionSteel.ssSteel) & " MPa")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MsgBox("FRP Stress @: " & Val(TextBox1.Text) & vbCrLf & Me.objMPhi.FRPStress(Val(TextBox1.Text), Me.objMaterialProperties.FRP.ssFRP) & " MPa")
    End Sub

    ''' <summary>
    ''' Runs a single calcMPhi evaluation using txte1, txte2 and axial load txtP, after rebuilding
    ''' all layers in the same order as Button1_Click.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'First make sure all sections are discretized
        Me.objMPhi.DefineSectionLayers(Me.objSection)
        'Then define the rebar discretization
        Me.objMPhi.DefineRebarLayers(Me.objReinforcement.Rebar)
        'Finally define the FRP layers
        Me.objMPhi.DefineFRPLayers(Me.objEBFRP.EBFRP)
        Dim msg As String
        ' The constants 500 and 10 and the two trailing zeros are passed as given; the result x
        ' holds five values in order, labelled in the message as top strain, bottom strain,
        ' moment, curvature and force sum.
        Dim x() As Double = Me.objMPhi.calcMPhi(Val(Me.txte1.Text), Val(Me.txte2.Text), Val(Me.txtP.Text), 500.0#, 10.0#, Me.objMaterialProperties, Me.objMPhi.SectionDiscretization, Me.objMPhi.RebarDiscretization, Me.objMPhi.FRPDiscretization, 0.0#, 0.0#)

        'Now build the return message
        msg = "εtop:=" & x(0) & vbCrLf & _
                "εbtm:=" & x(1) & vbCrLf & _
                "M:=" & x(2) & vbCrLf & _
                "φ:=" & x(3) & vbCrLf & _
                "ΣF:=" & x(4)
        MsgBox(msg)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'add the initial analysis
        MsgBox("Continuing with the moment-curvature analysis will clear hinge properties? Continue? FINISH THIS FEATURE")

        ' Clearing first means earlier multi-load results are discarded and the list ends up
        ' holding just the single hinge added below.
        Me.objHingeArray.Clear()
        ' The object created here is replaced by the one MPhiAnalysis returns, and hp is then
        ' reused as the loop variable.
        Dim hp As New clsHingeProperty
        hp = Me.objMPhi.MPhiAnalysis(Me.objSection, Me.objMaterialProperties, Me.objReinforcement.Rebar, Me.objEBFRP.EBFRP, Val(Me.txtP.Text), Val(Me.txtArchThrust.Text), Val(Me.txtArchEccentricity.Text), 0.0#, 0.0#)
        Me.objHingeArray.Add(hp)

        'The hinge length is not included as a variable in the moment-curvature anlsyis
        ' which returns a hinge property. So to get the hinge moment-rotation we need
        ' to add and set the plastic hinge length parameter in the Hinge Proeprty Array
        For Each hp In Me.objHingeArray
            ' Lpl is applied to every hinge in the list, so all curves use the current txtLpl
            ' value.
            hp.Lpl = Val(Me.txtLpl.Text)
        Next hp

        'Now plot all of the moment-rotation curves in the hinge property array
        Me.gphMPhi.GraphPane.CurveList.Clear()
        ' Curves are cleared and then added in list order, one per hinge, which lets the
        ' context-menu builder match curve index i to list item i.
        For Each hp In Me.objHingeArray
            ' The 3 and 2 passed here are the same MPhi_Global positions that the copy handler
            ' writes out as φ and M; each curve is labelled with its hinge's axial load.
            plotData(gphMPhi, hp.MPhi_Global, "Axial load, P=" & hp.P, 3, 2, False, True, 0.0F)
        Next
    End Sub

    ''' <summary>
    ''' The confined models use the confined strength f'co + k1·fle, scaled by DIF, inside the same
    ''' modulus formulas as unconfined concrete. Example: f'co 25, k1 5.5 and fle 2 give 25 + 11 =
    ''' 36; with DIF 1, √36 = 6, so NSC Ec = 27000 and HSC Ec = 26820.
    ''' </summary>
    Private Sub ConfinedConcreteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfinedConcreteToolStripMenuItem.Click
        Dim frm As New frmConfinedConcreteSS(Me.objMaterialProperties)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Find out what concrete model was selected
            Select Case frm.cboType.SelectedItem
                Case "NSC - Saatcioglu"
                    Me.objMaterialProperties.ConfinedConcrete.concrete_type = 1
                    Me.objMaterialProperties.ConfinedConcrete.Ec = 4500 * Math.Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text)))
                    Me.objMaterialProperties.ConfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (4500 * Math.Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))))
                Case "HSC - Saatcioglu"
                    Me.objMaterialProperties.ConfinedConcrete.concrete_type = 2
                    Me.objMaterialProperties.ConfinedConcrete.Ec = 3320 * Math.Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))) + 6900
                    Me.objMaterialProperties.ConfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (3320 * Math.Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))) + 6900)
                    'Added enhanced yield strength and plastic strain to include the effects of yeilding past fyt at e85
                    Me.objMaterialProperties.ConfinedConcrete.fyt = Val(frm.txtfyt.Text)
                    ' fyt and k2 are written only for the HSC choice, so the other choices keep
                    ' earlier values.
                    Me.objMaterialProperties.ConfinedConcrete.k2 = Val(frm.txtk2.Text)
                Case "Custom"
                    Me.objMaterialProperties.ConfinedConcrete.concrete_type = 3
            End Select
            ' Unlike the other editors, this one receives the whole materials object; all fields
            ' below are copied for every model, Custom included.
            Me.objMaterialProperties.ConfinedConcrete.ssConcrete = frm.getConcreteSS
            Me.objMaterialProperties.ConfinedConcrete.ConcreteDensity = Val(frm.txtConcreteDensity.Text)
            Me.objMaterialProperties.ConfinedConcrete.Fco = Val(frm.txtFco.Text)
            Me.objMaterialProperties.ConfinedConcrete.eo = Val(frm.txteo.Text)
            Me.objMaterialProperties.ConfinedConcrete.e85 = Val(frm.txte85.Text)

            Me.objMaterialProperties.ConfinedConcrete.confinedDIF_Fc = Val(frm.txtDIF.Text)
            Me.objMaterialProperties.ConfinedConcrete.k1 = Val(frm.txtk1.Text)
            Me.objMaterialProperties.ConfinedConcrete.p = Val(frm.txtp.Text)
            Me.objMaterialProperties.ConfinedConcrete.fle = Val(frm.txtfle.Text)
            Me.objMaterialProperties.ConfinedConcrete.Ft = Val(frm.txtFt.Text)

            Me.objMaterialProperties.ConfinedConcrete.confinedDIF_ft = Val(frm.txtDIF_ft.Text)
        End If
        Me.UpdateSummaryInfo()
        Me.tabMain.SelectTab(Me.tabpageMaterialSummary)
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Runs MPhiAnalyses over MinAxialLoad to MaxAxialLoad in NumAxialLoadIncrements steps, all
    ''' taken from objMPhi as set by the Leave handlers, and hands it objHingeArray so the results
    ''' are read back from that list. deltaP is the step size, for example (1000 − 0)/10 = 100.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Continue with moment-curvature analysis
        Dim deltaP As Double
        Dim hp As clsHingeProperty

        'find delta P
        deltaP = (Me.objMPhi.MaxAxialLoad - Me.objMPhi.MinAxialLoad) / Me.objMPhi.NumAxialLoadIncrements

        'Construct array of axial loads and run M-Phi analysis for each
        Me.objMPhi.MPhiAnalyses(Me.objSection, Me.objMaterialProperties, Me.objReinforcement.Rebar, Me.objEBFRP.EBFRP, Me.objMPhi.MinAxialLoad, Me.objMPhi.MaxAxialLoad, Me.objMPhi.NumAxialLoadIncrements, Me.objHingeArray)

        'The hinge length is not included as a variable in the moment-curvature anlsyis
        ' which returns a hinge property. So to get the hinge moment-rotation we need
        ' to add and set the plastic hinge length parameter in the Hinge Proeprty Array
        For Each hp In Me.objHingeArray
            ' Every entry now in the list receives the same length.
            hp.Lpl = Val(Me.txtLpl.Text)
        Next hp

        'Now plot all of the moment-rotation curves in the hinge property array
        Me.gphMPhi.GraphPane.CurveList.Clear()
        For Each hp In Me.objHingeArray
            plotData(gphMPhi, hp.MPhi_Global, "Axial load, P=" & hp.P, 3, 2, False, True, 0.0F)
        Next
    End Sub

    Private Sub txtLpl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLpl.KeyPress
        ' Each key press is passed to PositiveNumericCharactersOnly before it reaches the box.
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click


    End Sub

    ''' <summary>
    ''' Each Leave handler writes its setting into objMPhi only when the box loses focus; text
    ''' without a leading number becomes 0.
    ''' </summary>
    Private Sub txtEndAxialLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEndAxialLoad.Leave
        Me.objMPhi.MaxAxialLoad = Val(Me.txtEndAxialLoad.Text)
    End Sub

    Private Sub txtInitialAxialLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInitialAxialLoad.Leave
        Me.objMPhi.MinAxialLoad = Val(Me.txtInitialAxialLoad.Text)
    End Sub

    Private Sub txtLpl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLpl.Leave
        Me.objMPhi.PlasticHingeLength = Val(Me.txtLpl.Text)
    End Sub

    Private Sub txtNumAxialIncrements_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumAxialIncrements.Leave
        Me.objMPhi.NumAxialLoadIncrements = Val(Me.txtNumAxialIncrements.Text)
    End Sub

    ''' <summary>
    ''' Fills the setting boxes from objMPhi, the reverse of the Leave handlers, and replots any
    ''' hinges already in objHingeArray, so results from an earlier opening of the form reappear.
    ''' </summary>
    Private Sub frmMPhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.UpdateSummaryInfo()
        ' Numeric values are assigned to Text through implicit conversion to String.
        Me.txtNumAxialIncrements.Text = Me.objMPhi.NumAxialLoadIncrements
        Me.txtLpl.Text = Me.objMPhi.PlasticHingeLength
        Me.txtInitialAxialLoad.Text = Me.objMPhi.MinAxialLoad
        Me.txtEndAxialLoad.Text = Me.objMPhi.MaxAxialLoad


        'Now plot all of the moment-rotation curves in the hinge property array
        Me.gphMPhi.GraphPane.CurveList.Clear()
        For Each hp As clsHingeProperty In Me.objHingeArray
            plotData(gphMPhi, hp.MPhi_Global, "Axial load, P=" & hp.P, 3, 2, False, True, 0.0F)
        Next
    End Sub

    ''' <summary>
    ''' Adds a "Copy data" submenu with one entry per plotted curve, each tagged with the matching
    ''' hinge's keyP, then inserts a separator and renames ZedGraph's image copy item.
    ''' </summary>
    Private Sub MyContextMenuBuilder2(ByVal control As ZedGraph.ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles gphMPhi.ContextMenuBuilder
        'Add new option to copy the plot data to the clipboard
        If control.GraphPane.CurveList.Count > 0 Then

            'Create first copy data to clipboard as csv data
            Dim item As New ToolStripMenuItem
            item.Name = "copy_CSV_data"
            item.Tag = control.Name.ToString
            item.Text = "Copy data"

            'Loop through all of the pl;otted curves and add to the direct to clipboard as csv drop down
            For i = 0 To control.GraphPane.CurveList.Count - 1
                Dim ct As New System.Windows.Forms.ToolStripMenuItem
                ct.Text = Me.objHingeArray.Item(i).keyP
                ct.Tag = Me.objHingeArray.Item(i).keyP
                ' All entries share one handler, which finds the hinge by the clicked entry's Tag.
                AddHandler ct.Click, AddressOf CopyPlotDataToClipboardAsCSVFromContextMenu
                item.DropDownItems.Add(ct)
            Next
            'Insert into parents context menu
            menuStrip.Items.Insert(0, item)
        End If

        'Add  a seperator
        Dim newSP As New ToolStripSeparator
        newSP.Name = "Line1"
        newSP.Tag = "Line1"
        newSP.Text = "Line1"
        ' Index 2 places the separator after "Copy data" and the first default item when curves
        ' exist; with no curves it lands after the first two default items.
        menuStrip.Items.Insert(2, newSP)
        ' ZedGraph's default context menu keys its copy item "copy".
        menuStrip.Items.Item("copy").Text = "Copy image"
    End Sub

    ''' <summary>
    ''' Writes the clicked entry's curve as tab-separated lines, so a paste into a spreadsheet
    ''' splits the columns: curvature, moment, top strain and bottom strain, taken from MPhi_Global
    ''' positions 3, 2, 0 and 1.
    ''' </summary>
    Private Sub CopyPlotDataToClipboardAsCSVFromContextMenu(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Create the output buffer and add header
        Dim output As New System.Text.StringBuilder

        'Copy CSV data from MPhi curves
        output.AppendLine("φ (1/m)" & vbTab & "M (Nm)" & vbTab & "εtop" & vbTab & "εbtm")
        '
        ' Search throught the list of hinge properties until curve with the selected given hinge P value is
        ' indentified. Then dump that array to the clipboard giving the user the ability to paste the column
        ' data in excel etc .
        '
        For Each hpt As clsHingeProperty In Me.objHingeArray
            ' sender.tag is late-bound and compared with keyP; only the first matching hinge is
            ' written, and if none matches, only the header reaches the clipboard.
            If hpt.keyP = sender.tag Then
                For i = 0 To hpt.MPhi_Global.Count - 1
                    output = output.AppendLine(hpt.MPhi_Global(i)(3) & vbTab & hpt.MPhi_Global(i)(2) & vbTab & hpt.MPhi_Global(i)(0) & vbTab & hpt.MPhi_Global(i)(1))
                Next
                Exit For
            End If
        Next

        'Copy to clipboard
        My.Computer.Clipboard.SetText(output.ToString)
    End Sub

End Class
