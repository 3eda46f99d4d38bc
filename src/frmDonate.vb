''' <summary>
''' A dialog whose only coded action closes it from its button.
''' </summary>
Public Class frmDonate

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
