' Runs the pressure–impulse (PI) analysis, exports results to CSV and handles the form's menu
' items and field edits. The run handler builds a resistance curve, either as a serialized deep
' copy of the custom curve or from the selected built-in function. It resets that curve's loading
' state, copies mass, area, damping and initial conditions from the text boxes, turns each grid
' row into a target displacement and hands the work to a background worker that the stop handler
' can cancel. Leave handlers write title, author, date, comments and resistance-curve edits into
' objStructure, and the SDOF export reads the metadata back as its header lines. The export
' handlers build the whole CSV text in a StringBuilder before asking for a file name, and two
' helpers make silent web requests that swallow every error.
Imports ZedGraph
Imports System.IO
Imports System.Net
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    Private Sub btnRunPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunPI.Click, RunPIToolStripMenuItem.Click

        ' Moving focus to the tool strip makes a text box still being edited raise its Leave
        ' event, so its value is stored before the run reads the inputs.
        tspMain.Focus()

        ' Index 0 is the user-defined curve, and index 1 is an entry picked from the built-in
        ' list.
        If cboLoadDeformationCurveType.SelectedIndex = 0 Then

            'Make a copy of the .net object and write to stream
            Dim bf As BinaryFormatter = New BinaryFormatter
            ' Serializing and then deserializing produces an independent deep copy, so the flags
            ' and yield values set below change only the PI copy and leave the custom curve the
            ' form edits untouched.
            Dim ms As MemoryStream = New MemoryStream
            bf.Serialize(ms, objStructure.CustomResistancefunction)

            'Reset the pointer to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            'Deserialize the copy from stream
            Dim tmpRd As clsResistanceCurve = bf.Deserialize(ms)
            ' The PI analysis gets its own curve object, separate from the SDOF curve at
            ' objStructure.SDOF.Properties.ResistanceCurve.
            objStructure.PI.SDOF.Properties.ResistanceCurve = tmpRd
            objStructure.PI.SDOF.Properties.ResistanceCurve.ConsiderHysteresis = chkHystereticModel.Checked
            ' Accumulated damage is always off for PI runs, whatever the SDOF checkbox says.
            objStructure.PI.SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage = False
            objStructure.PI.SDOF.Properties.RdType = 0

            With objStructure.PI.SDOF.Properties.ResistanceCurve
                'Check the yield displacements and measure the Ry_pos and Ry_neg values
                .δy_pos = Val(txtPosYieldD.Text)
                ' The yield resistance is read off the load–deformation points by interpolating at
                ' the yield displacement typed into the form, not at any stored value.
                .Ry_pos = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_pos)
                .δy_neg = Val(txtNegYieldD.Text)
                .Ry_neg = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δy_neg)

                ' The unloading stiffness is the steeper of the two yield secants. For example,
                ' Ry_pos 100 at δy_pos 10 gives 10, and Ry_neg -60 at δy_neg -5 gives 12, so 12 is
                ' used.
                If (.Ry_pos / .δy_pos) >= (.Ry_neg / .δy_neg) Then
                    .UnloadingStiffness = (.Ry_pos / .δy_pos)
                Else
                    .UnloadingStiffness = (.Ry_neg / .δy_neg)
                End If
                .δ_residual = 0

            End With


        ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
            ' Without a selection there is no built-in curve to copy, so the run stops here before
            ' any state changes.
            If lstRd.SelectedIndex = -1 Then
                MessageBox.Show("Please select a resistance curve.", "Errors detected in SDOF input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            ElseIf lstRd.SelectedIndex > -1 Then
                objStructure.PI.SDOF.Properties.RdType = 1
                Dim tmpRd As New clsResistanceCurve
                tmpRd.ConsiderHysteresis = chkHystereticModel.Checked
                tmpRd.ConsiderAccumulatedDamage = False
                ' For a built-in curve the load–deformation points come from getRdkLM, and the
                ' yield values come from the matching entry in BuiltInResistanceFunctions.
                tmpRd.Rd_kLM = getRdkLM(lstRd.SelectedIndex)

                With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                    tmpRd.SetYieldResistance(.δy_pos, .δy_neg, .unloadingstiffness)
                    tmpRd.δpos_max = .δy_pos
                    tmpRd.Rpos_max = .Ry_pos
                    tmpRd.δneg_max = .δy_neg
                    tmpRd.Rneg_max = .Ry_neg
                    tmpRd.δ_residual = 0
                    tmpRd.UnloadingStiffness = .unloadingstiffness
                End With

                ' This tmpRd is newly built on each run, so no copy is needed as in the custom
                ' branch.
                objStructure.PI.SDOF.Properties.ResistanceCurve = tmpRd
            End If
        End If

        'Reset the input of the resistance curve for further analysis
        With objStructure.PI.SDOF.Properties.ResistanceCurve
            ' The PI run always starts from a virgin curve: the previous maxima drop back to the
            ' yield point and the history, zero crossing, yield flag and residual are cleared.
            ' Values typed into the previous-maximum and residual boxes therefore do not reach the
            ' PI analysis.
            .δpos_max = .δy_pos
            .Rpos_max = .Ry_pos
            .δneg_max = .δy_neg
            .Rneg_max = .Ry_neg
            .Previousδ = 0
            .PreviousR = 0
            .δzero = 0
            .Yield = False
            .δ_residual = 0
        End With

        'Set the PI properties of the PI object
        With objStructure.PI.SDOF.Properties
            ' These values are read again from the text boxes here, rather than from what the
            ' Leave handlers stored on objStructure.SDOF.
            .Mass = Val(txtMass.Text)
            .Area = Val(txtArea.Text)
            .Damping = Val(txtDamping.Text)
            .InitialDisplacement = Val(txtInitialDisplacement.Text)
            .InitialVelocity = Val(txtInitialVelocity.Text)
            ' The PI analysis always uses this fixed pressure type, independent of the SDOF
            ' pressure choice.
            .PrType = clsSDOFProperties.PressureType.Pr_10Pso
        End With

        'Check PI property input
        If objStructure.PI.SDOF.Properties.CheckPIProperties = True Then

            ' The grid's last row is the blank new-entry row, so RowCount - 1 is the number of
            ' real target rows, and at least one is required.
            If grdPI.RowCount - 1 > 0 Then

                Dim tmpPRdVector As New List(Of clsPI_Curve)
                Dim tmpPRd As New clsPI_Curve
                Dim intRw As Integer = 0

                ' Stops at RowCount - 2 so that the new-entry row is never read.
                For intRw = 0 To grdPI.RowCount - 2
                    ' Each target is checked against the displacement of the last point of Rd_kLM.
                    ' The first target beyond it stops the run with a message, and nothing from
                    ' this loop is kept.
                    If Val(grdPI.Item(0, intRw).Value) > objstructure.PI.SDOF.Properties.ResistanceCurve.Rd_kLM(objStructure.PI.SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).δ Then
                        MessageBox.Show("Cannot specify a target displacement greater than the maximum displacement of the resistance curve. Maximum target displacement must be less than " & objStructure.PI.SDOF.Properties.ResistanceCurve.Rd_kLM(objStructure.PI.SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).δ.ToString("n1"), "Errors detected in PI input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                    tmpPRd = New clsPI_Curve
                    tmpPRd.TargetDisplacement = Val(grdPI.Item(0, intRw).Value)
                    tmpPRdVector.Add(tmpPRd)
                Next

                ' Earlier PI results are replaced by a fresh list that holds one empty curve per
                ' target, in grid order.
                objStructure.PI.PI_Results = tmpPRdVector

                'Disable the buttons
                btnRunPI.Enabled = False
                ' Run is disabled and Stop enabled so a second worker cannot be started while this
                ' one is busy.
                RunPIToolStripMenuItem.Enabled = False
                btnStopPI.Enabled = True
                StopPIToolStripMenuItem.Enabled = True

                'Run the analysis
                My_PIBgWorker.RunWorkerAsync()

            Else
                MessageBox.Show("Please specify target displacements for PI diagram development.", "Errors detected in PI input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Rejects any entry that does not parse as a number or is zero or negative, and cancelling
    ''' keeps focus in the cell until it is fixed.
    ''' </summary>
    Private Sub grdPI_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdPI.CellValidating
        Dim tmpDouble As Double
        ' The new-entry row is skipped so it can be left blank without blocking the grid. Only
        ' when blank: Mono still counts a row being typed into as the new row.
        If grdPI.Rows(e.RowIndex).IsNewRow AndAlso CStr(e.FormattedValue) = "" Then Return
        If Double.TryParse(e.FormattedValue.ToString, tmpDouble) = False Then
            e.Cancel = True
            MessageBox.Show("Must enter a number in cell at row " & (e.RowIndex + 1).ToString & ".", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.FormattedValue <= 0 Then
            e.Cancel = True
            MessageBox.Show("PI diagram target displacement must be positive and non-zero.", "Error in input", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Only asks the worker to cancel, and only when it is running and allows cancellation.
    ''' </summary>
    Private Sub btnStopPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopPI.Click, StopPIToolStripMenuItem.Click

        tspMain.Focus()

        If My_PIBgWorker.IsBusy Then
            If My_PIBgWorker.WorkerSupportsCancellation Then
                My_PIBgWorker.CancelAsync()
            End If
        End If

        ' Right after CancelAsync the worker normally still reports IsBusy, so the Run controls
        ' stay disabled here until the worker actually finishes.
        btnRunPI.Enabled = Not My_PIBgWorker.IsBusy
        RunPIToolStripMenuItem.Enabled = Not My_PIBgWorker.IsBusy
        btnStopPI.Enabled = False
        StopPIToolStripMenuItem.Enabled = False

    End Sub

    Private Sub txtAnalysisTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnalysisTitle.Leave
        ' The title, analyst, date and comments stored by these Leave handlers become the header
        ' lines of both CSV exports.
        objStructure.Title = txtAnalysisTitle.Text
    End Sub

    Private Sub txtAuthor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAuthor.Leave
        objStructure.Analyst = txtAuthor.Text
    End Sub

    Private Sub dateMain_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateMain.Leave
        objStructure.AnalysisDate = dateMain.Value
    End Sub

    Private Sub txtComments_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.Leave
        objStructure.Comments = txtComments.Text
    End Sub

    Private Sub ContactMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactMeToolStripMenuItem.Click
        tspMain.Focus()
        Dim proc As New Process

        ' A mailto URI started as a process is handed to the system's default mail handler.
        proc.StartInfo.FileName = "mailto:info@blastdev.example?subject=RCBlast Contact Email&body=I have a question or compliment!"
        proc.Start()
    End Sub

    Private Sub VisitHomepageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitHomepageToolStripMenuItem.Click
        tspMain.Focus()
        Process.Start("http://www.producthome.example/")
    End Sub

    Private Sub VisitSelvetixcomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitEricwellerexcomToolStripMenuItem.Click
        tspMain.Focus()
        Process.Start("http://www.blastdev.example/")
    End Sub

    Private Sub txtInitialDisplacement_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInitialDisplacement.Leave
        ' The value is stored only when NumbersOnly accepts the text; otherwise the model keeps
        ' its previous value.
        If NumbersOnly(sender, e, "Initial displacement") Then
            objStructure.SDOF.Properties.InitialDisplacement = Val(txtInitialDisplacement.Text)
        End If
    End Sub

    Private Sub txtInitialVelocity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInitialVelocity.Leave
        If NumbersOnly(sender, e, "Initial velcoity") Then
            objStructure.SDOF.Properties.InitialVelocity = Val(txtInitialVelocity.Text)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the unloading stiffness as the steeper yield secant, stores it on the active
    ''' curve, shows it and replots the hysteresis.
    ''' </summary>
    Private Sub btnUnloadingK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnloadingK.Click
        If cboLoadDeformationCurveType.SelectedIndex = 0 Then
            With objStructure.CustomResistancefunction
                If .Ry_pos / .δy_pos > .Ry_neg / .δy_neg Then
                    .UnloadingStiffness = .Ry_pos / .δy_pos
                Else
                    .UnloadingStiffness = .Ry_neg / .δy_neg
                End If

                ' A zero yield displacement makes the ratio NaN (0/0) or infinite (R/0), and such
                ' a value is shown as "-" instead of a number.
                If Not Double.IsNaN(.UnloadingStiffness) And Not Double.IsInfinity(.UnloadingStiffness) Then
                    txtUnloadingStiffness.Text = .UnloadingStiffness
                Else
                    txtUnloadingStiffness.Text = "-"
                End If

            End With

            ' The custom curve is plotted with -1, while the built-in case passes the list index.
            PlotRdkLMHysteresis(-1)

        ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
            If lstRd.SelectedIndex > -1 Then
                With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                    If .Ry_pos / .δy_pos > .Ry_neg / .δy_neg Then
                        .unloadingstiffness = .Ry_pos / .δy_pos
                    Else
                        .unloadingstiffness = .Ry_neg / .δy_neg
                    End If

                    If Not Double.IsNaN(.unloadingstiffness) And Not Double.IsInfinity(.unloadingstiffness) Then
                        txtUnloadingStiffness.Text = .unloadingstiffness
                    Else
                        txtUnloadingStiffness.Text = "-"
                    End If

                End With

                PlotRdkLMHysteresis(lstRd.SelectedIndex.ToString)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Fetches a version text from the server and compares it with My.Settings.Version through
    ''' CompareVersionText. A message appears only when that comparison returns a negative value.
    ''' </summary>
    Private Sub BackgroundVersionChecker()

        'Check online for the most recent version of RCBlast
        Dim request As HttpWebRequest = WebRequest.Create("http://www.producthome.example/download/version.txt")

        ' Any failure, such as no network, a timeout or a bad response, is swallowed, so the check
        ' never interrupts the user.
        Try
            Using response As HttpWebResponse = request.GetResponse()
            Dim Data As Stream = response.GetResponseStream()
            Using reader As New StreamReader(Data)
            Dim responseFromServer As String = reader.ReadToEnd()

            Dim currentVersion As String = My.Settings.Version
            ' The message appears only when the server's version is newer.
            If CompareVersionText(currentVersion, responseFromServer) >= 0 Then
                'do nothing
            Else
                'Newer version avaliable
                MessageBox.Show("A newer version of RCBlast  is available. Please visit http://www.producthome.example/ to download the latest version.", "RCBlast", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            response.Close()

            request = Nothing
            End Using
            End Using

        Catch ex As Exception
            'Do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Sends one GET request whose query carries the running version. The reply body is read and
    ''' discarded.
    ''' </summary>
    Private Sub BackgroundUseageStats()
        Dim request As HttpWebRequest = WebRequest.Create("http://www.blastdev.example/tracking/piwik.php?idsite=YOUR_SITE_ID&rec=1&action_name=RCBlast_Version_" & My.Settings.Version.ToString)

        ' As in the version check, every exception is ignored.
        Try
            Dim response As HttpWebResponse = request.GetResponse()
            Dim Data As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(Data)
            Dim responseFromServer As String = reader.ReadToEnd()
            Dim currentVersion As String = My.Settings.Version

            response.Close()

            request = Nothing

        Catch ex As Exception
            'Do nothing
        End Try

    End Sub

    Private Sub ExportSDOFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSDOFToolStripMenuItem.Click

        tspMain.Focus()

        ' At least two result rows are needed before anything is exported.
        If objStructure.SDOF.Results.Count <= 1 Then
            MsgBox("No SDOF results to export.", MsgBoxStyle.Exclamation, "Cannot export results")
        Else

            Dim intInt As Integer
            Dim tmpSDOFVector As New List(Of Double())

            ' Long histories are thinned with an integer step of Count \ 1000. For example, 2500
            ' rows give step 2, keeping indices 0, 2, …, 2498 (1250 rows), while 1999 rows give
            ' step 1 and keep everything.
            If objStructure.SDOF.Results.Count > 1000 Then
                intInt = objStructure.SDOF.Results.Count \ 1000
            Else
                intInt = 1
            End If


            For intCount As Integer = 0 To objStructure.SDOF.Results.Count - 1 Step intInt
                tmpSDOFVector.Add(objStructure.SDOF.Results.Item(intCount))
            Next

            ' The stored results are replaced by the thinned list, so later plots or exports see
            ' the reduced series too.
            objStructure.SDOF.Results = tmpSDOFVector

            Dim tmpHysteretic As New List(Of Double())

            ' The hysteretic loop is thinned with its own step, so it may end up with a different
            ' row count than the results.
            If objStructure.SDOF.HystereticLoop.Count > 1000 Then
                intInt = objStructure.SDOF.HystereticLoop.Count \ 1000
            Else
                intInt = 1
            End If

            For intCount As Integer = 0 To objStructure.SDOF.HystereticLoop.Count - 1 Step intInt
                tmpHysteretic.Add(objStructure.SDOF.HystereticLoop.Item(intCount))
            Next

            objStructure.SDOF.HystereticLoop = tmpHysteretic

            Dim sbCSV As New System.Text.StringBuilder

            sbCSV.AppendLine("RCBlast CSV Export File")
            sbCSV.AppendLine("RCBlast - © Sam Author 2013 - info@blastdev.example")

            sbCSV.AppendLine("Analysis title:=" & "," & objStructure.Title)
            sbCSV.AppendLine("By:=" & "," & objStructure.Analyst)
            sbCSV.AppendLine("Date:=" & "," & objStructure.AnalysisDate)

            ' Each row holds time and SDOF displacement, the overlay value, the pressure, and then
            ' one hysteretic-loop point side by side.
            sbCSV.AppendLine("SDOF Results" & ", , , ,Hysteretic Loop")
            sbCSV.AppendLine("t (ms), dSDOF (mm), dexp (mm), Pr (kPa), d (mm), R (kN)")

            For intRows As Integer = 0 To tmpSDOFVector.Count - 1


                sbCSV.Append(tmpSDOFVector.Item(intRows)(0).ToString & "," & tmpSDOFVector.Item(intRows)(1).ToString & ",")
                ' The overlay column is filled only when the overlay has at least two points and
                ' the row time is within its last time. Otherwise an empty cell keeps the later
                ' columns aligned.
                If objStructure.SDOF.SDOFOverlay.Count >= 2 Then

                    If tmpSDOFVector.Item(intRows)(0) <= objStructure.SDOF.SDOFOverlay(objStructure.SDOF.SDOFOverlay.Count - 1)(0) Then
                        sbCSV.Append(Linterp_Standard_Binary_Search(objStructure.SDOF.SDOFOverlay, 0, 1, tmpSDOFVector.Item(intRows)(0), objStructure.SDOF.SDOFOverlay.Count) & ",")
                    Else
                        sbCSV.Append(",")
                    End If
                Else
                    sbCSV.Append(",")
                End If

                ' As in the analysis, "None" (or no choice) uses no pressure history; the empty
                ' cell keeps the loop columns under their headers.
                If objStructure.SDOF.Properties.PrType >= 0 And objStructure.SDOF.Properties.PrType < 3 AndAlso objStructure.SDOF.Properties.PressureTimeHistory.GetUpperBound(0) >= 2 Then
                    ' Pressure is interpolated from columns 0 (time) and 1 (pressure) of the
                    ' history, and only up to the time stored in the row just before its upper
                    ' bound.
                    If tmpSDOFVector.Item(intRows)(0) <= objStructure.SDOF.Properties.PressureTimeHistory(objStructure.SDOF.Properties.PressureTimeHistory.GetUpperBound(0) - 1, 0) Then
                        sbCSV.Append(Linterp_Standard_Binary_Search(objStructure.SDOF.Properties.PressureTimeHistory, 0, 1, tmpSDOFVector.Item(intRows)(0), objStructure.SDOF.Properties.PressureTimeHistory.GetUpperBound(0)) & ",")
                    Else
                        sbCSV.Append(",")
                    End If
                Else
                    sbCSV.Append(",")
                End If

                ' Once the thinned loop runs out, the remaining rows end after the pressure
                ' column.
                If intRows <= tmpHysteretic.Count - 1 Then
                    sbCSV.Append(tmpHysteretic(intRows)(0).ToString & "," & tmpHysteretic(intRows)(1).ToString)
                End If

                sbCSV.Append(vbNewLine)

            Next

            Dim saveFileDialog As SaveFileDialog
            saveFileDialog = New SaveFileDialog
            saveFileDialog.Title = "Export SDOF analysis results"
            saveFileDialog.Filter = "CSV (*.CSV)|*.CSV"
            saveFileDialog.FilterIndex = 2
            saveFileDialog.RestoreDirectory = True

            ' The file is written only when the user confirms a name. A write failure shows the
            ' exception text instead of crashing.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then


                Try
                    My.Computer.FileSystem.WriteAllText(saveFileDialog.FileName.ToString(), sbCSV.ToString(), False)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

            End If

            saveFileDialog.Dispose()
            saveFileDialog = Nothing

        End If

        ' Forces a collection after the large export string and thinned lists are released.
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Writes each PI curve as a pair of columns (impulse, pressure). Three header rows carry the
    ''' curve number, its target displacement and the column labels.
    ''' </summary>
    Private Sub ExportCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCSVToolStripMenuItem.Click

        tspMain.Focus()

        ' An empty PI_Results means no run has set targets, so there is nothing to write.
        If objStructure.PI.PI_Results.Count <= 0 Then
            MsgBox("No PI diagrams to export.", MsgBoxStyle.Exclamation, "Cannot export results")
        Else

            Dim sbCSV As New System.Text.StringBuilder

            sbCSV.AppendLine("RCBlast CSV Export File")
            sbCSV.AppendLine("RCBlast - © Sam Author 2013 - info@blastdev.example")

            sbCSV.AppendLine("Analysis title:=" & "," & objStructure.Title)
            sbCSV.AppendLine("By:=" & "," & objStructure.Analyst)
            sbCSV.AppendLine("Date:=" & "," & objStructure.AnalysisDate)

            'Append the target displacements
            For intCount As Integer = 0 To objStructure.PI.PI_Results.Count - 1
                sbCSV.Append("PI Curve:=" & (intCount + 1).ToString & ", ,")
            Next

            sbCSV.Append(vbNewLine)

            For intCount As Integer = 0 To objStructure.PI.PI_Results.Count - 1
                sbCSV.Append("d:=" & objStructure.PI.PI_Results.Item(intCount).TargetDisplacement.ToString & " mm, ,")
            Next

            sbCSV.Append(vbNewLine)

            'Append the PI headers
            For intCount As Integer = 0 To objStructure.PI.PI_Results.Count - 1
                sbCSV.Append("Ir (kPa-ms), Pr(kPa),")
            Next

            sbCSV.Append(vbNewLine)

            'Append the PI series; a curve cut short by Stop PI leaves its later cells empty
            For intRows As Integer = 0 To objStructure.PI.PI_Results.Max(Function(r) r.PI.Count) - 1
                For intCol As Integer = 0 To objStructure.PI.PI_Results.Count - 1
                    If intRows >= objStructure.PI.PI_Results.Item(intCol).PI.Count Then sbCSV.Append(",,") : Continue For
                    sbCSV.Append(objStructure.PI.PI_Results.Item(intCol).PI(intRows)(0) & "," & objStructure.PI.PI_Results.Item(intCol).PI(intRows)(1) & ",")
                Next
                sbCSV.Append(vbNewLine)
            Next

            Dim saveFileDialog As SaveFileDialog
            saveFileDialog = New SaveFileDialog
            saveFileDialog.Title = "Export SDOF analysis results"
            saveFileDialog.Filter = "CSV (*.CSV)|*.CSV"
            saveFileDialog.FilterIndex = 2
            saveFileDialog.RestoreDirectory = True

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Try
                    My.Computer.FileSystem.WriteAllText(saveFileDialog.FileName.ToString(), sbCSV.ToString(), False)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

            End If

            saveFileDialog.Dispose()
            saveFileDialog = Nothing

        End If

        GC.Collect()

    End Sub

    Private Sub SampleInputFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleInputFilesToolStripMenuItem.Click
        tspMain.Focus()
        ' Opens Explorer on the sample folder under the application's startup path.
        Process.Start("explorer.exe", Application.StartupPath & "\Sample Input Files")
    End Sub


    ''' <summary>
    ''' Stores the residual displacement on the custom curve or the selected built-in function, but
    ''' only when the text passes NumbersOnly.
    ''' </summary>
    Private Sub txtResidualDisplacement_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResidualDisplacement.Leave

        If NumbersOnly(sender, e, "Residual displacement") = True Then
            If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                With objStructure.CustomResistancefunction
                    .δ_residual = Val(txtResidualDisplacement.Text)
                End With
            ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
                If lstRd.SelectedIndex > -1 Then
                    With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                        .δ_residual = Val(txtResidualDisplacement.Text)
                    End With
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty box only shows a tooltip. A valid positive value is stored as the previous inbound
    ''' maximum, and its resistance is interpolated from the same curve.
    ''' </summary>
    Private Sub txtPrevMaxInboundDisplacement_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrevMaxInboundDisplacement.Leave

        If String.IsNullOrEmpty(sender.Text) Then
            DisplayToolTip(sender, "Previous inbound maximum displacement", "Previous inbound maximum displacement cannot be left empty.", 3)
        ElseIf PositiveNumbersOnly(sender, e, "Previous inbound maximum displacement") = True Then
            If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                With objStructure.CustomResistancefunction
                    .δpos_max = Val(txtPrevMaxInboundDisplacement.Text)
                    .Rpos_max = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δpos_max)
                End With
            ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
                If lstRd.SelectedIndex > -1 Then
                    With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                        .δpos_max = Val(txtPrevMaxInboundDisplacement.Text)
                        ' Built-in functions keep their points in a 2-D array, column 0 holding
                        ' displacement and column 1 resistance, so they use the general
                        ' interpolator instead of the _R variant the custom curve uses.
                        .Rpos_max = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δpos_max, .ResistanceFunction.GetUpperBound(0))
                    End With
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the inbound handler for the rebound side, which accepts only negative values.
    ''' </summary>
    Private Sub txtPrevMaxReboundDisplacement_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrevMaxReboundDisplacement.Leave

        If String.IsNullOrEmpty(sender.Text) Then
            DisplayToolTip(sender, "Previous rebound maximum displacement", "Previous rebound maximum displacement cannot be left empty.", 3)
        ElseIf NegativeNumbersOnly(sender, e, "Previous rebound maximum displacement") = True Then
            If cboLoadDeformationCurveType.SelectedIndex = 0 Then
                With objStructure.CustomResistancefunction
                    .δneg_max = Val(txtPrevMaxReboundDisplacement.Text)
                    .Rneg_max = Linterp_Standard_Binary_Search_R(.Rd_kLM, .δneg_max)
                End With
            ElseIf cboLoadDeformationCurveType.SelectedIndex = 1 Then
                If lstRd.SelectedIndex > -1 Then
                    With objStructure.BuiltInResistanceFunctions(lstRd.SelectedIndex)
                        .δneg_max = Val(txtPrevMaxReboundDisplacement.Text)
                        .Rneg_max = Linterp_Standard_Binary_Search(.ResistanceFunction, 0, 1, .δneg_max, .ResistanceFunction.GetUpperBound(0))
                    End With
                End If
            End If


        End If

    End Sub

    Private Sub chkAccumulatedDamage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccumulatedDamage.CheckedChanged
        ' This changes only the SDOF curve; a PI run always turns accumulated damage off on its
        ' own curve.
        objStructure.SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage = chkAccumulatedDamage.Checked
    End Sub

    ''' <summary>
    ''' Switches back to the SDOF view before clearing its results; the next handler does the same
    ''' for the PI view.
    ''' </summary>
    Private Sub ClearResultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearResultsToolStripMenuItem.Click
        tspMain.Focus()
        gphPI.Visible = False
        SplitContainer1.Visible = True
        ClearSDOFResults(sender, e)
    End Sub

    Private Sub ClearResultsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearResultsToolStripMenuItem1.Click
        tspMain.Focus()
        gphPI.Visible = True
        SplitContainer1.Visible = False
        ClearPIResults(sender, e)
    End Sub

    ''' <summary>
    ''' These two items only switch between the SDOF and PI views and clear nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        tspMain.Focus()
        gphPI.Visible = False
        SplitContainer1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        tspMain.Focus()
        gphPI.Visible = True
        SplitContainer1.Visible = False
    End Sub

    Private Sub cboHystereticType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHystereticType.SelectionChangeCommitted
        ' Only warns that hysteretic type 1 and accumulated damage conflict. Neither setting is
        ' changed.
        If cboHystereticType.SelectedIndex = 1 And chkAccumulatedDamage.Checked Then
            DisplayToolTip(chkAccumulatedDamage, "Warning", "Accumulated damage and the steel hystertic" & vbNewLine & "model are currently incompatible. I'm working" & vbNewLine & "on incorporating this feature ASAP.", 2)
        End If
    End Sub

End Class
