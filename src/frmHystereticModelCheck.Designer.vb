<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHystereticModelCheck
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gphRdkLM = New ZedGraph.ZedGraphControl()
        Me.gphHysteretic = New ZedGraph.ZedGraphControl()
        Me.grdCustomPr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Velocity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblpreviousd = New System.Windows.Forms.Label()
        Me.lblpreviousR = New System.Windows.Forms.Label()
        Me.lblcurrentd = New System.Windows.Forms.Label()
        Me.lblintregion = New System.Windows.Forms.Label()
        Me.lbldypos = New System.Windows.Forms.Label()
        Me.lblrypos = New System.Windows.Forms.Label()
        Me.lbldposmax = New System.Windows.Forms.Label()
        Me.lblrposmax = New System.Windows.Forms.Label()
        Me.lbldposzero = New System.Windows.Forms.Label()
        Me.lbldnegzero = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblbolyield = New System.Windows.Forms.Label()
        Me.bolYield = New System.Windows.Forms.Label()
        Me.lblCurrentR = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblryneg = New System.Windows.Forms.Label()
        Me.lbldyneg = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbli = New System.Windows.Forms.Label()
        Me.lblitext = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblrnegmax = New System.Windows.Forms.Label()
        Me.lbldnegmax = New System.Windows.Forms.Label()
        CType(Me.grdCustomPr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxDGV.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gphRdkLM
        '
        Me.gphRdkLM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphRdkLM.Location = New System.Drawing.Point(269, 9)
        Me.gphRdkLM.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.gphRdkLM.Name = "gphRdkLM"
        Me.gphRdkLM.ScrollGrace = 0R
        Me.gphRdkLM.ScrollMaxX = 0R
        Me.gphRdkLM.ScrollMaxY = 0R
        Me.gphRdkLM.ScrollMaxY2 = 0R
        Me.gphRdkLM.ScrollMinX = 0R
        Me.gphRdkLM.ScrollMinY = 0R
        Me.gphRdkLM.ScrollMinY2 = 0R
        Me.gphRdkLM.Size = New System.Drawing.Size(504, 185)
        Me.gphRdkLM.TabIndex = 28
        '
        'gphHysteretic
        '
        Me.gphHysteretic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gphHysteretic.Location = New System.Drawing.Point(269, 196)
        Me.gphHysteretic.Margin = New System.Windows.Forms.Padding(0, 0, 2, 2)
        Me.gphHysteretic.Name = "gphHysteretic"
        Me.gphHysteretic.ScrollGrace = 0R
        Me.gphHysteretic.ScrollMaxX = 0R
        Me.gphHysteretic.ScrollMaxY = 0R
        Me.gphHysteretic.ScrollMaxY2 = 0R
        Me.gphHysteretic.ScrollMinX = 0R
        Me.gphHysteretic.ScrollMinY = 0R
        Me.gphHysteretic.ScrollMinY2 = 0R
        Me.gphHysteretic.Size = New System.Drawing.Size(504, 293)
        Me.gphHysteretic.TabIndex = 29
        '
        'grdCustomPr
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCustomPr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdCustomPr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomPr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.Velocity})
        Me.grdCustomPr.ContextMenuStrip = Me.ctxDGV
        Me.grdCustomPr.Location = New System.Drawing.Point(12, 6)
        Me.grdCustomPr.Name = "grdCustomPr"
        Me.grdCustomPr.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdCustomPr.RowHeadersWidth = 10
        Me.grdCustomPr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdCustomPr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdCustomPr.Size = New System.Drawing.Size(254, 219)
        Me.grdCustomPr.TabIndex = 57
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Target displacement"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 110
        '
        'Velocity
        '
        Me.Velocity.HeaderText = "Velocity"
        Me.Velocity.Name = "Velocity"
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
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(38, 339)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 27)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "Analyze"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(29, 313)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(125, 20)
        Me.TextBox1.TabIndex = 59
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "intRegion"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "δmax+"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Rmax+"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "δy+"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Ry+"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "δzero+"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(53, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "δi"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(44, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "Ri-1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(46, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "δi-1"
        '
        'lblpreviousd
        '
        Me.lblpreviousd.AutoSize = True
        Me.lblpreviousd.Location = New System.Drawing.Point(78, 89)
        Me.lblpreviousd.Name = "lblpreviousd"
        Me.lblpreviousd.Size = New System.Drawing.Size(63, 13)
        Me.lblpreviousd.TabIndex = 69
        Me.lblpreviousd.Text = "lblpreviousd"
        '
        'lblpreviousR
        '
        Me.lblpreviousR.AutoSize = True
        Me.lblpreviousR.Location = New System.Drawing.Point(78, 109)
        Me.lblpreviousR.Name = "lblpreviousR"
        Me.lblpreviousR.Size = New System.Drawing.Size(65, 13)
        Me.lblpreviousR.TabIndex = 70
        Me.lblpreviousR.Text = "lblpreviousR"
        '
        'lblcurrentd
        '
        Me.lblcurrentd.AutoSize = True
        Me.lblcurrentd.Location = New System.Drawing.Point(78, 50)
        Me.lblcurrentd.Name = "lblcurrentd"
        Me.lblcurrentd.Size = New System.Drawing.Size(56, 13)
        Me.lblcurrentd.TabIndex = 71
        Me.lblcurrentd.Text = "lblcurrentd"
        '
        'lblintregion
        '
        Me.lblintregion.AutoSize = True
        Me.lblintregion.Location = New System.Drawing.Point(78, 138)
        Me.lblintregion.Name = "lblintregion"
        Me.lblintregion.Size = New System.Drawing.Size(57, 13)
        Me.lblintregion.TabIndex = 72
        Me.lblintregion.Text = "lblintregion"
        '
        'lbldypos
        '
        Me.lbldypos.AutoSize = True
        Me.lbldypos.Location = New System.Drawing.Point(66, 27)
        Me.lbldypos.Name = "lbldypos"
        Me.lbldypos.Size = New System.Drawing.Size(45, 13)
        Me.lbldypos.TabIndex = 73
        Me.lbldypos.Text = "lbldypos"
        '
        'lblrypos
        '
        Me.lblrypos.AutoSize = True
        Me.lblrypos.Location = New System.Drawing.Point(66, 52)
        Me.lblrypos.Name = "lblrypos"
        Me.lblrypos.Size = New System.Drawing.Size(42, 13)
        Me.lblrypos.TabIndex = 74
        Me.lblrypos.Text = "lblrypos"
        '
        'lbldposmax
        '
        Me.lbldposmax.AutoSize = True
        Me.lbldposmax.Location = New System.Drawing.Point(78, 192)
        Me.lbldposmax.Name = "lbldposmax"
        Me.lbldposmax.Size = New System.Drawing.Size(59, 13)
        Me.lbldposmax.TabIndex = 75
        Me.lbldposmax.Text = "lbldposmax"
        '
        'lblrposmax
        '
        Me.lblrposmax.AutoSize = True
        Me.lblrposmax.Location = New System.Drawing.Point(78, 207)
        Me.lblrposmax.Name = "lblrposmax"
        Me.lblrposmax.Size = New System.Drawing.Size(56, 13)
        Me.lblrposmax.TabIndex = 76
        Me.lblrposmax.Text = "lblrposmax"
        '
        'lbldposzero
        '
        Me.lbldposzero.AutoSize = True
        Me.lbldposzero.Location = New System.Drawing.Point(78, 272)
        Me.lbldposzero.Name = "lbldposzero"
        Me.lbldposzero.Size = New System.Drawing.Size(60, 13)
        Me.lbldposzero.TabIndex = 77
        Me.lbldposzero.Text = "lbldposzero"
        '
        'lbldnegzero
        '
        Me.lbldnegzero.AutoSize = True
        Me.lbldnegzero.Location = New System.Drawing.Point(80, 294)
        Me.lbldnegzero.Name = "lbldnegzero"
        Me.lbldnegzero.Size = New System.Drawing.Size(61, 13)
        Me.lbldnegzero.TabIndex = 79
        Me.lbldnegzero.Text = "lbldnegzero"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 294)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "δzero-"
        '
        'lblbolyield
        '
        Me.lblbolyield.AutoSize = True
        Me.lblbolyield.Location = New System.Drawing.Point(78, 156)
        Me.lblbolyield.Name = "lblbolyield"
        Me.lblbolyield.Size = New System.Drawing.Size(52, 13)
        Me.lblbolyield.TabIndex = 81
        Me.lblbolyield.Text = "lblbolyield"
        '
        'bolYield
        '
        Me.bolYield.AutoSize = True
        Me.bolYield.Location = New System.Drawing.Point(32, 156)
        Me.bolYield.Name = "bolYield"
        Me.bolYield.Size = New System.Drawing.Size(36, 13)
        Me.bolYield.TabIndex = 80
        Me.bolYield.Text = "Yield?"
        '
        'lblCurrentR
        '
        Me.lblCurrentR.AutoSize = True
        Me.lblCurrentR.Location = New System.Drawing.Point(78, 67)
        Me.lblCurrentR.Name = "lblCurrentR"
        Me.lblCurrentR.Size = New System.Drawing.Size(59, 13)
        Me.lblCurrentR.TabIndex = 83
        Me.lblCurrentR.Text = "lblCurrentR"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(53, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Ri"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(48, 273)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(175, 34)
        Me.Button2.TabIndex = 84
        Me.Button2.Text = "Generate Hysteretic Response"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(48, 235)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(175, 34)
        Me.Button3.TabIndex = 85
        Me.Button3.Text = "Generate Hysteretic Response 2"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblryneg)
        Me.GroupBox1.Controls.Add(Me.lbldyneg)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblrypos)
        Me.GroupBox1.Controls.Add(Me.lbldypos)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(805, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 136)
        Me.GroupBox1.TabIndex = 86
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Yield Points"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "δy-"
        '
        'lblryneg
        '
        Me.lblryneg.AutoSize = True
        Me.lblryneg.Location = New System.Drawing.Point(68, 98)
        Me.lblryneg.Name = "lblryneg"
        Me.lblryneg.Size = New System.Drawing.Size(43, 13)
        Me.lblryneg.TabIndex = 78
        Me.lblryneg.Text = "lblryneg"
        '
        'lbldyneg
        '
        Me.lbldyneg.AutoSize = True
        Me.lbldyneg.Location = New System.Drawing.Point(68, 73)
        Me.lbldyneg.Name = "lbldyneg"
        Me.lbldyneg.Size = New System.Drawing.Size(46, 13)
        Me.lbldyneg.TabIndex = 77
        Me.lbldyneg.Text = "lbldyneg"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 76
        Me.Label16.Text = "Ry-"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox2.Controls.Add(Me.lbli)
        Me.GroupBox2.Controls.Add(Me.lblitext)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.lblrnegmax)
        Me.GroupBox2.Controls.Add(Me.lbldnegmax)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblCurrentR)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblpreviousd)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblbolyield)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.bolYield)
        Me.GroupBox2.Controls.Add(Me.lblpreviousR)
        Me.GroupBox2.Controls.Add(Me.lbldnegzero)
        Me.GroupBox2.Controls.Add(Me.lblcurrentd)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblintregion)
        Me.GroupBox2.Controls.Add(Me.lbldposzero)
        Me.GroupBox2.Controls.Add(Me.lblrposmax)
        Me.GroupBox2.Controls.Add(Me.lbldposmax)
        Me.GroupBox2.Location = New System.Drawing.Point(778, 154)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 313)
        Me.GroupBox2.TabIndex = 87
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Iteration Constants"
        '
        'lbli
        '
        Me.lbli.AutoSize = True
        Me.lbli.Location = New System.Drawing.Point(52, 33)
        Me.lbli.Name = "lbli"
        Me.lbli.Size = New System.Drawing.Size(18, 13)
        Me.lbli.TabIndex = 88
        Me.lbli.Text = "i:="
        '
        'lblitext
        '
        Me.lblitext.AutoSize = True
        Me.lblitext.Location = New System.Drawing.Point(77, 33)
        Me.lblitext.Name = "lblitext"
        Me.lblitext.Size = New System.Drawing.Size(9, 13)
        Me.lblitext.TabIndex = 89
        Me.lblitext.Text = "i"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(42, 231)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "δmax-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(40, 246)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 13)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Rmax-"
        '
        'lblrnegmax
        '
        Me.lblrnegmax.AutoSize = True
        Me.lblrnegmax.Location = New System.Drawing.Point(78, 246)
        Me.lblrnegmax.Name = "lblrnegmax"
        Me.lblrnegmax.Size = New System.Drawing.Size(57, 13)
        Me.lblrnegmax.TabIndex = 87
        Me.lblrnegmax.Text = "lblrnegmax"
        '
        'lbldnegmax
        '
        Me.lbldnegmax.AutoSize = True
        Me.lbldnegmax.Location = New System.Drawing.Point(78, 231)
        Me.lbldnegmax.Name = "lbldnegmax"
        Me.lbldnegmax.Size = New System.Drawing.Size(60, 13)
        Me.lbldnegmax.TabIndex = 86
        Me.lbldnegmax.Text = "lbldnegmax"
        '
        'frmHystereticModelCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 500)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grdCustomPr)
        Me.Controls.Add(Me.gphHysteretic)
        Me.Controls.Add(Me.gphRdkLM)
        Me.Name = "frmHystereticModelCheck"
        Me.Text = "frmHystereticModelCheck"
        CType(Me.grdCustomPr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxDGV.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gphRdkLM As ZedGraph.ZedGraphControl
    Friend WithEvents gphHysteretic As ZedGraph.ZedGraphControl
    Friend WithEvents grdCustomPr As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblpreviousd As System.Windows.Forms.Label
    Friend WithEvents lblpreviousR As System.Windows.Forms.Label
    Friend WithEvents lblcurrentd As System.Windows.Forms.Label
    Friend WithEvents lblintregion As System.Windows.Forms.Label
    Friend WithEvents lbldypos As System.Windows.Forms.Label
    Friend WithEvents lblrypos As System.Windows.Forms.Label
    Friend WithEvents lbldposmax As System.Windows.Forms.Label
    Friend WithEvents lblrposmax As System.Windows.Forms.Label
    Friend WithEvents lbldposzero As System.Windows.Forms.Label
    Friend WithEvents lbldnegzero As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblbolyield As System.Windows.Forms.Label
    Friend WithEvents bolYield As System.Windows.Forms.Label
    Friend WithEvents lblCurrentR As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Velocity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctxDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblryneg As System.Windows.Forms.Label
    Friend WithEvents lbldyneg As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblrnegmax As System.Windows.Forms.Label
    Friend WithEvents lbldnegmax As System.Windows.Forms.Label
    Friend WithEvents lbli As System.Windows.Forms.Label
    Friend WithEvents lblitext As System.Windows.Forms.Label
End Class
