<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAnalyze = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDifferentHingeProperties = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEIinbound = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdInboundHinge = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxInboundHinge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gphRd = New ZedGraph.ZedGraphControl()
        Me.gphInboundResponse = New ZedGraph.ZedGraphControl()
        Me.tabHingeProperties = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEIrebound = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gphReboundResponse = New ZedGraph.ZedGraphControl()
        Me.grdReboundHinge = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxReboundHinge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lstvResults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdInboundHinge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxInboundHinge.SuspendLayout()
        Me.tabHingeProperties.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdReboundHinge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxReboundHinge.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAnalyze
        '
        Me.btnAnalyze.Location = New System.Drawing.Point(356, 112)
        Me.btnAnalyze.Name = "btnAnalyze"
        Me.btnAnalyze.Size = New System.Drawing.Size(134, 26)
        Me.btnAnalyze.TabIndex = 0
        Me.btnAnalyze.Text = "Analyze"
        Me.btnAnalyze.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(506, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(396, 176)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(469, 24)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Simply-Supported Beam Resistance Curve Generator"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDifferentHingeProperties)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtL)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(327, 65)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Member Properties"
        '
        'chkDifferentHingeProperties
        '
        Me.chkDifferentHingeProperties.AutoSize = True
        Me.chkDifferentHingeProperties.Location = New System.Drawing.Point(26, 42)
        Me.chkDifferentHingeProperties.Name = "chkDifferentHingeProperties"
        Me.chkDifferentHingeProperties.Size = New System.Drawing.Size(267, 17)
        Me.chkDifferentHingeProperties.TabIndex = 3
        Me.chkDifferentHingeProperties.Text = "Consider different inbound and rebound properties?"
        Me.chkDifferentHingeProperties.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(179, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(51, 16)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(122, 20)
        Me.txtL.TabIndex = 1
        Me.txtL.Text = "2.232"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "L:="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(256, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nm2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEIinbound
        '
        Me.txtEIinbound.Location = New System.Drawing.Point(151, 6)
        Me.txtEIinbound.Name = "txtEIinbound"
        Me.txtEIinbound.Size = New System.Drawing.Size(99, 20)
        Me.txtEIinbound.TabIndex = 4
        Me.txtEIinbound.Text = "259799.0601"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Inbound flexural rigidity, EI:="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdInboundHinge
        '
        DataGridViewCellStyle1.NullValue = Nothing
        Me.grdInboundHinge.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdInboundHinge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInboundHinge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3})
        Me.grdInboundHinge.ContextMenuStrip = Me.ctxInboundHinge
        Me.grdInboundHinge.Location = New System.Drawing.Point(6, 32)
        Me.grdInboundHinge.MultiSelect = False
        Me.grdInboundHinge.Name = "grdInboundHinge"
        Me.grdInboundHinge.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdInboundHinge.RowHeadersWidth = 40
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.grdInboundHinge.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdInboundHinge.Size = New System.Drawing.Size(222, 231)
        Me.grdInboundHinge.TabIndex = 6
        '
        'Column2
        '
        Me.Column2.HeaderText = "θp,i (rad)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Mp,i (Nm)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'ctxInboundHinge
        '
        Me.ctxInboundHinge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.ctxInboundHinge.Name = "ctxDGV"
        Me.ctxInboundHinge.Size = New System.Drawing.Size(153, 98)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'gphRd
        '
        Me.gphRd.Location = New System.Drawing.Point(506, 198)
        Me.gphRd.Name = "gphRd"
        Me.gphRd.ScrollGrace = 0R
        Me.gphRd.ScrollMaxX = 0R
        Me.gphRd.ScrollMaxY = 0R
        Me.gphRd.ScrollMaxY2 = 0R
        Me.gphRd.ScrollMinX = 0R
        Me.gphRd.ScrollMinY = 0R
        Me.gphRd.ScrollMinY2 = 0R
        Me.gphRd.Size = New System.Drawing.Size(396, 451)
        Me.gphRd.TabIndex = 11
        '
        'gphInboundResponse
        '
        Me.gphInboundResponse.Location = New System.Drawing.Point(234, 32)
        Me.gphInboundResponse.Name = "gphInboundResponse"
        Me.gphInboundResponse.ScrollGrace = 0R
        Me.gphInboundResponse.ScrollMaxX = 0R
        Me.gphInboundResponse.ScrollMaxY = 0R
        Me.gphInboundResponse.ScrollMaxY2 = 0R
        Me.gphInboundResponse.ScrollMinX = 0R
        Me.gphInboundResponse.ScrollMinY = 0R
        Me.gphInboundResponse.ScrollMinY2 = 0R
        Me.gphInboundResponse.Size = New System.Drawing.Size(240, 231)
        Me.gphInboundResponse.TabIndex = 12
        '
        'tabHingeProperties
        '
        Me.tabHingeProperties.Controls.Add(Me.TabPage1)
        Me.tabHingeProperties.Controls.Add(Me.TabPage2)
        Me.tabHingeProperties.Location = New System.Drawing.Point(12, 176)
        Me.tabHingeProperties.Name = "tabHingeProperties"
        Me.tabHingeProperties.SelectedIndex = 0
        Me.tabHingeProperties.Size = New System.Drawing.Size(488, 295)
        Me.tabHingeProperties.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.gphInboundResponse)
        Me.TabPage1.Controls.Add(Me.txtEIinbound)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.grdInboundHinge)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(480, 269)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Inbound Response"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtEIrebound)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.gphReboundResponse)
        Me.TabPage2.Controls.Add(Me.grdReboundHinge)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(480, 269)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Rebound Response"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(256, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Nm2"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEIrebound
        '
        Me.txtEIrebound.Location = New System.Drawing.Point(151, 6)
        Me.txtEIrebound.Name = "txtEIrebound"
        Me.txtEIrebound.Size = New System.Drawing.Size(99, 20)
        Me.txtEIrebound.TabIndex = 15
        Me.txtEIrebound.Text = "259799.0601"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Rebound flexural rigidity, EI:="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gphReboundResponse
        '
        Me.gphReboundResponse.Location = New System.Drawing.Point(234, 32)
        Me.gphReboundResponse.Name = "gphReboundResponse"
        Me.gphReboundResponse.ScrollGrace = 0R
        Me.gphReboundResponse.ScrollMaxX = 0R
        Me.gphReboundResponse.ScrollMaxY = 0R
        Me.gphReboundResponse.ScrollMaxY2 = 0R
        Me.gphReboundResponse.ScrollMinX = 0R
        Me.gphReboundResponse.ScrollMinY = 0R
        Me.gphReboundResponse.ScrollMinY2 = 0R
        Me.gphReboundResponse.Size = New System.Drawing.Size(240, 231)
        Me.gphReboundResponse.TabIndex = 13
        '
        'grdReboundHinge
        '
        DataGridViewCellStyle3.NullValue = Nothing
        Me.grdReboundHinge.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdReboundHinge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdReboundHinge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.grdReboundHinge.ContextMenuStrip = Me.ctxReboundHinge
        Me.grdReboundHinge.Location = New System.Drawing.Point(6, 32)
        Me.grdReboundHinge.MultiSelect = False
        Me.grdReboundHinge.Name = "grdReboundHinge"
        Me.grdReboundHinge.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdReboundHinge.RowHeadersWidth = 40
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.grdReboundHinge.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdReboundHinge.Size = New System.Drawing.Size(222, 231)
        Me.grdReboundHinge.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "θp,r (rad)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Mp,r (Nm)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'ctxReboundHinge
        '
        Me.ctxReboundHinge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ToolStripMenuItem3})
        Me.ctxReboundHinge.Name = "ctxDGV"
        Me.ctxReboundHinge.Size = New System.Drawing.Size(119, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem1.Text = "Copy"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem2.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(115, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem3.Text = "Clear All"
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(356, 147)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(134, 26)
        Me.btnCopy.TabIndex = 14
        Me.btnCopy.Text = "Copy results to clipboard*"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 49)
        Me.Label7.MaximumSize = New System.Drawing.Size(474, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(455, 39)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'lstvResults
        '
        Me.lstvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstvResults.Location = New System.Drawing.Point(12, 477)
        Me.lstvResults.Name = "lstvResults"
        Me.lstvResults.Size = New System.Drawing.Size(488, 172)
        Me.lstvResults.TabIndex = 16
        Me.lstvResults.UseCompatibleStateImageBehavior = False
        Me.lstvResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Displacement (mm)"
        Me.ColumnHeader1.Width = 119
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Resistance, R (kN)"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 114
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Load-mass Factor, kLM"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 132
        '
        'frmSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 661)
        Me.Controls.Add(Me.lstvResults)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.tabHingeProperties)
        Me.Controls.Add(Me.gphRd)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAnalyze)
        Me.Name = "frmSS"
        Me.Text = "Form1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdInboundHinge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxInboundHinge.ResumeLayout(False)
        Me.tabHingeProperties.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.grdReboundHinge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxReboundHinge.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnalyze As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEIinbound As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdInboundHinge As System.Windows.Forms.DataGridView
    Friend WithEvents ctxInboundHinge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gphRd As ZedGraph.ZedGraphControl
    Friend WithEvents gphInboundResponse As ZedGraph.ZedGraphControl
    Friend WithEvents tabHingeProperties As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gphReboundResponse As ZedGraph.ZedGraphControl
    Friend WithEvents grdReboundHinge As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEIrebound As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkDifferentHingeProperties As System.Windows.Forms.CheckBox
    Friend WithEvents ctxReboundHinge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lstvResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
