' Dialog for a circular ring of bars: count, two angles, radius and bar area. OK closes with
' DialogResult.OK only when CheckValues accepts every box, and Cancel closes with Cancel. The
' constructor fills in the section diameters and a starting radius.
Partial Public Class frmAddCircularReinf

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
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
        ' Every box is checked and its Tag names it in one combined message, so the user sees all
        ' the errors at once.
        For Each txt As TextBox In {txtn, txtTheta1, txtTheta2, txtr, txtA}
            If txt Is txtTheta1 Or txt Is txtTheta2 Then
                ' An angle may be zero, but not empty or negative.
                If Not IsNumeric(txt.Text) OrElse Val(txt.Text) < 0 Then ErrorMessage = ErrorMessage & txt.Tag & " must be greater than or equal to zero." & vbCrLf
            ElseIf Val(txt.Text) <= 0 Then
                ' Val reads empty or non-numeric text as 0, so such a count, radius or area fails
                ' here.
                ErrorMessage = ErrorMessage & txt.Tag & " must be greater than zero." & vbCrLf
            End If
        Next
        If ErrorMessage <> "" Then
            MessageBox.Show(ErrorMessage, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return ErrorMessage = ""
    End Function

    Public Sub New(ByVal unconfinedDiameter As Double, ByVal confinedDiameter As Double)
        InitializeComponent()
        ' The diameters guide the choice of radius; the bars start on the edge of the confined core.
        If unconfinedDiameter > 0 Then lblDiameters.Text = "Section diameter = " & unconfinedDiameter & " mm, confined core = " & confinedDiameter & " mm"
        If confinedDiameter > 0 Then txtr.Text = confinedDiameter / 2
    End Sub
End Class
