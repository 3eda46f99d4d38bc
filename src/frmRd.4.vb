' Imports System.Math so that Sqrt can be called unqualified. These handlers open modal editors
' for the steel, unconfined and confined concrete, cross section and flexural reinforcement, and
' copy accepted values into objStructure. Each editor handler builds its dialog from the current
' objStructure data and copies the text boxes through Val when the user presses OK. When the
' dialog reports is_Dirty, the handler marks the MPhi, MRot and Rd results stale and calls
' UpdateStatus. It then selects a summary tab and redraws the section panels. The paint handlers
' and the discretization report each rebuild the MPhi layers from the current section before they
' read them.
Imports System.Math

Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

#Region "Menu>Materials|Consrete Tab"
    ''' <summary>
    ''' Runs for both the menu item and the model link label. Val returns 0 for blank or non-numeric
    ''' text, so an empty box stores zero rather than raising an error.
    ''' </summary>
    Private Sub TensionSteelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TensionSteelToolStripMenuItem.Click, lblTensionSteelModel.LinkClicked

        Dim frm As New frmTensionSteelSS(objStructure.Materials.TensionSteel)

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' SelectedItem is compared as text. Only "Strain Hardening" and "Custom" map to codes
            ' 1 and 2, so any other item leaves the earlier steel_type in place.
            Select Case frm.cboType.SelectedItem
                Case Is = "Strain Hardening"
                    objStructure.Materials.TensionSteel.steel_type = 1
                Case Is = "Custom"
                    objStructure.Materials.TensionSteel.steel_type = 2
            End Select

            objStructure.Materials.TensionSteel.ssSteel = frm.getSteelSS()
            objStructure.Materials.TensionSteel.YieldStrength = Val(frm.txtYieldStrength.Text)
            objStructure.Materials.TensionSteel.Modulus = Val(frm.txtModulus.Text)
            objStructure.Materials.TensionSteel.UltimateStrain = Val(frm.txtUltimateStrain.Text)
            objStructure.Materials.TensionSteel.UltimateStrength = Val(frm.txtUltimateStrength.Text)
            objStructure.Materials.TensionSteel.HardeningStrain = Val(frm.txtHardeningStrain.Text)
            objStructure.Materials.TensionSteel.HardeningStrength = Val(frm.txtHardeningStrength.Text)
            objStructure.Materials.TensionSteel.DIFYield = Val(frm.txtDIFYield.Text)
            objStructure.Materials.TensionSteel.DIFUltimate = Val(frm.txtDIFUltimate.Text)

            ' Stale flags are raised only when OK was pressed and the dialog itself reports a
            ' change, so accepting an unchanged dialog keeps earlier results valid.
            If frm.is_Dirty Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True

                Me.UpdateStatus()
            End If
        End If

        ' Runs after both OK and Cancel, so the summary always shows the stored values.
        UpdateSummaryInfo()
        tabMain.SelectTab(tabpageMaterialSummary)

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        frm.Dispose()
        frm = Nothing

    End Sub
    Private Sub UnconfinedConcreteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnconfinedConcreteToolStripMenuItem.Click, lblUnconfinedConcreteModel.LinkClicked

        Dim frm As New frmUnconfinedConcreteSS(objStructure.Materials.UnconfinedConcrete)

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case frm.cboType.SelectedItem
                Case Is = "NSC - Hognestad"
                    objStructure.Materials.UnconfinedConcrete.concrete_type = 1
                    ' Ec uses the DIF-scaled strength, 4500 times the square root of DIF times Fc.
                    ' For example, DIF 1.0 and Fc 30 give 4500 × 5.477 ≈ 24650. With Ft 3 and its
                    ' DIF 1.0, et is 3 / 24650 ≈ 1.22e-4.
                    objStructure.Materials.UnconfinedConcrete.Ec = 4500 * Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text))
                    objStructure.Materials.UnconfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (4500 * Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)))
                Case Is = "HSC - Popovics"
                    objStructure.Materials.UnconfinedConcrete.concrete_type = 2
                    ' The HSC modulus adds a constant term. For example, DIF 1.0 and Fc 60 give
                    ' 3320 × 7.746 + 6900 ≈ 32617. The same expression is repeated as the divisor
                    ' for et.
                    objStructure.Materials.UnconfinedConcrete.Ec = 3320 * Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)) + 6900
                    objStructure.Materials.UnconfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (3320 * Sqrt(Val(frm.txtDIF.Text) * Val(frm.txtFc.Text)) + 6900)
                Case Is = "Custom"
                    ' Custom sets only the type code, so Ec and et keep whatever values they held
                    ' before.
                    objStructure.Materials.UnconfinedConcrete.concrete_type = 3
            End Select

            ' The curve and the fields below are stored for every type. Fc is kept unscaled, and
            ' its DIF is stored separately in unconfinedDIF_fc.
            objStructure.Materials.UnconfinedConcrete.ssConcrete = frm.getConcreteSS
            objStructure.Materials.UnconfinedConcrete.ConcreteDensity = Val(frm.txtConcreteDensity.Text)
            objStructure.Materials.UnconfinedConcrete.Fc = Val(frm.txtFc.Text)
            objStructure.Materials.UnconfinedConcrete.eo = Val(frm.txteo.Text)
            objStructure.Materials.UnconfinedConcrete.e85 = Val(frm.txte85.Text)
            objStructure.Materials.UnconfinedConcrete.unconfinedDIF_fc = Val(frm.txtDIF.Text)

            objStructure.Materials.UnconfinedConcrete.Ft = Val(frm.txtFt.Text)
            objStructure.Materials.UnconfinedConcrete.unconfinedDIF_ft = Val(frm.txtDIF_ft.Text)

            If frm.is_Dirty Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True

                Me.UpdateStatus()
            End If
        End If

        UpdateSummaryInfo()
        tabMain.SelectTab(tabpageMaterialSummary)

        frm = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' SelectedIndex 0 is circular and 1 is rectangular, and any other index changes nothing. txt1
    ''' to txt4 mean different dimensions depending on the section type.
    ''' </summary>
    Private Sub CrossSectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrossSectionToolStripMenuItem.Click, btnCrossSection.Click
        Dim frm As New frmXS(objStructure.CrossSection)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            'Define cross section data
            Select Case frm.cboSectionType.SelectedIndex
                Case 0  'Circular Cross Section
                    objStructure.CrossSection.SectionType = clsSection.SectionTypes.CircularXS
                    ' When confinement is off, the confined dimensions are not overwritten; they
                    ' keep their old values, and only the Confined flag turns False.
                    If frm.chkCoreConfinement.Checked = False Then
                        objStructure.CrossSection.CircularXS.Confined = False
                        objStructure.CrossSection.CircularXS.UnconfinedDiameter = Val(frm.txt1.Text)
                    Else
                        objStructure.CrossSection.CircularXS.Confined = True
                        objStructure.CrossSection.CircularXS.UnconfinedDiameter = Val(frm.txt1.Text)
                        objStructure.CrossSection.CircularXS.ConfinedDiameter = Val(frm.txt2.Text)
                    End If
                Case 1  'Rectangular Cross Section
                    objStructure.CrossSection.SectionType = clsSection.SectionTypes.RectangularXS
                    If frm.chkCoreConfinement.Checked = False Then
                        objStructure.CrossSection.RectangularXS.Confined = False
                        objStructure.CrossSection.RectangularXS.UnconfinedWidth = Val(frm.txt1.Text)
                        objStructure.CrossSection.RectangularXS.UnconfinedDepth = Val(frm.txt2.Text)
                    Else
                        objStructure.CrossSection.RectangularXS.Confined = True
                        objStructure.CrossSection.RectangularXS.UnconfinedWidth = Val(frm.txt1.Text)
                        objStructure.CrossSection.RectangularXS.UnconfinedDepth = Val(frm.txt2.Text)
                        objStructure.CrossSection.RectangularXS.ConfinedWidth = Val(frm.txt3.Text)
                        objStructure.CrossSection.RectangularXS.ConfinedDepth = Val(frm.txt4.Text)
                    End If

            End Select

            ' Clearing the rebar list depends only on ClearRebar, not on is_Dirty, and happens
            ' before the stale flags are set.
            If frm.ClearRebar Then objStructure.Rebar.Rebar.Clear()

            If frm.is_Dirty = True Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True

                Me.UpdateStatus()
            End If

        End If

        ' Invalidate queues a repaint, so both Paint handlers below redraw from the updated
        ' section.
        tabMain.SelectTab(tabpageSectionSummary)
        panelCrossSection.Invalidate()
        panelIdealization.Invalidate()

        frm = Nothing

    End Sub

