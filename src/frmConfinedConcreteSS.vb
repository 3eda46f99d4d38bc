Partial Public Class frmConfinedConcreteSS
    Public is_Dirty As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OK_Button has no DialogResult of its own, so invalid input keeps the dialog open.
        If CheckValues() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Function CheckValues() As Boolean
        Dim Flag As Boolean = True
        Dim ErrorMessage As String = ""
        If cboType.SelectedIndex = -1 Then
            ErrorMessage = ErrorMessage & "Please defined a stress-strain relationship." & vbCrLf
            Flag = False
        End If

        If cboType.SelectedIndex = 0 Or cboType.SelectedIndex = 1 Then
            Dim boxes As New List(Of Control)({txtConcreteDensity})
            boxes.AddRange(pnlModel.Controls.Cast(Of Control))
            For Each ctrls As Control In boxes
                ' k2 and fyt enter the HSC model only.
                If cboType.SelectedIndex = 0 And (ctrls Is txtk2 Or ctrls Is txtfyt) Then Continue For
                ' Val gives 0 for empty or non-numeric text, so such entries are rejected too.
                If TypeOf ctrls Is TextBox AndAlso Val(ctrls.Text) <= 0 Then
                    ErrorMessage = ErrorMessage & ctrls.Tag & " must be greater than zero." & vbCrLf
                    Flag = False
                End If
            Next
        End If

        If cboType.SelectedIndex = 2 Then
            If Val(txtConcreteDensity.Text) <= 0 Then
                ErrorMessage = ErrorMessage & txtConcreteDensity.Tag & " must be greater than zero." & vbCrLf
                Flag = False
            End If
            ' GetUpperBound(0) equals the number of entered points (one spare row).
            If getConcreteSS().GetUpperBound(0) <= 1 Then
                ErrorMessage = ErrorMessage & "At least 2 points must define the custom stress-strain curve." & vbCrLf
                Flag = False
            End If
        End If

        Return ShowInputErrors(Flag, ErrorMessage)
    End Function

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        pnlModel.Visible = cboType.SelectedIndex <> 2
        grdCustomConcSS.Visible = cboType.SelectedIndex = 2
        ' k2 and fyt enter the HSC model only.
        lblk2.Visible = cboType.SelectedIndex = 1
        txtk2.Visible = cboType.SelectedIndex = 1
        lblfyt.Visible = cboType.SelectedIndex = 1
        txtfyt.Visible = cboType.SelectedIndex = 1
        Replot()
    End Sub

    ''' <summary>
    ''' Confined concrete after Saatcioglu and Razvi, "Strength and ductility of confined concrete",
    ''' J. Struct. Eng. 118(6), 1992 (NSC), and Razvi and Saatcioglu, "Confinement model for
    ''' high-strength concrete", J. Struct. Eng. 125(3), 1999 (HSC). Same layout as
    ''' frmUnconfinedConcreteSS.getConcreteSS: compression positive, row 0 the tension point,
    ''' rows 1 to 11 the rising branch up to (e1, f'cc), row 12 (e85, 0.85f'cc), rows 13 and 14 the
    ''' 0.2f'cc residual, row 15 spare.
    ''' </summary>
    Public Function getConcreteSS() As Double(,)
        ' With no type selected, this two-row zero array is returned.
        Dim ConcreteSS(1, 2) As Double

        Select Case cboType.SelectedItem
            Case "NSC - Saatcioglu", "HSC - Saatcioglu"
                ReDim ConcreteSS(15, 2)
                Dim HSC As Boolean = cboType.SelectedIndex = 1
                Dim Fco As Double = Val(txtFco.Text)
                Dim k1fle As Double = Val(txtk1.Text) * Val(txtfle.Text)
                ' f'cc = f'co + k1 fle, scaled by the DIF; K = k1 fle / f'co.
                Dim Fcc As Double = Val(txtDIF.Text) * (Fco + k1fle)
                Dim K As Double = k1fle / Fco
                ' HSC: k3 = 40 / f'co <= 1 lowers the strain gains; it is 1 for NSC.
                Dim k3 As Double = 1
                If HSC Then k3 = Math.Min(1, 40 / Fco)
                ' Strain at peak stress, e1 = eo (1 + 5 k3 K).
                Dim e1 As Double = Val(txteo.Text) * (1 + 5 * k3 * K)
                ' Strain at 0.85f'cc on the descending branch, e85 = 260 k3 p e1 [1 + 0.5 k2 (k4 - 1)] + e085
                ' with k4 = fyt / 500 >= 1 (HSC); NSC has neither factor.
                Dim e85 As Double = 260 * k3 * Val(txtp.Text) * e1 + Val(txte85.Text)
                If HSC Then e85 = 260 * k3 * Val(txtp.Text) * e1 * (1 + 0.5 * Val(txtk2.Text) * (Math.Max(1, Val(txtfyt.Text) / 500) - 1)) + Val(txte85.Text)
                ' Ec as the callers store it: 4500 sqrt(f'cc) for NSC, 3320 sqrt(f'cc) + 6900 for HSC.
                Dim Ec As Double = 4500 * Math.Sqrt(Fcc)
                If HSC Then Ec = 3320 * Math.Sqrt(Fcc) + 6900

                ' Truncated line at the onset of cracking
                ConcreteSS(0, 0) = -Val(txtDIF_ft.Text) * Val(txtFt.Text) / Ec
                ConcreteSS(0, 1) = -Val(txtDIF_ft.Text) * Val(txtFt.Text)

                ' NSC: fc = f'cc [2x - x^2]^(1 / (1 + 2K)); HSC: fc = f'cc x r / (r - 1 + x^r) with
                ' r = Ec / (Ec - f'cc / e1), HSC with the unconfined concrete's Ec = 3320 sqrt(f'co) + 6900;
                ' x = strain / e1.
                Dim Eco As Double = Ec
                If HSC Then Eco = 3320 * Math.Sqrt(Fco) + 6900
                Dim r As Double = Eco / (Eco - Fcc / e1)
                For ii As Int32 = 0 To 10
                    Dim x As Double = 0.1 * ii
                    ConcreteSS(ii + 1, 0) = x * e1
                    If HSC Then
                        ConcreteSS(ii + 1, 1) = Fcc * x * r / (r - 1 + x ^ r)
                    Else
                        ConcreteSS(ii + 1, 1) = Fcc * (2 * x - x ^ 2) ^ (1 / (1 + 2 * K))
                    End If
                Next
                ' Straight descending line through (e1, f'cc) and (e85, 0.85f'cc) down to 0.2f'cc,
                ' then the 0.2f'cc residual out to ten times that distance.
                ConcreteSS(12, 0) = e85
                ConcreteSS(12, 1) = 0.85 * Fcc
                ConcreteSS(13, 0) = 16 / 3 * (e85 - e1) + e1
                ConcreteSS(13, 1) = 0.2 * Fcc
                ConcreteSS(14, 0) = 160 / 3 * (e85 - e1) + e1
                ConcreteSS(14, 1) = 0.2 * Fcc

            Case "Custom"
                ' Rows.Count includes the new-row placeholder, so one spare zero row stays at the end.
                ReDim ConcreteSS(grdCustomConcSS.Rows.Count - 1, 2)
                For ii As Int32 = 0 To grdCustomConcSS.RowCount - 2
                    ' The indexer is (column, row). An empty cell reads as 0.
                    ConcreteSS(ii, 0) = grdCustomConcSS(0, ii).Value
                    ConcreteSS(ii, 1) = grdCustomConcSS(1, ii).Value
                Next
        End Select
        Return ConcreteSS
    End Function

    Public Sub New(ByRef materials As clsMaterials)
        InitializeComponent()
        initializeGraph(Me.gphConcSS, "Strain", "Stress", "Confined Concrete Stress-Strain Curve")
        LoadData(materials)
        Replot()
    End Sub

    Private Sub LoadData(ByRef materials As clsMaterials)
        Dim uc As clsMaterials.clsUnconfinedConcreteProperties = materials.UnconfinedConcrete
        Dim cc As clsMaterials.clsConfinedConcreteProperties = materials.ConfinedConcrete
        If cc.concrete_type = 0 Then
            ' No confined model yet: start from the unconfined concrete, the same material.
            If uc.concrete_type > 0 Then txtConcreteDensity.Text = uc.ConcreteDensity
            If uc.concrete_type = 1 Or uc.concrete_type = 2 Then
                txtFco.Text = uc.Fc
                txteo.Text = uc.eo
                txte85.Text = uc.e85
                txtDIF.Text = uc.unconfinedDIF_fc
                txtFt.Text = uc.Ft
                txtDIF_ft.Text = uc.unconfinedDIF_ft
                cboType.SelectedIndex = uc.concrete_type - 1
            End If
        Else
            txtConcreteDensity.Text = cc.ConcreteDensity
            txtFco.Text = cc.Fco
            txteo.Text = cc.eo
            txte85.Text = cc.e85
            txtDIF.Text = cc.confinedDIF_Fc
            txtFt.Text = cc.Ft
            txtDIF_ft.Text = cc.confinedDIF_ft
            txtk1.Text = cc.k1
            txtp.Text = cc.p
            txtfle.Text = cc.fle
            ' The callers store k2 and fyt for the HSC model only.
            If cc.k2 > 0 Then txtk2.Text = cc.k2
            If cc.fyt > 0 Then txtfyt.Text = cc.fyt
            ' The spare last row of a custom table is not loaded.
            If cc.concrete_type = 3 Then LoadDGVDataFrom2DArray(grdCustomConcSS, cc.ssConcrete, cc.ssConcrete.GetUpperBound(0), 2)
            cboType.SelectedIndex = cc.concrete_type - 1
        End If
    End Sub

    Private Sub Replot()
        Dim ConcreteSS(,) As Double = getConcreteSS()
        plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConcreteDensity.Leave, txtFco.Leave, txtDIF.Leave, txteo.Leave, txte85.Leave, txtFt.Leave, txtDIF_ft.Leave, txtfle.Leave, txtk1.Leave, txtp.Leave, txtk2.Leave, txtfyt.Leave
        If PositiveNumbersOnly(sender, e, sender.Tag) Then Replot()
    End Sub

    Private Sub grdCustomConcSS_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomConcSS.CellEndEdit, grdCustomConcSS.RowsRemoved
        Replot()
    End Sub

    Private Sub grdCustomConcSS_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdCustomConcSS.CellValidating
        NumberCellValidating(grdCustomConcSS, e)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdCustomConcSS)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        PasteNumericDataToDGV(grdCustomConcSS, False)
        Replot()
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdCustomConcSS)
        Replot()
    End Sub

    Private Sub frmConfinedConcreteSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooked after the constructor has filled the controls, so loading does not set is_Dirty.
        AddDirtyEvent(Me)
    End Sub
End Class
