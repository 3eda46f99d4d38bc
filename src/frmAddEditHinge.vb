' A dialog for entering or editing a hinge: an axial load, a positive and a negative flexural
' rigidity, and two grids of hinge points, one for positive and one for negative bending. Every
' change to a grid (end of a cell edit, row removal, paste or clear) rereads that grid through
' getHingeProperties and redraws its graph with plotData. The overloaded constructor fills the
' controls from an existing clsHingeProperty. OK closes the dialog with DialogResult.OK only after
' CheckValues passes.
Imports System.Windows.Forms

Public Class frmAddEditHinge

    ''' <summary>
    ''' The form stays open when CheckValues fails, so the user can correct the inputs listed in its
    ''' message box.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If CheckValues() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            'errors detected
            Exit Sub
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because the text boxes and grids filled below do not
    ''' exist until then.
    ''' </summary>
    Public Sub New(ByVal Hinge As clsHingeProperty)
        'This overloaded constructor is used to make a new instance of this form to re-open an existing object

        'First, create the controls of this form
        InitializeComponent()

        'Then, set the appropriate variables on this instance

        Me.txtAxialLoad.Text = (Hinge.P / 1000#).ToString
        Me.txtEIPos.Text = Hinge.EIPos.ToString
        ' NPBH rows of PositiveHinge, two columns each, go into the positive grid; the negative
        ' grid below uses NNBH and NegativeHinge in the same way.
        LoadDGVDataFrom2DArray(grdPositiveHinge, Hinge.PositiveHinge, Hinge.NPBH, 2)
        Me.txtEIneg.Text = Hinge.EINeg.ToString
        LoadDGVDataFrom2DArray(grdNegativeHinge, Hinge.NegativeHinge, Hinge.NNBH, 2)


    End Sub

    Private Sub frmAddEditHinge_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Drawn once the grids hold their rows and the blank new-entry row, as after each edit.
        plotData(gphPositiveHinge, getHingeProperties(grdPositiveHinge), "Positive Bending Hinge", 0, grdPositiveHinge.RowCount - 1, 1, True)
        plotData(gphNegativeHinge, getHingeProperties(grdNegativeHinge), "Negative Bending Hinge", 0, grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        'handles copy from the positive bending DGV
        CopyFromDGV(grdPositiveHinge)
    End Sub

    ''' <summary>
    ''' The second argument is True for the positive grid and False for the negative grid.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        'handles paste into the positive bending DGV
        PasteNumericDataToDGV(grdPositiveHinge, True)

        ' After the grid content changes, the graph is rebuilt from the grid itself rather than
        ' from any stored array.
        Dim dblHinge(,) As Double = getHingeProperties(grdPositiveHinge)
        ' RowCount - 1 leaves out the blank new-entry row; three data rows give a RowCount of 4,
        ' so 3 is passed.
        plotData(gphPositiveHinge, dblHinge, "Positive Bending Hinge", 0, grdPositiveHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        'handles clear all into the positive bending DGV
        ClearDGV(grdPositiveHinge)

        Dim dblHinge(,) As Double = getHingeProperties(grdPositiveHinge)
        plotData(gphPositiveHinge, dblHinge, "Positive Bending Hinge", 0, grdPositiveHinge.RowCount - 1, 1, True)
    End Sub

    ''' <summary>
    ''' CellEndEdit fires once a cell's edit is committed, so the graph follows each typed value.
    ''' </summary>
    Private Sub grdPositiveHinge_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPositiveHinge.CellEndEdit
        Dim dblHinge(,) As Double = getHingeProperties(grdPositiveHinge)
        plotData(gphPositiveHinge, dblHinge, "Positive Bending Hinge", 0, grdPositiveHinge.RowCount - 1, 1, True)
    End Sub

    ''' <summary>
    ''' Deleting rows changes the data without any cell edit, so the graph is redrawn here as well.
    ''' </summary>
    Private Sub grdPositiveHinge_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdPositiveHinge.RowsRemoved
        Dim dblHinge(,) As Double = getHingeProperties(grdPositiveHinge)
        plotData(gphPositiveHinge, dblHinge, "Positive Bending Hinge", 0, grdPositiveHinge.RowCount - 1, 1, True)
    End Sub

    ''' <summary>
    ''' Copying leaves the grid unchanged, so no redraw follows.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdNegativeHinge)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        'handles paste into the negative bending DGV
        PasteNumericDataToDGV(grdNegativeHinge, False)

        Dim dblHinge(,) As Double = getHingeProperties(grdNegativeHinge)
        plotData(gphNegativeHinge, dblHinge, "Negative Bending Hinge", 0, grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        'handles clear all into the negative bending DGV

        ClearDGV(grdNegativeHinge)

        Dim dblHinge(,) As Double = getHingeProperties(grdNegativeHinge)
        plotData(gphNegativeHinge, dblHinge, "Negative Bending Hinge", 0, grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub grdNegativeHinge_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdNegativeHinge.CellEndEdit
        Dim dblHinge(,) As Double = getHingeProperties(grdNegativeHinge)
        plotData(gphNegativeHinge, dblHinge, "Negative Bending Hinge", 0, grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    Private Sub grdNegativeHinge_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdNegativeHinge.RowsRemoved
        Dim dblHinge(,) As Double = getHingeProperties(grdNegativeHinge)
        plotData(gphNegativeHinge, dblHinge, "Negative Bending Hinge", 0, grdNegativeHinge.RowCount - 1, 1, True)
    End Sub

    ''' <summary>
    ''' Each check runs even after an earlier one fails, so the user sees every problem in a single
    ''' message box instead of one at a time.
    ''' </summary>
    Private Function CheckValues() As Boolean
        CheckValues = True
        Dim strMsg As String = ""

        ' The axial load is only checked for being non-empty, so a zero load is accepted.
        If txtAxialLoad.Text = "" Then
            'no load specified
            strMsg &= "Please enter an axial load level, in kiloNewtons (kN)." & vbNewLine
            CheckValues = False
        End If

        ' Or evaluates both sides, but Val("") is 0, so empty text fails the <= 0 test anyway; Val
        ' reads the leading number, so "12x" counts as 12.
        If txtEIPos.Text = "" Or Val(txtEIPos.Text) <= 0 Then
            'missing flexural rigidity
            strMsg &= "Please specify a positive flexural rigidity, in Newton-meters (Nm)." & vbNewLine
            CheckValues = False
        End If

        ' The new-entry row is always counted, so a grid holding only that blank row gives 0 and
        ' fails this check.
        If (grdPositiveHinge.RowCount - 1) < 1 Then
            'missing positive bending hinge data
            strMsg &= "Please specify at least 1 positive bending hinge point." & vbNewLine
            CheckValues = False
        End If

        If txtEIneg.Text = "" Or Val(txtEIneg.Text) <= 0 Then
            'missing flexural rigidity
            strMsg &= "Please specify a negative flexural rigidity, in Newton-meters (Nm)." & vbNewLine
            CheckValues = False
        End If

        If (grdNegativeHinge.RowCount - 1) < 1 Then
            'missing negative bending hinge data
            strMsg &= "Please specify at least 1 negative bending hinge point." & vbNewLine
            CheckValues = False
        End If

        ' The message box appears only when some check failed, and the result is then returned to
        ' OK_Button_Click.
        If CheckValues = False Then
            MessageBox.Show(strMsg.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return CheckValues
    End Function

    ''' <summary>
    ''' The three text boxes share one key filter, PositiveNumericCharactersOnly, which decides from
    ''' the event arguments whether each typed character is kept.
    ''' </summary>
    Private Sub txtAxialLoad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAxialLoad.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtEIneg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEIneg.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub

    Private Sub txtEIPos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEIPos.KeyPress
        PositiveNumericCharactersOnly(e)
    End Sub
End Class
