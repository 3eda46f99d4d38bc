Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The main window is the first form opened. Its title reads "<name> - <file name>", so
        ' the name is the part before " - ". The version is the one the update check compares.
        Dim strName As String = Split(My.Application.OpenForms(0).Text, " - ")(0)
        Me.Text = "About " & strName
        lblProduct.Text = strName
        lblVersion.Text = "Version " & My.Settings.Version
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
