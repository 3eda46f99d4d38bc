''' <summary>
''' Shared by frmTensionSteelSS and frmCompressionSteelSS, whose controls have the same names; the
''' number check of a table cell, the error box and the dirty flag serve frmConfinedConcreteSS too.
''' </summary>
Module modSteelSS
    ''' <summary>Sets the dialog's is_Dirty when a box, list or table in ctrl changes.</summary>
    Public Sub AddDirtyEvent(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then AddHandler c.TextChanged, AddressOf SetIsDirty
            If TypeOf c Is DataGridView Then AddHandler DirectCast(c, DataGridView).CellValueChanged, AddressOf SetIsDirty
            If c.Controls.Count > 0 Then AddDirtyEvent(c)
        Next
    End Sub
    Private Sub SetIsDirty(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dialog As Object = DirectCast(sender, Control).FindForm()
        dialog.is_Dirty = True
    End Sub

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
        Return ShowInputErrors(Flag, ErrorMessage)
    End Function

    ''' <summary>Shows the input errors collected by a dialog's check; returns whether there were none.</summary>
    Public Function ShowInputErrors(ByVal Flag As Boolean, ByVal ErrorMessage As String) As Boolean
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
