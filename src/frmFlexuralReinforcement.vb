''' <summary>
''' A dialog for editing a section's longitudinal steel bars and bonded FRP layers in two grids,
''' with a panel that redraws the cross section as the grids change. The constructor copies the
''' caller's existing rows into the grids, and after OK the caller reads the edits back through
''' getRebars and getFRP. Two generator dialogs append bars placed on an arc or a straight line.
''' Cell validation rejects non-numeric and non-positive entries. Row leave, row removal and the
''' generators invalidate the panel, and each paint rebuilds both lists from the grids.
''' </summary>
Public Class frmFlexuralReinforcement
    ''' <summary>
    ''' Set by any edit once Load has attached the change handlers; nothing in this form resets it.
    ''' </summary>
    Public is_Dirty As Boolean = False
    ''' <summary>
    ''' Used by the paint handler to draw and by the circular-pattern generator for the two
    ''' diameters.
    ''' </summary>
    Private section As clsSection
    Protected Overrides Sub OnHelpButtonClicked(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Opens the compiled help file in the Help folder under the startup path at a fixed topic
        ' id.
        Help.ShowHelp(Me, Application.StartupPath + "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "33")
    End Sub
    ''' <summary>
    ''' Each element of Rebar and EBFRP is indexed as a three-item row whose items fill grid columns
    ''' 0 to 2.
    ''' </summary>
    Public Sub New(ByRef ReinforcingSteel As clsReinforcingSteel, ByRef FRP As clsEBFRP, ByRef XS As clsSection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadData(ReinforcingSteel.Rebar, FRP.EBFRP)

        section = XS
    End Sub
    ''' <summary>
    ''' Walks the control tree recursively, so text boxes, combo boxes and grids inside panels or
    ''' group boxes also mark the form dirty.
    ''' </summary>
    Private Sub AddDirtyEvent(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = DirectCast(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = DirectCast(c, ComboBox)
                AddHandler cbo.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf c Is DataGridView Then
                Dim grd As DataGridView = DirectCast(c, DataGridView)
                AddHandler grd.CellValueChanged, AddressOf SetIsDirty
            End If
            If c.Controls.Count > 0 Then
                AddDirtyEvent(c)
            End If
        Next
    End Sub

    Private Sub SetIsDirty(sender As Object, e As EventArgs)
        is_Dirty = True
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs in the constructor before Load wires the change handlers, so filling the grids here
    ''' does not set is_Dirty.
    ''' </summary>
    Private Sub LoadData(ByRef rebar As ArrayList, ByRef FRP As ArrayList)
        ' Clearing first makes list index i line up with grid row i.
        grdLongReinf.Rows.Clear()
        For i As Integer = 0 To rebar.Count - 1
            'fill in data fields for all existing rebars
            grdLongReinf.Rows.Add()
            grdLongReinf.Item(0, i).Value = rebar(i)(0)
            grdLongReinf.Item(1, i).Value = rebar(i)(1)
            grdLongReinf.Item(2, i).Value = rebar(i)(2)
        Next
        grdLongReinf.Update()
        grdLongReinf.Refresh()

        grdFRP.Rows.Clear()
        For i As Integer = 0 To FRP.Count - 1
            'fill in data fields for all existing FRP layers
            grdFRP.Rows.Add()
            grdFRP.Item(0, i).Value = FRP(i)(0)
            grdFRP.Item(1, i).Value = FRP(i)(1)
            grdFRP.Item(2, i).Value = FRP(i)(2)
        Next
        grdFRP.Update()
        grdFRP.Refresh()
    End Sub
    ''' <summary>
    ''' The loop stops at RowCount - 2 to skip the grid's trailing new-entry row. If only that row
    ''' exists, the loop runs from 0 to -1 and the list comes back empty.
    ''' </summary>
    Public Function getRebars() As ArrayList
        Dim RebarArray(2) As Double
        Dim rebars As ArrayList = New ArrayList
        Dim i As Integer
        i = 0
        For i = 0 To grdLongReinf.RowCount - 2
            ' ReDim gives each row its own array. Reusing one array would make every list entry
            ' the same object, all holding the last row's values.
            ReDim RebarArray(2)
            RebarArray(0) = grdLongReinf.Item(0, i).Value
            RebarArray(1) = grdLongReinf.Item(1, i).Value
            RebarArray(2) = grdLongReinf.Item(2, i).Value
            rebars.Add(RebarArray)
        Next
        Return rebars
    End Function
    ''' <summary>
    ''' Builds the list the same way as getRebars, one fresh three-value array per filled grid row.
    ''' </summary>
    Public Function getFRP() As ArrayList
        Dim FRPArray(2) As Double
        Dim FRPs As ArrayList = New ArrayList
        Dim i As Integer
        i = 0
        For i = 0 To grdFRP.RowCount - 2
            ReDim FRPArray(2)
            FRPArray(0) = grdFRP.Item(0, i).Value
            FRPArray(1) = grdFRP.Item(1, i).Value
            FRPArray(2) = grdFRP.Item(2, i).Value
            FRPs.Add(FRPArray)
        Next
        Return FRPs
    End Function
    ''' <summary>
    ''' Both lists are rebuilt from the grids on every paint, so the drawing shows edits the caller
    ''' has not yet read back.
    ''' </summary>
    Private Sub DoubleBufferPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelFlexReinf.Paint
        section.DrawCrossSection(section, getRebars, getFRP, panelFlexReinf, e)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The circular section's unconfined and confined diameters are passed to the generator
        ' dialog.
        Dim addCircularReinfDialog As New frmAddCircularReinf(section.CircularXS.UnconfinedDiameter, section.CircularXS.ConfinedDiameter)
        If addCircularReinfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim i As Integer
            Dim j As Integer
            Dim n As Integer = Val(addCircularReinfDialog.txtn.Text)
            Dim theta1 As Double = Val(addCircularReinfDialog.txtTheta1.Text)
            Dim theta2 As Double = Val(addCircularReinfDialog.txtTheta2.Text)
            ' The span is divided by n rather than n - 1, so the last bar sits at theta1 + (n -
            ' 1)·dtheta. For example, 0 to 360 with n = 4 places bars at 0, 90, 180 and 270
            ' degrees, with no duplicate at 360.
            Dim dtheta As Double = (theta2 - theta1) / n
            Dim radius As Double = Val(addCircularReinfDialog.txtr.Text)
            Dim a(n, 3) As Double
            For i = 0 To n - 1 Step 1
                ' Degrees are converted to radians, and the bar is placed at radius·cos and
                ' radius·sin about the origin. For example, radius 10 at 90 degrees gives about
                ' (0, 10).
                a(i, 0) = radius * Math.Cos(System.Math.PI * (theta1 + i * dtheta) / 180.0)
                a(i, 1) = radius * Math.Sin(System.Math.PI * (theta1 + i * dtheta) / 180.0)
                a(i, 2) = Val(addCircularReinfDialog.txtA.Text)
            Next
            ' j is the index of the new-entry row. Rows.Add inserts just above it, so the i-th
            ' added row lands at j + i and the new-entry row stays last.
            j = grdLongReinf.Rows.Count - 1
            For i = 0 To n - 1 Step 1
                grdLongReinf.Rows.Add()
                grdLongReinf.Item(0, j + i).Value = a(i, 0)
                grdLongReinf.Item(1, j + i).Value = a(i, 1)
                grdLongReinf.Item(2, j + i).Value = a(i, 2)
            Next
            grdLongReinf.Update()
            grdLongReinf.Refresh()
            panelFlexReinf.Invalidate()
        End If
        addCircularReinfDialog.Dispose()
        addCircularReinfDialog = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim addLineReinfDialog As New frmAddLineReinf
        If addLineReinfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim i As Integer
            Dim n As Integer = Val(addLineReinfDialog.txtn.Text)
            Dim x1 As Double = Val(addLineReinfDialog.txtX1.Text)
            Dim y1 As Double = Val(addLineReinfDialog.txtY1.Text)
            Dim x2 As Double = Val(addLineReinfDialog.txtX2.Text)
            Dim y2 As Double = Val(addLineReinfDialog.txtY2.Text)
            ' Dividing by n - 1 includes both endpoints. For example, x1 = 0, x2 = 300 and n = 4
            ' give dx = 100, with bars at 0, 100, 200 and 300.
            Dim dx As Double = (x2 - x1) / (n - 1)
            Dim dy As Double = (y2 - y1) / (n - 1)
            Dim a(n, 3) As Double
            For i = 0 To n - 1 Step 1
                a(i, 0) = x1 + i * dx
                a(i, 1) = y1 + i * dy
                a(i, 2) = Val(addLineReinfDialog.txtA.Text)
            Next
            ' Appends above the new-entry row, the same way as the circular generator.
            Dim j As Integer = grdLongReinf.Rows.Count - 1
            For i = 0 To n - 1 Step 1
                grdLongReinf.Rows.Add()
                grdLongReinf.Item(0, j + i).Value = a(i, 0)
                grdLongReinf.Item(1, j + i).Value = a(i, 1)
                grdLongReinf.Item(2, j + i).Value = a(i, 2)
            Next
            grdLongReinf.Update()
            grdLongReinf.Refresh()
            panelFlexReinf.Invalidate()
        End If
        addLineReinfDialog.Dispose()
        addLineReinfDialog = Nothing
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the longitudinal bar grid is cleared. FRP rows stay.
        If MessageBox.Show("Are you sure you want to clear all rebar inputs?", "Clear rebar", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            grdLongReinf.Rows.Clear()
            panelFlexReinf.Invalidate()
        End If
    End Sub

    Private Sub grdLongReinf_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdLongReinf.CellValidating
        Dim IsNumber As Double
        ' The blank new-entry row is not checked, so the user can leave it empty.
        If grdLongReinf.Rows(e.RowIndex).IsNewRow Then
            Return
        End If
        If Not Double.TryParse(e.FormattedValue.ToString(), IsNumber) Then
            ' Cancelling keeps focus in the bad cell until a valid number is entered.
            e.Cancel = True

            MessageBox.Show("Must enter a number in cell at row " & (e.RowIndex + 1).ToString & " and column " & (e.ColumnIndex + 1).ToString & ".", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return
        End If
        ' Column 2 holds the bar area. This check is reached only after TryParse succeeds, so the
        ' comparison sees a numeric string.
        If e.ColumnIndex = 2 And e.FormattedValue <= 0 Then
            e.Cancel = True

            MessageBox.Show("Reinforcement area must be positive and non-zero.", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return
        End If
    End Sub
    ''' <summary>
    ''' Repaints once the user leaves a row, so the drawing picks up committed edits.
    ''' </summary>
    Private Sub grdLongReinf_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLongReinf.RowLeave
        panelFlexReinf.Invalidate()
    End Sub
    Private Sub grdFRP_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdFRP.CellValidating
        Dim IsNumber As Double
        If grdFRP.Rows(e.RowIndex).IsNewRow Then
            Return
        End If
        If Not Double.TryParse(e.FormattedValue.ToString(), IsNumber) Then
            e.Cancel = True

            MessageBox.Show("Must enter a number in cell at row " & (e.RowIndex + 1).ToString & " and column " & (e.ColumnIndex + 1).ToString & ".", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return
        End If
        ' Columns 1 and 2 are FRP width and thickness and must be positive. Column 0 accepts any
        ' number, including zero or a negative value.
        If (e.ColumnIndex = 1 Or e.ColumnIndex = 2) And e.FormattedValue <= 0 Then
            e.Cancel = True

            MessageBox.Show("FRP width and thickness must be positive and non-zero.", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return
        End If
    End Sub
    ''' <summary>
    ''' Repaints once the user leaves an FRP row, matching the bar grid.
    ''' </summary>
    Private Sub grdFRP_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdFRP.RowLeave
        panelFlexReinf.Invalidate()
    End Sub

    ''' <summary>
    ''' A single handler serves removals from both grids.
    ''' </summary>
    Private Sub grdLongReinf_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdFRP.RowsRemoved, grdLongReinf.RowsRemoved
        panelFlexReinf.Invalidate()
    End Sub

    ''' <summary>
    ''' Attaching the dirty handlers here, after the constructor's LoadData, keeps the initial fill
    ''' from counting as an edit.
    ''' </summary>
    Private Sub frmFlexuralReinforcement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddDirtyEvent(Me)
    End Sub
End Class
