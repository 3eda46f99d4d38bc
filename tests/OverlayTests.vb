Public Class OverlayTests
    <Fact>
    Public Sub GetOverlaySortsByTimeAndLeavesOutIncompleteRows()
        ' The CSV export interpolates in the overlay by binary search on t, so it must come back sorted.
        Dim f As New frmOverlaySDOF(New List(Of Double()) From {New Double() {20, 5}, New Double() {10, 3}})
        Dim grd As System.Windows.Forms.DataGridView = f.Controls("grdOverlay")
        grd.Rows.Add("15", "4")
        grd.Rows.Add("12", Nothing)
        Dim overlay As List(Of Double()) = f.GetOverlay
        Assert.Equal(New Double() {10, 15, 20}, overlay.Select(Function(p) p(0)).ToArray)
        Assert.Equal(New Double() {3, 4, 5}, overlay.Select(Function(p) p(1)).ToArray)
        f.Dispose()
    End Sub
End Class
