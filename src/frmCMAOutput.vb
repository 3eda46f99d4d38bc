''' <summary>
''' Fills a grid with one row of formatted values for each arching point passed to the constructor,
''' once the form loads.
''' </summary>
Public Class frmCMAOutput

    ''' <summary>
    ''' Refers to the caller's list rather than a copy, and Load reads it, so it must not be
    ''' Nothing.
    ''' </summary>
    Dim ArchingArray As List(Of clsArchingPoint)
    Public Sub New(ByRef arr As List(Of clsArchingPoint))

        ' This call is required by the designer
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ArchingArray = arr
    End Sub

    Private Sub frmCMAOutput_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer

        For i = 0 To ArchingArray.Count - 1
            ' Cells are added as text in column order, using the current culture. For example,
            ' 1234.56 with n1 becomes 1,234.6 in US English, and εb uses E4 scientific notation.
            grdArchingAnalysis.Rows.Add(ArchingArray(i).dmid.ToString("n1"), ArchingArray(i).Pflex.ToString("n1"), ArchingArray(i).kLM.ToString("n3"), ArchingArray(i).Δps.ToString("n5"), ArchingArray(i).θend.ToString("n5"), ArchingArray(i).Δld.ToString("n4"), ArchingArray(i).x1.ToString("n4"), ArchingArray(i).Δl.ToString("n4"), ArchingArray(i).εb.ToString("E4"), ArchingArray(i).Farch.ToString("n1"), ArchingArray(i).Fsup.ToString("n1"), ArchingArray(i).xarch.ToString("n1"), ArchingArray(i).ld.ToString("n1"), ArchingArray(i).March.ToString("n1"), ArchingArray(i).Parch.ToString("n1"), ArchingArray(i).Ptotal.ToString("n1"))
        Next
    End Sub
End Class
