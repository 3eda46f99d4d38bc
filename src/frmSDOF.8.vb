' Event handlers for the SDOF form. The hysteretic model combo writes its choice into the shared
' structure object and enables or disables the damage-related inputs. The report menu item starts
' a background PDF job once at least one report section setting is on, and another item opens a
' report folder on the desktop. Four option controls route their change events into
' ValidateFormOptions.
Imports ZedGraph
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports GuiFreaks.Navisuite

Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    Private Sub cboHystereticType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHystereticType.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so the stored model is kept; otherwise the
        ' cast relies on the combo's item order matching the enum values.
        If cboHystereticType.SelectedIndex > -1 Then
            objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType = CType(cboHystereticType.SelectedIndex, HystereticModelType)
        End If

        ' Reads back the stored model rather than the combo, so a model other than Concrete or
        ' Steel leaves the four controls as they were.
        If objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Concrete Then
            chkAccumulatedDamage.Enabled = True
            txtResidualDisplacement.Enabled = True
            txtPrevMaxInboundDisplacement.Enabled = True
            txtPrevMaxReboundDisplacement.Enabled = True
        ElseIf objStructure.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Steel Then
            chkAccumulatedDamage.Enabled = False
            txtResidualDisplacement.Enabled = False
            txtPrevMaxInboundDisplacement.Enabled = False
            txtPrevMaxReboundDisplacement.Enabled = False
        End If
    End Sub
    Private Sub GenerateNewReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateNewReportToolStripMenuItem.Click
        ' The error shows only when all six section settings are False; with just chkPIDiagram
        ' True, for example, the report still runs.
        If Not My.Settings.chkGeneralInfo And Not My.Settings.chkStructureProperties And Not My.Settings.chkResistanceCurve And
                Not My.Settings.chkAppliedPressure And Not My.Settings.chkSDOFHistory And Not My.Settings.chkPIDiagram Then
            MessageBox.Show("Please select reports section to print from the ""Report"" menu.", "Select report sections to print", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Disabling the item first keeps a second click from calling RunWorkerAsync while the
            ' worker is busy, which would throw.
            GenerateNewReportToolStripMenuItem.Enabled = False
            My_pdfBGWorker.RunWorkerAsync()
        End If
    End Sub
    Private Sub OpenReportFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenReportFolderToolStripMenuItem.Click

        Try
            ' Any failure to open the folder, including a missing folder, is caught and reported
            ' in a message box.
            Process.Start(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/RCBlast Reports/")
        Catch ex As Exception
            MsgBox("Cannot open the ""RCBlast Reports"" folder on the Desktop. Did you delete it?", MsgBoxStyle.OkOnly, "Cannot Open Folder")
        End Try

    End Sub
    Private Sub OnHystereticModelChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHystereticModel.CheckedChanged
        ValidateFormOptions()
    End Sub
    Private Sub OnLoadDeformationCurveTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoadDeformationCurveType.SelectedIndexChanged
        ValidateFormOptions()
    End Sub
    Private Sub OnBlastPressureTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBlastPressureType.SelectedIndexChanged
        ValidateFormOptions()
    End Sub
    Private Sub OnAccumulatedDamageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccumulatedDamage.CheckedChanged
        ValidateFormOptions()
    End Sub

    Public Delegate Sub SetLabelText_Delegate(ByVal OK As System.Windows.Forms.Label, ByVal text As String)
End Class
