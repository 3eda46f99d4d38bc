Partial Public Class frmTensionSteelSS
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
    Private Sub AddDirtyEvent(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then AddHandler DirectCast(c, TextBox).TextChanged, AddressOf SetIsDirty
            If TypeOf c Is ComboBox Then AddHandler DirectCast(c, ComboBox).TextChanged, AddressOf SetIsDirty
            If TypeOf c Is DataGridView Then AddHandler DirectCast(c, DataGridView).CellValueChanged, AddressOf SetIsDirty
            If c.Controls.Count > 0 Then AddDirtyEvent(c)
        Next
    End Sub
    Private Sub SetIsDirty(ByVal sender As System.Object, ByVal e As System.EventArgs)
        is_Dirty = True
    End Sub

    ''' <summary>
    ''' Rows are (strain, stress) as positive magnitudes with the dynamic increase factors
    ''' applied. Row 0 is the origin and the last row is a spare zero row, so GetUpperBound(0) is
    ''' the point count that the plotters and the M-φ analysis read.
    ''' </summary>
    Public Function getSteelSS() As Double(,)
        Dim SteelSS(1, 1) As Double
        Select Case cboType.SelectedItem
            Case "Strain Hardening"
                ' DIFYield scales fy and the stress at the end of the plateau, DIFUltimate scales
                ' fu.
                Dim fy As Double = Val(txtDIFYield.Text) * Val(txtYieldStrength.Text)
                Dim fsh As Double = Val(txtDIFYield.Text) * Val(txtHardeningStrength.Text)
                Dim fu As Double = Val(txtDIFUltimate.Text) * Val(txtUltimateStrength.Text)
                SteelSS = ToSteelSS(StrainHardeningSteelSS(fy, fsh, fu, Val(txtModulus.Text), Val(txtHardeningStrain.Text), Val(txtUltimateStrain.Text)))
            Case "Custom"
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

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYieldStrength.Leave, txtModulus.Leave, txtUltimateStrain.Leave, txtUltimateStrength.Leave, txtHardeningStrain.Leave, txtHardeningStrength.Leave, txtDIFYield.Leave, txtDIFUltimate.Leave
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

    Private Sub frmTensionSteelSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooked on Load, after the constructor has filled the controls, so loading stored values
        ' does not set is_Dirty.
        AddDirtyEvent(Me)
    End Sub
End Class

''' <summary>
''' Shared by frmTensionSteelSS and frmCompressionSteelSS, whose controls have the same names; the
''' number check of a table cell serves frmConfinedConcreteSS too.
''' </summary>
Module modSteelSS
    ''' <summary>
    ''' Checks a steel dialog's input and shows what is wrong. ey is the yield strain with the DIF,
    ''' esh and eu the hardening and ultimate strains entered.
    ''' </summary>
    Public Function CheckSteelValues(ByVal cboType As ComboBox, ByVal gpbSteelProperties As GroupBox, ByVal grdCustomSteelSS As DataGridView, ByVal ey As Double, ByVal esh As Double, ByVal eu As Double) As Boolean
        Dim Flag As Boolean = True
        Dim ErrorMessage As String = ""
        If cboType.SelectedIndex = -1 Then
            ErrorMessage = ErrorMessage & "Please define a stress-strain relationship." & vbCrLf
            Flag = False
        ElseIf cboType.SelectedItem <> "Custom" Then
            For Each ctrls As Object In gpbSteelProperties.Controls
                ' Val gives 0 for empty or non-numeric text, so such entries are refused as well.
                If TypeOf ctrls Is TextBox AndAlso Val(ctrls.Text) <= 0 Then
                    ErrorMessage = ErrorMessage & ctrls.Tag & " must be greater than zero." & vbCrLf
                    Flag = False
                End If
            Next
            ' The table's strains must rise: yield strain < esh < eu.
            If Flag And Not (ey < esh And esh < eu) Then
                ErrorMessage = ErrorMessage & "The hardening strain must lie between the yield strain (" & ey.ToString("g3") & ") and the ultimate strain." & vbCrLf
                Flag = False
            End If
        Else
            Dim SteelSS(,) As Double = CustomSteelSS(grdCustomSteelSS)
            ' GetUpperBound(0) is the number of entered points, because of the spare row.
            If SteelSS.GetUpperBound(0) <= 1 Then
                ErrorMessage = ErrorMessage & "At least 2 points must define the custom stress-strain curve." & vbCrLf
                Flag = False
            End If
            For Each v As Double In SteelSS
                If v < 0 Then
                    ErrorMessage = ErrorMessage & "Strains and stresses are entered as positive magnitudes." & vbCrLf
                    Flag = False
                    Exit For
                End If
            Next
        End If
        If Flag = False Then
            MessageBox.Show(ErrorMessage, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' The 13 points of the bare bar from the dynamic stresses: (0, 0), yield at (fy/Es, fy), the
    ''' plateau to (esh, fsh), then the hardening parabola in ten steps to (eu, fu). Example: fy
    ''' 400, fu 600, esh 0.01, eu 0.1 give the yield point (0.002, 400) and 550 MPa at a strain of
    ''' 0.055.
    ''' </summary>
    Public Function StrainHardeningSteelSS(ByVal fy As Double, ByVal fsh As Double, ByVal fu As Double, ByVal Es As Double, ByVal esh As Double, ByVal eu As Double) As List(Of Double())
        Dim pts As New List(Of Double()) From {New Double() {0, 0}, New Double() {fy / Es, fy}}
        For ii As Int32 = 0 To 10
            Dim strain As Double = esh + 0.1 * ii * (eu - esh)
            pts.Add(New Double() {strain, StrainHardeningStress(fsh, fu, strain, esh, eu)})
        Next
        Return pts
    End Function

    ''' <summary>
    ''' The (strain, stress) rows of getSteelSS; the last row stays zero as the spare row.
    ''' </summary>
    Public Function ToSteelSS(ByVal pts As List(Of Double())) As Double(,)
        Dim SteelSS(pts.Count, 1) As Double
        For ii As Int32 = 0 To pts.Count - 1
            SteelSS(ii, 0) = pts(ii)(0)
            SteelSS(ii, 1) = pts(ii)(1)
        Next
        Return SteelSS
    End Function

    Public Function CustomSteelSS(ByVal grdCustomSteelSS As DataGridView) As Double(,)
        ' Rows.Count includes the new-row placeholder, which becomes the spare row.
        Dim SteelSS(grdCustomSteelSS.Rows.Count - 1, 1) As Double
        For ii As Int32 = 0 To grdCustomSteelSS.RowCount - 2
            SteelSS(ii, 0) = Val(grdCustomSteelSS(0, ii).Value)
            SteelSS(ii, 1) = Val(grdCustomSteelSS(1, ii).Value)
        Next
        Return SteelSS
    End Function

    Public Sub NumberCellValidating(ByVal grd As DataGridView, ByVal e As DataGridViewCellValidatingEventArgs)
        grd.Rows(e.RowIndex).ErrorText = ""
        If grd.Rows(e.RowIndex).IsNewRow Then Return
        If Not Double.TryParse(e.FormattedValue.ToString(), New Double) Then
            e.Cancel = True
            grd.Rows(e.RowIndex).ErrorText = "Please enter a number."
        End If
    End Sub
End Module
