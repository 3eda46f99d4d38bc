' Edits the stress-strain curve of unconfined concrete in a dialog and keeps a plot of that curve
' in step with the inputs. The constructor fills the controls through LoadData. getConcreteSS then
' builds a strain/stress array from the chosen model: Hognestad, Popovics, or a custom grid of
' points. Every edit handler rebuilds that array and passes it to plotData. The selected index of
' cboType decides which controls are visible and which branch getConcreteSS and CheckValues take.
' OK closes the dialog only after CheckValues passes, and is_Dirty records whether any text box,
' combo box or grid cell changed after the form loaded.
Partial Public Class frmUnconfinedConcreteSS
    ''' <summary>
    ''' Set to True by SetIsDirty and never reset in this class; callers can read it after the
    ''' dialog closes to see whether anything was edited.
    ''' </summary>
    Public is_Dirty As Boolean = False

    Protected Overrides Sub OnHelpButtonClicked(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Opens topic id 28 of the compiled help file in the Help folder beside the executable.
        Help.ShowHelp(Me, Application.StartupPath & "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "28")
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' On failed validation the dialog stays open and DialogResult is left unset, so the user
        ' can correct the inputs shown in the error box.
        If CheckValues() = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub AddDirtyEvent(ByVal ctrl As Control)
        ' Walks the control tree recursively so editors nested inside group boxes and panels are
        ' also hooked; ComboBox uses TextChanged and DataGridView uses CellValueChanged.
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = DirectCast(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf c Is ComboBox Then
                Dim txt As ComboBox = DirectCast(c, ComboBox)
                AddHandler txt.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf c Is DataGridView Then
                Dim txt As DataGridView = DirectCast(c, DataGridView)
                AddHandler txt.CellValueChanged, AddressOf SetIsDirty
            End If
            If c.Controls.Count > 0 Then
                AddDirtyEvent(c)
            End If
        Next
    End Sub
    Private Sub SetIsDirty(ByVal sender As System.Object, ByVal e As System.EventArgs)
        is_Dirty = True
    End Sub
    Private Function CheckValues() As Boolean
        Dim Flag As Boolean = True
        Dim ErrorMessage As String = ""
        ' Errors are collected into one message so the user sees every problem in a single box
        ' instead of one at a time.
        If cboType.SelectedIndex = -1 Then
            ErrorMessage = ErrorMessage & "Please defined a stress-strain relationship." & vbCrLf
            Flag = False
        End If

        ' Both analytic models check every TextBox in gpbSteelProperties; Val returns 0 for blank
        ' or non-numeric text, so an empty box fails this test, and each box's Tag supplies the
        ' field name in the message.
        If cboType.SelectedIndex = 0 Or cboType.SelectedIndex = 1 Then
            For Each ctrls As Object In gpbSteelProperties.Controls
                If TypeOf ctrls Is TextBox Then
                    If Val(ctrls.Text) <= 0 Then
                        ErrorMessage = ErrorMessage & ctrls.Tag & " must be greater than or equal to zero." & vbCrLf
                        Flag = False
                    End If
                End If
            Next
        End If

        If cboType.SelectedIndex = 2 Then
            Dim ConcreteSS(,) As Double = getConcreteSS()
            ' For the custom grid the upper bound equals the grid's row count minus one; with the
            ' blank entry row at the end, 2 entered points give 3 rows and an upper bound of 2,
            ' which passes.
            If ConcreteSS.GetUpperBound(0) <= 1 Then
                ErrorMessage = ErrorMessage & "At least 2 points must define the custom stress-strain curve." & vbCrLf
                Flag = False
            End If
        End If

        If Flag = False Then
            MessageBox.Show(ErrorMessage.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return Flag
    End Function

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        ' Custom hides every input and derived label of the analytic models except density and
        ' lbl1, and shows the point grid in their place.
        Select Case cboType.SelectedItem
            Case "NSC - Hognestad"
                txtConcreteDensity.Visible = True
                txtFc.Visible = True
                txteo.Visible = True
                txte85.Visible = True
                txtDIF.Visible = True
                lblDIF.Visible = True
                lblft.Visible = True
                txtFt.Visible = True
                lbl5.Visible = True
                lblDIF_ft.Visible = True
                txtDIF_ft.Visible = True
                lbl8.Visible = True
                lblEc.Visible = True
                lbl6.Visible = True
                lbl9.Visible = True
                lblet.Visible = True
                lbl7.Visible = True
                lblConcreteDensity.Visible = True
                lblFc.Visible = True
                lbleo.Visible = True
                lble85.Visible = True
                lbl1.Visible = True
                lbl2.Visible = True
                lbl3.Visible = True
                lbl4.Visible = True
                grdCustomConcSS.Visible = False

            Case "HSC - Popovics"
                txtConcreteDensity.Visible = True
                txtFc.Visible = True
                txteo.Visible = True
                txte85.Visible = True
                txtDIF.Visible = True
                lblDIF.Visible = True
                lblft.Visible = True
                txtFt.Visible = True
                lbl5.Visible = True
                lblDIF_ft.Visible = True
                txtDIF_ft.Visible = True
                lbl8.Visible = True
                lblEc.Visible = True
                lbl6.Visible = True
                lbl9.Visible = True
                lblet.Visible = True
                lbl7.Visible = True
                lblConcreteDensity.Visible = True
                lblFc.Visible = True
                lbleo.Visible = True
                lble85.Visible = True
                lbl1.Visible = True
                lbl2.Visible = True
                lbl3.Visible = True
                lbl4.Visible = True
                grdCustomConcSS.Visible = False

            Case "Custom"
                txtConcreteDensity.Visible = True
                txtFc.Visible = False
                txteo.Visible = False
                txte85.Visible = False
                txtDIF.Visible = False
                lblDIF.Visible = False
                lblft.Visible = False
                txtFt.Visible = False
                lbl5.Visible = False
                lblDIF_ft.Visible = False
                txtDIF_ft.Visible = False
                lbl8.Visible = False
                lblEc.Visible = False
                lbl6.Visible = False
                lbl9.Visible = False
                lblet.Visible = False
                lbl7.Visible = False
                lblConcreteDensity.Visible = True
                lblFc.Visible = False
                lbleo.Visible = False
                lble85.Visible = False
                lbl1.Visible = True
                lbl2.Visible = False
                lbl3.Visible = False
                lbl4.Visible = False
                grdCustomConcSS.Visible = True
        End Select
        ' The curve is rebuilt and replotted on every model change so the graph always matches the
        ' visible inputs.
        Dim ConcreteSS As Double(,) = getConcreteSS()
        plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
    End Sub

    Public Function getConcreteSS() As Double(,)
        ' Column 0 holds strain and column 1 holds stress; compression is positive and the tension
        ' point is negative.
        Dim ConcreteSS(1, 2) As Double

        Select Case cboType.SelectedItem
            Case "NSC - Hognestad"
                ' Row 0 is the tension point, rows 1 to 11 the rising branch, row 12 the 0.85 peak
                ' point, and rows 13 and 14 the residual plateau.
                ReDim ConcreteSS(15, 2)
                ' Truncated line arises at the onset of cracking
                ConcreteSS(0, 0) = -Val(txtDIF_ft.Text) * Val(txtFt.Text) / (4500 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)))
                ' The tension point lies on a line from the origin with slope Ec =
                ' 4500*sqrt(DIF*fc); for DIF 1, fc 30 and ft 3 this gives Ec of about 24648 and a
                ' strain of about -0.000122.
                ConcreteSS(0, 1) = -Val(txtDIF_ft.Text) * Val(txtFt.Text)

                ' Second order parabola
                Dim ii As Int32
                ' Eleven evenly spaced strains from 0 to eo; the parabola rises from 0 at zero
                ' strain to the peak DIF*fc at strain eo.
                For ii = 0 To 10
                    ConcreteSS(ii + 1, 0) = 0.1 * ii * Val(txteo.Text)
                    ConcreteSS(ii + 1, 1) = Val(txtDIF.Text) * Val(txtFc.Text) * (2 * ConcreteSS(ii + 1, 0) / Val(txteo.Text) - (ConcreteSS(ii + 1, 0) / Val(txteo.Text)) ^ 2)
                Next
                'An extra point is added to the SS curve to show the significant loss of strength
                ConcreteSS(ii + 1, 0) = Val(txte85.Text)
                ' After the For loop ii is 11, so this point and the strain above it go into row
                ' 12, the first row after the parabola.
                ConcreteSS(ii + 1, 1) = Val(txtDIF.Text) * 0.85 * Val(txtFc.Text)
                ' The falling line through the peak at eo and 0.85 of the peak at e85 loses 0.15
                ' of the peak over (e85 - eo); reaching 0.2 of the peak needs a drop of 0.8, which
                ' is 0.8/0.15 = 16/3 of that span.
                ConcreteSS(13, 0) = 16 / 3 * (Val(txte85.Text) - Val(txteo.Text)) + Val(txteo.Text)
                ConcreteSS(13, 1) = 0.2 * Val(txtDIF.Text) * Val(txtFc.Text)
                ' A point ten times further out at the same 0.2 stress extends the curve as a flat
                ' residual plateau.
                ConcreteSS(14, 0) = 160 / 3 * (Val(txte85.Text) - Val(txteo.Text)) + Val(txteo.Text)
                ConcreteSS(14, 1) = 0.2 * Val(txtDIF.Text) * Val(txtFc.Text)

            Case "HSC - Popovics"
                ReDim ConcreteSS(15, 2)
                ' Modulus for the Popovics model; for DIF*fc = 64, sqrt gives 8, so Ec = 3320*8 +
                ' 6900 = 33460.
                Dim Ec As Double = 3320 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)) + 6900
                Dim Ecs As Double = (Val(txtDIF.Text) * Val(txtFc.Text)) / Val(txteo.Text)
                ' Popovics shape factor from the ratio of the initial modulus to the secant
                ' modulus at the peak; with DIF*fc = 64 and eo = 0.0025, Ecs = 25600 and n =
                ' 33460/7860, about 4.26.
                Dim n As Double = Ec / (Ec - Ecs)

                ' When Ec <= Ecs, n is negative or the divisor is zero, so the user is warned; the
                ' recommended eo = DIF*fc/Ec is the value at which Ecs equals Ec. The curve is
                ' still built after the warning.
                If Ec <= Ecs Then
                    Dim RecommendedEo As Double = (Val(txtDIF.Text) * Val(txtFc.Text)) / Ec
                    MsgBox("Warning: Ec must be greater than or equal to Esec for the model to be valid. Please select a new peak HSC strain, εo. Recommended minimum value for εo is: " & RecommendedEo.ToString("n6") & " mm/mm", MsgBoxStyle.Exclamation, "Warning")
                End If

                ' Truncated line arises at the onset of cracking
                ConcreteSS(0, 0) = -Val(txtDIF_ft.Text) * Val(txtFt.Text) / (3320 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)) + 6900)
                ' Same linear tension point as Hognestad, but with the Popovics modulus as the
                ' slope.
                ConcreteSS(0, 1) = -Val(txtDIF_ft.Text) * Val(txtFt.Text)

                Dim ii As Int32
                For ii = 0 To 10
                    ConcreteSS(ii + 1, 0) = 0.1 * ii * Val(txteo.Text)
                    ' At zero strain the stress is 0, and at strain eo the ratio is 1, so the
                    ' stress is DIF*fc*n/(n - 1 + 1), which is the peak.
                    ConcreteSS(ii + 1, 1) = Val(txtDIF.Text) * Val(txtFc.Text) * (ConcreteSS(ii + 1, 0) / Val(txteo.Text)) * n / (n - 1 + (ConcreteSS(ii + 1, 0) / Val(txteo.Text)) ^ n)
                Next
                'An extra point is added to the SS curve to show the significant loss of strength
                ConcreteSS(ii + 1, 0) = Val(txte85.Text)
                ConcreteSS(ii + 1, 1) = Val(txtDIF.Text) * 0.85 * Val(txtFc.Text)
                ConcreteSS(13, 0) = 16 / 3 * (Val(txte85.Text) - Val(txteo.Text)) + Val(txteo.Text)
                ConcreteSS(13, 1) = 0.2 * Val(txtDIF.Text) * Val(txtFc.Text)
                ConcreteSS(14, 0) = 160 / 3 * (Val(txte85.Text) - Val(txteo.Text)) + Val(txteo.Text)
                ConcreteSS(14, 1) = 0.2 * Val(txtDIF.Text) * Val(txtFc.Text)

            Case "Custom"
                ' Rows.Count includes the blank entry row, so this size leaves the last array row
                ' at zero; for 3 grid rows rc is 2, rows 0 and 1 are filled, and row 2 stays zero.
                Dim rc As Int32 = grdCustomConcSS.Rows.Count - 1
                ReDim ConcreteSS(rc, 2)

                ' Stops before the blank entry row so its empty cells are not converted to Double.
                For ii As Int32 = 0 To grdCustomConcSS.RowCount - 2
                    ConcreteSS(ii, 0) = grdCustomConcSS(0, ii).Value
                    ConcreteSS(ii, 1) = grdCustomConcSS(1, ii).Value
                Next
        End Select
        Return ConcreteSS
    End Function
    ''' <summary>
    ''' InitializeComponent must run first because the graph and LoadData use the designer's
    ''' controls.
    ''' </summary>
    Public Sub New(ByRef unconfinedconcrete As clsMaterials.clsUnconfinedConcreteProperties)
        ' This call is required by the designer.
        InitializeComponent()
        initializeGraph(Me.gphConcSS, "Strain", "Stress", "Concrete Stress-Strain Curve")
        ' LoadData sets cboType.SelectedIndex before filling the text boxes, so the
        ' SelectedIndexChanged plot it triggers uses incomplete inputs; the plot below redraws
        ' once everything is loaded.
        LoadData(unconfinedconcrete, grdCustomConcSS)
        Dim ConcreteSS(,) As Double = getConcreteSS()
        plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
    End Sub

    Private Sub grdCustomConcSS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCustomConcSS.CellEndEdit
        ' Trigger a plotting of the current settings if a cell end edit event is triggered
        Dim ConcreteSS(,) As Double = getConcreteSS()
        ' Replots after each finished cell edit so the custom curve follows the grid as points are
        ' typed.
        plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
    End Sub

    Private Sub grdCustomConcSS_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdCustomConcSS.CellValidating
        ' Clears any earlier error on the row before checking the new value, so a corrected cell
        ' removes the marker.
        grdCustomConcSS.Rows(e.RowIndex).ErrorText = ""
        Dim newInteger As Integer
        ' The blank entry row is skipped so the user can leave it without typing a number.
        If grdCustomConcSS.Rows(e.RowIndex).IsNewRow Then Return
        If Not Double.TryParse(e.FormattedValue.ToString(), newInteger) Then
            ' Cancelling keeps the focus in the cell until its text parses as a number.
            e.Cancel = True
            grdCustomConcSS.Rows(e.RowIndex).ErrorText = "Please enter a number."
        End If
    End Sub

    Private Sub grdCustomConcSS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdCustomConcSS.RowsRemoved
        ' Trigger a plotting of the current settings if a row is removed
        Dim ConcreteSS(,) As Double = getConcreteSS()
        ' Deleting points changes the array length, so the curve is rebuilt and replotted.
        plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
    End Sub

    Private Sub txte85_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txte85.Leave, txtConcreteDensity.Leave, txteo.Leave
        ' Density, eo and e85 do not enter Ec or the tension strain, so this handler only replots;
        ' it runs only when PositiveNumbersOnly accepts the value.
        If PositiveNumbersOnly(sender, e, sender.tag) Then
            Dim ConcreteSS(,) As Double = getConcreteSS()
            plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
        End If
    End Sub

    Private Sub txtFc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFc.Leave, txtDIF.Leave, txtDIF_ft.Leave, txtFt.Leave
        If PositiveNumbersOnly(sender, e, sender.tag) Then
            Dim ConcreteSS(,) As Double = getConcreteSS()
            plotData(gphConcSS, ConcreteSS, "Concrete", 0, ConcreteSS.GetUpperBound(0), 1, True)
            ' The derived labels repeat the modulus and cracking-strain formulas of getConcreteSS,
            ' so the display matches the plotted tension point; Custom leaves them unchanged.
            If cboType.SelectedIndex = 0 Then
                lblEc.Text = (4500 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text))).ToString("N0")
                lblet.Text = ((Val(txtDIF_ft.Text) * Val(txtFt.Text)) / (4500 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)))).ToString("g3")
            ElseIf cboType.SelectedIndex = 1 Then
                lblEc.Text = (3320 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)) + 6900).ToString("N0")
                lblet.Text = ((Val(txtDIF_ft.Text) * Val(txtFt.Text)) / (3320 * Math.Sqrt(Val(txtDIF.Text) * Val(txtFc.Text)) + 6900)).ToString("g3")
            End If

        End If

    End Sub

    Private Sub LoadData(ByRef unconfinedconcrete As clsMaterials.clsUnconfinedConcreteProperties, ByRef control As DataGridView)
        ' concrete_type 1, 2 and 3 map to combo indices 0, 1 and 2; any other value leaves the
        ' controls as the designer set them. Ec and et are shown from the stored object rather
        ' than recomputed.
        Select Case unconfinedconcrete.concrete_type
            Case 1
                cboType.SelectedIndex = 0
                txtConcreteDensity.Text = unconfinedconcrete.ConcreteDensity
                txtFc.Text = unconfinedconcrete.Fc
                txteo.Text = unconfinedconcrete.eo
                txte85.Text = unconfinedconcrete.e85
                txtDIF.Text = unconfinedconcrete.unconfinedDIF_fc
                lblEc.Text = unconfinedconcrete.Ec.ToString("N0")
                lblet.Text = unconfinedconcrete.et.ToString("g3")
                txtDIF_ft.Text = unconfinedconcrete.unconfinedDIF_ft
                txtFt.Text = unconfinedconcrete.Ft
            Case 2
                cboType.SelectedIndex = 1
                txtConcreteDensity.Text = unconfinedconcrete.ConcreteDensity
                txtFc.Text = unconfinedconcrete.Fc
                txteo.Text = unconfinedconcrete.eo
                txte85.Text = unconfinedconcrete.e85
                txtDIF.Text = unconfinedconcrete.unconfinedDIF_fc
                lblEc.Text = unconfinedconcrete.Ec.ToString("N0")
                lblet.Text = unconfinedconcrete.et.ToString("g3")
                txtDIF_ft.Text = unconfinedconcrete.unconfinedDIF_ft
                txtFt.Text = unconfinedconcrete.Ft
            Case 3
                cboType.SelectedIndex = 2
                txtConcreteDensity.Text = unconfinedconcrete.ConcreteDensity
                ' Copies every stored row except the last, matching the zero trailing row that
                ' getConcreteSS leaves in custom arrays.
                For xx As Int32 = 0 To unconfinedconcrete.ssConcrete.GetUpperBound(0) - 1
                    control.Rows.Add()
                    control(0, xx).Value = unconfinedconcrete.ssConcrete(xx, 0)
                    control(1, xx).Value = unconfinedconcrete.ssConcrete(xx, 1)
                Next
                control.Update()
                control.Refresh()

        End Select
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdCustomConcSS)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdCustomConcSS)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        PasteNumericDataToDGV(grdCustomConcSS, False)
    End Sub

    Private Sub frmUnconfinedConcreteSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handlers are attached at Load, after the constructor has filled the controls, so the
        ' initial LoadData values do not mark the form dirty.
        Me.AddDirtyEvent(Me)
    End Sub
End Class
