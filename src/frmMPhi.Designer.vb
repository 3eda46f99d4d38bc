<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMPhi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMPhi))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.UnconfinedConcreteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfinedConcreteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TensionSteelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompressionSteelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FRPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CrossSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlexuralReinforcementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShearReinforcementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabpageMaterialSummary = New System.Windows.Forms.TabPage()
        Me.gphStressStrain = New ZedGraph.ZedGraphControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblFRPModel = New System.Windows.Forms.Label()
        Me.lblCompressionSteelModel = New System.Windows.Forms.Label()
        Me.lblTensionSteelModel = New System.Windows.Forms.Label()
        Me.lblConfinedConcreteModel = New System.Windows.Forms.Label()
        Me.lblUnconfinedConcreteModel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabpageSectionSummary = New System.Windows.Forms.TabPage()
        Me.panelIdealization = New WindowsApplication1.DoubleBufferPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panelCrossSection = New WindowsApplication1.DoubleBufferPanel()
        Me.tabpageMPhi = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtTargetAxialLoad = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtArchEccentricity = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtArchThrust = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtP = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLpl = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtNumAxialIncrements = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEndAxialLoad = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtInitialAxialLoad = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txte2 = New System.Windows.Forms.TextBox()
        Me.txte1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.tabpageMPhiConsole = New System.Windows.Forms.TabPage()
        Me.txtMPhi = New System.Windows.Forms.TextBox()
        Me.tabpageMPhiResults = New System.Windows.Forms.TabPage()
        Me.gphMPhi = New ZedGraph.ZedGraphControl()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabpageMaterialSummary.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabpageSectionSummary.SuspendLayout()
        Me.tabpageMPhi.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabpageMPhiConsole.SuspendLayout()
        Me.tabpageMPhiResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(629, 378)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(787, 25)
        Me.ToolStrip1.TabIndex = 2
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
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrossSectionToolStripMenuItem, Me.FlexuralReinforcementToolStripMenuItem, Me.ShearReinforcementToolStripMenuItem})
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
        'ShearReinforcementToolStripMenuItem
        '
        Me.ShearReinforcementToolStripMenuItem.Name = "ShearReinforcementToolStripMenuItem"
        Me.ShearReinforcementToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ShearReinforcementToolStripMenuItem.Text = "Shear Reinforcement*"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabpageMaterialSummary)
        Me.tabMain.Controls.Add(Me.tabpageSectionSummary)
        Me.tabMain.Controls.Add(Me.tabpageMPhi)
        Me.tabMain.Controls.Add(Me.tabpageMPhiConsole)
        Me.tabMain.Controls.Add(Me.tabpageMPhiResults)
        Me.tabMain.Location = New System.Drawing.Point(12, 28)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(763, 344)
        Me.tabMain.TabIndex = 3
        '
        'tabpageMaterialSummary
        '
        Me.tabpageMaterialSummary.Controls.Add(Me.LinkLabel1)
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
        Me.gphStressStrain.ScrollGrace = 0.0R
        Me.gphStressStrain.ScrollMaxX = 0.0R
        Me.gphStressStrain.ScrollMaxY = 0.0R
        Me.gphStressStrain.ScrollMaxY2 = 0.0R
        Me.gphStressStrain.ScrollMinX = 0.0R
        Me.gphStressStrain.ScrollMinY = 0.0R
        Me.gphStressStrain.ScrollMinY2 = 0.0R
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
        Me.lblFRPModel.Location = New System.Drawing.Point(188, 130)
        Me.lblFRPModel.Name = "lblFRPModel"
        Me.lblFRPModel.Size = New System.Drawing.Size(33, 13)
        Me.lblFRPModel.TabIndex = 20
        Me.lblFRPModel.Text = "None"
        '
        'lblCompressionSteelModel
        '
        Me.lblCompressionSteelModel.AutoSize = True
        Me.lblCompressionSteelModel.Location = New System.Drawing.Point(188, 102)
        Me.lblCompressionSteelModel.Name = "lblCompressionSteelModel"
        Me.lblCompressionSteelModel.Size = New System.Drawing.Size(67, 13)
        Me.lblCompressionSteelModel.TabIndex = 19
        Me.lblCompressionSteelModel.Text = "Bar Buckling"
        '
        'lblTensionSteelModel
        '
        Me.lblTensionSteelModel.AutoSize = True
        Me.lblTensionSteelModel.Location = New System.Drawing.Point(188, 77)
        Me.lblTensionSteelModel.Name = "lblTensionSteelModel"
        Me.lblTensionSteelModel.Size = New System.Drawing.Size(86, 13)
        Me.lblTensionSteelModel.TabIndex = 18
        Me.lblTensionSteelModel.Text = "Strain Hardening"
        '
        'lblConfinedConcreteModel
        '
        Me.lblConfinedConcreteModel.AutoSize = True
        Me.lblConfinedConcreteModel.Location = New System.Drawing.Point(188, 49)
        Me.lblConfinedConcreteModel.Name = "lblConfinedConcreteModel"
        Me.lblConfinedConcreteModel.Size = New System.Drawing.Size(57, 13)
        Me.lblConfinedConcreteModel.TabIndex = 17
        Me.lblConfinedConcreteModel.Text = "Saatcioglu"
        '
        'lblUnconfinedConcreteModel
        '
        Me.lblUnconfinedConcreteModel.AutoSize = True
        Me.lblUnconfinedConcreteModel.Location = New System.Drawing.Point(188, 21)
        Me.lblUnconfinedConcreteModel.Name = "lblUnconfinedConcreteModel"
        Me.lblUnconfinedConcreteModel.Size = New System.Drawing.Size(66, 13)
        Me.lblUnconfinedConcreteModel.TabIndex = 16
        Me.lblUnconfinedConcreteModel.Text = "Hognestad's"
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
        Me.tabpageSectionSummary.Controls.Add(Me.panelIdealization)
        Me.tabpageSectionSummary.Controls.Add(Me.Button1)
        Me.tabpageSectionSummary.Controls.Add(Me.panelCrossSection)
        Me.tabpageSectionSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabpageSectionSummary.Name = "tabpageSectionSummary"
        Me.tabpageSectionSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageSectionSummary.Size = New System.Drawing.Size(755, 318)
        Me.tabpageSectionSummary.TabIndex = 1
        Me.tabpageSectionSummary.Text = "Section Summary"
        Me.tabpageSectionSummary.UseVisualStyleBackColor = True
        '
        'panelIdealization
        '
        Me.panelIdealization.Location = New System.Drawing.Point(117, 6)
        Me.panelIdealization.Name = "panelIdealization"
        Me.panelIdealization.Size = New System.Drawing.Size(313, 306)
        Me.panelIdealization.TabIndex = 2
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
        'panelCrossSection
        '
        Me.panelCrossSection.Location = New System.Drawing.Point(436, 6)
        Me.panelCrossSection.Name = "panelCrossSection"
        Me.panelCrossSection.Size = New System.Drawing.Size(313, 306)
        Me.panelCrossSection.TabIndex = 0
        '
        'tabpageMPhi
        '
        Me.tabpageMPhi.Controls.Add(Me.GroupBox4)
        Me.tabpageMPhi.Controls.Add(Me.GroupBox3)
        Me.tabpageMPhi.Controls.Add(Me.GroupBox2)
        Me.tabpageMPhi.Controls.Add(Me.Button6)
        Me.tabpageMPhi.Controls.Add(Me.Button5)
        Me.tabpageMPhi.Controls.Add(Me.Button4)
        Me.tabpageMPhi.Controls.Add(Me.TextBox1)
        Me.tabpageMPhi.Controls.Add(Me.txte2)
        Me.tabpageMPhi.Controls.Add(Me.txte1)
        Me.tabpageMPhi.Controls.Add(Me.Label8)
        Me.tabpageMPhi.Controls.Add(Me.Label1)
        Me.tabpageMPhi.Controls.Add(Me.Button3)
        Me.tabpageMPhi.Location = New System.Drawing.Point(4, 22)
        Me.tabpageMPhi.Name = "tabpageMPhi"
        Me.tabpageMPhi.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageMPhi.Size = New System.Drawing.Size(755, 318)
        Me.tabpageMPhi.TabIndex = 3
        Me.tabpageMPhi.Text = "Moment-Curvature"
        Me.tabpageMPhi.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtTargetAxialLoad)
        Me.GroupBox4.Controls.Add(Me.Button10)
        Me.GroupBox4.Location = New System.Drawing.Point(316, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(144, 187)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'txtTargetAxialLoad
        '
        Me.txtTargetAxialLoad.Location = New System.Drawing.Point(23, 64)
        Me.txtTargetAxialLoad.Name = "txtTargetAxialLoad"
        Me.txtTargetAxialLoad.Size = New System.Drawing.Size(107, 20)
        Me.txtTargetAxialLoad.TabIndex = 1
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(23, 111)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(106, 23)
        Me.Button10.TabIndex = 0
        Me.Button10.Text = "Find axial strain"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.txtArchEccentricity)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtArchThrust)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtP)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(466, 141)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 171)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Single Axial Load Run"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 109)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(253, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Positive eccentricity is towards the compression side"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Arch eccentricity:="
        '
        'txtArchEccentricity
        '
        Me.txtArchEccentricity.Location = New System.Drawing.Point(119, 86)
        Me.txtArchEccentricity.Name = "txtArchEccentricity"
        Me.txtArchEccentricity.Size = New System.Drawing.Size(108, 20)
        Me.txtArchEccentricity.TabIndex = 18
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(233, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "mm"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Arch thrust:="
        '
        'txtArchThrust
        '
        Me.txtArchThrust.Location = New System.Drawing.Point(116, 46)
        Me.txtArchThrust.Name = "txtArchThrust"
        Me.txtArchThrust.Size = New System.Drawing.Size(108, 20)
        Me.txtArchThrust.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(230, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "N"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Axial load:="
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Negative is compression"
        '
        'txtP
        '
        Me.txtP.Location = New System.Drawing.Point(116, 20)
        Me.txtP.Name = "txtP"
        Me.txtP.Size = New System.Drawing.Size(108, 20)
        Me.txtP.TabIndex = 7
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(9, 127)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(236, 37)
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "Generate MPhi for constant axial load level and constant arching force and eccent" & _
            "ricity"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(230, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "N"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtLpl)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.txtNumAxialIncrements)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtEndAxialLoad)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtInitialAxialLoad)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 206)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Batch Axial Load Run"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(235, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "m"
        '
        'txtLpl
        '
        Me.txtLpl.Location = New System.Drawing.Point(167, 114)
        Me.txtLpl.Name = "txtLpl"
        Me.txtLpl.Size = New System.Drawing.Size(62, 20)
        Me.txtLpl.TabIndex = 20
        Me.txtLpl.Text = "0.45"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 117)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Plastic hinge length, Lpl:="
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(113, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Negative is compression"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(90, 162)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(193, 37)
        Me.Button9.TabIndex = 15
        Me.Button9.Text = "Generate MPhi for batch axial load"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtNumAxialIncrements
        '
        Me.txtNumAxialIncrements.Location = New System.Drawing.Point(188, 65)
        Me.txtNumAxialIncrements.Name = "txtNumAxialIncrements"
        Me.txtNumAxialIncrements.Size = New System.Drawing.Size(36, 20)
        Me.txtNumAxialIncrements.TabIndex = 16
        Me.txtNumAxialIncrements.Text = "8"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Number of intermediate load steps:="
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(230, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "N"
        '
        'txtEndAxialLoad
        '
        Me.txtEndAxialLoad.Location = New System.Drawing.Point(116, 39)
        Me.txtEndAxialLoad.Name = "txtEndAxialLoad"
        Me.txtEndAxialLoad.Size = New System.Drawing.Size(108, 20)
        Me.txtEndAxialLoad.TabIndex = 13
        Me.txtEndAxialLoad.Text = "-400000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "End axial load:="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(230, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "N"
        '
        'txtInitialAxialLoad
        '
        Me.txtInitialAxialLoad.Location = New System.Drawing.Point(116, 13)
        Me.txtInitialAxialLoad.Name = "txtInitialAxialLoad"
        Me.txtInitialAxialLoad.Size = New System.Drawing.Size(108, 20)
        Me.txtInitialAxialLoad.TabIndex = 10
        Me.txtInitialAxialLoad.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Initial axial load:="
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(532, 97)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(220, 38)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Verify FRP Stress-Strain"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(532, 53)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(220, 38)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "Verify Steel Stress-Strain"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(532, 9)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(220, 38)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Verify Compression Concrete Stress-Strain"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(352, 21)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(108, 20)
        Me.TextBox1.TabIndex = 9
        '
        'txte2
        '
        Me.txte2.Location = New System.Drawing.Point(129, 80)
        Me.txte2.Name = "txte2"
        Me.txte2.Size = New System.Drawing.Size(108, 20)
        Me.txte2.TabIndex = 6
        '
        'txte1
        '
        Me.txte1.Location = New System.Drawing.Point(129, 61)
        Me.txte1.Name = "txte1"
        Me.txte1.Size = New System.Drawing.Size(108, 20)
        Me.txte1.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Bottom strain:="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Top strain:="
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(296, 49)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Calculate Mphi fort current neutral axis depth,current compressive strain and axi" & _
            "al load level"
        Me.Button3.UseVisualStyleBackColor = True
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
        'tabpageMPhiResults
        '
        Me.tabpageMPhiResults.Controls.Add(Me.gphMPhi)
        Me.tabpageMPhiResults.Location = New System.Drawing.Point(4, 22)
        Me.tabpageMPhiResults.Name = "tabpageMPhiResults"
        Me.tabpageMPhiResults.Size = New System.Drawing.Size(755, 318)
        Me.tabpageMPhiResults.TabIndex = 4
        Me.tabpageMPhiResults.Text = "M-Phi Results"
        Me.tabpageMPhiResults.UseVisualStyleBackColor = True
        '
        'gphMPhi
        '
        Me.gphMPhi.Location = New System.Drawing.Point(3, 3)
        Me.gphMPhi.Name = "gphMPhi"
        Me.gphMPhi.ScrollGrace = 0.0R
        Me.gphMPhi.ScrollMaxX = 0.0R
        Me.gphMPhi.ScrollMaxY = 0.0R
        Me.gphMPhi.ScrollMaxY2 = 0.0R
        Me.gphMPhi.ScrollMinX = 0.0R
        Me.gphMPhi.ScrollMinY = 0.0R
        Me.gphMPhi.ScrollMinY2 = 0.0R
        Me.gphMPhi.Size = New System.Drawing.Size(749, 312)
        Me.gphMPhi.TabIndex = 0
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(211, 199)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'frmMPhi
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(787, 419)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMPhi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmMRot"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabpageMaterialSummary.ResumeLayout(False)
        Me.tabpageMaterialSummary.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabpageSectionSummary.ResumeLayout(False)
        Me.tabpageMPhi.ResumeLayout(False)
        Me.tabpageMPhi.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabpageMPhiConsole.ResumeLayout(False)
        Me.tabpageMPhiConsole.PerformLayout()
        Me.tabpageMPhiResults.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents UnconfinedConcreteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfinedConcreteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TensionSteelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompressionSteelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FRPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CrossSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlexuralReinforcementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShearReinforcementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabpageMaterialSummary As System.Windows.Forms.TabPage
    Friend WithEvents gphStressStrain As ZedGraph.ZedGraphControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFRPModel As System.Windows.Forms.Label
    Friend WithEvents lblCompressionSteelModel As System.Windows.Forms.Label
    Friend WithEvents lblTensionSteelModel As System.Windows.Forms.Label
    Friend WithEvents lblConfinedConcreteModel As System.Windows.Forms.Label
    Friend WithEvents lblUnconfinedConcreteModel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabpageSectionSummary As System.Windows.Forms.TabPage
    Friend WithEvents panelCrossSection As WindowsApplication1.DoubleBufferPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents panelIdealization As WindowsApplication1.DoubleBufferPanel
    Friend WithEvents tabpageMPhiConsole As System.Windows.Forms.TabPage
    Friend WithEvents txtMPhi As System.Windows.Forms.TextBox
    Friend WithEvents tabpageMPhi As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtP As System.Windows.Forms.TextBox
    Friend WithEvents txte2 As System.Windows.Forms.TextBox
    Friend WithEvents txte1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents tabpageMPhiResults As System.Windows.Forms.TabPage
    Friend WithEvents gphMPhi As ZedGraph.ZedGraphControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNumAxialIncrements As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEndAxialLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtInitialAxialLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLpl As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTargetAxialLoad As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtArchEccentricity As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtArchThrust As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
