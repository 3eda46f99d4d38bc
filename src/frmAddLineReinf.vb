Partial Public Class frmAddLineReinf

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
        Dim ErrorMessage As String = ""
        ' The caller spaces the bars by (end - start) / (n - 1), so a line needs two bars at least.
        If Val(txtn.Text) < 2 Then ErrorMessage = ErrorMessage & txtn.Tag & " must be at least 2." & vbCrLf
        ' Coordinates about the centroid may be negative, but not empty.
        For Each txt As TextBox In {txtX1, txtY1, txtX2, txtY2}
            If Not IsNumeric(txt.Text) Then ErrorMessage = ErrorMessage & txt.Tag & " must be a number." & vbCrLf
        Next
        If Val(txtA.Text) <= 0 Then ErrorMessage = ErrorMessage & txtA.Tag & " must be greater than zero." & vbCrLf
        If ErrorMessage <> "" Then
            MessageBox.Show(ErrorMessage, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return ErrorMessage = ""
    End Function
End Class
