<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFF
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFF))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.gphRd = New ZedGraph.ZedGraphControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gphPositiveHinge = New ZedGraph.ZedGraphControl()
        Me.txtEIPos = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdPositiveHinge = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxPositiveHinge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEIneg = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdNegativeHinge = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxNegativeHinge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtkrot = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkDifferentHingeProperties = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAnalyze = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gphNegativeHinge = New ZedGraph.ZedGraphControl()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.grdPositiveHinge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxPositiveHinge.SuspendLayout()
        CType(Me.grdNegativeHinge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxNegativeHinge.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(419, 24)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "Fixed-Fixed Beam Resistance Curve Generator"
        '
        'gphRd
        '
        Me.gphRd.Location = New System.Drawing.Point(476, 198)
        Me.gphRd.Name = "gphRd"
        Me.gphRd.ScrollGrace = 0.0R
        Me.gphRd.ScrollMaxX = 0.0R
        Me.gphRd.ScrollMaxY = 0.0R
        Me.gphRd.ScrollMaxY2 = 0.0R
        Me.gphRd.ScrollMinX = 0.0R
        Me.gphRd.ScrollMinY = 0.0R
        Me.gphRd.ScrollMinY2 = 0.0R
        Me.gphRd.Size = New System.Drawing.Size(460, 451)
        Me.gphRd.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(298, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nm2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gphPositiveHinge
        '
        Me.gphPositiveHinge.Location = New System.Drawing.Point(12, 448)
        Me.gphPositiveHinge.Name = "gphPositiveHinge"
        Me.gphPositiveHinge.ScrollGrace = 0.0R
        Me.gphPositiveHinge.ScrollMaxX = 0.0R
        Me.gphPositiveHinge.ScrollMaxY = 0.0R
        Me.gphPositiveHinge.ScrollMaxY2 = 0.0R
        Me.gphPositiveHinge.ScrollMinX = 0.0R
        Me.gphPositiveHinge.ScrollMinY = 0.0R
        Me.gphPositiveHinge.ScrollMinY2 = 0.0R
        Me.gphPositiveHinge.Size = New System.Drawing.Size(226, 201)
        Me.gphPositiveHinge.TabIndex = 12
        '
        'txtEIPos
        '
        Me.txtEIPos.Location = New System.Drawing.Point(193, 85)
        Me.txtEIPos.Name = "txtEIPos"
        Me.txtEIPos.Size = New System.Drawing.Size(99, 20)
        Me.txtEIPos.TabIndex = 4
        Me.txtEIPos.Text = "259799.0601"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Positive Bending flexural rigidity, EI:="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdPositiveHinge
        '
        DataGridViewCellStyle13.NullValue = Nothing
        Me.grdPositiveHinge.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.grdPositiveHinge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPositiveHinge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3})
        Me.grdPositiveHinge.ContextMenuStrip = Me.ctxPositiveHinge
        Me.grdPositiveHinge.Location = New System.Drawing.Point(16, 211)
        Me.grdPositiveHinge.MultiSelect = False
        Me.grdPositiveHinge.Name = "grdPositiveHinge"
        Me.grdPositiveHinge.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdPositiveHinge.RowHeadersWidth = 40
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.grdPositiveHinge.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.grdPositiveHinge.Size = New System.Drawing.Size(222, 231)
        Me.grdPositiveHinge.TabIndex = 6
        '
        'Column2
        '
        Me.Column2.HeaderText = "θp (rad)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Mp (Nm)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'ctxPositiveHinge
        '
        Me.ctxPositiveHinge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ToolStripMenuItem3})
        Me.ctxPositiveHinge.Name = "ctxDGV"
        Me.ctxPositiveHinge.Size = New System.Drawing.Size(119, 76)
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Nm2"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEIneg
        '
        Me.txtEIneg.Location = New System.Drawing.Point(193, 104)
        Me.txtEIneg.Name = "txtEIneg"
        Me.txtEIneg.Size = New System.Drawing.Size(99, 20)
        Me.txtEIneg.TabIndex = 15
        Me.txtEIneg.Text = "259799.0601"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(185, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Negative Bending flexural rigidity, EI:="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdNegativeHinge
        '
        DataGridViewCellStyle15.NullValue = Nothing
        Me.grdNegativeHinge.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.grdNegativeHinge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdNegativeHinge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.grdNegativeHinge.ContextMenuStrip = Me.ctxNegativeHinge
        Me.grdNegativeHinge.Location = New System.Drawing.Point(244, 211)
        Me.grdNegativeHinge.MultiSelect = False
        Me.grdNegativeHinge.Name = "grdNegativeHinge"
        Me.grdNegativeHinge.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdNegativeHinge.RowHeadersWidth = 40
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.grdNegativeHinge.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.grdNegativeHinge.Size = New System.Drawing.Size(222, 231)
        Me.grdNegativeHinge.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "θn (rad)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Mn (Nm)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'ctxNegativeHinge
        '
        Me.ctxNegativeHinge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.ctxNegativeHinge.Name = "ctxDGV"
        Me.ctxNegativeHinge.Size = New System.Drawing.Size(119, 76)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtEIneg)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtkrot)
        Me.GroupBox1.Controls.Add(Me.txtEIPos)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkDifferentHingeProperties)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtL)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(343, 130)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Member Properties"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(172, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "rad/m"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtkrot
        '
        Me.txtkrot.Location = New System.Drawing.Point(44, 13)
        Me.txtkrot.Name = "txtkrot"
        Me.txtkrot.Size = New System.Drawing.Size(122, 20)
        Me.txtkrot.TabIndex = 5
        Me.txtkrot.Text = "903000"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "krot:="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDifferentHingeProperties
        '
        Me.chkDifferentHingeProperties.AutoSize = True
        Me.chkDifferentHingeProperties.Location = New System.Drawing.Point(19, 65)
        Me.chkDifferentHingeProperties.Name = "chkDifferentHingeProperties"
        Me.chkDifferentHingeProperties.Size = New System.Drawing.Size(267, 17)
        Me.chkDifferentHingeProperties.TabIndex = 3
        Me.chkDifferentHingeProperties.Text = "Consider different inbound and rebound properties?"
        Me.chkDifferentHingeProperties.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(172, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(44, 39)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(122, 20)
        Me.txtL.TabIndex = 1
        Me.txtL.Text = "2.232"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "L:="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAnalyze
        '
        Me.btnAnalyze.Location = New System.Drawing.Point(365, 36)
        Me.btnAnalyze.Name = "btnAnalyze"
        Me.btnAnalyze.Size = New System.Drawing.Size(134, 26)
        Me.btnAnalyze.TabIndex = 16
        Me.btnAnalyze.Text = "Analyze"
        Me.btnAnalyze.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(365, 68)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(134, 26)
        Me.btnCopy.TabIndex = 17
        Me.btnCopy.Text = "Copy results to clipboard*"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(639, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(287, 144)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'gphNegativeHinge
        '
        Me.gphNegativeHinge.Location = New System.Drawing.Point(244, 448)
        Me.gphNegativeHinge.Name = "gphNegativeHinge"
        Me.gphNegativeHinge.ScrollGrace = 0.0R
        Me.gphNegativeHinge.ScrollMaxX = 0.0R
        Me.gphNegativeHinge.ScrollMaxY = 0.0R
        Me.gphNegativeHinge.ScrollMaxY2 = 0.0R
        Me.gphNegativeHinge.ScrollMinX = 0.0R
        Me.gphNegativeHinge.ScrollMinY = 0.0R
        Me.gphNegativeHinge.ScrollMinY2 = 0.0R
        Me.gphNegativeHinge.Size = New System.Drawing.Size(226, 201)
        Me.gphNegativeHinge.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(216, 24)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Positive Hinge Bending"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(240, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(225, 24)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Negative Hinge Bending"
        '
        'frmFF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(948, 661)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.gphNegativeHinge)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnAnalyze)
        Me.Controls.Add(Me.gphPositiveHinge)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdPositiveHinge)
        Me.Controls.Add(Me.grdNegativeHinge)
        Me.Controls.Add(Me.gphRd)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmFF"
        Me.Text = "frmFF"
        CType(Me.grdPositiveHinge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxPositiveHinge.ResumeLayout(False)
        CType(Me.grdNegativeHinge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxNegativeHinge.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents gphRd As ZedGraph.ZedGraphControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gphPositiveHinge As ZedGraph.ZedGraphControl
    Friend WithEvents txtEIPos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grdPositiveHinge As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEIneg As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grdNegativeHinge As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtkrot As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkDifferentHingeProperties As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAnalyze As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ctxPositiveHinge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxNegativeHinge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gphNegativeHinge As ZedGraph.ZedGraphControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