#Region "Menu>Cross Sections|Confinement"
    ''' <summary>
    ''' Draws the section with the current rebar and FRP on every repaint, so the picture always
    ''' follows objStructure.
    ''' </summary>
    Private Sub panelRebarCrossSection_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelCrossSection.Paint

        objStructure.CrossSection.DrawCrossSection(objStructure.CrossSection, objStructure.Rebar.Rebar, objStructure.EBFRP.EBFRP, panelCrossSection, e)

    End Sub
    ''' <summary>
    ''' The section, rebar and FRP layers must be defined, in that order, before the three
    ''' Discretization arrays are read. Otherwise the report would show layers from an earlier
    ''' state.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        objStructure.MPhi.DefineSectionLayers(objStructure.CrossSection)
        objStructure.MPhi.DefineRebarLayers(objStructure.Rebar.Rebar)
        objStructure.MPhi.DefineFRPLayers(objStructure.EBFRP.EBFRP)

        Dim secLayers(,) As Double = objStructure.MPhi.SectionDiscretization
        Dim rebarLayers(,) As Double = objStructure.MPhi.RebarDiscretization
        Dim frpLayers(,) As Double = objStructure.MPhi.FRPDiscretization

        'Print Section report
        Dim outmsg As String = ""
        ' Each row is written with format "n1", which gives one decimal place and group
        ' separators. An empty array produces only its header line.
        outmsg &= "RCBlast Moment-Curvature Section discretization" & vbCrLf
        outmsg &= "di" & vbTab & "w_unconf" & vbTab & "w_conf" & vbCrLf
        For i As Integer = 0 To secLayers.GetLength(0) - 1
            outmsg &= secLayers(i, 0).ToString("n1") & vbTab & secLayers(i, 1).ToString("n1") & vbTab & secLayers(i, 2).ToString("n1") & vbCrLf
        Next

        outmsg &= vbCrLf & "Reinforcing steel discretization" & vbCrLf
        outmsg &= "di" & vbTab & "Ai" & vbCrLf
        For i As Integer = 0 To rebarLayers.GetLength(0) - 1
            outmsg &= rebarLayers(i, 0).ToString("n1") & vbTab & rebarLayers(i, 1).ToString("n1") & vbCrLf
        Next

        outmsg &= vbCrLf & "FRP discretization" & vbCrLf
        outmsg &= "di" & vbTab & "AFRPi" & vbCrLf
        For i As Integer = 0 To frpLayers.GetLength(0) - 1
            outmsg &= frpLayers(i, 0).ToString("n1") & vbTab & frpLayers(i, 1).ToString("n1") & vbCrLf
        Next

        txtMPhi.Text = outmsg

        ' Refresh repaints at once, unlike Invalidate. The idealization paint then redefines the
        ' section layers again.
        panelCrossSection.Refresh()
        panelIdealization.Refresh()


    End Sub
    ''' <summary>
    ''' Redefines the section layers on every paint, which changes the stored MPhi discretization as
    ''' a side effect. Rebar and FRP are passed directly, not as layers.
    ''' </summary>
    Private Sub panelIdealization_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelIdealization.Paint

        objStructure.MPhi.DefineSectionLayers(objStructure.CrossSection)
        Dim secLayers(,) As Double = objStructure.MPhi.SectionDiscretization
        objStructure.CrossSection.DrawMPhiApproximation(objStructure.CrossSection, secLayers, objStructure.Rebar.Rebar, objStructure.EBFRP.EBFRP, panelIdealization, e)

    End Sub

