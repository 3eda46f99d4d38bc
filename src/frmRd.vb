' Holds the designer-side declarations for a Windows Forms window: the input boxes, radio buttons,
' combo boxes, link labels, status strip and a ZedGraph chart control it shows, plus the disposal
' logic for its component container. Every control is a WithEvents field, so handlers written
' elsewhere in the partial class can bind to them with Handles clauses. The form also carries a
' public clsStructuralAnalysis reference and a private image list, which other code in the class
' can use.
Imports ZedGraph
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer path.
            ' The container can be Nothing when no component on the form needed one, so it is
            ' checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its window handle and child controls here, so this call must
            ' not be skipped.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields moves every Handles-bound
    ''' handler to that instance. Setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents tabpageConsole As System.Windows.Forms.TabPage
    Friend WithEvents txtRdConsole As System.Windows.Forms.TextBox
    Friend WithEvents ctxGraphOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gphMPhi As ZedGraph.ZedGraphControl
    Friend WithEvents lblUnconfinedConcreteModel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFRPModel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCompressionSteelModel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTensionSteelModel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConfinedConcreteModel As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCrossSection As System.Windows.Forms.Button
    Friend WithEvents btnFlexuralReinforcement As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelRdAnalysisType As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents gpbAxialLoad As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNumAxialIncrements As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEndAxialLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtInitialAxialLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gpbAnalysisType As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These radio buttons share one group box, so Windows Forms lets only one of them be checked
    ''' at a time.
    ''' </summary>
    Friend WithEvents rdoCMA As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFRPDebonding As System.Windows.Forms.RadioButton
    Friend WithEvents rdoVariableAxialLoad As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMultipleAxialLoads As System.Windows.Forms.RadioButton
    Friend WithEvents gpbRdProperties As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboSupportConditions As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtkrot As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkOutputCMA As System.Windows.Forms.CheckBox
    Friend WithEvents gpbCMA As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtksup As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents stsMPhi As System.Windows.Forms.StatusStrip
    Friend WithEvents lblMPhiStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMRotStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblRdStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents panelLpl As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' The Dispose override above never touches this public field, so any code holding the form can
    ''' read or replace the analysis object.
    ''' </summary>
    Public objStructure As clsStructuralAnalysis
    ''' <summary>
    ''' Dispose above releases this image list only if it has been added to the components
    ''' container.
    ''' </summary>
    Private imgMain As ImageList
End Class
