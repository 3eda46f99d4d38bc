<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomResistanceCurve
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomResistanceCurve))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.tvwMain = New System.Windows.Forms.TreeView
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxMRotPTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.chkVariableAxialLoadHydraulicJack = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtkrot = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gphRd = New ZedGraph.ZedGraphControl
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.tspMain = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ctxGraphOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tabRdkLM = New System.Windows.Forms.TabControl
        Me.tabpageRd = New System.Windows.Forms.TabPage
        Me.tabpagekLM = New System.Windows.Forms.TabPage
        Me.gphkLM = New ZedGraph.ZedGraphControl
        Me.tabpageConsole = New System.Windows.Forms.TabPage
        Me.txtRdConsole = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ctxMRotPTreeView.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tspMain.SuspendLayout()
        Me.ctxGraphOptions.SuspendLayout()
        Me.tabRdkLM.SuspendLayout()
        Me.tabpageRd.SuspendLayout()
        Me.tabpagekLM.SuspendLayout()
        Me.tabpageConsole.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Simply-supported Beam"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 53)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(167, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Fixed-fixed Beam"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 87)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(167, 28)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Fixed-simple Beam*"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'tvwMain
        '
        Me.tvwMain.HideSelection = False
        Me.tvwMain.ImageIndex = 0
        Me.tvwMain.ImageList = Me.imgMain
        Me.tvwMain.Location = New System.Drawing.Point(12, 28)
        Me.tvwMain.Name = "tvwMain"
        Me.tvwMain.SelectedImageIndex = 0
        Me.tvwMain.Size = New System.Drawing.Size(190, 259)
        Me.tvwMain.TabIndex = 3
        '
        'imgMain
        '
        Me.imgMain.ImageStream = CType(resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMain.Images.SetKeyName(0, "cog.png")
        Me.imgMain.Images.SetKeyName(1, "tick.png")
        Me.imgMain.Images.SetKeyName(2, "cross.png")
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 295)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 150)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Run Individual Analysis"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button17)
        Me.GroupBox3.Controls.Add(Me.Button16)
        Me.GroupBox3.Controls.Add(Me.chkVariableAxialLoadHydraulicJack)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Location = New System.Drawing.Point(212, 144)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(472, 202)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Batch Resistance Curve Generator - Pure Flexural Analysis"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(214, 53)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(252, 28)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "Fixed-fixed Beam - Midspan Point Load*"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(214, 19)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(252, 28)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "Simply-supported Beam - Midspan Point Load*"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'chkVariableAxialLoadHydraulicJack
        '
        Me.chkVariableAxialLoadHydraulicJack.AutoSize = True
        Me.chkVariableAxialLoadHydraulicJack.Location = New System.Drawing.Point(13, 121)
        Me.chkVariableAxialLoadHydraulicJack.Name = "chkVariableAxialLoadHydraulicJack"
        Me.chkVariableAxialLoadHydraulicJack.Size = New System.Drawing.Size(289, 17)
        Me.chkVariableAxialLoadHydraulicJack.TabIndex = 14
        Me.chkVariableAxialLoadHydraulicJack.Text = "Consider variable axial load caused by a hydraulic jack?"
        Me.chkVariableAxialLoadHydraulicJack.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(13, 144)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(191, 40)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Copy end rotation and shortening for current selected node"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(13, 87)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(167, 28)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Fixed-simple Beam*"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(13, 53)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(167, 28)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Fixed-fixed Beam - UDL"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(13, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(167, 28)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "Simply-supported Beam - UDL"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(175, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Nm/rad"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtkrot
        '
        Me.txtkrot.Location = New System.Drawing.Point(47, 49)
        Me.txtkrot.Name = "txtkrot"
        Me.txtkrot.Size = New System.Drawing.Size(122, 20)
        Me.txtkrot.TabIndex = 11
        Me.txtkrot.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "krot:="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(175, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "m"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(47, 75)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(122, 20)
        Me.txtL.TabIndex = 8
        Me.txtL.Text = "2.232"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "L:="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gphRd
        '
        Me.gphRd.Location = New System.Drawing.Point(6, 6)
        Me.gphRd.Name = "gphRd"
        Me.gphRd.ScrollGrace = 0
        Me.gphRd.ScrollMaxX = 0
        Me.gphRd.ScrollMaxY = 0
        Me.gphRd.ScrollMaxY2 = 0
        Me.gphRd.ScrollMinX = 0
        Me.gphRd.ScrollMinY = 0
        Me.gphRd.ScrollMinY2 = 0
        Me.gphRd.Size = New System.Drawing.Size(751, 482)
        Me.gphRd.TabIndex = 26
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(22, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(182, 26)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Generate Moment-Curvature"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(210, 17)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(182, 26)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Generate Hinge Properties"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'tspMain
        '
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator3, Me.HelpToolStripButton, Me.ToolStripSeparator4, Me.ToolStripButton1})
        Me.tspMain.Location = New System.Drawing.Point(0, 0)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.Size = New System.Drawing.Size(1469, 25)
        Me.tspMain.TabIndex = 27
        Me.tspMain.Text = "ToolStrip1"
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
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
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
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(52, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripButton1.Text = "Dynamic Analysis Trial*"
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
        'tabRdkLM
        '
        Me.tabRdkLM.Controls.Add(Me.tabpageRd)
        Me.tabRdkLM.Controls.Add(Me.tabpagekLM)
        Me.tabRdkLM.Controls.Add(Me.tabpageConsole)
        Me.tabRdkLM.Location = New System.Drawing.Point(686, 28)
        Me.tabRdkLM.Name = "tabRdkLM"
        Me.tabRdkLM.SelectedIndex = 0
        Me.tabRdkLM.Size = New System.Drawing.Size(771, 520)
        Me.tabRdkLM.TabIndex = 15
        '
        'tabpageRd
        '
        Me.tabpageRd.Controls.Add(Me.gphRd)
        Me.tabpageRd.Location = New System.Drawing.Point(4, 22)
        Me.tabpageRd.Name = "tabpageRd"
        Me.tabpageRd.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageRd.Size = New System.Drawing.Size(763, 494)
        Me.tabpageRd.TabIndex = 0
        Me.tabpageRd.Text = "Resistance Functions"
        Me.tabpageRd.UseVisualStyleBackColor = True
        '
        'tabpagekLM
        '
        Me.tabpagekLM.Controls.Add(Me.gphkLM)
        Me.tabpagekLM.Location = New System.Drawing.Point(4, 22)
        Me.tabpagekLM.Name = "tabpagekLM"
        Me.tabpagekLM.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpagekLM.Size = New System.Drawing.Size(763, 494)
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
        Me.gphkLM.Size = New System.Drawing.Size(751, 482)
        Me.gphkLM.TabIndex = 27
        '
        'tabpageConsole
        '
        Me.tabpageConsole.Controls.Add(Me.txtRdConsole)
        Me.tabpageConsole.Location = New System.Drawing.Point(4, 22)
        Me.tabpageConsole.Name = "tabpageConsole"
        Me.tabpageConsole.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageConsole.Size = New System.Drawing.Size(763, 494)
        Me.tabpageConsole.TabIndex = 2
        Me.tabpageConsole.Text = "Console"
        Me.tabpageConsole.UseVisualStyleBackColor = True
        '
        'txtRdConsole
        '
        Me.txtRdConsole.Location = New System.Drawing.Point(6, 6)
        Me.txtRdConsole.Multiline = True
        Me.txtRdConsole.Name = "txtRdConsole"
        Me.txtRdConsole.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRdConsole.Size = New System.Drawing.Size(751, 482)
        Me.txtRdConsole.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(12, 511)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(182, 23)
        Me.Button10.TabIndex = 28
        Me.Button10.Text = "Automated EI picker"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.txtkrot)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtL)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(212, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(468, 110)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "General"
        '
        'frmCustomResistanceCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1469, 558)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.tabRdkLM)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.tspMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tvwMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "frmCustomResistanceCurve"
        Me.Text = "frmMain"
        Me.ctxMRotPTreeView.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.ctxGraphOptions.ResumeLayout(False)
        Me.tabRdkLM.ResumeLayout(False)
        Me.tabpageRd.ResumeLayout(False)
        Me.tabpagekLM.ResumeLayout(False)
        Me.tabpageConsole.ResumeLayout(False)
        Me.tabpageConsole.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents tvwMain As System.Windows.Forms.TreeView
    Friend WithEvents ctxMRotPTreeView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gphRd As ZedGraph.ZedGraphControl
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents imgMain As System.Windows.Forms.ImageList
    Public objStructure As WindowsApplication1.clsStructuralAnalysis
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtkrot As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents tspMain As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkVariableAxialLoadHydraulicJack As System.Windows.Forms.CheckBox
    Friend WithEvents ctxGraphOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabRdkLM As System.Windows.Forms.TabControl
    Friend WithEvents tabpageRd As System.Windows.Forms.TabPage
    Friend WithEvents tabpagekLM As System.Windows.Forms.TabPage
    Friend WithEvents gphkLM As ZedGraph.ZedGraphControl
    Friend WithEvents tabpageConsole As System.Windows.Forms.TabPage
    Friend WithEvents txtRdConsole As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button17 As System.Windows.Forms.Button

End Class