#End Region

    ''' <summary>
    ''' On OK, the rebar and FRP collections are replaced wholesale by the lists the dialog returns.
    ''' </summary>
    Private Sub FlexuralReinforcementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlexuralReinforcementToolStripMenuItem.Click, btnFlexuralReinforcement.Click
        Dim frm As New frmFlexuralReinforcement(objStructure.Rebar, objStructure.EBFRP, objStructure.CrossSection)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Define rebar data
            objStructure.Rebar.Rebar = frm.getRebars()

            'Define FRP data
            objStructure.EBFRP.EBFRP = frm.getFRP()

            If frm.is_Dirty Then
                objStructure.MPhiIsDirty = True
                objStructure.MRotIsDirty = True
                objStructure.RdIsDirty = True

                Me.UpdateStatus()
            End If
        End If

        tabMain.SelectTab(tabpageSectionSummary)
        panelCrossSection.Invalidate()
        panelIdealization.Invalidate()

        frm = Nothing

    End Sub

	''' <summary>
	''' The dialog receives the whole Materials object rather than only the confined concrete.
	''' </summary>
	Private Sub ConfinedConcreteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfinedConcreteToolStripMenuItem.Click, lblConfinedConcreteModel.LinkClicked

		Dim frm As New frmConfinedConcreteSS(objStructure.Materials)

		If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

			Select Case frm.cboType.SelectedItem
				Case Is = "NSC - Saatcioglu"
					objStructure.Materials.ConfinedConcrete.concrete_type = 1
					' Ec uses the confined strength Fco + k1·fle, scaled by DIF. For example, Fco
					' 30, k1 4, fle 1.5 and DIF 1.2 give 1.2 × 36 = 43.2, and 4500 × 6.573 ≈
					' 29577. With Ft 3 and its DIF 1.0, et is ≈ 1.01e-4.
					objStructure.Materials.ConfinedConcrete.Ec = 4500 * Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text)))
					objStructure.Materials.ConfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (4500 * Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))))
				Case Is = "HSC - Saatcioglu"
					objStructure.Materials.ConfinedConcrete.concrete_type = 2
					' Only the HSC branch stores fyt and k2. NSC and Custom leave those fields,
					' and Custom also leaves Ec and et, unchanged.
					objStructure.Materials.ConfinedConcrete.Ec = 3320 * Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))) + 6900
					objStructure.Materials.ConfinedConcrete.et = Val(frm.txtDIF_ft.Text) * Val(frm.txtFt.Text) / (3320 * Sqrt(Val(frm.txtDIF.Text) * (Val(frm.txtFco.Text) + Val(frm.txtk1.Text) * Val(frm.txtfle.Text))) + 6900)
					objStructure.Materials.ConfinedConcrete.fyt = Val(frm.txtfyt.Text)
					objStructure.Materials.ConfinedConcrete.k2 = Val(frm.txtk2.Text)
				Case Is = "Custom"
					objStructure.Materials.ConfinedConcrete.concrete_type = 3
			End Select

			' These fields are stored for every type. Fco is kept unscaled, and the DIF is kept
			' separately in confinedDIF_Fc.
			objStructure.Materials.ConfinedConcrete.ssConcrete = frm.getConcreteSS()
			objStructure.Materials.ConfinedConcrete.ConcreteDensity = Val(frm.txtConcreteDensity.Text)
			objStructure.Materials.ConfinedConcrete.Fco = Val(frm.txtFco.Text)
			objStructure.Materials.ConfinedConcrete.eo = Val(frm.txteo.Text)
			objStructure.Materials.ConfinedConcrete.e85 = Val(frm.txte85.Text)
			objStructure.Materials.ConfinedConcrete.confinedDIF_Fc = Val(frm.txtDIF.Text)
			objStructure.Materials.ConfinedConcrete.k1 = Val(frm.txtk1.Text)
			objStructure.Materials.ConfinedConcrete.p = Val(frm.txtp.Text)
			objStructure.Materials.ConfinedConcrete.fle = Val(frm.txtfle.Text)
			objStructure.Materials.ConfinedConcrete.Ft = Val(frm.txtFt.Text)
			objStructure.Materials.ConfinedConcrete.confinedDIF_ft = Val(frm.txtDIF_ft.Text)

			If frm.is_Dirty Then
				objStructure.MPhiIsDirty = True
				objStructure.MRotIsDirty = True
				objStructure.RdIsDirty = True

				Me.UpdateStatus()
			End If
		End If

		' Like the other material editors, this refreshes the summary even after Cancel.
		UpdateSummaryInfo()
		tabMain.SelectTab(tabpageMaterialSummary)

		frm = Nothing

	End Sub
End Class
