' Declares the controls and a few state fields of the frmSDOF form as one part of a partial class.
' Every control field is declared WithEvents, so any method in the class with a matching Handles
' clause is attached to whatever instance the field holds, and is re-attached when the field is
' reassigned. The remaining fields hold an analysis object, two dates and a path.
Imports ZedGraph

Imports System.Runtime.InteropServices
Imports WindowsApplication1.CallBack1Tot

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ExportSDOFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Two separate ZedGraph chart controls; each holds its own GraphPane, so curves, axes and
    ''' titles set on one do not affect the other.
    ''' </summary>
    Friend WithEvents gphSDOF As ZedGraph.ZedGraphControl
    Friend WithEvents gphPI As ZedGraph.ZedGraphControl
    Friend WithEvents SampleInputFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAccumulatedDamage As System.Windows.Forms.CheckBox
    Friend WithEvents panelAccumulatedDamage As System.Windows.Forms.Panel
    Friend WithEvents txtResidualDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPrevMaxInboundDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtPrevMaxReboundDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearResultsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHystereticType As System.Windows.Forms.Label
    Friend WithEvents cboHystereticType As System.Windows.Forms.ComboBox
    Friend WithEvents tsbtnReport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GenerateNewReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralPropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StructurePropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResistanceCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppliedPressureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SDOFTimehistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenReportFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' BackgroundWorker runs its DoWork handler on a thread-pool thread. ProgressChanged and
    ''' RunWorkerCompleted are raised through the synchronization context of the thread that called
    ''' RunWorkerAsync, which is the UI thread when started from the form, so updates to the form's
    ''' controls belong in those handlers rather than in DoWork.
    ''' </summary>
    Friend WithEvents My_pdfBGWorker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Being Public, code outside the form can read or replace this instance. It is Nothing until
    ''' assigned, so members that use it need it set first.
    ''' </summary>
    Public objStructure As clsStructuralAnalysis
    ''' <summary>
    ''' Date is a value type, so both fields hold Date.MinValue until assigned.
    ''' </summary>
    Private dtStart As Date
    Private dtEnd As Date
    ''' <summary>
    ''' Holds Nothing until assigned.
    ''' </summary>
    Private _FilePath As String
End Class
