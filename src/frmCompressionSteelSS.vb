Partial Public Class frmCompressionSteelSS
    Public is_Dirty As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OK_Button has no DialogResult of its own, so invalid input keeps the dialog open.
        Dim ey As Double = Val(txtDIFYield.Text) * Val(txtYieldStrength.Text) / Val(txtModulus.Text)
        If CheckSteelValues(cboType, gpbSteelProperties, grdCustomSteelSS, ey, Val(txtHardeningStrain.Text), Val(txtUltimateStrain.Text)) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same layout as frmTensionSteelSS.getSteelSS: the origin first, a spare zero row last.
    ''' </summary>
    Public Function getSteelSS() As Double(,)
        Dim SteelSS(1, 1) As Double
        Select Case cboType.SelectedItem
            Case "No bar buckling", "Bar buckling"
                ' The bare bar follows the tension steel curve, the DIFs applied.
                Dim fy As Double = Val(txtDIFYield.Text) * Val(txtYieldStrength.Text)
                Dim fsh As Double = Val(txtDIFYield.Text) * Val(txtHardeningStrength.Text)
                Dim fu As Double = Val(txtDIFUltimate.Text) * Val(txtUltimateStrength.Text)
                Dim Es As Double = Val(txtModulus.Text)
                Dim esh As Double = Val(txtHardeningStrain.Text)
                Dim eu As Double = Val(txtUltimateStrain.Text)
                Dim ey As Double = fy / Es
                Dim pts As List(Of Double()) = StrainHardeningSteelSS(fy, fsh, fu, Es, esh, eu)
                If cboType.SelectedItem = "Bar buckling" Then
                    ' Dhakal and Maekawa (2002), post-yield buckling of reinforcing bars, driven by
                    ' the slenderness s/db * sqrt(fy/100) with fy (dynamic here) in MPa. At the
                    ' intermediate point ei = ey(55 - 2.3 slenderness), ei >= 7ey, the stress is fi
                    ' = alpha(1.1 - 0.016 slenderness) times the bare-bar stress fl, fi >= 0.2fy;
                    ' alpha is 0.75 + (eu - esh)/(300ey), at most 1 and fu/(1.5fy). Between yield
                    ' and ei the ratio to the bare bar falls linearly from 1 to fi/fl; past ei the
                    ' stress softens with a slope of 0.02Es down to the residual 0.2fy. Example: fy
                    ' 400, fu 600, esh 0.01, eu 0.1, s/db 6 give ei 0.0548, fi 449.1 MPa, 447.6 MPa
                    ' at a strain of 0.046 and the residual reached at a strain of 0.1471.
                    Dim slenderness As Double = Val(txtS.Text) / Val(txtdb.Text) * Math.Sqrt(fy / 100)
                    Dim ei As Double = ey * Math.Max(7, 55 - 2.3 * slenderness)
                    If ei < eu Then
                        Dim alpha As Double = Math.Min(Math.Min(1, 0.75 + (eu - esh) / (300 * ey)), fu / (1.5 * fy))
                        Dim fl As Double = StrainHardeningStress(fsh, fu, ei, esh, eu)
                        If ei <= esh Then fl = fy + (fsh - fy) * (ei - ey) / (esh - ey)
                        Dim fi As Double = Math.Max(0.2 * fy, alpha * (1.1 - 0.016 * slenderness) * fl)
                        Dim er As Double = ei + (fi - 0.2 * fy) / (0.02 * Es)
                        pts.RemoveAll(Function(p) p(0) >= ei)
                        pts.Add(New Double() {ei, fl})
                        For Each p As Double() In pts
                            If p(0) > ey Then p(1) *= 1 - (1 - fi / fl) * (p(0) - ey) / (ei - ey)
                        Next
                        If er > ei Then pts.Add(New Double() {er, 0.2 * fy})
                        If er < eu Then pts.Add(New Double() {eu, 0.2 * fy})
                    End If
                End If
                SteelSS = ToSteelSS(pts)
            Case "Custom"
                SteelSS = CustomSteelSS(grdCustomSteelSS)
        End Select
        Return SteelSS
    End Function

    Private Sub PlotSteelSS()
        Dim SteelSS(,) As Double = getSteelSS()
        plotData(gphSteelSS, SteelSS, "Steel", 0, SteelSS.GetUpperBound(0), 1, True)
    End Sub

    Public Sub New(ByRef steel As clsMaterials.clsCompressionSteelProperties)
        InitializeComponent()
        initializeGraph(gphSteelSS, "Strain", "Stress", "Compression Steel Stress-Strain Curve")
        Select Case steel.steel_type
            Case 3
                cboType.SelectedIndex = 2
                ' The spare last row is not loaded.
                For xx As Int32 = 0 To steel.ssSteel.GetUpperBound(0) - 1
                    grdCustomSteelSS.Rows.Add(steel.ssSteel(xx, 0), steel.ssSteel(xx, 1))
                Next
            Case Else
                ' A new model (type 0) starts from the designer's defaults without bar buckling.
                cboType.SelectedIndex = Math.Max(steel.steel_type - 1, 0)
                If steel.steel_type > 0 Then
                    txtYieldStrength.Text = steel.YieldStrength
                    txtModulus.Text = steel.Modulus
                    txtUltimateStrain.Text = steel.UltimateStrain
                    txtUltimateStrength.Text = steel.UltimateStrength
                    txtHardeningStrain.Text = steel.HardeningStrain
                    txtHardeningStrength.Text = steel.HardeningStrength
                    txtDIFYield.Text = steel.DIFYield
                    txtDIFUltimate.Text = steel.DIFUltimate
                    txtS.Text = steel.s
                    txtdb.Text = steel.db
                End If
        End Select
        PlotSteelSS()
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        Dim custom As Boolean = (cboType.SelectedItem = "Custom")
        For Each c As Control In gpbSteelProperties.Controls
            c.Visible = Not custom
        Next
        grdCustomSteelSS.Visible = custom
        PlotSteelSS()
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYieldStrength.Leave, txtModulus.Leave, txtUltimateStrain.Leave, txtUltimateStrength.Leave, txtHardeningStrain.Leave, txtHardeningStrength.Leave, txtDIFYield.Leave, txtDIFUltimate.Leave, txtS.Leave, txtdb.Leave
        If PositiveNumbersOnly(sender, e, sender.tag) Then PlotSteelSS()
    End Sub

    Private Sub grdCustomSteelSS_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomSteelSS.CellEndEdit, grdCustomSteelSS.RowsRemoved
        PlotSteelSS()
    End Sub

    Private Sub grdCustomSteelSS_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdCustomSteelSS.CellValidating
        NumberCellValidating(grdCustomSteelSS, e)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdCustomSteelSS)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        PasteNumericDataToDGV(grdCustomSteelSS, True)
        PlotSteelSS()
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdCustomSteelSS)
    End Sub

    Private Sub frmCompressionSteelSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooked on Load, after the constructor has filled the controls, so loading stored values
        ' does not set is_Dirty.
        AddDirtyEvent(Me)
    End Sub
End Class
