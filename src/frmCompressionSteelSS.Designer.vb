<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompressionSteelSS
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.gphSteelSS = New ZedGraph.ZedGraphControl()
        Me.gpbSteelProperties = New System.Windows.Forms.GroupBox()
        Me.grdCustomSteelSS = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblYieldStrength = New System.Windows.Forms.Label()
        Me.txtYieldStrength = New System.Windows.Forms.TextBox()
        Me.lblDIFYield = New System.Windows.Forms.Label()
        Me.txtDIFYield = New System.Windows.Forms.TextBox()
        Me.lblModulus = New System.Windows.Forms.Label()
        Me.txtModulus = New System.Windows.Forms.TextBox()
        Me.lblHardeningStrain = New System.Windows.Forms.Label()
        Me.txtHardeningStrain = New System.Windows.Forms.TextBox()
        Me.lblHardeningStrength = New System.Windows.Forms.Label()
        Me.txtHardeningStrength = New System.Windows.Forms.TextBox()
        Me.lblUltimateStrain = New System.Windows.Forms.Label()
        Me.txtUltimateStrain = New System.Windows.Forms.TextBox()
        Me.lblUltimateStrength = New System.Windows.Forms.Label()
        Me.txtUltimateStrength = New System.Windows.Forms.TextBox()
        Me.lblDIFUltimate = New System.Windows.Forms.Label()
        Me.txtDIFUltimate = New System.Windows.Forms.TextBox()
        Me.lblS = New System.Windows.Forms.Label()
        Me.txtS = New System.Windows.Forms.TextBox()
        Me.lbldb = New System.Windows.Forms.Label()
        Me.txtdb = New System.Windows.Forms.TextBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gpbSteelProperties.SuspendLayout()
        CType(Me.grdCustomSteelSS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxDGV.SuspendLayout()
        Me.SuspendLayout()
        'TableLayoutPanel1
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(469, 358)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        'OK_Button
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        'Cancel_Button
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        'gphSteelSS
        Me.gphSteelSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gphSteelSS.Location = New System.Drawing.Point(287, 37)
        Me.gphSteelSS.Margin = New System.Windows.Forms.Padding(4)
        Me.gphSteelSS.Name = "gphSteelSS"
        Me.gphSteelSS.ScrollGrace = 0.0R
        Me.gphSteelSS.ScrollMaxX = 0.0R
        Me.gphSteelSS.ScrollMaxY = 0.0R
        Me.gphSteelSS.ScrollMaxY2 = 0.0R
        Me.gphSteelSS.ScrollMinX = 0.0R
        Me.gphSteelSS.ScrollMinY = 0.0R
        Me.gphSteelSS.ScrollMinY2 = 0.0R
        Me.gphSteelSS.Size = New System.Drawing.Size(325, 316)
        Me.gphSteelSS.TabIndex = 8
        'gpbSteelProperties
        Me.gpbSteelProperties.Controls.Add(Me.grdCustomSteelSS)
        Me.gpbSteelProperties.Controls.Add(Me.lblYieldStrength)
        Me.gpbSteelProperties.Controls.Add(Me.txtYieldStrength)
        Me.gpbSteelProperties.Controls.Add(Me.lblDIFYield)
        Me.gpbSteelProperties.Controls.Add(Me.txtDIFYield)
        Me.gpbSteelProperties.Controls.Add(Me.lblModulus)
        Me.gpbSteelProperties.Controls.Add(Me.txtModulus)
        Me.gpbSteelProperties.Controls.Add(Me.lblHardeningStrain)
        Me.gpbSteelProperties.Controls.Add(Me.txtHardeningStrain)
        Me.gpbSteelProperties.Controls.Add(Me.lblHardeningStrength)
        Me.gpbSteelProperties.Controls.Add(Me.txtHardeningStrength)
        Me.gpbSteelProperties.Controls.Add(Me.lblUltimateStrain)
        Me.gpbSteelProperties.Controls.Add(Me.txtUltimateStrain)
        Me.gpbSteelProperties.Controls.Add(Me.lblUltimateStrength)
        Me.gpbSteelProperties.Controls.Add(Me.txtUltimateStrength)
        Me.gpbSteelProperties.Controls.Add(Me.lblDIFUltimate)
        Me.gpbSteelProperties.Controls.Add(Me.txtDIFUltimate)
        Me.gpbSteelProperties.Controls.Add(Me.lblS)
        Me.gpbSteelProperties.Controls.Add(Me.txtS)
        Me.gpbSteelProperties.Controls.Add(Me.lbldb)
        Me.gpbSteelProperties.Controls.Add(Me.txtdb)
        Me.gpbSteelProperties.Location = New System.Drawing.Point(15, 37)
        Me.gpbSteelProperties.Name = "gpbSteelProperties"
        Me.gpbSteelProperties.Size = New System.Drawing.Size(265, 316)
        Me.gpbSteelProperties.TabIndex = 7
        Me.gpbSteelProperties.TabStop = False
        Me.gpbSteelProperties.Text = "Dynamic Compression Steel Properties"
        'grdCustomSteelSS
        Me.grdCustomSteelSS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomSteelSS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.grdCustomSteelSS.ContextMenuStrip = Me.ctxDGV
        Me.grdCustomSteelSS.Location = New System.Drawing.Point(6, 19)
        Me.grdCustomSteelSS.Name = "grdCustomSteelSS"
        Me.grdCustomSteelSS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdCustomSteelSS.Size = New System.Drawing.Size(253, 289)
        Me.grdCustomSteelSS.TabIndex = 25
        Me.grdCustomSteelSS.Visible = False
        'Column1
        Me.Column1.HeaderText = "Strain (mm/mm)"
        Me.Column1.Name = "Column1"
        'Column2
        Me.Column2.HeaderText = "Stress (MPa)"
        Me.Column2.Name = "Column2"
        'ctxDGV
        Me.ctxDGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.ctxDGV.Name = "ctxDGV"
        Me.ctxDGV.Size = New System.Drawing.Size(119, 76)
        'CopyToolStripMenuItem
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        'PasteToolStripMenuItem
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(115, 6)
        'ClearAllToolStripMenuItem
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        'lblYieldStrength
        Me.lblYieldStrength.Location = New System.Drawing.Point(6, 24)
        Me.lblYieldStrength.Name = "lblYieldStrength"
        Me.lblYieldStrength.Size = New System.Drawing.Size(170, 20)
        Me.lblYieldStrength.TabIndex = 1
        Me.lblYieldStrength.Text = "Yield strength, fy (MPa) ="
        Me.lblYieldStrength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtYieldStrength
        Me.txtYieldStrength.Location = New System.Drawing.Point(182, 24)
        Me.txtYieldStrength.Name = "txtYieldStrength"
        Me.txtYieldStrength.Size = New System.Drawing.Size(70, 20)
        Me.txtYieldStrength.TabIndex = 2
        Me.txtYieldStrength.Tag = "Yield strength"
        Me.txtYieldStrength.Text = "400"
        'lblDIFYield
        Me.lblDIFYield.Location = New System.Drawing.Point(6, 52)
        Me.lblDIFYield.Name = "lblDIFYield"
        Me.lblDIFYield.Size = New System.Drawing.Size(170, 20)
        Me.lblDIFYield.TabIndex = 3
        Me.lblDIFYield.Text = "DIF for fy ="
        Me.lblDIFYield.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtDIFYield
        Me.txtDIFYield.Location = New System.Drawing.Point(182, 52)
        Me.txtDIFYield.Name = "txtDIFYield"
        Me.txtDIFYield.Size = New System.Drawing.Size(70, 20)
        Me.txtDIFYield.TabIndex = 4
        Me.txtDIFYield.Tag = "DIF yield strength"
        Me.txtDIFYield.Text = "1"
        'lblModulus
        Me.lblModulus.Location = New System.Drawing.Point(6, 80)
        Me.lblModulus.Name = "lblModulus"
        Me.lblModulus.Size = New System.Drawing.Size(170, 20)
        Me.lblModulus.TabIndex = 5
        Me.lblModulus.Text = "Elastic modulus, Es (MPa) ="
        Me.lblModulus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtModulus
        Me.txtModulus.Location = New System.Drawing.Point(182, 80)
        Me.txtModulus.Name = "txtModulus"
        Me.txtModulus.Size = New System.Drawing.Size(70, 20)
        Me.txtModulus.TabIndex = 6
        Me.txtModulus.Tag = "Elastic modulus"
        Me.txtModulus.Text = "200000"
        'lblHardeningStrain
        Me.lblHardeningStrain.Location = New System.Drawing.Point(6, 108)
        Me.lblHardeningStrain.Name = "lblHardeningStrain"
        Me.lblHardeningStrain.Size = New System.Drawing.Size(170, 20)
        Me.lblHardeningStrain.TabIndex = 7
        Me.lblHardeningStrain.Text = "Hardening strain, esh (mm/mm) ="
        Me.lblHardeningStrain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtHardeningStrain
        Me.txtHardeningStrain.Location = New System.Drawing.Point(182, 108)
        Me.txtHardeningStrain.Name = "txtHardeningStrain"
        Me.txtHardeningStrain.Size = New System.Drawing.Size(70, 20)
        Me.txtHardeningStrain.TabIndex = 8
        Me.txtHardeningStrain.Tag = "Hardening strain"
        Me.txtHardeningStrain.Text = "0.01"
        'lblHardeningStrength
        Me.lblHardeningStrength.Location = New System.Drawing.Point(6, 136)
        Me.lblHardeningStrength.Name = "lblHardeningStrength"
        Me.lblHardeningStrength.Size = New System.Drawing.Size(170, 20)
        Me.lblHardeningStrength.TabIndex = 9
        Me.lblHardeningStrength.Text = "Hardening stress, fsh (MPa) ="
        Me.lblHardeningStrength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtHardeningStrength
        Me.txtHardeningStrength.Location = New System.Drawing.Point(182, 136)
        Me.txtHardeningStrength.Name = "txtHardeningStrength"
        Me.txtHardeningStrength.Size = New System.Drawing.Size(70, 20)
        Me.txtHardeningStrength.TabIndex = 10
        Me.txtHardeningStrength.Tag = "Hardening stress"
        Me.txtHardeningStrength.Text = "400"
        'lblUltimateStrain
        Me.lblUltimateStrain.Location = New System.Drawing.Point(6, 164)
        Me.lblUltimateStrain.Name = "lblUltimateStrain"
        Me.lblUltimateStrain.Size = New System.Drawing.Size(170, 20)
        Me.lblUltimateStrain.TabIndex = 11
        Me.lblUltimateStrain.Text = "Ultimate strain, eu (mm/mm) ="
        Me.lblUltimateStrain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtUltimateStrain
        Me.txtUltimateStrain.Location = New System.Drawing.Point(182, 164)
        Me.txtUltimateStrain.Name = "txtUltimateStrain"
        Me.txtUltimateStrain.Size = New System.Drawing.Size(70, 20)
        Me.txtUltimateStrain.TabIndex = 12
        Me.txtUltimateStrain.Tag = "Ultimate strain"
        Me.txtUltimateStrain.Text = "0.1"
        'lblUltimateStrength
        Me.lblUltimateStrength.Location = New System.Drawing.Point(6, 192)
        Me.lblUltimateStrength.Name = "lblUltimateStrength"
        Me.lblUltimateStrength.Size = New System.Drawing.Size(170, 20)
        Me.lblUltimateStrength.TabIndex = 13
        Me.lblUltimateStrength.Text = "Ultimate strength, fu (MPa) ="
        Me.lblUltimateStrength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtUltimateStrength
        Me.txtUltimateStrength.Location = New System.Drawing.Point(182, 192)
        Me.txtUltimateStrength.Name = "txtUltimateStrength"
        Me.txtUltimateStrength.Size = New System.Drawing.Size(70, 20)
        Me.txtUltimateStrength.TabIndex = 14
        Me.txtUltimateStrength.Tag = "Ultimate strength"
        Me.txtUltimateStrength.Text = "600"
        'lblDIFUltimate
        Me.lblDIFUltimate.Location = New System.Drawing.Point(6, 220)
        Me.lblDIFUltimate.Name = "lblDIFUltimate"
        Me.lblDIFUltimate.Size = New System.Drawing.Size(170, 20)
        Me.lblDIFUltimate.TabIndex = 15
        Me.lblDIFUltimate.Text = "DIF for fu ="
        Me.lblDIFUltimate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtDIFUltimate
        Me.txtDIFUltimate.Location = New System.Drawing.Point(182, 220)
        Me.txtDIFUltimate.Name = "txtDIFUltimate"
        Me.txtDIFUltimate.Size = New System.Drawing.Size(70, 20)
        Me.txtDIFUltimate.TabIndex = 16
        Me.txtDIFUltimate.Tag = "DIF ultimate strength"
        Me.txtDIFUltimate.Text = "1"
        'lblS
        Me.lblS.Location = New System.Drawing.Point(6, 248)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(170, 20)
        Me.lblS.TabIndex = 17
        Me.lblS.Text = "Tie spacing, s (mm) ="
        Me.lblS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtS
        Me.txtS.Location = New System.Drawing.Point(182, 248)
        Me.txtS.Name = "txtS"
        Me.txtS.Size = New System.Drawing.Size(70, 20)
        Me.txtS.TabIndex = 18
        Me.txtS.Tag = "Tie spacing"
        Me.txtS.Text = "150"
        'lbldb
        Me.lbldb.Location = New System.Drawing.Point(6, 276)
        Me.lbldb.Name = "lbldb"
        Me.lbldb.Size = New System.Drawing.Size(170, 20)
        Me.lbldb.TabIndex = 19
        Me.lbldb.Text = "Bar diameter, db (mm) ="
        Me.lbldb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtdb
        Me.txtdb.Location = New System.Drawing.Point(182, 276)
        Me.txtdb.Name = "txtdb"
        Me.txtdb.Size = New System.Drawing.Size(70, 20)
        Me.txtdb.TabIndex = 20
        Me.txtdb.Tag = "Bar diameter"
        Me.txtdb.Text = "25"
        'cboType
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"No bar buckling", "Bar buckling", "Custom"})
        Me.cboType.Location = New System.Drawing.Point(52, 6)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(131, 21)
        Me.cboType.TabIndex = 6
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Type:"
        'frmCompressionSteelSS
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(627, 399)
        Me.Controls.Add(Me.gphSteelSS)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gpbSteelProperties)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompressionSteelSS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compression steel stress-strain relationship"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gpbSteelProperties.ResumeLayout(False)
        Me.gpbSteelProperties.PerformLayout()
        CType(Me.grdCustomSteelSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxDGV.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gphSteelSS As ZedGraph.ZedGraphControl
    Friend WithEvents gpbSteelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents grdCustomSteelSS As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctxDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblYieldStrength As System.Windows.Forms.Label
    Friend WithEvents txtYieldStrength As System.Windows.Forms.TextBox
    Friend WithEvents lblDIFYield As System.Windows.Forms.Label
    Friend WithEvents txtDIFYield As System.Windows.Forms.TextBox
    Friend WithEvents lblModulus As System.Windows.Forms.Label
    Friend WithEvents txtModulus As System.Windows.Forms.TextBox
    Friend WithEvents lblHardeningStrain As System.Windows.Forms.Label
    Friend WithEvents txtHardeningStrain As System.Windows.Forms.TextBox
    Friend WithEvents lblHardeningStrength As System.Windows.Forms.Label
    Friend WithEvents txtHardeningStrength As System.Windows.Forms.TextBox
    Friend WithEvents lblUltimateStrain As System.Windows.Forms.Label
    Friend WithEvents txtUltimateStrain As System.Windows.Forms.TextBox
    Friend WithEvents lblUltimateStrength As System.Windows.Forms.Label
    Friend WithEvents txtUltimateStrength As System.Windows.Forms.TextBox
    Friend WithEvents lblDIFUltimate As System.Windows.Forms.Label
    Friend WithEvents txtDIFUltimate As System.Windows.Forms.TextBox
    Friend WithEvents lblS As System.Windows.Forms.Label
    Friend WithEvents txtS As System.Windows.Forms.TextBox
    Friend WithEvents lbldb As System.Windows.Forms.Label
    Friend WithEvents txtdb As System.Windows.Forms.TextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
