Partial Class frmSDOF
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelChargeWeightStandoff As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblZ As System.Windows.Forms.Label
    Friend WithEvents lblPosPr As System.Windows.Forms.Label
    Friend WithEvents lblPosIr As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblθ As System.Windows.Forms.Label
    Friend WithEvents lblPostd As System.Windows.Forms.Label
    Friend WithEvents lblNegPr As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblNegIr As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblNegtd As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTNTMass As System.Windows.Forms.Label
    Friend WithEvents lblStandoff As System.Windows.Forms.Label
    Friend WithEvents txtTNTMass As System.Windows.Forms.TextBox
    Friend WithEvents lblStandoffUnit As System.Windows.Forms.Label
    Friend WithEvents lblTNTMassUnit As System.Windows.Forms.Label
    Friend WithEvents txtStandoff As System.Windows.Forms.TextBox
    Friend WithEvents panelBlastParameters As System.Windows.Forms.Panel
    Friend WithEvents txtPeakPosPr As System.Windows.Forms.TextBox
    Friend WithEvents txtPeakNegPr As System.Windows.Forms.TextBox
    Friend WithEvents lblPeakNegPrUnit As System.Windows.Forms.Label
    Friend WithEvents lblNegDuration As System.Windows.Forms.Label
    Friend WithEvents txtNegDuration As System.Windows.Forms.TextBox
    Friend WithEvents lblPosDuration As System.Windows.Forms.Label
    Friend WithEvents lblPeakPosPr As System.Windows.Forms.Label
    Friend WithEvents lblNegDurationUnit As System.Windows.Forms.Label
    Friend WithEvents lblPosDurationUnit As System.Windows.Forms.Label
    Friend WithEvents lblPeakNegPr As System.Windows.Forms.Label

    Friend WithEvents lblPeakPosPrUnit As System.Windows.Forms.Label
    Friend WithEvents txtPosDuration As System.Windows.Forms.TextBox
    Friend WithEvents grdCustomPr As System.Windows.Forms.DataGridView
    Friend WithEvents cboBlastPressureType As System.Windows.Forms.ComboBox
    Friend WithEvents VisitHomepageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dateMain As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAnalysisTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents ContactMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitSelvetixcomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitEricwellerexcomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HingeWorkbenchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchingActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtInitialVelocity As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtInitialDisplacement As System.Windows.Forms.TextBox

    Friend WithEvents btnUnloadingK As System.Windows.Forms.Button

    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
