' Dialog for editing the tension-steel stress-strain model: either the strain-hardening curve
' built from entered strengths, strains and dynamic increase factors, or a custom table of points.
' The constructor fills the controls from the stored properties and plots. Changing cboType swaps
' the property group for the table, and leaving a box or editing the table replots, always through
' getSteelSS, which callers also read once the dialog closes with OK. OK passes the values to
' CheckSteelValues in modSteelSS and closes only when they pass. is_Dirty is set by handlers
' hooked on Load, so only edits made after construction mark it.
Partial Public Class frmTensionSteelSS
    Public is_Dirty As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Yield strain with the dynamic yield strength, e.g. DIF 1.2, fy 400 and Es 200000 give
        ' 0.0024; CheckSteelValues requires it to lie below the hardening strain.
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
    ''' Rows are (strain, stress) as positive magnitudes with the dynamic increase factors
    ''' applied. Row 0 is the origin and the last row is a spare zero row, so GetUpperBound(0) is
    ''' the point count that the plotters and the M-φ analysis read.
    ''' </summary>
    Public Function getSteelSS() As Double(,)
        ' With no type selected, a 2 by 2 array of zeros is returned, so callers still get an
        ' origin row and a spare row.
        Dim SteelSS(1, 1) As Double
        Select Case cboType.SelectedItem
            Case "Strain Hardening"
                ' DIFYield scales fy and the stress at the end of the plateau, DIFUltimate scales
                ' fu.
                Dim fy As Double = Val(txtDIFYield.Text) * Val(txtYieldStrength.Text)
                Dim fsh As Double = Val(txtDIFYield.Text) * Val(txtHardeningStrength.Text)
                Dim fu As Double = Val(txtDIFUltimate.Text) * Val(txtUltimateStrength.Text)
                ' StrainHardeningSteelSS gives 13 points and ToSteelSS appends the spare zero row,
                ' so the array has 14 rows and GetUpperBound(0) is 13.
                SteelSS = ToSteelSS(StrainHardeningSteelSS(fy, fsh, fu, Val(txtModulus.Text), Val(txtHardeningStrain.Text), Val(txtUltimateStrain.Text)))
            Case "Custom"
                ' One row per entered grid row, plus the spare row that comes from the grid's
                ' new-row placeholder.
                SteelSS = CustomSteelSS(grdCustomSteelSS)
        End Select
        Return SteelSS
    End Function

    Private Sub PlotSteelSS()
        Dim SteelSS(,) As Double = getSteelSS()
        plotData(gphSteelSS, SteelSS, "Steel", 0, SteelSS.GetUpperBound(0), 1, True)
    End Sub

    Public Sub New(ByRef steel As clsMaterials.clsTensionSteelProperties)
        InitializeComponent()
        initializeGraph(gphSteelSS, "Strain", "Stress", "Tension Steel Stress-Strain Curve")
        Select Case steel.steel_type
            Case 2
                ' Index 1 is the Custom entry, so stored type 2 maps to SelectedIndex 1. Setting
                ' it raises SelectedIndexChanged, which shows the grid and plots before any rows
                ' are added.
                cboType.SelectedIndex = 1
                ' The spare last row is not loaded.
                For xx As Int32 = 0 To steel.ssSteel.GetUpperBound(0) - 1
                    grdCustomSteelSS.Rows.Add(steel.ssSteel(xx, 0), steel.ssSteel(xx, 1))
                Next
            Case Else
                ' A new model (type 0) starts from the strain-hardening defaults of the designer.
                cboType.SelectedIndex = 0
                If steel.steel_type = 1 Then
                    txtYieldStrength.Text = steel.YieldStrength
                    txtModulus.Text = steel.Modulus
                    txtUltimateStrain.Text = steel.UltimateStrain
                    txtUltimateStrength.Text = steel.UltimateStrength
                    txtHardeningStrain.Text = steel.HardeningStrain
                    txtHardeningStrength.Text = steel.HardeningStrength
                    txtDIFYield.Text = steel.DIFYield
                    txtDIFUltimate.Text = steel.DIFUltimate
                End If
        End Select
        ' Plots again once the boxes or rows are filled, since the replot in
        ' cboType_SelectedIndexChanged ran before them.
        PlotSteelSS()
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        ' The type is read by its item text here and in getSteelSS, so the list entry must stay
        ' exactly "Custom".
        Dim custom As Boolean = (cboType.SelectedItem = "Custom")
        ' Every control in the group is hidden for Custom, labels included, and the grid takes
        ' their place.
        For Each c As Control In gpbSteelProperties.Controls
            c.Visible = Not custom
        Next
        grdCustomSteelSS.Visible = custom
        PlotSteelSS()
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYieldStrength.Leave, txtModulus.Leave, txtUltimateStrain.Leave, txtUltimateStrength.Leave, txtHardeningStrain.Leave, txtHardeningStrength.Leave, txtDIFYield.Leave, txtDIFUltimate.Leave
        ' Replots only when PositiveNumbersOnly returns True. The box's Tag is the name it is
        ' known by, the same one CheckSteelValues uses in its messages.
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
        ' True, where the overlay dialog passes False to accept negative values; the steel table
        ' holds positive magnitudes only. The plot is refreshed here straight after the paste.
        PasteNumericDataToDGV(grdCustomSteelSS, True)
        PlotSteelSS()
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdCustomSteelSS)
    End Sub

    Private Sub frmTensionSteelSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooked on Load, after the constructor has filled the controls, so loading stored values
        ' does not set is_Dirty.
        AddDirtyEvent(Me)
    End Sub
End Class
