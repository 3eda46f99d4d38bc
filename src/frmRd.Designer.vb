Partial Class frmRd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRd))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Back_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.ctxMRotPTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.panelMPhi = New System.Windows.Forms.Panel
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabpageMaterialSummary = New System.Windows.Forms.TabPage
        Me.gphStressStrain = New ZedGraph.ZedGraphControl
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblFRPModel = New System.Windows.Forms.LinkLabel
        Me.lblCompressionSteelModel = New System.Windows.Forms.LinkLabel
        Me.lblTensionSteelModel = New System.Windows.Forms.LinkLabel
        Me.lblConfinedConcreteModel = New System.Windows.Forms.LinkLabel
        Me.lblUnconfinedConcreteModel = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tabpageSectionSummary = New System.Windows.Forms.TabPage
        Me.btnCrossSection = New System.Windows.Forms.Button
        Me.btnFlexuralReinforcement = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.tabpageMPhi = New System.Windows.Forms.TabPage
        Me.Button9 = New System.Windows.Forms.Button
        Me.gphMPhi = New ZedGraph.ZedGraphControl
        Me.tabpageMPhiConsole = New System.Windows.Forms.TabPage
        Me.txtMPhi = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.UnconfinedConcreteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfinedConcreteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TensionSteelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompressionSteelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FRPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.CrossSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlexuralReinforcementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtLpl = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.panelMRot = New System.Windows.Forms.Panel
        Me.lblAxialLoad = New System.Windows.Forms.Label
        Me.tvwMRot = New System.Windows.Forms.TreeView
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblNegEI = New System.Windows.Forms.Label
        Me.gphNegativeHinge = New ZedGraph.ZedGraphControl
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblPosEI = New System.Windows.Forms.Label
        Me.gphPositiveHinge = New ZedGraph.ZedGraphControl
        Me.Label27 = New System.Windows.Forms.Label
        Me.gphMPhiMRot = New ZedGraph.ZedGraphControl
        Me.panelRd = New System.Windows.Forms.Panel
        Me.tabRdkLM = New System.Windows.Forms.TabControl
        Me.tabpageRd = New System.Windows.Forms.TabPage
        Me.gphRd = New ZedGraph.ZedGraphControl
        Me.tabpagekLM = New System.Windows.Forms.TabPage
        Me.gphkLM = New ZedGraph.ZedGraphControl
        Me.tabpageConsole = New System.Windows.Forms.TabPage
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtRdConsole = New System.Windows.Forms.TextBox
        Me.ctxGraphOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.panelRdAnalysisType = New System.Windows.Forms.Panel
        Me.gpbCMA = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtksup = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkOutputCMA = New System.Windows.Forms.CheckBox
        Me.gpbAxialLoad = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtNumAxialIncrements = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEndAxialLoad = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtInitialAxialLoad = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.gpbAnalysisType = New System.Windows.Forms.GroupBox
        Me.rdoCMA = New System.Windows.Forms.RadioButton
        Me.rdoFRPDebonding = New System.Windows.Forms.RadioButton
        Me.rdoVariableAxialLoad = New System.Windows.Forms.RadioButton
        Me.rdoMultipleAxialLoads = New System.Windows.Forms.RadioButton
        Me.gpbRdProperties = New System.Windows.Forms.GroupBox
        Me.panelLpl = New System.Windows.Forms.Panel
        Me.cboLoadType = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboSupportConditions = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtkrot = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtL = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.stsMPhi = New System.Windows.Forms.StatusStrip
        Me.lblMPhiStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblMRotStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblRdStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.panelIdealization = New WindowsApplication1.DoubleBufferPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.panelCrossSection = New WindowsApplication1.DoubleBufferPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ctxMRotPTreeView.SuspendLayout()
        Me.panelMPhi.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabpageMaterialSummary.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabpageSectionSummary.SuspendLayout()
        Me.tabpageMPhi.SuspendLayout()
        Me.tabpageMPhiConsole.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelMRot.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.panelRd.SuspendLayout()
        Me.tabRdkLM.SuspendLayout()
        Me.tabpageRd.SuspendLayout()
        Me.tabpagekLM.SuspendLayout()
        Me.tabpageConsole.SuspendLayout()
        Me.ctxGraphOptions.SuspendLayout()
        Me.panelRdAnalysisType.SuspendLayout()
        Me.gpbCMA.SuspendLayout()
        Me.gpbAxialLoad.SuspendLayout()
        Me.gpbAnalysisType.SuspendLayout()
        Me.gpbRdProperties.SuspendLayout()
        Me.panelLpl.SuspendLayout()
        Me.stsMPhi.SuspendLayout()
        Me.panelIdealization.SuspendLayout()
        Me.panelCrossSection.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Back_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1300, 763)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(235, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(162, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "Next >>"
        '
        'Back_Button
        '
        Me.Back_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Back_Button.Location = New System.Drawing.Point(83, 3)
        Me.Back_Button.Name = "Back_Button"
        Me.Back_Button.Size = New System.Drawing.Size(67, 23)
        Me.Back_Button.TabIndex = 2
        Me.Back_Button.Text = "<< Back"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(5, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'ctxMRotPTreeView
        '
        Me.ctxMRotPTreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3, Me.ClearAllToolStripMenuItem})
        Me.ctxMRotPTreeView.Name = "ctxMRotPTreeView"
        Me.ctxMRotPTreeView.Size = New System.Drawing.Size(154, 104)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem1.Text = "Add"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(150, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem2.Text = "Edit selected"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem3.Text = "Delete selected"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear all"
        '
        'panelMPhi
        '
        Me.panelMPhi.Controls.Add(Me.tabMain)
        Me.panelMPhi.Controls.Add(Me.ToolStrip1)
        Me.panelMPhi.Location = New System.Drawing.Point(2, 2)
        Me.panelMPhi.Name = "panelMPhi"
        Me.panelMPhi.Size = New System.Drawing.Size(786, 402)
        Me.panelMPhi.TabIndex = 5
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabpageMaterialSummary)
        Me.tabMain.Controls.Add(Me.tabpageSectionSummary)
        Me.tabMain.Controls.Add(Me.tabpageMPhi)
        Me.tabMain.Controls.Add(Me.tabpageMPhiConsole)
        Me.tabMain.Location = New System.Drawing.Point(3, 28)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(763, 344)
        Me.tabMain.TabIndex = 5
        '
        'tabpageMaterialSummary
        '
        Me.tabpageMaterialSummary.Controls.Add(Me.gphStressStrain)
        Me.tabpageMaterialSummary.Controls.Add(Me.GroupBox1)
        Me.tabpageMaterialSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabpageMaterialSummary.Name = "tabpageMaterialSummary"
        Me.tabpageMaterialSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageMaterialSummary.Size = New System.Drawing.Size(755, 318)
        Me.tabpageMaterialSummary.TabIndex = 0
        Me.tabpageMaterialSummary.Text = "Material Summary"
        Me.tabpageMaterialSummary.UseVisualStyleBackColor = True
        '
        'gphStressStrain
        '
        Me.gphStressStrain.Location = New System.Drawing.Point(319, 6)
        Me.gphStressStrain.Name = "gphStressStrain"
        Me.gphStressStrain.ScrollGrace = 0
        Me.gphStressStrain.ScrollMaxX = 0
        Me.gphStressStrain.ScrollMaxY = 0
        Me.gphStressStrain.ScrollMaxY2 = 0
        Me.gphStressStrain.ScrollMinX = 0
        Me.gphStressStrain.ScrollMinY = 0
        Me.gphStressStrain.ScrollMinY2 = 0
        Me.gphStressStrain.Size = New System.Drawing.Size(430, 280)
        Me.gphStressStrain.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblFRPModel)
        Me.GroupBox1.Controls.Add(Me.lblCompressionSteelModel)
        Me.GroupBox1.Controls.Add(Me.lblTensionSteelModel)
        Me.GroupBox1.Controls.Add(Me.lblConfinedConcreteModel)
        Me.GroupBox1.Controls.Add(Me.lblUnconfinedConcreteModel)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 157)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Material Property Summary"
        '
        'lblFRPModel
        '
        Me.lblFRPModel.AutoSize = True
        Me.lblFRPModel.Location = New System.Drawing.Point(187, 130)
        Me.lblFRPModel.Name = "lblFRPModel"
        Me.lblFRPModel.Size = New System.Drawing.Size(28, 13)
        Me.lblFRPModel.TabIndex = 5
        Me.lblFRPModel.TabStop = True
        Me.lblFRPModel.Text = "FRP"
        '
        'lblCompressionSteelModel
        '
        Me.lblCompressionSteelModel.AutoSize = True
        Me.lblCompressionSteelModel.Location = New System.Drawing.Point(187, 102)
        Me.lblCompressionSteelModel.Name = "lblCompressionSteelModel"
        Me.lblCompressionSteelModel.Size = New System.Drawing.Size(92, 13)
        Me.lblCompressionSteelModel.TabIndex = 5
        Me.lblCompressionSteelModel.TabStop = True
        Me.lblCompressionSteelModel.Text = "Compression steel"
        '
        'lblTensionSteelModel
        '
        Me.lblTensionSteelModel.AutoSize = True
        Me.lblTensionSteelModel.Location = New System.Drawing.Point(188, 77)
        Me.lblTensionSteelModel.Name = "lblTensionSteelModel"
        Me.lblTensionSteelModel.Size = New System.Drawing.Size(70, 13)
        Me.lblTensionSteelModel.TabIndex = 5
        Me.lblTensionSteelModel.TabStop = True
        Me.lblTensionSteelModel.Text = "Tension steel"
        '
        'lblConfinedConcreteModel
        '
        Me.lblConfinedConcreteModel.AutoSize = True
        Me.lblConfinedConcreteModel.Location = New System.Drawing.Point(187, 49)
        Me.lblConfinedConcreteModel.Name = "lblConfinedConcreteModel"
        Me.lblConfinedConcreteModel.Size = New System.Drawing.Size(94, 13)
        Me.lblConfinedConcreteModel.TabIndex = 5
        Me.lblConfinedConcreteModel.TabStop = True
        Me.lblConfinedConcreteModel.Text = "Confined concrete"
        '
        'lblUnconfinedConcreteModel
        '
        Me.lblUnconfinedConcreteModel.AutoSize = True
        Me.lblUnconfinedConcreteModel.Location = New System.Drawing.Point(188, 21)
        Me.lblUnconfinedConcreteModel.Name = "lblUnconfinedConcreteModel"
        Me.lblUnconfinedConcreteModel.Size = New System.Drawing.Size(107, 13)
        Me.lblUnconfinedConcreteModel.TabIndex = 5
        Me.lblUnconfinedConcreteModel.TabStop = True
        Me.lblUnconfinedConcreteModel.Text = "Unconfined concrete"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Externally bonded FRP model :="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Compression steel model :="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(69, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Tension steel model :="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Confined concrete model :="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Unconfined concrete model :="
        '
        'tabpageSectionSummary
        '
        Me.tabpageSectionSummary.Controls.Add(Me.btnCrossSection)
        Me.tabpageSectionSummary.Controls.Add(Me.btnFlexuralReinforcement)
        Me.tabpageSectionSummary.Controls.Add(Me.Button1)
        Me.tabpageSectionSummary.Controls.Add(Me.panelIdealization)
        Me.tabpageSectionSummary.Controls.Add(Me.panelCrossSection)
        Me.tabpageSectionSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabpageSectionSummary.Name = "tabpageSectionSummary"
        Me.tabpageSectionSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageSectionSummary.Size = New System.Drawing.Size(755, 318)
        Me.tabpageSectionSummary.TabIndex = 1
        Me.tabpageSectionSummary.Text = "Section Summary"
        Me.tabpageSectionSummary.UseVisualStyleBackColor = True
        '
        'btnCrossSection
        '
        Me.btnCrossSection.Location = New System.Drawing.Point(15, 73)
        Me.btnCrossSection.Name = "btnCrossSection"
        Me.btnCrossSection.Size = New System.Drawing.Size(82, 50)
        Me.btnCrossSection.TabIndex = 4
        Me.btnCrossSection.Text = "Edit cross-section"
        Me.btnCrossSection.UseVisualStyleBackColor = True
        '
        'btnFlexuralReinforcement
        '
        Me.btnFlexuralReinforcement.Location = New System.Drawing.Point(15, 129)
        Me.btnFlexuralReinforcement.Name = "btnFlexuralReinforcement"
        Me.btnFlexuralReinforcement.Size = New System.Drawing.Size(82, 50)
        Me.btnFlexuralReinforcement.TabIndex = 3
        Me.btnFlexuralReinforcement.Text = "Edit flexural reinforcement"
        Me.btnFlexuralReinforcement.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 50)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Update Section Summary"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tabpageMPhi
        '
        Me.tabpageMPhi.Controls.Add(Me.Button9)
        Me.tabpageMPhi.Controls.Add(Me.gphMPhi)
        Me.tabpageMPhi.Location = New System.Drawing.Point(4, 22)
        Me.tabpageMPhi.Name = "tabpageMPhi"
        Me.tabpageMPhi.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageMPhi.Size = New System.Drawing.Size(755, 318)
        Me.tabpageMPhi.TabIndex = 3
        Me.tabpageMPhi.Text = "Moment-Curvature"
        Me.tabpageMPhi.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(9, 7)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(193, 21)
        Me.Button9.TabIndex = 15
        Me.Button9.Text = "Generate moment-curvature"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'gphMPhi
        '
        Me.gphMPhi.Location = New System.Drawing.Point(5, 3)
        Me.gphMPhi.Name = "gphMPhi"
        Me.gphMPhi.ScrollGrace = 0
        Me.gphMPhi.ScrollMaxX = 0
        Me.gphMPhi.ScrollMaxY = 0
        Me.gphMPhi.ScrollMaxY2 = 0
        Me.gphMPhi.ScrollMinX = 0
        Me.gphMPhi.ScrollMinY = 0
        Me.gphMPhi.ScrollMinY2 = 0
        Me.gphMPhi.Size = New System.Drawing.Size(747, 312)
        Me.gphMPhi.TabIndex = 15
        '
        'tabpageMPhiConsole
        '
        Me.tabpageMPhiConsole.Controls.Add(Me.txtMPhi)
        Me.tabpageMPhiConsole.Location = New System.Drawing.Point(4, 22)
        Me.tabpageMPhiConsole.Name = "tabpageMPhiConsole"
        Me.tabpageMPhiConsole.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageMPhiConsole.Size = New System.Drawing.Size(755, 318)
        Me.tabpageMPhiConsole.TabIndex = 2
        Me.tabpageMPhiConsole.Text = "Console"
        Me.tabpageMPhiConsole.UseVisualStyleBackColor = True
        '
        'txtMPhi
        '
        Me.txtMPhi.Location = New System.Drawing.Point(6, 3)
        Me.txtMPhi.Multiline = True
        Me.txtMPhi.Name = "txtMPhi"
        Me.txtMPhi.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMPhi.Size = New System.Drawing.Size(743, 309)
        Me.txtMPhi.TabIndex = 0
        Me.txtMPhi.WordWrap = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(786, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnconfinedConcreteToolStripMenuItem, Me.ConfinedConcreteToolStripMenuItem, Me.TensionSteelToolStripMenuItem, Me.CompressionSteelToolStripMenuItem, Me.FRPToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripButton1.Text = "Material Properties"
        '
        'UnconfinedConcreteToolStripMenuItem
        '
        Me.UnconfinedConcreteToolStripMenuItem.Name = "UnconfinedConcreteToolStripMenuItem"
        Me.UnconfinedConcreteToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.UnconfinedConcreteToolStripMenuItem.Text = "Unconfined Concrete"
        '
        'ConfinedConcreteToolStripMenuItem
        '
        Me.ConfinedConcreteToolStripMenuItem.Name = "ConfinedConcreteToolStripMenuItem"
        Me.ConfinedConcreteToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ConfinedConcreteToolStripMenuItem.Text = "Confined Concrete"
        '
        'TensionSteelToolStripMenuItem
        '
        Me.TensionSteelToolStripMenuItem.Name = "TensionSteelToolStripMenuItem"
        Me.TensionSteelToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.TensionSteelToolStripMenuItem.Text = "Tension Steel"
        '
        'CompressionSteelToolStripMenuItem
        '
        Me.CompressionSteelToolStripMenuItem.Name = "CompressionSteelToolStripMenuItem"
        Me.CompressionSteelToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CompressionSteelToolStripMenuItem.Text = "Compression Steel"
        '
        'FRPToolStripMenuItem
        '
        Me.FRPToolStripMenuItem.Name = "FRPToolStripMenuItem"
        Me.FRPToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.FRPToolStripMenuItem.Text = "FRP"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrossSectionToolStripMenuItem, Me.FlexuralReinforcementToolStripMenuItem})
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(212, 22)
        Me.ToolStripButton2.Text = "Cross-section and Reinforcement"
        '
        'CrossSectionToolStripMenuItem
        '
        Me.CrossSectionToolStripMenuItem.Name = "CrossSectionToolStripMenuItem"
        Me.CrossSectionToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CrossSectionToolStripMenuItem.Text = "Cross-Section"
        '
        'FlexuralReinforcementToolStripMenuItem
        '
        Me.FlexuralReinforcementToolStripMenuItem.Name = "FlexuralReinforcementToolStripMenuItem"
        Me.FlexuralReinforcementToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.FlexuralReinforcementToolStripMenuItem.Text = "Flexural Reinforcement"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripButton3.Text = "Generate Moment-Curvature"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripButton4.Text = "Solver Settings"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(463, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "mm"
        '
        'txtLpl
        '
        Me.txtLpl.Location = New System.Drawing.Point(3, 3)
        Me.txtLpl.Name = "txtLpl"
        Me.txtLpl.Size = New System.Drawing.Size(55, 20)
        Me.txtLpl.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(268, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Plastic hinge length, Lpl:="
        '
        'panelMRot
        '
        Me.panelMRot.Controls.Add(Me.lblAxialLoad)
        Me.panelMRot.Controls.Add(Me.tvwMRot)
        Me.panelMRot.Controls.Add(Me.Label24)
        Me.panelMRot.Controls.Add(Me.Label25)
        Me.panelMRot.Controls.Add(Me.GroupBox5)
        Me.panelMRot.Controls.Add(Me.GroupBox6)
        Me.panelMRot.Controls.Add(Me.gphMPhiMRot)
        Me.panelMRot.Location = New System.Drawing.Point(807, 12)
        Me.panelMRot.Name = "panelMRot"
        Me.panelMRot.Size = New System.Drawing.Size(673, 603)
        Me.panelMRot.TabIndex = 6
        '
        'lblAxialLoad
        '
        Me.lblAxialLoad.AutoSize = True
        Me.lblAxialLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAxialLoad.Location = New System.Drawing.Point(439, 3)
        Me.lblAxialLoad.Name = "lblAxialLoad"
        Me.lblAxialLoad.Size = New System.Drawing.Size(123, 24)
        Me.lblAxialLoad.TabIndex = 39
        Me.lblAxialLoad.Text = "{value here}"
        '
        'tvwMRot
        '
        Me.tvwMRot.HideSelection = False
        Me.tvwMRot.Location = New System.Drawing.Point(3, 3)
        Me.tvwMRot.Name = "tvwMRot"
        Me.tvwMRot.Size = New System.Drawing.Size(190, 287)
        Me.tvwMRot.TabIndex = 38
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 565)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(669, 32)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "To select yield points, hold SHIFT and LEFT CLICK on the moment-curvature diagram." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To select u" & _
            "ltimate curvature points, hold ALT and LEFT CLICK on the moment-curvature diagram."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(199, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(234, 24)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "Hinge Properties for P:="
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblNegEI)
        Me.GroupBox5.Controls.Add(Me.gphNegativeHinge)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Location = New System.Drawing.Point(340, 296)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(330, 262)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Negative Bending Hinge Properties"
        '
        'lblNegEI
        '
        Me.lblNegEI.AutoSize = True
        Me.lblNegEI.Location = New System.Drawing.Point(112, 22)
        Me.lblNegEI.Name = "lblNegEI"
        Me.lblNegEI.Size = New System.Drawing.Size(116, 13)
        Me.lblNegEI.TabIndex = 25
        Me.lblNegEI.Text = "{value for EI Neg here}"
        '
        'gphNegativeHinge
        '
        Me.gphNegativeHinge.Location = New System.Drawing.Point(9, 43)
        Me.gphNegativeHinge.Name = "gphNegativeHinge"
        Me.gphNegativeHinge.ScrollGrace = 0
        Me.gphNegativeHinge.ScrollMaxX = 0
        Me.gphNegativeHinge.ScrollMaxY = 0
        Me.gphNegativeHinge.ScrollMaxY2 = 0
        Me.gphNegativeHinge.ScrollMinX = 0
        Me.gphNegativeHinge.ScrollMinY = 0
        Me.gphNegativeHinge.ScrollMinY2 = 0
        Me.gphNegativeHinge.Size = New System.Drawing.Size(304, 211)
        Me.gphNegativeHinge.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Flexural rigidity, EI:="
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblPosEI)
        Me.GroupBox6.Controls.Add(Me.gphPositiveHinge)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 296)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(330, 262)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Positive Bending Hinge Properties"
        '
        'lblPosEI
        '
        Me.lblPosEI.AutoSize = True
        Me.lblPosEI.Location = New System.Drawing.Point(112, 22)
        Me.lblPosEI.Name = "lblPosEI"
        Me.lblPosEI.Size = New System.Drawing.Size(114, 13)
        Me.lblPosEI.TabIndex = 24
        Me.lblPosEI.Text = "{value for EI Pos here}"
        '
        'gphPositiveHinge
        '
        Me.gphPositiveHinge.Location = New System.Drawing.Point(9, 43)
        Me.gphPositiveHinge.Name = "gphPositiveHinge"
        Me.gphPositiveHinge.ScrollGrace = 0
        Me.gphPositiveHinge.ScrollMaxX = 0
        Me.gphPositiveHinge.ScrollMaxY = 0
        Me.gphPositiveHinge.ScrollMaxY2 = 0
        Me.gphPositiveHinge.ScrollMinX = 0
        Me.gphPositiveHinge.ScrollMinY = 0
        Me.gphPositiveHinge.ScrollMinY2 = 0
        Me.gphPositiveHinge.Size = New System.Drawing.Size(304, 211)
        Me.gphPositiveHinge.TabIndex = 23
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Flexural rigidity, EI:="
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gphMPhiMRot
        '
        Me.gphMPhiMRot.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.gphMPhiMRot.Location = New System.Drawing.Point(203, 31)
        Me.gphMPhiMRot.Name = "gphMPhiMRot"
        Me.gphMPhiMRot.ScrollGrace = 0
        Me.gphMPhiMRot.ScrollMaxX = 0
        Me.gphMPhiMRot.ScrollMaxY = 0
        Me.gphMPhiMRot.ScrollMaxY2 = 0
        Me.gphMPhiMRot.ScrollMinX = 0
        Me.gphMPhiMRot.ScrollMinY = 0
        Me.gphMPhiMRot.ScrollMinY2 = 0
        Me.gphMPhiMRot.Size = New System.Drawing.Size(466, 259)
        Me.gphMPhiMRot.TabIndex = 33
        '
        'panelRd
        '
        Me.panelRd.Controls.Add(Me.tabRdkLM)
        Me.panelRd.Location = New System.Drawing.Point(630, 422)
        Me.panelRd.Name = "panelRd"
        Me.panelRd.Size = New System.Drawing.Size(786, 392)
        Me.panelRd.TabIndex = 7
        '
        'tabRdkLM
        '
        Me.tabRdkLM.Controls.Add(Me.tabpageRd)
        Me.tabRdkLM.Controls.Add(Me.tabpagekLM)
        Me.tabRdkLM.Controls.Add(Me.tabpageConsole)
        Me.tabRdkLM.Location = New System.Drawing.Point(3, 3)
        Me.tabRdkLM.Name = "tabRdkLM"
        Me.tabRdkLM.SelectedIndex = 0
        Me.tabRdkLM.Size = New System.Drawing.Size(780, 386)
        Me.tabRdkLM.TabIndex = 34
        '
        'tabpageRd
        '
        Me.tabpageRd.Controls.Add(Me.gphRd)
        Me.tabpageRd.Location = New System.Drawing.Point(4, 22)
        Me.tabpageRd.Name = "tabpageRd"
        Me.tabpageRd.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageRd.Size = New System.Drawing.Size(772, 360)
        Me.tabpageRd.TabIndex = 0
        Me.tabpageRd.Text = "Resistance Functions"
        Me.tabpageRd.UseVisualStyleBackColor = True
        '
        'gphRd
        '
        Me.gphRd.Location = New System.Drawing.Point(6, 4)
        Me.gphRd.Name = "gphRd"
        Me.gphRd.ScrollGrace = 0
        Me.gphRd.ScrollMaxX = 0
        Me.gphRd.ScrollMaxY = 0
        Me.gphRd.ScrollMaxY2 = 0
        Me.gphRd.ScrollMinX = 0
        Me.gphRd.ScrollMinY = 0
        Me.gphRd.ScrollMinY2 = 0
        Me.gphRd.Size = New System.Drawing.Size(760, 350)
        Me.gphRd.TabIndex = 26
        '
        'tabpagekLM
        '
        Me.tabpagekLM.Controls.Add(Me.gphkLM)
        Me.tabpagekLM.Location = New System.Drawing.Point(4, 22)
        Me.tabpagekLM.Name = "tabpagekLM"
        Me.tabpagekLM.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpagekLM.Size = New System.Drawing.Size(772, 360)
        Me.tabpagekLM.TabIndex = 1
        Me.tabpagekLM.Text = "Load-Mass Factor"
        Me.tabpagekLM.UseVisualStyleBackColor = True
        '
        'gphkLM
        '
        Me.gphkLM.Location = New System.Drawing.Point(6, 6)
        Me.gphkLM.Name = "gphkLM"
        Me.gphkLM.ScrollGrace = 0
        Me.gphkLM.ScrollMaxX = 0
        Me.gphkLM.ScrollMaxY = 0
        Me.gphkLM.ScrollMaxY2 = 0
        Me.gphkLM.ScrollMinX = 0
        Me.gphkLM.ScrollMinY = 0
        Me.gphkLM.ScrollMinY2 = 0
        Me.gphkLM.Size = New System.Drawing.Size(760, 348)
        Me.gphkLM.TabIndex = 27
        '
        'tabpageConsole
        '
        Me.tabpageConsole.Controls.Add(Me.Button2)
        Me.tabpageConsole.Controls.Add(Me.txtRdConsole)
        Me.tabpageConsole.Location = New System.Drawing.Point(4, 22)
        Me.tabpageConsole.Name = "tabpageConsole"
        Me.tabpageConsole.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageConsole.Size = New System.Drawing.Size(772, 360)
        Me.tabpageConsole.TabIndex = 2
        Me.tabpageConsole.Text = "Console"
        Me.tabpageConsole.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(547, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(191, 40)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Copy end rotation and shortening for current selected node"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtRdConsole
        '
        Me.txtRdConsole.Location = New System.Drawing.Point(7, 6)
        Me.txtRdConsole.Multiline = True
        Me.txtRdConsole.Name = "txtRdConsole"
        Me.txtRdConsole.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRdConsole.Size = New System.Drawing.Size(759, 348)
        Me.txtRdConsole.TabIndex = 0
        '
        'ctxGraphOptions
        '
        Me.ctxGraphOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyDataToolStripMenuItem})
        Me.ctxGraphOptions.Name = "ctxGraphOptions"
        Me.ctxGraphOptions.Size = New System.Drawing.Size(129, 26)
        '
        'CopyDataToolStripMenuItem
        '
        Me.CopyDataToolStripMenuItem.Name = "CopyDataToolStripMenuItem"
        Me.CopyDataToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.CopyDataToolStripMenuItem.Text = "Copy data"
        '
        'panelRdAnalysisType
        '
        Me.panelRdAnalysisType.Controls.Add(Me.gpbCMA)
        Me.panelRdAnalysisType.Controls.Add(Me.gpbAxialLoad)
        Me.panelRdAnalysisType.Controls.Add(Me.gpbAnalysisType)
        Me.panelRdAnalysisType.Controls.Add(Me.gpbRdProperties)
        Me.panelRdAnalysisType.Location = New System.Drawing.Point(2, 410)
        Me.panelRdAnalysisType.Name = "panelRdAnalysisType"
        Me.panelRdAnalysisType.Size = New System.Drawing.Size(538, 401)
        Me.panelRdAnalysisType.TabIndex = 8
        '
        'gpbCMA
        '
        Me.gpbCMA.Controls.Add(Me.Label8)
        Me.gpbCMA.Controls.Add(Me.txtksup)
        Me.gpbCMA.Controls.Add(Me.Label9)
        Me.gpbCMA.Controls.Add(Me.chkOutputCMA)
        Me.gpbCMA.Location = New System.Drawing.Point(277, 111)
        Me.gpbCMA.Name = "gpbCMA"
        Me.gpbCMA.Size = New System.Drawing.Size(237, 115)
        Me.gpbCMA.TabIndex = 35
        Me.gpbCMA.TabStop = False
        Me.gpbCMA.Text = "Compression membrane arching options"
        Me.gpbCMA.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Axial stiffness of lateral supprts, ksup:="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtksup
        '
        Me.txtksup.Location = New System.Drawing.Point(128, 74)
        Me.txtksup.Name = "txtksup"
        Me.txtksup.Size = New System.Drawing.Size(55, 20)
        Me.txtksup.TabIndex = 11
        Me.txtksup.Tag = "Axial stiffness of lateral supports"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(189, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "kN/mm"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkOutputCMA
        '
        Me.chkOutputCMA.AutoSize = True
        Me.chkOutputCMA.Location = New System.Drawing.Point(6, 19)
        Me.chkOutputCMA.Name = "chkOutputCMA"
        Me.chkOutputCMA.Size = New System.Drawing.Size(178, 30)
        Me.chkOutputCMA.TabIndex = 4
        Me.chkOutputCMA.Text = "Output detailed compression " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "membrane arching action results"
        Me.chkOutputCMA.UseVisualStyleBackColor = True
        '
        'gpbAxialLoad
        '
        Me.gpbAxialLoad.Controls.Add(Me.Label17)
        Me.gpbAxialLoad.Controls.Add(Me.txtNumAxialIncrements)
        Me.gpbAxialLoad.Controls.Add(Me.Label16)
        Me.gpbAxialLoad.Controls.Add(Me.Label13)
        Me.gpbAxialLoad.Controls.Add(Me.txtEndAxialLoad)
        Me.gpbAxialLoad.Controls.Add(Me.Label14)
        Me.gpbAxialLoad.Controls.Add(Me.Label11)
        Me.gpbAxialLoad.Controls.Add(Me.txtInitialAxialLoad)
        Me.gpbAxialLoad.Controls.Add(Me.Label12)
        Me.gpbAxialLoad.Location = New System.Drawing.Point(3, 232)
        Me.gpbAxialLoad.Name = "gpbAxialLoad"
        Me.gpbAxialLoad.Size = New System.Drawing.Size(211, 134)
        Me.gpbAxialLoad.TabIndex = 34
        Me.gpbAxialLoad.TabStop = False
        Me.gpbAxialLoad.Text = "Batch Axial Load Run"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Negative is compression"
        '
        'txtNumAxialIncrements
        '
        Me.txtNumAxialIncrements.Location = New System.Drawing.Point(141, 103)
        Me.txtNumAxialIncrements.Name = "txtNumAxialIncrements"
        Me.txtNumAxialIncrements.Size = New System.Drawing.Size(36, 20)
        Me.txtNumAxialIncrements.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Number of intermediate load steps:="
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(184, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "kN"
        '
        'txtEndAxialLoad
        '
        Me.txtEndAxialLoad.Location = New System.Drawing.Point(116, 58)
        Me.txtEndAxialLoad.Name = "txtEndAxialLoad"
        Me.txtEndAxialLoad.Size = New System.Drawing.Size(66, 20)
        Me.txtEndAxialLoad.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "End axial load:="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(184, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "kN"
        '
        'txtInitialAxialLoad
        '
        Me.txtInitialAxialLoad.Location = New System.Drawing.Point(116, 32)
        Me.txtInitialAxialLoad.Name = "txtInitialAxialLoad"
        Me.txtInitialAxialLoad.Size = New System.Drawing.Size(66, 20)
        Me.txtInitialAxialLoad.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Initial axial load:="
        '
        'gpbAnalysisType
        '
        Me.gpbAnalysisType.Controls.Add(Me.rdoCMA)
        Me.gpbAnalysisType.Controls.Add(Me.rdoFRPDebonding)
        Me.gpbAnalysisType.Controls.Add(Me.rdoVariableAxialLoad)
        Me.gpbAnalysisType.Controls.Add(Me.rdoMultipleAxialLoads)
        Me.gpbAnalysisType.Location = New System.Drawing.Point(3, 111)
        Me.gpbAnalysisType.Name = "gpbAnalysisType"
        Me.gpbAnalysisType.Size = New System.Drawing.Size(268, 115)
        Me.gpbAnalysisType.TabIndex = 33
        Me.gpbAnalysisType.TabStop = False
        Me.gpbAnalysisType.Text = "Analysis Type"
        '
        'rdoCMA
        '
        Me.rdoCMA.AutoSize = True
        Me.rdoCMA.Location = New System.Drawing.Point(13, 87)
        Me.rdoCMA.Name = "rdoCMA"
        Me.rdoCMA.Size = New System.Drawing.Size(250, 17)
        Me.rdoCMA.TabIndex = 3
        Me.rdoCMA.TabStop = True
        Me.rdoCMA.Text = "Consider compression membrane arching action"
        Me.rdoCMA.UseVisualStyleBackColor = True
        '
        'rdoFRPDebonding
        '
        Me.rdoFRPDebonding.AutoSize = True
        Me.rdoFRPDebonding.Location = New System.Drawing.Point(13, 65)
        Me.rdoFRPDebonding.Name = "rdoFRPDebonding"
        Me.rdoFRPDebonding.Size = New System.Drawing.Size(205, 17)
        Me.rdoFRPDebonding.TabIndex = 2
        Me.rdoFRPDebonding.TabStop = True
        Me.rdoFRPDebonding.Text = "Consider post-peak debonding of FRP"
        Me.rdoFRPDebonding.UseVisualStyleBackColor = True
        '
        'rdoVariableAxialLoad
        '
        Me.rdoVariableAxialLoad.AutoSize = True
        Me.rdoVariableAxialLoad.Location = New System.Drawing.Point(13, 42)
        Me.rdoVariableAxialLoad.Name = "rdoVariableAxialLoad"
        Me.rdoVariableAxialLoad.Size = New System.Drawing.Size(213, 17)
        Me.rdoVariableAxialLoad.TabIndex = 1
        Me.rdoVariableAxialLoad.TabStop = True
        Me.rdoVariableAxialLoad.Text = "Consider the effect of variable axial load"
        Me.rdoVariableAxialLoad.UseVisualStyleBackColor = True
        '
        'rdoMultipleAxialLoads
        '
        Me.rdoMultipleAxialLoads.AutoSize = True
        Me.rdoMultipleAxialLoads.Location = New System.Drawing.Point(13, 19)
        Me.rdoMultipleAxialLoads.Name = "rdoMultipleAxialLoads"
        Me.rdoMultipleAxialLoads.Size = New System.Drawing.Size(202, 17)
        Me.rdoMultipleAxialLoads.TabIndex = 0
        Me.rdoMultipleAxialLoads.TabStop = True
        Me.rdoMultipleAxialLoads.Text = "Consider one or more axial load levels"
        Me.rdoMultipleAxialLoads.UseVisualStyleBackColor = True
        '
        'gpbRdProperties
        '
        Me.gpbRdProperties.Controls.Add(Me.panelLpl)
        Me.gpbRdProperties.Controls.Add(Me.Label15)
        Me.gpbRdProperties.Controls.Add(Me.cboLoadType)
        Me.gpbRdProperties.Controls.Add(Me.Label18)
        Me.gpbRdProperties.Controls.Add(Me.Label33)
        Me.gpbRdProperties.Controls.Add(Me.cboSupportConditions)
        Me.gpbRdProperties.Controls.Add(Me.Label32)
        Me.gpbRdProperties.Controls.Add(Me.txtkrot)
        Me.gpbRdProperties.Controls.Add(Me.Label28)
        Me.gpbRdProperties.Controls.Add(Me.txtL)
        Me.gpbRdProperties.Controls.Add(Me.Label29)
        Me.gpbRdProperties.Controls.Add(Me.Label30)
        Me.gpbRdProperties.Controls.Add(Me.Label31)
        Me.gpbRdProperties.Location = New System.Drawing.Point(3, 4)
        Me.gpbRdProperties.Name = "gpbRdProperties"
        Me.gpbRdProperties.Size = New System.Drawing.Size(511, 101)
        Me.gpbRdProperties.TabIndex = 32
        Me.gpbRdProperties.TabStop = False
        Me.gpbRdProperties.Text = "General Member Properties"
        '
        'panelLpl
        '
        Me.panelLpl.Controls.Add(Me.txtLpl)
        Me.panelLpl.Location = New System.Drawing.Point(399, 44)
        Me.panelLpl.Name = "panelLpl"
        Me.panelLpl.Size = New System.Drawing.Size(61, 26)
        Me.panelLpl.TabIndex = 27
        '
        'cboLoadType
        '
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.FormattingEnabled = True
        Me.cboLoadType.Items.AddRange(New Object() {"Mid-span point load", "Uniformly distributed load"})
        Me.cboLoadType.Location = New System.Drawing.Point(9, 72)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.Size = New System.Drawing.Size(146, 21)
        Me.cboLoadType.TabIndex = 26
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(6, 56)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(63, 13)
        Me.Label33.TabIndex = 25
        Me.Label33.Text = "Load type:="
        '
        'cboSupportConditions
        '
        Me.cboSupportConditions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSupportConditions.FormattingEnabled = True
        Me.cboSupportConditions.Items.AddRange(New Object() {"Simply supported", "Partially or fully fixed"})
        Me.cboSupportConditions.Location = New System.Drawing.Point(9, 32)
        Me.cboSupportConditions.Name = "cboSupportConditions"
        Me.cboSupportConditions.Size = New System.Drawing.Size(146, 21)
        Me.cboSupportConditions.TabIndex = 24
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(6, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(104, 13)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Support conditions:="
        '
        'txtkrot
        '
        Me.txtkrot.Location = New System.Drawing.Point(402, 73)
        Me.txtkrot.Name = "txtkrot"
        Me.txtkrot.Size = New System.Drawing.Size(55, 20)
        Me.txtkrot.TabIndex = 11
        Me.txtkrot.Tag = "Rotational support stiffness"
        Me.txtkrot.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(298, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Member length, L:="
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(402, 19)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(55, 20)
        Me.txtL.TabIndex = 8
        Me.txtL.Tag = "Member length"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(463, 76)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Nm/rad"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(463, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "m"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(207, 76)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(189, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "Initial rotational support stiffness, krot:="
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Visible = False
        '
        'stsMPhi
        '
        Me.stsMPhi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMPhiStatus, Me.lblMRotStatus, Me.lblRdStatus})
        Me.stsMPhi.Location = New System.Drawing.Point(0, 802)
        Me.stsMPhi.Name = "stsMPhi"
        Me.stsMPhi.Size = New System.Drawing.Size(1547, 24)
        Me.stsMPhi.TabIndex = 9
        Me.stsMPhi.Text = "StatusStrip1"
        '
        'lblMPhiStatus
        '
        Me.lblMPhiStatus.Name = "lblMPhiStatus"
        Me.lblMPhiStatus.Size = New System.Drawing.Size(70, 19)
        Me.lblMPhiStatus.Text = "MPhi Status"
        '
        'lblMRotStatus
        '
        Me.lblMRotStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblMRotStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblMRotStatus.Name = "lblMRotStatus"
        Me.lblMRotStatus.Size = New System.Drawing.Size(75, 19)
        Me.lblMRotStatus.Text = "MRot Status"
        '
        'lblRdStatus
        '
        Me.lblRdStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblRdStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.lblRdStatus.Name = "lblRdStatus"
        Me.lblRdStatus.Size = New System.Drawing.Size(60, 19)
        Me.lblRdStatus.Text = "Rd Status"
        '
        'panelIdealization
        '
        Me.panelIdealization.Controls.Add(Me.Label7)
        Me.panelIdealization.Location = New System.Drawing.Point(436, 6)
        Me.panelIdealization.Name = "panelIdealization"
        Me.panelIdealization.Size = New System.Drawing.Size(313, 306)
        Me.panelIdealization.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(77, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Concrete discretization"
        '
        'panelCrossSection
        '
        Me.panelCrossSection.Controls.Add(Me.Label1)
        Me.panelCrossSection.Location = New System.Drawing.Point(117, 6)
        Me.panelCrossSection.Name = "panelCrossSection"
        Me.panelCrossSection.Size = New System.Drawing.Size(313, 306)
        Me.panelCrossSection.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(100, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cross-section"
        '
        'frmRd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1547, 826)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.panelMRot)
        Me.Controls.Add(Me.panelRd)
        Me.Controls.Add(Me.stsMPhi)
        Me.Controls.Add(Me.panelMPhi)
        Me.Controls.Add(Me.panelRdAnalysisType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Step 1/3: Define General Member Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ctxMRotPTreeView.ResumeLayout(False)
        Me.panelMPhi.ResumeLayout(False)
        Me.panelMPhi.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabpageMaterialSummary.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabpageSectionSummary.ResumeLayout(False)
        Me.tabpageMPhi.ResumeLayout(False)
        Me.tabpageMPhiConsole.ResumeLayout(False)
        Me.tabpageMPhiConsole.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelMRot.ResumeLayout(False)
        Me.panelMRot.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.panelRd.ResumeLayout(False)
        Me.tabRdkLM.ResumeLayout(False)
        Me.tabpageRd.ResumeLayout(False)
        Me.tabpagekLM.ResumeLayout(False)
        Me.tabpageConsole.ResumeLayout(False)
        Me.tabpageConsole.PerformLayout()
        Me.ctxGraphOptions.ResumeLayout(False)
        Me.panelRdAnalysisType.ResumeLayout(False)
        Me.gpbCMA.ResumeLayout(False)
        Me.gpbCMA.PerformLayout()
        Me.gpbAxialLoad.ResumeLayout(False)
        Me.gpbAxialLoad.PerformLayout()
        Me.gpbAnalysisType.ResumeLayout(False)
        Me.gpbAnalysisType.PerformLayout()
        Me.gpbRdProperties.ResumeLayout(False)
        Me.gpbRdProperties.PerformLayout()
        Me.panelLpl.ResumeLayout(False)
        Me.panelLpl.PerformLayout()
        Me.stsMPhi.ResumeLayout(False)
        Me.stsMPhi.PerformLayout()
        Me.panelIdealization.ResumeLayout(False)
        Me.panelIdealization.PerformLayout()
        Me.panelCrossSection.ResumeLayout(False)
        Me.panelCrossSection.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
