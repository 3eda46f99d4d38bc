Public Class frmOverlaySDOF

    Public Sub New(ByVal overlay As List(Of Double()))

        ' This call is required by the designer.
        InitializeComponent()
        ' The current overlay is shown so that it can be edited, replaced or cleared.
        For Each pt As Double() In overlay
            grdOverlay.Rows.Add(pt(0), pt(1))
        Next
    End Sub

    ''' <summary>
    ''' The rows {t (ms), d (mm)} of the grid sorted by t. Rows without a number in both cells
    ''' (blank rows and the new-entry row) are left out, so an empty grid gives an empty list.
    ''' </summary>
    Public Function GetOverlay() As List(Of Double())
        Dim lst As New List(Of Double())
        For Each row As DataGridViewRow In grdOverlay.Rows
            If IsNumeric(row.Cells(0).Value) And IsNumeric(row.Cells(1).Value) Then
                lst.Add(New Double() {CDbl(row.Cells(0).Value), CDbl(row.Cells(1).Value)})
            End If
        Next
        ' The CSV export interpolates in the overlay by binary search on t, so it must be sorted.
        Return lst.OrderBy(Function(pt) pt(0)).ToList
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A row that is not blank but lacks a number in a cell would be dropped by GetOverlay, so
        ' it is reported and the dialog stays open.
        For Each row As DataGridViewRow In grdOverlay.Rows
            If Not row.IsNewRow AndAlso Not (IsNumeric(row.Cells(0).Value) And IsNumeric(row.Cells(1).Value)) _
                AndAlso Trim(row.Cells(0).Value & row.Cells(1).Value) <> "" Then
                MessageBox.Show("Row " & (row.Index + 1).ToString & " must hold a number in both t and d.", "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Cancel
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyFromDGV(grdOverlay)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ' Displacements may be negative (rebound), so negative values are accepted.
        PasteNumericDataToDGV(grdOverlay, False)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdOverlay)
    End Sub
End Class
