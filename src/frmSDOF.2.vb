' Runs three long jobs on BackgroundWorkers (PI analysis, SDOF analysis and PDF report generation)
' and keeps every control and chart update on the window's thread through Invoke or the worker's
' own events. Each DoWork handler sets the status text, hands its worker and event arguments to
' the analysis on objStructure so the analysis can report progress, then plots whatever that
' analysis left in its result lists. The ProgressChanged handlers copy the percentage into
' tsProgress. The completed handlers restore the cursor and the buttons. dtStart is a shared field
' written by both the PI and SDOF DoWork handlers and read by the PI completed handler to report
' the duration.
Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

#Region "Properties"

    Public Property FilePath() As String
        Get
            Return _FilePath
        End Get
        Set(ByVal value As String)
            _FilePath = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Called from a worker thread, it re-enters itself through the form's Invoke, which blocks
    ''' until the UI thread has run it; on the UI thread the else branch sets the text directly.
    ''' </summary>
    Public Sub SetLabelText_ThreadSafe(ByVal Label As System.Windows.Forms.Label, ByVal [text] As String)
        If Label.InvokeRequired Then
            Dim d As New SetLabelText_Delegate(AddressOf SetLabelText_ThreadSafe)
            Me.Invoke(d, New Object() {Label, [text]})
        Else
            Label.Text = [text]
        End If
    End Sub

    Private Sub My_PIBgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles My_PIBgWorker.DoWork
        'This is run asynchronously 
        dtStart = Date.Now

        ' The window's controls and graphs are set on the window's thread (Invoke waits for it).
        Me.Invoke(New MethodInvoker(Sub()
                                        Me.UseWaitCursor = True
                                        tslblStatus.Text = "PI analysis in progress..."
                                    End Sub))
        ' The worker and DoWork arguments are passed on so the analysis can report progress; once
        ' it returns, PI_Results holds what is plotted below.
        Call objStructure.PI.GeneratePI(My_PIBgWorker, e)

        'Plot the results
        Me.Invoke(New MethodInvoker(Sub()
                                        ' Clearing first makes the new diagram replace the
                                        ' previous run's curves instead of being drawn on top of
                                        ' them.
                                        gphPI.GraphPane.CurveList.Clear()
                                        Call modChart.plotPIDiagram(gphPI, objStructure.PI.PI_Results, False)
                                    End Sub))
    End Sub

    Private Sub My_PIBgWorker_ProgressChanged(ByVal sender As Object, _
         ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles My_PIBgWorker.ProgressChanged

        ' BackgroundWorker raises this on the thread that started it, so controls can be set
        ' directly; the value must lie within the bar's Minimum and Maximum or the assignment
        ' throws.
        tsProgress.Value = e.ProgressPercentage
        tslblStatus.Text = "Analyzing..." & e.ProgressPercentage.ToString("n0") & "% complete"
        btnStopPI.Refresh()
    End Sub

    Private Sub My_PIBgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles My_PIBgWorker.RunWorkerCompleted
        Dim TimeDifference As TimeSpan

        dtEnd = Date.Now
        ' For example, a run of 2340 ms is shown as "2.34" seconds by the n2 format.
        TimeDifference = dtEnd.Subtract(dtStart)

        ' Cancelled is tested before Error. Every branch shows gphPI and hides SplitContainer1,
        ' and only success fills the progress bar.
        If e.Cancelled Then
            tslblStatus.Text = "PI analysis cancelled " & _
                "(duration " & (TimeDifference.TotalMilliseconds / 1000).ToString("n2") & " seconds)"
            gphPI.Visible = True
            SplitContainer1.Visible = False
        ElseIf e.Error IsNot Nothing Then
            tslblStatus.Text = "PI analysis failed: " & e.Error.Message
            gphPI.Visible = True
            SplitContainer1.Visible = False
        Else
            tslblStatus.Text = "PI analysis successfully completed " & _
                "(duration " & (TimeDifference.TotalMilliseconds / 1000).ToString("n2") & " seconds)"
            tsProgress.Value = tsProgress.Maximum
            gphPI.Visible = True
            SplitContainer1.Visible = False
        End If

        ' Runs for every outcome, so a run can always be started again and stopped no more.
        Me.UseWaitCursor = False
        btnRunPI.Enabled = True
        RunPIToolStripMenuItem.Enabled = True
        btnStopPI.Enabled = False
        StopPIToolStripMenuItem.Enabled = False
    End Sub

    Private Sub My_pdfBGWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles My_pdfBGWorker.DoWork
        Dim pdf_path As String

        ' The report's charts are drawn, and its message boxes shown, on the window's thread.
        Me.Invoke(New MethodInvoker(Sub()
                                        tslblStatus.Text = "Generating PDF report..."
                                        Try
                                            ' Report generation itself runs inside this Invoke on
                                            ' the UI thread while the worker thread waits; any
                                            ' exception is caught here and shown, so it never
                                            ' reaches the worker's completed handler.
                                            pdf_path = GeneratePDFReport(objStructure, FilePath, My_pdfBGWorker)
                                            Process.Start(pdf_path)
                                        Catch ex As System.Exception
                                            MsgBox("Error creating or opening PDF document." & vbCrLf & ex.ToString)
                                        End Try
                                    End Sub))

    End Sub

    Private Sub My_pdfBGWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles My_pdfBGWorker.ProgressChanged
        tsProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub My_pdfBGWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles My_pdfBGWorker.RunWorkerCompleted
        Me.Cursor = Cursors.Default
        ' Set to 100 whatever happened in DoWork.
        tsProgress.Value = 100
        GenerateNewReportToolStripMenuItem.Enabled = True
        tslblStatus.Text = "PDF report successfuly generated."
        Me.UseWaitCursor = False
        Me.Refresh()
    End Sub

    Private Sub My_SDOFBgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles My_SDOFBgWorker.DoWork
        Dim i As Integer
        Dim sdofStep As Integer
        Dim sdofTemp As List(Of Double())
        Dim hystereticLoopTemp As List(Of Double())

        dtStart = Date.Now

        Me.Invoke(New MethodInvoker(Sub()
                                        Me.UseWaitCursor = True
                                        tslblStatus.Text = "Analysis in progress..."
                                    End Sub))
        Call objStructure.SDOF.SDOF_Analysis(My_SDOFBgWorker, e, False)

        'Reduce size of results to make plotting faster
        sdofTemp = New List(Of Double())
        'Keep only every n-th data point (otherwise number of results is too large)
        If objStructure.SDOF.Results.Count > 1000 Then
            ' Integer division gives the stride: 3500 results give a step of 3, keeping indices 0,
            ' 3, … 3498, which is 1167 points. With 1000 or fewer every point is kept, and an
            ' empty list stays empty.
            sdofStep = objStructure.SDOF.Results.Count \ 1000
        Else
            sdofStep = 1
        End If

        For i = 0 To objStructure.SDOF.Results.Count - 1 Step sdofStep
            sdofTemp.Add(objStructure.SDOF.Results(i))
        Next
        ' The thinned list replaces the stored one, so any later reader of Results sees only the
        ' reduced points.
        objStructure.SDOF.Results = sdofTemp

        'Plot the results
        'Reduce size of results to make plotting faster
        hystereticLoopTemp = New List(Of Double())
        'Keep only every n-th data point (otherwise number of results is too large)
        If objStructure.SDOF.HystereticLoop.Count > 1000 Then
            ' Same stride rule as for Results, applied to the loop points independently.
            sdofStep = objStructure.SDOF.HystereticLoop.Count \ 1000
        Else
            sdofStep = 1
        End If

        For i = 0 To objStructure.SDOF.HystereticLoop.Count - 1 Step sdofStep
            hystereticLoopTemp.Add(objStructure.SDOF.HystereticLoop(i))
        Next
        objStructure.SDOF.HystereticLoop = hystereticLoopTemp


        Me.Invoke(New MethodInvoker(Sub()
                                        ' Chart controls belong to the UI thread, so clearing and
                                        ' plotting both go through Invoke after the thinning is
                                        ' done.
                                        gphSDOF.GraphPane.CurveList.Clear()
                                        Call modChart.plotSDOFData(gphSDOF, objStructure.SDOF.Results, "SDOF Displacement", 0, 1, False, Color.Red, 3, Drawing2D.DashStyle.Solid, False)
                                        Call modChart.plotData(gphRdkLM, objStructure.SDOF.HystereticLoop, "Hysteretic Loop", 0, 1, False, False)
                                    End Sub))

    End Sub

    Private Sub My_SDOFBgWorker_ProgressChanged(ByVal sender As Object, _
            ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles My_SDOFBgWorker.ProgressChanged

        tsProgress.Value = e.ProgressPercentage
        ' Repainting the stop button keeps it drawn while progress events arrive.
        btnStopSDOF.Refresh()
    End Sub

End Class
