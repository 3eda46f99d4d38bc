Imports System.Windows.Forms

Public Class OverlayTests
    Inherits WindowTests
    ''' <summary>
    ''' The SDOF graph's "Overlay time-history": the dialog refuses a row with an empty cell, and
    ''' the overlay is drawn sorted by time (the CSV export interpolates in it by binary search on t).
    ''' </summary>
    <Fact>
    Public Sub OverlayIsDrawnOnTheSdofGraphSortedByTime()
        Dim f As frmSDOF = NewAnalysis()
        Run(f, "RunSDOFToolStripMenuItem", "My_SDOFBgWorker")
        Dim said As New List(Of String)
        Dim stayedOpen As Boolean
        WhileOpen(Of frmOverlaySDOF)(Sub() GraphMenu(f, "gphSDOF")("overlay_displacement_history").PerformClick(),
            Sub(dlg)
                Dim grd As DataGridView = Ctl(Of DataGridView)(dlg, "grdOverlay")
                grd.Rows.Add("20", "5") : grd.Rows.Add("10", "3") : grd.Rows.Add("15", "")
                Using boxes As New Boxes("OK")
                    Click(dlg, "OK_Button")
                    said.AddRange(boxes.Texts)
                End Using
                stayedOpen = dlg.Visible
                grd.Rows(2).Cells(1).Value = "4"
                Click(dlg, "OK_Button")
            End Sub)
        Assert.Equal({"Row 3 must hold a number in both t and d."}, said)
        Assert.True(stayedOpen)
        Dim overlay As ZedGraph.CurveItem = Graph(f, "gphSDOF").CurveList("Displacement overlay")
        Assert.Equal(New Double() {10, 15, 20}, Enumerable.Range(0, 3).Select(Function(i) overlay.Points(i).X).ToArray)
        Assert.Equal(New Double() {3, 4, 5}, Ys(overlay))
        Assert.Equal(2, Graph(f, "gphSDOF").CurveList.Count)
    End Sub
End Class
