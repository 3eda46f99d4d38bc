Partial Class frmSDOF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSDOF))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tspMain = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SaveAsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RunSDOFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SDOFStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSDOFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RunPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearResultsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnReport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GenerateNewReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneralPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StructurePropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResistanceCurveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppliedPressureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SDOFTimehistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenReportFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SampleInputFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportABugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContactMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.VisitHomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitEricwellerexcomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutRCBlastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HingeWorkbenchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchingActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsDonate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.imglLargeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.imglSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gphRdkLM = New ZedGraph.ZedGraphControl()
        Me.gphPr = New ZedGraph.ZedGraphControl()
        Me.nbandPIProperties = New Guifreaks.Navisuite.NaviBand(Me.components)
        Me.NaviGroup7 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.grdPI = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnStopPI = New System.Windows.Forms.Button()
        Me.btnRunPI = New System.Windows.Forms.Button()
        Me.nbandSDOFProperties = New Guifreaks.Navisuite.NaviBand(Me.components)
        Me.NaviGroup6 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtInitialVelocity = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtInitialDisplacement = New System.Windows.Forms.TextBox()
        Me.btnStopSDOF = New System.Windows.Forms.Button()
        Me.btnRunSDOF = New System.Windows.Forms.Button()
        Me.cboSDOFAnalysisType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTimeStep = New System.Windows.Forms.TextBox()
        Me.txtMaximumAnalysisTime = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nbandBlastPressure = New Guifreaks.Navisuite.NaviBand(Me.components)
        Me.NaviGroup5 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.panelChargeWeightStandoff = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblZ = New System.Windows.Forms.Label()
        Me.lblPosPr = New System.Windows.Forms.Label()
        Me.lblPosIr = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblθ = New System.Windows.Forms.Label()
        Me.lblPostd = New System.Windows.Forms.Label()
        Me.lblNegPr = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblNegIr = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblNegtd = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTNTMass = New System.Windows.Forms.Label()
        Me.lblStandoff = New System.Windows.Forms.Label()
        Me.txtTNTMass = New System.Windows.Forms.TextBox()
        Me.lblStandoffUnit = New System.Windows.Forms.Label()
        Me.lblTNTMassUnit = New System.Windows.Forms.Label()
        Me.txtStandoff = New System.Windows.Forms.TextBox()
        Me.panelBlastParameters = New System.Windows.Forms.Panel()
        Me.txtPeakPosPr = New System.Windows.Forms.TextBox()
        Me.txtPeakNegPr = New System.Windows.Forms.TextBox()
        Me.lblPeakNegPrUnit = New System.Windows.Forms.Label()
        Me.lblNegDuration = New System.Windows.Forms.Label()
        Me.txtNegDuration = New System.Windows.Forms.TextBox()
        Me.lblPosDuration = New System.Windows.Forms.Label()
        Me.lblPeakPosPr = New System.Windows.Forms.Label()
        Me.lblNegDurationUnit = New System.Windows.Forms.Label()
        Me.lblPosDurationUnit = New System.Windows.Forms.Label()
        Me.lblPeakNegPr = New System.Windows.Forms.Label()
        Me.lblPeakPosPrUnit = New System.Windows.Forms.Label()
        Me.txtPosDuration = New System.Windows.Forms.TextBox()
        Me.grdCustomPr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboBlastPressureType = New System.Windows.Forms.ComboBox()
        Me.nbandStructureProperties = New Guifreaks.Navisuite.NaviBand(Me.components)
        Me.NaviGroup4 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.chkHystereticModel = New System.Windows.Forms.CheckBox()
        Me.panelHystereticModel = New System.Windows.Forms.Panel()
        Me.btnCheckHystereticModel = New System.Windows.Forms.Button()
        Me.lblHystereticType = New System.Windows.Forms.Label()
        Me.cboHystereticType = New System.Windows.Forms.ComboBox()
        Me.panelAccumulatedDamage = New System.Windows.Forms.Panel()
        Me.txtResidualDisplacement = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPrevMaxInboundDisplacement = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtPrevMaxReboundDisplacement = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkAccumulatedDamage = New System.Windows.Forms.CheckBox()
        Me.btnUnloadingK = New System.Windows.Forms.Button()
        Me.lblUnloadingStiffnessUnit = New System.Windows.Forms.Label()
        Me.lblPosYieldD = New System.Windows.Forms.Label()
        Me.txtUnloadingStiffness = New System.Windows.Forms.TextBox()
        Me.txtPosYieldD = New System.Windows.Forms.TextBox()
        Me.lblUnloadingStiffness = New System.Windows.Forms.Label()
        Me.lblPosYieldDUnit = New System.Windows.Forms.Label()
        Me.lblNegYieldDUnit = New System.Windows.Forms.Label()
        Me.lblNegYieldD = New System.Windows.Forms.Label()
        Me.txtNegYieldD = New System.Windows.Forms.TextBox()
        Me.NaviGroup3 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.grdRdkLM = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLoadDeformationCurveType = New System.Windows.Forms.ComboBox()
        Me.panelBuiltInStructure = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lstRd = New System.Windows.Forms.ListBox()
        Me.btnGenerateRd = New System.Windows.Forms.Button()
        Me.NaviGroup2 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtMass = New System.Windows.Forms.TextBox()
        Me.txtDamping = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nbandGeneral = New Guifreaks.Navisuite.NaviBand(Me.components)
        Me.NaviGroup1 = New Guifreaks.Navisuite.NaviGroup(Me.components)
        Me.txtAnalysisTitle = New System.Windows.Forms.TextBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.dateMain = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.naviBar = New Guifreaks.Navisuite.NaviBar(Me.components)
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.My_SDOFBgWorker = New System.ComponentModel.BackgroundWorker()
        Me.My_PIBgWorker = New System.ComponentModel.BackgroundWorker()
        Me.imgToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.gphSDOF = New ZedGraph.ZedGraphControl()
        Me.gphPI = New ZedGraph.ZedGraphControl()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.My_pdfBGWorker = New System.ComponentModel.BackgroundWorker()
        Me.tspMain.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.nbandPIProperties.ClientArea.SuspendLayout()
        Me.nbandPIProperties.SuspendLayout()
        CType(Me.NaviGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup7.SuspendLayout()
        CType(Me.grdPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxDGV.SuspendLayout()
        Me.nbandSDOFProperties.ClientArea.SuspendLayout()
        Me.nbandSDOFProperties.SuspendLayout()
        CType(Me.NaviGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup6.SuspendLayout()
        Me.nbandBlastPressure.ClientArea.SuspendLayout()
        Me.nbandBlastPressure.SuspendLayout()
        CType(Me.NaviGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup5.SuspendLayout()
        Me.panelChargeWeightStandoff.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelBlastParameters.SuspendLayout()
        CType(Me.grdCustomPr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nbandStructureProperties.ClientArea.SuspendLayout()
        Me.nbandStructureProperties.SuspendLayout()
        CType(Me.NaviGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup4.SuspendLayout()
        Me.panelHystereticModel.SuspendLayout()
        Me.panelAccumulatedDamage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NaviGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup3.SuspendLayout()
        CType(Me.grdRdkLM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBuiltInStructure.SuspendLayout()
        CType(Me.NaviGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup2.SuspendLayout()
        Me.nbandGeneral.ClientArea.SuspendLayout()
        Me.nbandGeneral.SuspendLayout()
        CType(Me.NaviGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NaviGroup1.SuspendLayout()
        Me.naviBar.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMain
        '
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton1, Me.OpenToolStripButton1, Me.SaveToolStripButton1, Me.SaveAsToolStripButton, Me.ToolStripSeparator8, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripDropDownButton1, Me.ToolStripButton7, Me.ToolStripSeparator10, Me.tsbtnReport, Me.ToolStripSeparator9, Me.HelpToolStripButton1, Me.tsbtnTools})
        Me.tspMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tspMain.Location = New System.Drawing.Point(0, 0)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.Size = New System.Drawing.Size(834, 25)
        Me.tspMain.TabIndex = 41
        Me.tspMain.Text = "ToolStrip1"
        '
        'NewToolStripButton1
        '
        Me.NewToolStripButton1.Image = CType(resources.GetObject("NewToolStripButton1.Image"), System.Drawing.Image)
        Me.NewToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton1.Name = "NewToolStripButton1"
        Me.NewToolStripButton1.Size = New System.Drawing.Size(51, 22)
        Me.NewToolStripButton1.Text = "&New"
        '
        'OpenToolStripButton1
        '
        Me.OpenToolStripButton1.Image = CType(resources.GetObject("OpenToolStripButton1.Image"), System.Drawing.Image)
        Me.OpenToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton1.Name = "OpenToolStripButton1"
        Me.OpenToolStripButton1.Size = New System.Drawing.Size(56, 22)
        Me.OpenToolStripButton1.Text = "&Open"
        '
        'SaveToolStripButton1
        '
        Me.SaveToolStripButton1.Image = CType(resources.GetObject("SaveToolStripButton1.Image"), System.Drawing.Image)
        Me.SaveToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton1.Name = "SaveToolStripButton1"
        Me.SaveToolStripButton1.Size = New System.Drawing.Size(51, 22)
        Me.SaveToolStripButton1.Text = "&Save"
        '
        'SaveAsToolStripButton
        '
        Me.SaveAsToolStripButton.Image = CType(resources.GetObject("SaveAsToolStripButton.Image"), System.Drawing.Image)
        Me.SaveAsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAsToolStripButton.Name = "SaveAsToolStripButton"
        Me.SaveAsToolStripButton.Size = New System.Drawing.Size(76, 22)
        Me.SaveAsToolStripButton.Text = "Save &As..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripButton1.Text = "&Launch structural analysis module"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunSDOFToolStripMenuItem, Me.SDOFStopToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItem1, Me.ClearResultsToolStripMenuItem, Me.ExportSDOFToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(111, 22)
        Me.ToolStripDropDownButton1.Text = "S&DOF Analysis"
        '
        'RunSDOFToolStripMenuItem
        '
        Me.RunSDOFToolStripMenuItem.Image = CType(resources.GetObject("RunSDOFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RunSDOFToolStripMenuItem.Name = "RunSDOFToolStripMenuItem"
        Me.RunSDOFToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RunSDOFToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.RunSDOFToolStripMenuItem.Text = "Run SDOF"
        '
        'SDOFStopToolStripMenuItem
        '
        Me.SDOFStopToolStripMenuItem.Enabled = False
        Me.SDOFStopToolStripMenuItem.Image = CType(resources.GetObject("SDOFStopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SDOFStopToolStripMenuItem.Name = "SDOFStopToolStripMenuItem"
        Me.SDOFStopToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SDOFStopToolStripMenuItem.Text = "Stop SDOF"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(143, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem1.Text = "View SDOF"
        '
        'ClearResultsToolStripMenuItem
        '
        Me.ClearResultsToolStripMenuItem.Image = CType(resources.GetObject("ClearResultsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearResultsToolStripMenuItem.Name = "ClearResultsToolStripMenuItem"
        Me.ClearResultsToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ClearResultsToolStripMenuItem.Text = "Clear Results"
        '
        'ExportSDOFToolStripMenuItem
        '
        Me.ExportSDOFToolStripMenuItem.Image = My.Resources.Resources.check_book1
        Me.ExportSDOFToolStripMenuItem.Name = "ExportSDOFToolStripMenuItem"
        Me.ExportSDOFToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExportSDOFToolStripMenuItem.Text = "Export CSV"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunPIToolStripMenuItem, Me.StopPIToolStripMenuItem, Me.ToolStripSeparator12, Me.ToolStripMenuItem2, Me.ClearResultsToolStripMenuItem1, Me.ExportCSVToolStripMenuItem})
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripButton7.Text = "&PI Diagram"
        '
        'RunPIToolStripMenuItem
        '
        Me.RunPIToolStripMenuItem.Image = CType(resources.GetObject("RunPIToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RunPIToolStripMenuItem.Name = "RunPIToolStripMenuItem"
        Me.RunPIToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.RunPIToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RunPIToolStripMenuItem.Text = "Run PI"
        '
        'StopPIToolStripMenuItem
        '
        Me.StopPIToolStripMenuItem.Enabled = False
        Me.StopPIToolStripMenuItem.Image = CType(resources.GetObject("StopPIToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopPIToolStripMenuItem.Name = "StopPIToolStripMenuItem"
        Me.StopPIToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StopPIToolStripMenuItem.Text = "Stop PI"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "View PI Results"
        '
        'ClearResultsToolStripMenuItem1
        '
        Me.ClearResultsToolStripMenuItem1.Image = CType(resources.GetObject("ClearResultsToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ClearResultsToolStripMenuItem1.Name = "ClearResultsToolStripMenuItem1"
        Me.ClearResultsToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ClearResultsToolStripMenuItem1.Text = "Clear Results"
        '
        'ExportCSVToolStripMenuItem
        '
        Me.ExportCSVToolStripMenuItem.Image = My.Resources.Resources.check_book1
        Me.ExportCSVToolStripMenuItem.Name = "ExportCSVToolStripMenuItem"
        Me.ExportCSVToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportCSVToolStripMenuItem.Text = "Export CSV"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnReport
        '
        Me.tsbtnReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateNewReportToolStripMenuItem, Me.ToolStripSeparator14, Me.GeneralPropertiesToolStripMenuItem, Me.StructurePropertiesToolStripMenuItem, Me.ResistanceCurveToolStripMenuItem, Me.AppliedPressureToolStripMenuItem, Me.SDOFTimehistoryToolStripMenuItem, Me.PIDiagramToolStripMenuItem, Me.ToolStripSeparator13, Me.OpenReportFolderToolStripMenuItem})
        Me.tsbtnReport.Image = CType(resources.GetObject("tsbtnReport.Image"), System.Drawing.Image)
        Me.tsbtnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnReport.Name = "tsbtnReport"
        Me.tsbtnReport.Size = New System.Drawing.Size(71, 22)
        Me.tsbtnReport.Text = "Report"
        '
        'GenerateNewReportToolStripMenuItem
        '
        Me.GenerateNewReportToolStripMenuItem.Image = CType(resources.GetObject("GenerateNewReportToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GenerateNewReportToolStripMenuItem.Name = "GenerateNewReportToolStripMenuItem"
        Me.GenerateNewReportToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.GenerateNewReportToolStripMenuItem.Text = "Generate New Report"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(192, 6)
        '
        'GeneralPropertiesToolStripMenuItem
        '
        Me.GeneralPropertiesToolStripMenuItem.Name = "GeneralPropertiesToolStripMenuItem"
        Me.GeneralPropertiesToolStripMenuItem.CheckOnClick = True
        Me.GeneralPropertiesToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.GeneralPropertiesToolStripMenuItem.Text = "   - General Properties"
        '
        'StructurePropertiesToolStripMenuItem
        '
        Me.StructurePropertiesToolStripMenuItem.Name = "StructurePropertiesToolStripMenuItem"
        Me.StructurePropertiesToolStripMenuItem.CheckOnClick = True
        Me.StructurePropertiesToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.StructurePropertiesToolStripMenuItem.Text = "   - Structure Properties"
        '
        'ResistanceCurveToolStripMenuItem
        '
        Me.ResistanceCurveToolStripMenuItem.Name = "ResistanceCurveToolStripMenuItem"
        Me.ResistanceCurveToolStripMenuItem.CheckOnClick = True
        Me.ResistanceCurveToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ResistanceCurveToolStripMenuItem.Text = "   - Resistance Curve"
        '
        'AppliedPressureToolStripMenuItem
        '
        Me.AppliedPressureToolStripMenuItem.Name = "AppliedPressureToolStripMenuItem"
        Me.AppliedPressureToolStripMenuItem.CheckOnClick = True
        Me.AppliedPressureToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AppliedPressureToolStripMenuItem.Text = "   - Applied Pressure"
        '
        'SDOFTimehistoryToolStripMenuItem
        '
        Me.SDOFTimehistoryToolStripMenuItem.Name = "SDOFTimehistoryToolStripMenuItem"
        Me.SDOFTimehistoryToolStripMenuItem.CheckOnClick = True
        Me.SDOFTimehistoryToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SDOFTimehistoryToolStripMenuItem.Text = "   - SDOF time-history"
        '
        'PIDiagramToolStripMenuItem
        '
        Me.PIDiagramToolStripMenuItem.Name = "PIDiagramToolStripMenuItem"
        Me.PIDiagramToolStripMenuItem.CheckOnClick = True
        Me.PIDiagramToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.PIDiagramToolStripMenuItem.Text = "   - PI diagram"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(192, 6)
        '
        'OpenReportFolderToolStripMenuItem
        '
        Me.OpenReportFolderToolStripMenuItem.Image = CType(resources.GetObject("OpenReportFolderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenReportFolderToolStripMenuItem.Name = "OpenReportFolderToolStripMenuItem"
        Me.OpenReportFolderToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenReportFolderToolStripMenuItem.Text = "Open Report Folder"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton1
        '
        Me.HelpToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewHelpToolStripMenuItem, Me.SampleInputFilesToolStripMenuItem, Me.ReportABugToolStripMenuItem, Me.ToolStripSeparator6, Me.ContactMeToolStripMenuItem, Me.DonateToolStripMenuItem, Me.ToolStripSeparator7, Me.VisitHomepageToolStripMenuItem, Me.VisitEricwellerexcomToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckForUpdatesToolStripMenuItem, Me.AboutRCBlastToolStripMenuItem})
        Me.HelpToolStripButton1.Image = CType(resources.GetObject("HelpToolStripButton1.Image"), System.Drawing.Image)
        Me.HelpToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton1.Name = "HelpToolStripButton1"
        Me.HelpToolStripButton1.Size = New System.Drawing.Size(61, 22)
        Me.HelpToolStripButton1.Text = "&Help"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Image = CType(resources.GetObject("ViewHelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View Help"
        '
        'SampleInputFilesToolStripMenuItem
        '
        Me.SampleInputFilesToolStripMenuItem.Image = CType(resources.GetObject("SampleInputFilesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SampleInputFilesToolStripMenuItem.Name = "SampleInputFilesToolStripMenuItem"
        Me.SampleInputFilesToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SampleInputFilesToolStripMenuItem.Text = "Sample Input Files"
        '
        'ReportABugToolStripMenuItem
        '
        Me.ReportABugToolStripMenuItem.Image = CType(resources.GetObject("ReportABugToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReportABugToolStripMenuItem.Name = "ReportABugToolStripMenuItem"
        Me.ReportABugToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ReportABugToolStripMenuItem.Text = "Report a bug"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(182, 6)
        '
        'ContactMeToolStripMenuItem
        '
        Me.ContactMeToolStripMenuItem.Image = CType(resources.GetObject("ContactMeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContactMeToolStripMenuItem.Name = "ContactMeToolStripMenuItem"
        Me.ContactMeToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ContactMeToolStripMenuItem.Text = "Contact me"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Image = CType(resources.GetObject("DonateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(182, 6)
        '
        'VisitHomepageToolStripMenuItem
        '
        Me.VisitHomepageToolStripMenuItem.Image = CType(resources.GetObject("VisitHomepageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VisitHomepageToolStripMenuItem.Name = "VisitHomepageToolStripMenuItem"
        Me.VisitHomepageToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.VisitHomepageToolStripMenuItem.Text = "Visit rcblast.example"
        '
        'VisitEricwellerexcomToolStripMenuItem
        '
        Me.VisitEricwellerexcomToolStripMenuItem.Image = CType(resources.GetObject("VisitEricwellerexcomToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VisitEricwellerexcomToolStripMenuItem.Name = "VisitEricwellerexcomToolStripMenuItem"
        Me.VisitEricwellerexcomToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.VisitEricwellerexcomToolStripMenuItem.Text = "Visit author-site.example"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(182, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdatesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'AboutRCBlastToolStripMenuItem
        '
        Me.AboutRCBlastToolStripMenuItem.Image = CType(resources.GetObject("AboutRCBlastToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutRCBlastToolStripMenuItem.Name = "AboutRCBlastToolStripMenuItem"
        Me.AboutRCBlastToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AboutRCBlastToolStripMenuItem.Text = "About RCBlast"
        '
        'tsbtnTools
        '
        Me.tsbtnTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HingeWorkbenchToolStripMenuItem, Me.ArchingActionToolStripMenuItem})
        Me.tsbtnTools.Name = "tsbtnTools"
        Me.tsbtnTools.Size = New System.Drawing.Size(49, 22)
        Me.tsbtnTools.Text = "Tools"
        '
        'HingeWorkbenchToolStripMenuItem
        '
        Me.HingeWorkbenchToolStripMenuItem.Name = "HingeWorkbenchToolStripMenuItem"
        Me.HingeWorkbenchToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.HingeWorkbenchToolStripMenuItem.Text = "Hinge-based resistance workbench"
        '
        'ArchingActionToolStripMenuItem
        '
        Me.ArchingActionToolStripMenuItem.Name = "ArchingActionToolStripMenuItem"
        Me.ArchingActionToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ArchingActionToolStripMenuItem.Text = "Arching action calculator"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel5, Me.tsDonate, Me.ToolStripStatusLabel3, Me.tslblStatus, Me.tsProgress})
        Me.stsMain.Location = New System.Drawing.Point(0, 539)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stsMain.Size = New System.Drawing.Size(834, 22)
        Me.stsMain.TabIndex = 42
        Me.stsMain.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(162, 17)
        Me.ToolStripStatusLabel2.Text = "RCBlast - © Eric Wellerex 2014"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel5.Text = "       "
        '
        'tsDonate
        '
        Me.tsDonate.IsLink = True
        Me.tsDonate.Name = "tsDonate"
        Me.tsDonate.Size = New System.Drawing.Size(105, 17)
        Me.tsDonate.Text = "The Honor System"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(316, 17)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'tslblStatus
        '
        Me.tslblStatus.Name = "tslblStatus"
        Me.tslblStatus.Size = New System.Drawing.Size(25, 17)
        Me.tslblStatus.Text = "      "
        '
        'tsProgress
        '
        Me.tsProgress.MarqueeAnimationSpeed = 1
        Me.tsProgress.Name = "tsProgress"
        Me.tsProgress.Size = New System.Drawing.Size(150, 16)
        Me.tsProgress.Step = 1
        Me.tsProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(171, 17)
        Me.ToolStripStatusLabel1.Text = "Eric Wellerex - RCBlast v3 - 2013"
        '
        'imglLargeIcons
        '
        Me.imglLargeIcons.ImageStream = CType(resources.GetObject("imglLargeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglLargeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglLargeIcons.Images.SetKeyName(0, "document_32.png")
        Me.imglLargeIcons.Images.SetKeyName(1, "diagram_32.png")
        Me.imglLargeIcons.Images.SetKeyName(2, "statistics_32.png")
        Me.imglLargeIcons.Images.SetKeyName(3, "gear_32.png")
        Me.imglLargeIcons.Images.SetKeyName(4, "address_32.png")
        Me.imglLargeIcons.Images.SetKeyName(5, "SDOF.png")
        Me.imglLargeIcons.Images.SetKeyName(6, "PI.png")
        Me.imglLargeIcons.Images.SetKeyName(7, "explosion-26.png")
        Me.imglLargeIcons.Images.SetKeyName(8, "Structure.png")
        Me.imglLargeIcons.Images.SetKeyName(9, "General.png")
        '
        'imglSmallIcons
        '
        Me.imglSmallIcons.ImageStream = CType(resources.GetObject("imglSmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglSmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglSmallIcons.Images.SetKeyName(0, "document_16.png")
        Me.imglSmallIcons.Images.SetKeyName(1, "diagram_16.png")
        Me.imglSmallIcons.Images.SetKeyName(2, "statistics_16.png")
        Me.imglSmallIcons.Images.SetKeyName(3, "gear_16.png")
        Me.imglSmallIcons.Images.SetKeyName(4, "address_16.png")
        Me.imglSmallIcons.Images.SetKeyName(5, "SDOF.png")
        Me.imglSmallIcons.Images.SetKeyName(6, "PI.png")
        Me.imglSmallIcons.Images.SetKeyName(7, "4. Threat definition.png")
        Me.imglSmallIcons.Images.SetKeyName(8, "Structure.png")
        Me.imglSmallIcons.Images.SetKeyName(9, "General.png")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 6
        '
        'gphRdkLM
        '
        Me.gphRdkLM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphRdkLM.Location = New System.Drawing.Point(0, 0)
        Me.gphRdkLM.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.gphRdkLM.Name = "gphRdkLM"
        Me.gphRdkLM.ScrollGrace = 0R
        Me.gphRdkLM.ScrollMaxX = 0R
        Me.gphRdkLM.ScrollMaxY = 0R
        Me.gphRdkLM.ScrollMaxY2 = 0R
        Me.gphRdkLM.ScrollMinX = 0R
        Me.gphRdkLM.ScrollMinY = 0R
        Me.gphRdkLM.ScrollMinY2 = 0R
        Me.gphRdkLM.Size = New System.Drawing.Size(283, 220)
        Me.gphRdkLM.TabIndex = 27
        '
        'gphPr
        '
        Me.gphPr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphPr.Location = New System.Drawing.Point(2, 0)
        Me.gphPr.Margin = New System.Windows.Forms.Padding(2, 0, 0, 2)
        Me.gphPr.Name = "gphPr"
        Me.gphPr.ScrollGrace = 0R
        Me.gphPr.ScrollMaxX = 0R
        Me.gphPr.ScrollMaxY = 0R
        Me.gphPr.ScrollMaxY2 = 0R
        Me.gphPr.ScrollMinX = 0R
        Me.gphPr.ScrollMinY = 0R
        Me.gphPr.ScrollMinY2 = 0R
        Me.gphPr.Size = New System.Drawing.Size(287, 220)
        Me.gphPr.TabIndex = 28
        '
        'nbandPIProperties
        '
        '
        'nbandPIProperties.ClientArea
        '
        Me.nbandPIProperties.ClientArea.Controls.Add(Me.NaviGroup7)
        Me.nbandPIProperties.ClientArea.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandPIProperties.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nbandPIProperties.ClientArea.Name = "ClientArea"
        Me.nbandPIProperties.ClientArea.Size = New System.Drawing.Size(1, 1)
        Me.nbandPIProperties.ClientArea.TabIndex = 0
        Me.nbandPIProperties.LargeImageIndex = 6
        Me.nbandPIProperties.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandPIProperties.Location = New System.Drawing.Point(1, 27)
        Me.nbandPIProperties.Name = "nbandPIProperties"
        Me.nbandPIProperties.Size = New System.Drawing.Size(0, 0)
        Me.nbandPIProperties.SmallImageIndex = 6
        Me.nbandPIProperties.TabIndex = 11
        Me.nbandPIProperties.Text = "PI Diagram Options"
        '
        'NaviGroup7
        '
        Me.NaviGroup7.Caption = "Options"
        Me.NaviGroup7.Controls.Add(Me.grdPI)
        Me.NaviGroup7.Controls.Add(Me.Label36)
        Me.NaviGroup7.Controls.Add(Me.btnStopPI)
        Me.NaviGroup7.Controls.Add(Me.btnRunPI)
        Me.NaviGroup7.ExpandedHeight = 317
        Me.NaviGroup7.HeaderContextMenuStrip = Nothing
        Me.NaviGroup7.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup7.Location = New System.Drawing.Point(1, 0)
        Me.NaviGroup7.Name = "NaviGroup7"
        Me.NaviGroup7.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup7.Size = New System.Drawing.Size(225, 317)
        Me.NaviGroup7.TabIndex = 0
        Me.NaviGroup7.Text = "Options"
        '
        'grdPI
        '
        Me.grdPI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdPI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.grdPI.ContextMenuStrip = Me.ctxDGV
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdPI.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdPI.Location = New System.Drawing.Point(8, 47)
        Me.grdPI.MultiSelect = False
        Me.grdPI.Name = "grdPI"
        Me.grdPI.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdPI.RowHeadersWidth = 15
        Me.grdPI.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdPI.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdPI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPI.Size = New System.Drawing.Size(208, 162)
        Me.grdPI.TabIndex = 73
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "Displacement level, δ (mm)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'ctxDGV
        '
        Me.ctxDGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.ctxDGV.Name = "ctxDGV"
        Me.ctxDGV.Size = New System.Drawing.Size(119, 76)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(115, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(7, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(208, 13)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Specify displacement levels for PI diagram:"
        '
        'btnStopPI
        '
        Me.btnStopPI.Enabled = False
        Me.btnStopPI.Image = CType(resources.GetObject("btnStopPI.Image"), System.Drawing.Image)
        Me.btnStopPI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStopPI.Location = New System.Drawing.Point(37, 266)
        Me.btnStopPI.Name = "btnStopPI"
        Me.btnStopPI.Size = New System.Drawing.Size(150, 40)
        Me.btnStopPI.TabIndex = 41
        Me.btnStopPI.Text = "Stop PI Diagram"
        Me.btnStopPI.UseVisualStyleBackColor = True
        '
        'btnRunPI
        '
        Me.btnRunPI.Image = CType(resources.GetObject("btnRunPI.Image"), System.Drawing.Image)
        Me.btnRunPI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRunPI.Location = New System.Drawing.Point(37, 218)
        Me.btnRunPI.Name = "btnRunPI"
        Me.btnRunPI.Size = New System.Drawing.Size(150, 40)
        Me.btnRunPI.TabIndex = 0
        Me.btnRunPI.Text = "Generate PI Diagram   "
        Me.btnRunPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRunPI.UseVisualStyleBackColor = True
        '
        'nbandSDOFProperties
        '
        '
        'nbandSDOFProperties.ClientArea
        '
        Me.nbandSDOFProperties.ClientArea.Controls.Add(Me.NaviGroup6)
        Me.nbandSDOFProperties.ClientArea.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandSDOFProperties.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nbandSDOFProperties.ClientArea.Name = "ClientArea"
        Me.nbandSDOFProperties.ClientArea.Size = New System.Drawing.Size(1, 1)
        Me.nbandSDOFProperties.ClientArea.TabIndex = 0
        Me.nbandSDOFProperties.LargeImageIndex = 5
        Me.nbandSDOFProperties.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandSDOFProperties.Location = New System.Drawing.Point(1, 27)
        Me.nbandSDOFProperties.Name = "nbandSDOFProperties"
        Me.nbandSDOFProperties.Size = New System.Drawing.Size(0, 0)
        Me.nbandSDOFProperties.SmallImageIndex = 5
        Me.nbandSDOFProperties.TabIndex = 9
        Me.nbandSDOFProperties.Text = "SDOF Options"
        '
        'NaviGroup6
        '
        Me.NaviGroup6.Caption = "Options"
        Me.NaviGroup6.Controls.Add(Me.Label34)
        Me.NaviGroup6.Controls.Add(Me.txtInitialVelocity)
        Me.NaviGroup6.Controls.Add(Me.Label12)
        Me.NaviGroup6.Controls.Add(Me.txtInitialDisplacement)
        Me.NaviGroup6.Controls.Add(Me.btnStopSDOF)
        Me.NaviGroup6.Controls.Add(Me.btnRunSDOF)
        Me.NaviGroup6.Controls.Add(Me.cboSDOFAnalysisType)
        Me.NaviGroup6.Controls.Add(Me.Label15)
        Me.NaviGroup6.Controls.Add(Me.Label10)
        Me.NaviGroup6.Controls.Add(Me.txtTimeStep)
        Me.NaviGroup6.Controls.Add(Me.txtMaximumAnalysisTime)
        Me.NaviGroup6.Controls.Add(Me.Label8)
        Me.NaviGroup6.Dock = System.Windows.Forms.DockStyle.Top
        Me.NaviGroup6.ExpandedHeight = 303
        Me.NaviGroup6.HeaderContextMenuStrip = Nothing
        Me.NaviGroup6.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup6.Location = New System.Drawing.Point(0, 0)
        Me.NaviGroup6.Name = "NaviGroup6"
        Me.NaviGroup6.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup6.Size = New System.Drawing.Size(1, 303)
        Me.NaviGroup6.TabIndex = 0
        Me.NaviGroup6.Text = "NaviGroup6"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(28, 113)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 13)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Initial velocity, (m/s):="
        '
        'txtInitialVelocity
        '
        Me.txtInitialVelocity.Location = New System.Drawing.Point(142, 110)
        Me.txtInitialVelocity.Name = "txtInitialVelocity"
        Me.txtInitialVelocity.Size = New System.Drawing.Size(62, 20)
        Me.txtInitialVelocity.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(7, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Initial displacement, (mm):="
        '
        'txtInitialDisplacement
        '
        Me.txtInitialDisplacement.Location = New System.Drawing.Point(141, 82)
        Me.txtInitialDisplacement.Name = "txtInitialDisplacement"
        Me.txtInitialDisplacement.Size = New System.Drawing.Size(62, 20)
        Me.txtInitialDisplacement.TabIndex = 21
        '
        'btnStopSDOF
        '
        Me.btnStopSDOF.Enabled = False
        Me.btnStopSDOF.Image = CType(resources.GetObject("btnStopSDOF.Image"), System.Drawing.Image)
        Me.btnStopSDOF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStopSDOF.Location = New System.Drawing.Point(37, 242)
        Me.btnStopSDOF.Name = "btnStopSDOF"
        Me.btnStopSDOF.Size = New System.Drawing.Size(150, 40)
        Me.btnStopSDOF.TabIndex = 20
        Me.btnStopSDOF.Text = "Stop SDOF Analysis    "
        Me.btnStopSDOF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStopSDOF.UseVisualStyleBackColor = True
        '
        'btnRunSDOF
        '
        Me.btnRunSDOF.Image = CType(resources.GetObject("btnRunSDOF.Image"), System.Drawing.Image)
        Me.btnRunSDOF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRunSDOF.Location = New System.Drawing.Point(37, 196)
        Me.btnRunSDOF.Name = "btnRunSDOF"
        Me.btnRunSDOF.Size = New System.Drawing.Size(150, 40)
        Me.btnRunSDOF.TabIndex = 19
        Me.btnRunSDOF.Text = "Run SDOF Analysis     "
        Me.btnRunSDOF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRunSDOF.UseVisualStyleBackColor = True
        '
        'cboSDOFAnalysisType
        '
        Me.cboSDOFAnalysisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSDOFAnalysisType.FormattingEnabled = True
        Me.cboSDOFAnalysisType.Items.AddRange(New Object() {"Maximum Displacement", "Steady state displacement"})
        Me.cboSDOFAnalysisType.Location = New System.Drawing.Point(16, 161)
        Me.cboSDOFAnalysisType.Name = "cboSDOFAnalysisType"
        Me.cboSDOFAnalysisType.Size = New System.Drawing.Size(162, 21)
        Me.cboSDOFAnalysisType.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(10, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Time step (ms):="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(13, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Analysis Type:="
        '
        'txtTimeStep
        '
        Me.txtTimeStep.Location = New System.Drawing.Point(100, 25)
        Me.txtTimeStep.Name = "txtTimeStep"
        Me.txtTimeStep.Size = New System.Drawing.Size(62, 20)
        Me.txtTimeStep.TabIndex = 5
        '
        'txtMaximumAnalysisTime
        '
        Me.txtMaximumAnalysisTime.Location = New System.Drawing.Point(154, 51)
        Me.txtMaximumAnalysisTime.Name = "txtMaximumAnalysisTime"
        Me.txtMaximumAnalysisTime.Size = New System.Drawing.Size(62, 20)
        Me.txtMaximumAnalysisTime.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(10, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Maximum analysis time (ms):="
        '
        'nbandBlastPressure
        '
        '
        'nbandBlastPressure.ClientArea
        '
        Me.nbandBlastPressure.ClientArea.Controls.Add(Me.NaviGroup5)
        Me.nbandBlastPressure.ClientArea.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandBlastPressure.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nbandBlastPressure.ClientArea.Name = "ClientArea"
        Me.nbandBlastPressure.ClientArea.Size = New System.Drawing.Size(1, 1)
        Me.nbandBlastPressure.ClientArea.TabIndex = 0
        Me.nbandBlastPressure.LargeImageIndex = 7
        Me.nbandBlastPressure.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandBlastPressure.Location = New System.Drawing.Point(1, 27)
        Me.nbandBlastPressure.Name = "nbandBlastPressure"
        Me.nbandBlastPressure.Size = New System.Drawing.Size(0, 0)
        Me.nbandBlastPressure.SmallImageIndex = 7
        Me.nbandBlastPressure.TabIndex = 7
        Me.nbandBlastPressure.Text = "Applied Pressure"
        '
        'NaviGroup5
        '
        Me.NaviGroup5.Caption = "Pressure-Time History"
        Me.NaviGroup5.Controls.Add(Me.panelChargeWeightStandoff)
        Me.NaviGroup5.Controls.Add(Me.panelBlastParameters)
        Me.NaviGroup5.Controls.Add(Me.grdCustomPr)
        Me.NaviGroup5.Controls.Add(Me.cboBlastPressureType)
        Me.NaviGroup5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NaviGroup5.Expanded = False
        Me.NaviGroup5.ExpandedHeight = 255
        Me.NaviGroup5.HeaderContextMenuStrip = Nothing
        Me.NaviGroup5.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup5.Location = New System.Drawing.Point(0, 0)
        Me.NaviGroup5.Name = "NaviGroup5"
        Me.NaviGroup5.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup5.Size = New System.Drawing.Size(1, 1)
        Me.NaviGroup5.TabIndex = 0
        Me.NaviGroup5.Text = "NaviGroup5"
        '
        'panelChargeWeightStandoff
        '
        Me.panelChargeWeightStandoff.BackColor = System.Drawing.Color.White
        Me.panelChargeWeightStandoff.Controls.Add(Me.TableLayoutPanel2)
        Me.panelChargeWeightStandoff.Controls.Add(Me.Label11)
        Me.panelChargeWeightStandoff.Controls.Add(Me.lblTNTMass)
        Me.panelChargeWeightStandoff.Controls.Add(Me.lblStandoff)
        Me.panelChargeWeightStandoff.Controls.Add(Me.txtTNTMass)
        Me.panelChargeWeightStandoff.Controls.Add(Me.lblStandoffUnit)
        Me.panelChargeWeightStandoff.Controls.Add(Me.lblTNTMassUnit)
        Me.panelChargeWeightStandoff.Controls.Add(Me.txtStandoff)
        Me.panelChargeWeightStandoff.Location = New System.Drawing.Point(2, 55)
        Me.panelChargeWeightStandoff.Name = "panelChargeWeightStandoff"
        Me.panelChargeWeightStandoff.Size = New System.Drawing.Size(222, 258)
        Me.panelChargeWeightStandoff.TabIndex = 59
        Me.panelChargeWeightStandoff.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.91743!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.60551!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.47707!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblZ, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPosPr, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPosIr, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblθ, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPostd, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNegPr, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label38, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNegIr, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNegtd, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label30, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label35, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 62)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(219, 159)
        Me.TableLayoutPanel2.TabIndex = 72
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Scaled distance:="
        '
        'lblZ
        '
        Me.lblZ.AutoSize = True
        Me.lblZ.Location = New System.Drawing.Point(114, 0)
        Me.lblZ.Name = "lblZ"
        Me.lblZ.Size = New System.Drawing.Size(14, 13)
        Me.lblZ.TabIndex = 48
        Me.lblZ.Text = "Z"
        '
        'lblPosPr
        '
        Me.lblPosPr.AutoSize = True
        Me.lblPosPr.Location = New System.Drawing.Point(114, 20)
        Me.lblPosPr.Name = "lblPosPr"
        Me.lblPosPr.Size = New System.Drawing.Size(23, 13)
        Me.lblPosPr.TabIndex = 51
        Me.lblPosPr.Text = "Pr+"
        '
        'lblPosIr
        '
        Me.lblPosIr.AutoSize = True
        Me.lblPosIr.Location = New System.Drawing.Point(114, 40)
        Me.lblPosIr.Name = "lblPosIr"
        Me.lblPosIr.Size = New System.Drawing.Size(19, 13)
        Me.lblPosIr.TabIndex = 54
        Me.lblPosIr.Text = "Ir+"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 13)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "Positive duration:="
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "Positive pressure:="
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "Positive impulse:="
        '
        'lblθ
        '
        Me.lblθ.AutoSize = True
        Me.lblθ.Location = New System.Drawing.Point(114, 80)
        Me.lblθ.Name = "lblθ"
        Me.lblθ.Size = New System.Drawing.Size(13, 13)
        Me.lblθ.TabIndex = 60
        Me.lblθ.Text = "θ"
        '
        'lblPostd
        '
        Me.lblPostd.AutoSize = True
        Me.lblPostd.Location = New System.Drawing.Point(114, 60)
        Me.lblPostd.Name = "lblPostd"
        Me.lblPostd.Size = New System.Drawing.Size(22, 13)
        Me.lblPostd.TabIndex = 57
        Me.lblPostd.Text = "td+"
        '
        'lblNegPr
        '
        Me.lblNegPr.AutoSize = True
        Me.lblNegPr.Location = New System.Drawing.Point(114, 100)
        Me.lblNegPr.Name = "lblNegPr"
        Me.lblNegPr.Size = New System.Drawing.Size(20, 13)
        Me.lblNegPr.TabIndex = 63
        Me.lblNegPr.Text = "Pr-"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(97, 13)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "Waveform param:="
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 100)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(102, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "Negative pressure:="
        '
        'lblNegIr
        '
        Me.lblNegIr.AutoSize = True
        Me.lblNegIr.Location = New System.Drawing.Point(114, 120)
        Me.lblNegIr.Name = "lblNegIr"
        Me.lblNegIr.Size = New System.Drawing.Size(16, 13)
        Me.lblNegIr.TabIndex = 66
        Me.lblNegIr.Text = "Ir-"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 140)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 13)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "Negative duration:="
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 120)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 13)
        Me.Label32.TabIndex = 65
        Me.Label32.Text = "Negative impulse:="
        '
        'lblNegtd
        '
        Me.lblNegtd.AutoSize = True
        Me.lblNegtd.Location = New System.Drawing.Point(114, 140)
        Me.lblNegtd.Name = "lblNegtd"
        Me.lblNegtd.Size = New System.Drawing.Size(19, 13)
        Me.lblNegtd.TabIndex = 69
        Me.lblNegtd.Text = "td-"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(172, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 13)
        Me.Label29.TabIndex = 68
        Me.Label29.Text = "ms"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(172, 120)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 13)
        Me.Label30.TabIndex = 67
        Me.Label30.Text = "kPa-ms"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(172, 100)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(26, 13)
        Me.Label35.TabIndex = 62
        Me.Label35.Text = "kPa"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(172, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "ms"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(172, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 55
        Me.Label20.Text = "kPa-ms"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(172, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "kPa"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(172, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "m/kg⅓"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 224)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 26)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "Note: all pressure and impulse quantities " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "are for nor" & _
    "mal reflection."
        '
        'lblTNTMass
        '
        Me.lblTNTMass.AutoSize = True
        Me.lblTNTMass.BackColor = System.Drawing.Color.Transparent
        Me.lblTNTMass.Location = New System.Drawing.Point(51, 39)
        Me.lblTNTMass.Name = "lblTNTMass"
        Me.lblTNTMass.Size = New System.Drawing.Size(78, 13)
        Me.lblTNTMass.TabIndex = 46
        Me.lblTNTMass.Text = "Mass of TNT:="
        '
        'lblStandoff
        '
        Me.lblStandoff.AutoSize = True
        Me.lblStandoff.BackColor = System.Drawing.Color.Transparent
        Me.lblStandoff.Location = New System.Drawing.Point(25, 11)
        Me.lblStandoff.Name = "lblStandoff"
        Me.lblStandoff.Size = New System.Drawing.Size(104, 13)
        Me.lblStandoff.TabIndex = 41
        Me.lblStandoff.Text = "Stand-off Distance:="
        '
        'txtTNTMass
        '
        Me.txtTNTMass.Location = New System.Drawing.Point(135, 36)
        Me.txtTNTMass.Name = "txtTNTMass"
        Me.txtTNTMass.Size = New System.Drawing.Size(52, 20)
        Me.txtTNTMass.TabIndex = 42
        '
        'lblStandoffUnit
        '
        Me.lblStandoffUnit.AutoSize = True
        Me.lblStandoffUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblStandoffUnit.Location = New System.Drawing.Point(193, 11)
        Me.lblStandoffUnit.Name = "lblStandoffUnit"
        Me.lblStandoffUnit.Size = New System.Drawing.Size(15, 13)
        Me.lblStandoffUnit.TabIndex = 45
        Me.lblStandoffUnit.Text = "m"
        '
        'lblTNTMassUnit
        '
        Me.lblTNTMassUnit.AutoSize = True
        Me.lblTNTMassUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTNTMassUnit.Location = New System.Drawing.Point(193, 41)
        Me.lblTNTMassUnit.Name = "lblTNTMassUnit"
        Me.lblTNTMassUnit.Size = New System.Drawing.Size(19, 13)
        Me.lblTNTMassUnit.TabIndex = 43
        Me.lblTNTMassUnit.Text = "kg"
        '
        'txtStandoff
        '
        Me.txtStandoff.Location = New System.Drawing.Point(135, 8)
        Me.txtStandoff.Name = "txtStandoff"
        Me.txtStandoff.Size = New System.Drawing.Size(52, 20)
        Me.txtStandoff.TabIndex = 44
        '
        'panelBlastParameters
        '
        Me.panelBlastParameters.BackColor = System.Drawing.Color.White
        Me.panelBlastParameters.Controls.Add(Me.txtPeakPosPr)
        Me.panelBlastParameters.Controls.Add(Me.txtPeakNegPr)
        Me.panelBlastParameters.Controls.Add(Me.lblPeakNegPrUnit)
        Me.panelBlastParameters.Controls.Add(Me.lblNegDuration)
        Me.panelBlastParameters.Controls.Add(Me.txtNegDuration)
        Me.panelBlastParameters.Controls.Add(Me.lblPosDuration)
        Me.panelBlastParameters.Controls.Add(Me.lblPeakPosPr)
        Me.panelBlastParameters.Controls.Add(Me.lblNegDurationUnit)
        Me.panelBlastParameters.Controls.Add(Me.lblPosDurationUnit)
        Me.panelBlastParameters.Controls.Add(Me.lblPeakNegPr)
        Me.panelBlastParameters.Controls.Add(Me.lblPeakPosPrUnit)
        Me.panelBlastParameters.Controls.Add(Me.txtPosDuration)
        Me.panelBlastParameters.Location = New System.Drawing.Point(1, 57)
        Me.panelBlastParameters.Name = "panelBlastParameters"
        Me.panelBlastParameters.Size = New System.Drawing.Size(222, 104)
        Me.panelBlastParameters.TabIndex = 58
        Me.panelBlastParameters.Visible = False
        '
        'txtPeakPosPr
        '
        Me.txtPeakPosPr.Location = New System.Drawing.Point(137, 3)
        Me.txtPeakPosPr.Name = "txtPeakPosPr"
        Me.txtPeakPosPr.Size = New System.Drawing.Size(52, 20)
        Me.txtPeakPosPr.TabIndex = 29
        '
        'txtPeakNegPr
        '
        Me.txtPeakNegPr.Location = New System.Drawing.Point(137, 55)
        Me.txtPeakNegPr.Name = "txtPeakNegPr"
        Me.txtPeakNegPr.Size = New System.Drawing.Size(52, 20)
        Me.txtPeakNegPr.TabIndex = 36
        '
        'lblPeakNegPrUnit
        '
        Me.lblPeakNegPrUnit.AutoSize = True
        Me.lblPeakNegPrUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblPeakNegPrUnit.Location = New System.Drawing.Point(195, 60)
        Me.lblPeakNegPrUnit.Name = "lblPeakNegPrUnit"
        Me.lblPeakNegPrUnit.Size = New System.Drawing.Size(26, 13)
        Me.lblPeakNegPrUnit.TabIndex = 37
        Me.lblPeakNegPrUnit.Text = "kPa"
        '
        'lblNegDuration
        '
        Me.lblNegDuration.AutoSize = True
        Me.lblNegDuration.BackColor = System.Drawing.Color.Transparent
        Me.lblNegDuration.Location = New System.Drawing.Point(5, 86)
        Me.lblNegDuration.Name = "lblNegDuration"
        Me.lblNegDuration.Size = New System.Drawing.Size(132, 13)
        Me.lblNegDuration.TabIndex = 35
        Me.lblNegDuration.Text = "Negative phase duration:="
        '
        'txtNegDuration
        '
        Me.txtNegDuration.Location = New System.Drawing.Point(137, 81)
        Me.txtNegDuration.Name = "txtNegDuration"
        Me.txtNegDuration.Size = New System.Drawing.Size(52, 20)
        Me.txtNegDuration.TabIndex = 38
        '
        'lblPosDuration
        '
        Me.lblPosDuration.AutoSize = True
        Me.lblPosDuration.BackColor = System.Drawing.Color.Transparent
        Me.lblPosDuration.Location = New System.Drawing.Point(5, 34)
        Me.lblPosDuration.Name = "lblPosDuration"
        Me.lblPosDuration.Size = New System.Drawing.Size(126, 13)
        Me.lblPosDuration.TabIndex = 28
        Me.lblPosDuration.Text = "Positive phase duration:="
        '
        'lblPeakPosPr
        '
        Me.lblPeakPosPr.AutoSize = True
        Me.lblPeakPosPr.BackColor = System.Drawing.Color.Transparent
        Me.lblPeakPosPr.Location = New System.Drawing.Point(8, 6)
        Me.lblPeakPosPr.Name = "lblPeakPosPr"
        Me.lblPeakPosPr.Size = New System.Drawing.Size(123, 13)
        Me.lblPeakPosPr.TabIndex = 34
        Me.lblPeakPosPr.Text = "Peak positive pressure:="
        '
        'lblNegDurationUnit
        '
        Me.lblNegDurationUnit.AutoSize = True
        Me.lblNegDurationUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblNegDurationUnit.Location = New System.Drawing.Point(195, 86)
        Me.lblNegDurationUnit.Name = "lblNegDurationUnit"
        Me.lblNegDurationUnit.Size = New System.Drawing.Size(20, 13)
        Me.lblNegDurationUnit.TabIndex = 39
        Me.lblNegDurationUnit.Text = "ms"
        '
        'lblPosDurationUnit
        '
        Me.lblPosDurationUnit.AutoSize = True
        Me.lblPosDurationUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblPosDurationUnit.Location = New System.Drawing.Point(195, 34)
        Me.lblPosDurationUnit.Name = "lblPosDurationUnit"
        Me.lblPosDurationUnit.Size = New System.Drawing.Size(20, 13)
        Me.lblPosDurationUnit.TabIndex = 33
        Me.lblPosDurationUnit.Text = "ms"
        '
        'lblPeakNegPr
        '
        Me.lblPeakNegPr.AutoSize = True
        Me.lblPeakNegPr.BackColor = System.Drawing.Color.Transparent
        Me.lblPeakNegPr.Location = New System.Drawing.Point(8, 58)
        Me.lblPeakNegPr.Name = "lblPeakNegPr"
        Me.lblPeakNegPr.Size = New System.Drawing.Size(128, 13)
        Me.lblPeakNegPr.TabIndex = 40
        Me.lblPeakNegPr.Text = "Peak negative pressure:="
        '
        'lblPeakPosPrUnit
        '
        Me.lblPeakPosPrUnit.AutoSize = True
        Me.lblPeakPosPrUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblPeakPosPrUnit.Location = New System.Drawing.Point(195, 8)
        Me.lblPeakPosPrUnit.Name = "lblPeakPosPrUnit"
        Me.lblPeakPosPrUnit.Size = New System.Drawing.Size(26, 13)
        Me.lblPeakPosPrUnit.TabIndex = 30
        Me.lblPeakPosPrUnit.Text = "kPa"
        '
        'txtPosDuration
        '
        Me.txtPosDuration.Location = New System.Drawing.Point(137, 29)
        Me.txtPosDuration.Name = "txtPosDuration"
        Me.txtPosDuration.Size = New System.Drawing.Size(52, 20)
        Me.txtPosDuration.TabIndex = 32
        '
        'grdCustomPr
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCustomPr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdCustomPr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomPr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn4})
        Me.grdCustomPr.ContextMenuStrip = Me.ctxDGV
        Me.grdCustomPr.Location = New System.Drawing.Point(8, 58)
        Me.grdCustomPr.Name = "grdCustomPr"
        Me.grdCustomPr.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdCustomPr.RowHeadersWidth = 10
        Me.grdCustomPr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdCustomPr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdCustomPr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCustomPr.Size = New System.Drawing.Size(198, 245)
        Me.grdCustomPr.TabIndex = 60
        Me.grdCustomPr.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn1.HeaderText = "Time, t (ms)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn4.HeaderText = "Applied Pressure, P (kPa)"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 110
        '
        'cboBlastPressureType
        '
        Me.cboBlastPressureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBlastPressureType.FormattingEnabled = True
        Me.cboBlastPressureType.Items.AddRange(New Object() {"Blast Parameters", "Charge Weight/Stand-Off", "Custom Time-History", "None"})
        Me.cboBlastPressureType.Location = New System.Drawing.Point(8, 31)
        Me.cboBlastPressureType.Name = "cboBlastPressureType"
        Me.cboBlastPressureType.Size = New System.Drawing.Size(146, 21)
        Me.cboBlastPressureType.TabIndex = 57
        '
        'nbandStructureProperties
        '
        '
        'nbandStructureProperties.ClientArea
        '
        Me.nbandStructureProperties.ClientArea.Controls.Add(Me.NaviGroup4)
        Me.nbandStructureProperties.ClientArea.Controls.Add(Me.NaviGroup3)
        Me.nbandStructureProperties.ClientArea.Controls.Add(Me.NaviGroup2)
        Me.nbandStructureProperties.ClientArea.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandStructureProperties.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nbandStructureProperties.ClientArea.Name = "ClientArea"
        Me.nbandStructureProperties.ClientArea.Size = New System.Drawing.Size(1, 1)
        Me.nbandStructureProperties.ClientArea.TabIndex = 0
        Me.nbandStructureProperties.LargeImageIndex = 8
        Me.nbandStructureProperties.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandStructureProperties.Location = New System.Drawing.Point(1, 27)
        Me.nbandStructureProperties.Name = "nbandStructureProperties"
        Me.nbandStructureProperties.Size = New System.Drawing.Size(0, 0)
        Me.nbandStructureProperties.SmallImageIndex = 8
        Me.nbandStructureProperties.TabIndex = 5
        Me.nbandStructureProperties.Text = "Structure Properties"
        '
        'NaviGroup4
        '
        Me.NaviGroup4.Caption = "Hysteretic Model"
        Me.NaviGroup4.Controls.Add(Me.chkHystereticModel)
        Me.NaviGroup4.Controls.Add(Me.panelHystereticModel)
        Me.NaviGroup4.Dock = System.Windows.Forms.DockStyle.Top
        Me.NaviGroup4.Expanded = False
        Me.NaviGroup4.ExpandedHeight = 371
        Me.NaviGroup4.HeaderContextMenuStrip = Nothing
        Me.NaviGroup4.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup4.Location = New System.Drawing.Point(0, 40)
        Me.NaviGroup4.Name = "NaviGroup4"
        Me.NaviGroup4.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup4.Size = New System.Drawing.Size(1, 20)
        Me.NaviGroup4.TabIndex = 39
        Me.NaviGroup4.Text = "NaviGroup4"
        '
        'chkHystereticModel
        '
        Me.chkHystereticModel.AutoSize = True
        Me.chkHystereticModel.BackColor = System.Drawing.Color.Transparent
        Me.chkHystereticModel.Checked = True
        Me.chkHystereticModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHystereticModel.Location = New System.Drawing.Point(13, 32)
        Me.chkHystereticModel.Name = "chkHystereticModel"
        Me.chkHystereticModel.Size = New System.Drawing.Size(167, 17)
        Me.chkHystereticModel.TabIndex = 0
        Me.chkHystereticModel.Text = "Consider hysteretic response?"
        Me.chkHystereticModel.UseVisualStyleBackColor = False
        '
        'panelHystereticModel
        '
        Me.panelHystereticModel.BackColor = System.Drawing.Color.White
        Me.panelHystereticModel.Controls.Add(Me.btnCheckHystereticModel)
        Me.panelHystereticModel.Controls.Add(Me.lblHystereticType)
        Me.panelHystereticModel.Controls.Add(Me.cboHystereticType)
        Me.panelHystereticModel.Controls.Add(Me.panelAccumulatedDamage)
        Me.panelHystereticModel.Controls.Add(Me.chkAccumulatedDamage)
        Me.panelHystereticModel.Controls.Add(Me.btnUnloadingK)
        Me.panelHystereticModel.Controls.Add(Me.lblUnloadingStiffnessUnit)
        Me.panelHystereticModel.Controls.Add(Me.lblPosYieldD)
        Me.panelHystereticModel.Controls.Add(Me.txtUnloadingStiffness)
        Me.panelHystereticModel.Controls.Add(Me.txtPosYieldD)
        Me.panelHystereticModel.Controls.Add(Me.lblUnloadingStiffness)
        Me.panelHystereticModel.Controls.Add(Me.lblPosYieldDUnit)
        Me.panelHystereticModel.Controls.Add(Me.lblNegYieldDUnit)
        Me.panelHystereticModel.Controls.Add(Me.lblNegYieldD)
        Me.panelHystereticModel.Controls.Add(Me.txtNegYieldD)
        Me.panelHystereticModel.Location = New System.Drawing.Point(11, 49)
        Me.panelHystereticModel.Name = "panelHystereticModel"
        Me.panelHystereticModel.Size = New System.Drawing.Size(206, 322)
        Me.panelHystereticModel.TabIndex = 55
        '
        'btnCheckHystereticModel
        '
        Me.btnCheckHystereticModel.Location = New System.Drawing.Point(35, 10)
        Me.btnCheckHystereticModel.Name = "btnCheckHystereticModel"
        Me.btnCheckHystereticModel.Size = New System.Drawing.Size(151, 22)
        Me.btnCheckHystereticModel.TabIndex = 56
        Me.btnCheckHystereticModel.Text = "Check Hysteretic Model"
        Me.btnCheckHystereticModel.UseVisualStyleBackColor = True
        Me.btnCheckHystereticModel.Visible = False
        '
        'lblHystereticType
        '
        Me.lblHystereticType.AutoSize = True
        Me.lblHystereticType.BackColor = System.Drawing.Color.Transparent
        Me.lblHystereticType.Location = New System.Drawing.Point(3, 10)
        Me.lblHystereticType.Name = "lblHystereticType"
        Me.lblHystereticType.Size = New System.Drawing.Size(89, 13)
        Me.lblHystereticType.TabIndex = 57
        Me.lblHystereticType.Text = "Hysteretic Model:"
        '
        'cboHystereticType
        '
        Me.cboHystereticType.FormattingEnabled = True
        Me.cboHystereticType.Location = New System.Drawing.Point(98, 6)
        Me.cboHystereticType.Name = "cboHystereticType"
        Me.cboHystereticType.Size = New System.Drawing.Size(97, 21)
        Me.cboHystereticType.TabIndex = 57
        '
        'panelAccumulatedDamage
        '
        Me.panelAccumulatedDamage.Controls.Add(Me.txtResidualDisplacement)
        Me.panelAccumulatedDamage.Controls.Add(Me.Label42)
        Me.panelAccumulatedDamage.Controls.Add(Me.Label43)
        Me.panelAccumulatedDamage.Controls.Add(Me.GroupBox1)
        Me.panelAccumulatedDamage.Location = New System.Drawing.Point(2, 193)
        Me.panelAccumulatedDamage.Name = "panelAccumulatedDamage"
        Me.panelAccumulatedDamage.Size = New System.Drawing.Size(201, 123)
        Me.panelAccumulatedDamage.TabIndex = 61
        Me.panelAccumulatedDamage.Visible = False
        '
        'txtResidualDisplacement
        '
        Me.txtResidualDisplacement.Location = New System.Drawing.Point(118, 11)
        Me.txtResidualDisplacement.Name = "txtResidualDisplacement"
        Me.txtResidualDisplacement.Size = New System.Drawing.Size(40, 20)
        Me.txtResidualDisplacement.TabIndex = 63
        Me.txtResidualDisplacement.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(164, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 13)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "mm"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(40, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 26)
        Me.Label43.TabIndex = 62
        Me.Label43.Text = "Residual" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "displacement:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPrevMaxInboundDisplacement)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.txtPrevMaxReboundDisplacement)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 77)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous maximum displacements"
        '
        'txtPrevMaxInboundDisplacement
        '
        Me.txtPrevMaxInboundDisplacement.Location = New System.Drawing.Point(116, 20)
        Me.txtPrevMaxInboundDisplacement.Name = "txtPrevMaxInboundDisplacement"
        Me.txtPrevMaxInboundDisplacement.Size = New System.Drawing.Size(40, 20)
        Me.txtPrevMaxInboundDisplacement.TabIndex = 51
        Me.txtPrevMaxInboundDisplacement.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(8, 53)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(104, 13)
        Me.Label40.TabIndex = 54
        Me.Label40.Text = "Rebound (negative):"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(162, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 13)
        Me.Label39.TabIndex = 52
        Me.Label39.Text = "mm"
        '
        'txtPrevMaxReboundDisplacement
        '
        Me.txtPrevMaxReboundDisplacement.Location = New System.Drawing.Point(116, 49)
        Me.txtPrevMaxReboundDisplacement.Name = "txtPrevMaxReboundDisplacement"
        Me.txtPrevMaxReboundDisplacement.Size = New System.Drawing.Size(40, 20)
        Me.txtPrevMaxReboundDisplacement.TabIndex = 55
        Me.txtPrevMaxReboundDisplacement.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(16, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 13)
        Me.Label37.TabIndex = 50
        Me.Label37.Text = "Inbound (positive):"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(162, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 13)
        Me.Label41.TabIndex = 56
        Me.Label41.Text = "mm"
        '
        'chkAccumulatedDamage
        '
        Me.chkAccumulatedDamage.AutoSize = True
        Me.chkAccumulatedDamage.BackColor = System.Drawing.Color.Transparent
        Me.chkAccumulatedDamage.Location = New System.Drawing.Point(4, 169)
        Me.chkAccumulatedDamage.Name = "chkAccumulatedDamage"
        Me.chkAccumulatedDamage.Size = New System.Drawing.Size(178, 17)
        Me.chkAccumulatedDamage.TabIndex = 53
        Me.chkAccumulatedDamage.Text = "Consider accumulated damage?"
        Me.chkAccumulatedDamage.UseVisualStyleBackColor = False
        '
        'btnUnloadingK
        '
        Me.btnUnloadingK.Location = New System.Drawing.Point(31, 131)
        Me.btnUnloadingK.Name = "btnUnloadingK"
        Me.btnUnloadingK.Size = New System.Drawing.Size(147, 27)
        Me.btnUnloadingK.TabIndex = 49
        Me.btnUnloadingK.Text = "Compute unloading stiffness"
        Me.btnUnloadingK.UseVisualStyleBackColor = True
        '
        'lblUnloadingStiffnessUnit
        '
        Me.lblUnloadingStiffnessUnit.AutoSize = True
        Me.lblUnloadingStiffnessUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblUnloadingStiffnessUnit.Location = New System.Drawing.Point(163, 109)
        Me.lblUnloadingStiffnessUnit.Name = "lblUnloadingStiffnessUnit"
        Me.lblUnloadingStiffnessUnit.Size = New System.Drawing.Size(42, 13)
        Me.lblUnloadingStiffnessUnit.TabIndex = 48
        Me.lblUnloadingStiffnessUnit.Text = "kN/mm"
        '
        'lblPosYieldD
        '
        Me.lblPosYieldD.AutoSize = True
        Me.lblPosYieldD.BackColor = System.Drawing.Color.Transparent
        Me.lblPosYieldD.Location = New System.Drawing.Point(3, 31)
        Me.lblPosYieldD.Name = "lblPosYieldD"
        Me.lblPosYieldD.Size = New System.Drawing.Size(96, 26)
        Me.lblPosYieldD.TabIndex = 36
        Me.lblPosYieldD.Text = "Inbound (positive)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "yield displacement:"
        '
        'txtUnloadingStiffness
        '
        Me.txtUnloadingStiffness.Location = New System.Drawing.Point(105, 105)
        Me.txtUnloadingStiffness.Name = "txtUnloadingStiffness"
        Me.txtUnloadingStiffness.Size = New System.Drawing.Size(52, 20)
        Me.txtUnloadingStiffness.TabIndex = 47
        Me.txtUnloadingStiffness.Text = "1"
        '
        'txtPosYieldD
        '
        Me.txtPosYieldD.Location = New System.Drawing.Point(105, 37)
        Me.txtPosYieldD.Name = "txtPosYieldD"
        Me.txtPosYieldD.Size = New System.Drawing.Size(52, 20)
        Me.txtPosYieldD.TabIndex = 37
        Me.txtPosYieldD.Text = "1"
        '
        'lblUnloadingStiffness
        '
        Me.lblUnloadingStiffness.AutoSize = True
        Me.lblUnloadingStiffness.BackColor = System.Drawing.Color.Transparent
        Me.lblUnloadingStiffness.Location = New System.Drawing.Point(3, 109)
        Me.lblUnloadingStiffness.Name = "lblUnloadingStiffness"
        Me.lblUnloadingStiffness.Size = New System.Drawing.Size(99, 13)
        Me.lblUnloadingStiffness.TabIndex = 46
        Me.lblUnloadingStiffness.Text = "Unloading stiffness:"
        '
        'lblPosYieldDUnit
        '
        Me.lblPosYieldDUnit.AutoSize = True
        Me.lblPosYieldDUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblPosYieldDUnit.Location = New System.Drawing.Point(163, 41)
        Me.lblPosYieldDUnit.Name = "lblPosYieldDUnit"
        Me.lblPosYieldDUnit.Size = New System.Drawing.Size(23, 13)
        Me.lblPosYieldDUnit.TabIndex = 42
        Me.lblPosYieldDUnit.Text = "mm"
        '
        'lblNegYieldDUnit
        '
        Me.lblNegYieldDUnit.AutoSize = True
        Me.lblNegYieldDUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblNegYieldDUnit.Location = New System.Drawing.Point(163, 77)
        Me.lblNegYieldDUnit.Name = "lblNegYieldDUnit"
        Me.lblNegYieldDUnit.Size = New System.Drawing.Size(23, 13)
        Me.lblNegYieldDUnit.TabIndex = 45
        Me.lblNegYieldDUnit.Text = "mm"
        '
        'lblNegYieldD
        '
        Me.lblNegYieldD.AutoSize = True
        Me.lblNegYieldD.BackColor = System.Drawing.Color.Transparent
        Me.lblNegYieldD.Location = New System.Drawing.Point(3, 67)
        Me.lblNegYieldD.Name = "lblNegYieldD"
        Me.lblNegYieldD.Size = New System.Drawing.Size(101, 26)
        Me.lblNegYieldD.TabIndex = 43
        Me.lblNegYieldD.Text = "Rebound (negative)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "yield displacement:"
        '
        'txtNegYieldD
        '
        Me.txtNegYieldD.Location = New System.Drawing.Point(105, 73)
        Me.txtNegYieldD.Name = "txtNegYieldD"
        Me.txtNegYieldD.Size = New System.Drawing.Size(52, 20)
        Me.txtNegYieldD.TabIndex = 44
        Me.txtNegYieldD.Text = "-1"
        '
        'NaviGroup3
        '
        Me.NaviGroup3.Caption = "Load-Deformation Curve"
        Me.NaviGroup3.Controls.Add(Me.grdRdkLM)
        Me.NaviGroup3.Controls.Add(Me.cboLoadDeformationCurveType)
        Me.NaviGroup3.Controls.Add(Me.panelBuiltInStructure)
        Me.NaviGroup3.Dock = System.Windows.Forms.DockStyle.Top
        Me.NaviGroup3.Expanded = False
        Me.NaviGroup3.ExpandedHeight = 300
        Me.NaviGroup3.HeaderContextMenuStrip = Nothing
        Me.NaviGroup3.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup3.Location = New System.Drawing.Point(0, 20)
        Me.NaviGroup3.Name = "NaviGroup3"
        Me.NaviGroup3.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup3.Size = New System.Drawing.Size(1, 20)
        Me.NaviGroup3.TabIndex = 38
        Me.NaviGroup3.Text = "NaviGroup3"
        '
        'grdRdkLM
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRdkLM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdRdkLM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRdkLM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.grdRdkLM.ContextMenuStrip = Me.ctxDGV
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.NullValue = Nothing
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRdkLM.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdRdkLM.Location = New System.Drawing.Point(7, 51)
        Me.grdRdkLM.Name = "grdRdkLM"
        Me.grdRdkLM.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdRdkLM.RowHeadersWidth = 15
        Me.grdRdkLM.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdRdkLM.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdRdkLM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRdkLM.Size = New System.Drawing.Size(208, 239)
        Me.grdRdkLM.TabIndex = 38
        Me.grdRdkLM.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "δ (mm)"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 55
        '
        'Column2
        '
        Me.Column2.HeaderText = "R (kN)"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 55
        '
        'Column3
        '
        Me.Column3.HeaderText = "kLM"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 55
        '
        'cboLoadDeformationCurveType
        '
        Me.cboLoadDeformationCurveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadDeformationCurveType.FormattingEnabled = True
        Me.cboLoadDeformationCurveType.Items.AddRange(New Object() {"Custom", "Built-in"})
        Me.cboLoadDeformationCurveType.Location = New System.Drawing.Point(8, 25)
        Me.cboLoadDeformationCurveType.Name = "cboLoadDeformationCurveType"
        Me.cboLoadDeformationCurveType.Size = New System.Drawing.Size(146, 21)
        Me.cboLoadDeformationCurveType.TabIndex = 40
        '
        'panelBuiltInStructure
        '
        Me.panelBuiltInStructure.BackColor = System.Drawing.Color.White
        Me.panelBuiltInStructure.Controls.Add(Me.Label18)
        Me.panelBuiltInStructure.Controls.Add(Me.lstRd)
        Me.panelBuiltInStructure.Controls.Add(Me.btnGenerateRd)
        Me.panelBuiltInStructure.Location = New System.Drawing.Point(3, 50)
        Me.panelBuiltInStructure.Name = "panelBuiltInStructure"
        Me.panelBuiltInStructure.Size = New System.Drawing.Size(222, 190)
        Me.panelBuiltInStructure.TabIndex = 57
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(161, 13)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Select a resistance curve below:"
        '
        'lstRd
        '
        Me.lstRd.FormattingEnabled = True
        Me.lstRd.Location = New System.Drawing.Point(16, 65)
        Me.lstRd.Name = "lstRd"
        Me.lstRd.Size = New System.Drawing.Size(191, 95)
        Me.lstRd.TabIndex = 55
        '
        'btnGenerateRd
        '
        Me.btnGenerateRd.Location = New System.Drawing.Point(17, 6)
        Me.btnGenerateRd.Name = "btnGenerateRd"
        Me.btnGenerateRd.Size = New System.Drawing.Size(190, 34)
        Me.btnGenerateRd.TabIndex = 0
        Me.btnGenerateRd.Text = "Launch Structural Analysis Module"
        Me.btnGenerateRd.UseVisualStyleBackColor = True
        '
        'NaviGroup2
        '
        Me.NaviGroup2.Caption = "Physical Properties"
        Me.NaviGroup2.Controls.Add(Me.Label31)
        Me.NaviGroup2.Controls.Add(Me.Label28)
        Me.NaviGroup2.Controls.Add(Me.Label21)
        Me.NaviGroup2.Controls.Add(Me.txtMass)
        Me.NaviGroup2.Controls.Add(Me.txtDamping)
        Me.NaviGroup2.Controls.Add(Me.Label3)
        Me.NaviGroup2.Controls.Add(Me.txtArea)
        Me.NaviGroup2.Controls.Add(Me.Label1)
        Me.NaviGroup2.Controls.Add(Me.Label2)
        Me.NaviGroup2.Dock = System.Windows.Forms.DockStyle.Top
        Me.NaviGroup2.Expanded = False
        Me.NaviGroup2.ExpandedHeight = 107
        Me.NaviGroup2.HeaderContextMenuStrip = Nothing
        Me.NaviGroup2.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup2.Location = New System.Drawing.Point(0, 0)
        Me.NaviGroup2.Name = "NaviGroup2"
        Me.NaviGroup2.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup2.Size = New System.Drawing.Size(1, 20)
        Me.NaviGroup2.TabIndex = 0
        Me.NaviGroup2.Text = "NaviGroup2"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(167, 82)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(33, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Ns/m"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(167, 57)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 13)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "m²"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(167, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 13)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "kg"
        '
        'txtMass
        '
        Me.txtMass.Location = New System.Drawing.Point(109, 25)
        Me.txtMass.Name = "txtMass"
        Me.txtMass.Size = New System.Drawing.Size(52, 20)
        Me.txtMass.TabIndex = 1
        '
        'txtDamping
        '
        Me.txtDamping.Location = New System.Drawing.Point(109, 77)
        Me.txtDamping.Name = "txtDamping"
        Me.txtDamping.Size = New System.Drawing.Size(52, 20)
        Me.txtDamping.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(63, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Mass:="
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(109, 51)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(52, 20)
        Me.txtArea.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(68, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Area="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(45, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Damping:="
        '
        'nbandGeneral
        '
        '
        'nbandGeneral.ClientArea
        '
        Me.nbandGeneral.ClientArea.Controls.Add(Me.NaviGroup1)
        Me.nbandGeneral.ClientArea.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandGeneral.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.nbandGeneral.ClientArea.Name = "ClientArea"
        Me.nbandGeneral.ClientArea.Size = New System.Drawing.Size(225, 280)
        Me.nbandGeneral.ClientArea.TabIndex = 0
        Me.nbandGeneral.LargeImageIndex = 9
        Me.nbandGeneral.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Flow
        Me.nbandGeneral.Location = New System.Drawing.Point(1, 27)
        Me.nbandGeneral.Name = "nbandGeneral"
        Me.nbandGeneral.Size = New System.Drawing.Size(225, 280)
        Me.nbandGeneral.SmallImageIndex = 9
        Me.nbandGeneral.TabIndex = 3
        Me.nbandGeneral.Text = "General"
        '
        'NaviGroup1
        '
        Me.NaviGroup1.Caption = "Analyst Information"
        Me.NaviGroup1.Controls.Add(Me.txtAnalysisTitle)
        Me.NaviGroup1.Controls.Add(Me.txtComments)
        Me.NaviGroup1.Controls.Add(Me.txtAuthor)
        Me.NaviGroup1.Controls.Add(Me.dateMain)
        Me.NaviGroup1.Controls.Add(Me.Label22)
        Me.NaviGroup1.Controls.Add(Me.Label23)
        Me.NaviGroup1.Controls.Add(Me.Label24)
        Me.NaviGroup1.Controls.Add(Me.Label25)
        Me.NaviGroup1.Dock = System.Windows.Forms.DockStyle.Top
        Me.NaviGroup1.ExpandedHeight = 268
        Me.NaviGroup1.HeaderContextMenuStrip = Nothing
        Me.NaviGroup1.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Gradiant
        Me.NaviGroup1.Location = New System.Drawing.Point(0, 0)
        Me.NaviGroup1.Name = "NaviGroup1"
        Me.NaviGroup1.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.NaviGroup1.Size = New System.Drawing.Size(225, 268)
        Me.NaviGroup1.TabIndex = 1
        Me.NaviGroup1.Text = "fsdgfgfg"
        '
        'txtAnalysisTitle
        '
        Me.txtAnalysisTitle.Location = New System.Drawing.Point(82, 28)
        Me.txtAnalysisTitle.Name = "txtAnalysisTitle"
        Me.txtAnalysisTitle.Size = New System.Drawing.Size(128, 20)
        Me.txtAnalysisTitle.TabIndex = 1
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(82, 106)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(128, 144)
        Me.txtComments.TabIndex = 4
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New System.Drawing.Point(82, 51)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(128, 20)
        Me.txtAuthor.TabIndex = 2
        '
        'dateMain
        '
        Me.dateMain.Location = New System.Drawing.Point(82, 77)
        Me.dateMain.Name = "dateMain"
        Me.dateMain.Size = New System.Drawing.Size(128, 20)
        Me.dateMain.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(17, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Comments:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(43, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Date:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(54, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "By:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(5, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Analysis Title:"
        '
        'naviBar
        '
        Me.naviBar.ActiveBand = Me.nbandGeneral
        Me.naviBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.naviBar.Controls.Add(Me.nbandGeneral)
        Me.naviBar.Controls.Add(Me.nbandStructureProperties)
        Me.naviBar.Controls.Add(Me.nbandBlastPressure)
        Me.naviBar.Controls.Add(Me.nbandSDOFProperties)
        Me.naviBar.Controls.Add(Me.nbandPIProperties)
        Me.naviBar.LargeImages = Me.imglLargeIcons
        Me.naviBar.LayoutStyle = Guifreaks.Navisuite.NaviLayoutStyle.Explorer
        Me.naviBar.Location = New System.Drawing.Point(11, 28)
        Me.naviBar.Name = "naviBar"
        Me.naviBar.Size = New System.Drawing.Size(227, 507)
        Me.naviBar.SmallImages = Me.imglSmallIcons
        Me.naviBar.TabIndex = 53
        Me.naviBar.TabStop = False
        Me.naviBar.Text = "Options"
        Me.naviBar.VisibleLargeButtons = 5
        '
        'imgMain
        '
        Me.imgMain.ImageStream = CType(resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMain.Images.SetKeyName(0, "cog.png")
        Me.imgMain.Images.SetKeyName(1, "tick.png")
        Me.imgMain.Images.SetKeyName(2, "cross.png")
        '
        'My_SDOFBgWorker
        '
        Me.My_SDOFBgWorker.WorkerReportsProgress = True
        Me.My_SDOFBgWorker.WorkerSupportsCancellation = True
        '
        'My_PIBgWorker
        '
        Me.My_PIBgWorker.WorkerReportsProgress = True
        Me.My_PIBgWorker.WorkerSupportsCancellation = True
        '
        'imgToolBar
        '
        Me.imgToolBar.ImageStream = CType(resources.GetObject("imgToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolBar.Images.SetKeyName(0, "line.png")
        Me.imgToolBar.Images.SetKeyName(1, "combo.png")
        Me.imgToolBar.Images.SetKeyName(2, "bar.png")
        Me.imgToolBar.Images.SetKeyName(3, "positive_dynamic.png")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(244, 28)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gphSDOF)
        Me.SplitContainer1.Size = New System.Drawing.Size(578, 508)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 56
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.gphRdkLM)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.gphPr)
        Me.SplitContainer2.Size = New System.Drawing.Size(578, 220)
        Me.SplitContainer2.SplitterDistance = 285
        Me.SplitContainer2.TabIndex = 0
        '
        'gphSDOF
        '
        Me.gphSDOF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphSDOF.Location = New System.Drawing.Point(0, 0)
        Me.gphSDOF.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.gphSDOF.Name = "gphSDOF"
        Me.gphSDOF.ScrollGrace = 0R
        Me.gphSDOF.ScrollMaxX = 0R
        Me.gphSDOF.ScrollMaxY = 0R
        Me.gphSDOF.ScrollMaxY2 = 0R
        Me.gphSDOF.ScrollMinX = 0R
        Me.gphSDOF.ScrollMinY = 0R
        Me.gphSDOF.ScrollMinY2 = 0R
        Me.gphSDOF.Size = New System.Drawing.Size(578, 283)
        Me.gphSDOF.TabIndex = 56
        '
        'gphPI
        '
        Me.gphPI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphPI.Location = New System.Drawing.Point(244, 28)
        Me.gphPI.Name = "gphPI"
        Me.gphPI.ScrollGrace = 0R
        Me.gphPI.ScrollMaxX = 0R
        Me.gphPI.ScrollMaxY = 0R
        Me.gphPI.ScrollMaxY2 = 0R
        Me.gphPI.ScrollMinX = 0R
        Me.gphPI.ScrollMinY = 0R
        Me.gphPI.ScrollMinY2 = 0R
        Me.gphPI.Size = New System.Drawing.Size(578, 508)
        Me.gphPI.TabIndex = 57
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(51, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(56, 22)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(51, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(52, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "C&ut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "&Paste"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(52, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'My_pdfBGWorker
        '
        Me.My_pdfBGWorker.WorkerReportsProgress = True
        Me.My_pdfBGWorker.WorkerSupportsCancellation = True
        '
        'frmSDOF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 561)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tspMain)
        Me.Controls.Add(Me.naviBar)
        Me.Controls.Add(Me.gphPI)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSDOF"
        Me.Text = "RCBlast"
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.nbandPIProperties.ClientArea.ResumeLayout(False)
        Me.nbandPIProperties.ResumeLayout(False)
        CType(Me.NaviGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup7.ResumeLayout(False)
        Me.NaviGroup7.PerformLayout()
        CType(Me.grdPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxDGV.ResumeLayout(False)
        Me.nbandSDOFProperties.ClientArea.ResumeLayout(False)
        Me.nbandSDOFProperties.ResumeLayout(False)
        CType(Me.NaviGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup6.ResumeLayout(False)
        Me.NaviGroup6.PerformLayout()
        Me.nbandBlastPressure.ClientArea.ResumeLayout(False)
        Me.nbandBlastPressure.ResumeLayout(False)
        CType(Me.NaviGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup5.ResumeLayout(False)
        Me.panelChargeWeightStandoff.ResumeLayout(False)
        Me.panelChargeWeightStandoff.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panelBlastParameters.ResumeLayout(False)
        Me.panelBlastParameters.PerformLayout()
        CType(Me.grdCustomPr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nbandStructureProperties.ClientArea.ResumeLayout(False)
        Me.nbandStructureProperties.ResumeLayout(False)
        CType(Me.NaviGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup4.ResumeLayout(False)
        Me.NaviGroup4.PerformLayout()
        Me.panelHystereticModel.ResumeLayout(False)
        Me.panelHystereticModel.PerformLayout()
        Me.panelAccumulatedDamage.ResumeLayout(False)
        Me.panelAccumulatedDamage.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NaviGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup3.ResumeLayout(False)
        CType(Me.grdRdkLM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBuiltInStructure.ResumeLayout(False)
        Me.panelBuiltInStructure.PerformLayout()
        CType(Me.NaviGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup2.ResumeLayout(False)
        Me.NaviGroup2.PerformLayout()
        Me.nbandGeneral.ClientArea.ResumeLayout(False)
        Me.nbandGeneral.ResumeLayout(False)
        CType(Me.NaviGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NaviGroup1.ResumeLayout(False)
        Me.NaviGroup1.PerformLayout()
        Me.naviBar.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
