<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnconfinedConcreteSS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnconfinedConcreteSS))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.gphConcSS = New ZedGraph.ZedGraphControl()
        Me.gpbSteelProperties = New System.Windows.Forms.GroupBox()
        Me.grdCustomConcSS = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDIF_ft = New System.Windows.Forms.Label()
        Me.txtDIF_ft = New System.Windows.Forms.TextBox()
        Me.lblet = New System.Windows.Forms.Label()
        Me.lblEc = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.txtFt = New System.Windows.Forms.TextBox()
        Me.lblft = New System.Windows.Forms.Label()
        Me.lblDIF = New System.Windows.Forms.Label()
        Me.txtDIF = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txteo = New System.Windows.Forms.TextBox()
        Me.lble85 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.txte85 = New System.Windows.Forms.TextBox()
        Me.lblConcreteDensity = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.txtFc = New System.Windows.Forms.TextBox()
        Me.lbleo = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtConcreteDensity = New System.Windows.Forms.TextBox()
        Me.lblFc = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gpbSteelProperties.SuspendLayout()
        CType(Me.grdCustomConcSS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxDGV.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(469, 358)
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
        'gphConcSS
        '
        Me.gphConcSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gphConcSS.Location = New System.Drawing.Point(287, 37)
        Me.gphConcSS.Margin = New System.Windows.Forms.Padding(4)
        Me.gphConcSS.Name = "gphConcSS"
        Me.gphConcSS.ScrollGrace = 0.0R
        Me.gphConcSS.ScrollMaxX = 0.0R
        Me.gphConcSS.ScrollMaxY = 0.0R
        Me.gphConcSS.ScrollMaxY2 = 0.0R
        Me.gphConcSS.ScrollMinX = 0.0R
        Me.gphConcSS.ScrollMinY = 0.0R
        Me.gphConcSS.ScrollMinY2 = 0.0R
        Me.gphConcSS.Size = New System.Drawing.Size(325, 316)
        Me.gphConcSS.TabIndex = 8
        '
        'gpbSteelProperties
        '
        Me.gpbSteelProperties.Controls.Add(Me.grdCustomConcSS)
        Me.gpbSteelProperties.Controls.Add(Me.lblDIF_ft)
        Me.gpbSteelProperties.Controls.Add(Me.txtDIF_ft)
        Me.gpbSteelProperties.Controls.Add(Me.lblet)
        Me.gpbSteelProperties.Controls.Add(Me.lblEc)
        Me.gpbSteelProperties.Controls.Add(Me.lbl7)
        Me.gpbSteelProperties.Controls.Add(Me.lbl9)
        Me.gpbSteelProperties.Controls.Add(Me.lbl6)
        Me.gpbSteelProperties.Controls.Add(Me.lbl8)
        Me.gpbSteelProperties.Controls.Add(Me.lbl5)
        Me.gpbSteelProperties.Controls.Add(Me.txtFt)
        Me.gpbSteelProperties.Controls.Add(Me.lblft)
        Me.gpbSteelProperties.Controls.Add(Me.lblDIF)
        Me.gpbSteelProperties.Controls.Add(Me.txtDIF)
        Me.gpbSteelProperties.Controls.Add(Me.lbl3)
        Me.gpbSteelProperties.Controls.Add(Me.txteo)
        Me.gpbSteelProperties.Controls.Add(Me.lble85)
        Me.gpbSteelProperties.Controls.Add(Me.lbl4)
        Me.gpbSteelProperties.Controls.Add(Me.txte85)
        Me.gpbSteelProperties.Controls.Add(Me.lblConcreteDensity)
        Me.gpbSteelProperties.Controls.Add(Me.lbl2)
        Me.gpbSteelProperties.Controls.Add(Me.txtFc)
        Me.gpbSteelProperties.Controls.Add(Me.lbleo)
        Me.gpbSteelProperties.Controls.Add(Me.lbl1)
        Me.gpbSteelProperties.Controls.Add(Me.txtConcreteDensity)
        Me.gpbSteelProperties.Controls.Add(Me.lblFc)
        Me.gpbSteelProperties.Location = New System.Drawing.Point(15, 37)
        Me.gpbSteelProperties.Name = "gpbSteelProperties"
        Me.gpbSteelProperties.Size = New System.Drawing.Size(265, 316)
        Me.gpbSteelProperties.TabIndex = 7
        Me.gpbSteelProperties.TabStop = False
        Me.gpbSteelProperties.Text = "Dynamic Unconfined Concrete Propreties"
        '
        'grdCustomConcSS
        '
        Me.grdCustomConcSS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomConcSS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.grdCustomConcSS.ContextMenuStrip = Me.ctxDGV
        Me.grdCustomConcSS.Location = New System.Drawing.Point(6, 48)
        Me.grdCustomConcSS.Name = "grdCustomConcSS"
        Me.grdCustomConcSS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdCustomConcSS.Size = New System.Drawing.Size(253, 260)
        Me.grdCustomConcSS.TabIndex = 25
        Me.grdCustomConcSS.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Strain (mm/mm)"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Stress (MPa)"
        Me.Column2.Name = "Column2"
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
        'lblDIF_ft
        '
        Me.lblDIF_ft.AutoSize = True
        Me.lblDIF_ft.Location = New System.Drawing.Point(105, 210)
        Me.lblDIF_ft.Name = "lblDIF_ft"
        Me.lblDIF_ft.Size = New System.Drawing.Size(33, 13)
        Me.lblDIF_ft.TabIndex = 40
        Me.lblDIF_ft.Text = "DIF ="
        Me.lblDIF_ft.Visible = False
        '
        'txtDIF_ft
        '
        Me.txtDIF_ft.Location = New System.Drawing.Point(144, 205)
        Me.txtDIF_ft.Name = "txtDIF_ft"
        Me.txtDIF_ft.Size = New System.Drawing.Size(52, 20)
        Me.txtDIF_ft.TabIndex = 39
        Me.txtDIF_ft.Tag = "DIF tension strength"
        Me.txtDIF_ft.Text = "1"
        Me.txtDIF_ft.Visible = False
        '
        'lblet
        '
        Me.lblet.AutoSize = True
        Me.lblet.Location = New System.Drawing.Point(141, 258)
        Me.lblet.Name = "lblet"
        Me.lblet.Size = New System.Drawing.Size(28, 13)
        Me.lblet.TabIndex = 38
        Me.lblet.Text = "XXX"
        Me.lblet.Visible = False
        '
        'lblEc
        '
        Me.lblEc.AutoSize = True
        Me.lblEc.Location = New System.Drawing.Point(141, 232)
        Me.lblEc.Name = "lblEc"
        Me.lblEc.Size = New System.Drawing.Size(28, 13)
        Me.lblEc.TabIndex = 37
        Me.lblEc.Text = "XXX"
        Me.lblEc.Visible = False
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Location = New System.Drawing.Point(199, 258)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(44, 13)
        Me.lbl7.TabIndex = 36
        Me.lbl7.Text = "mm/mm"
        Me.lbl7.Visible = False
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.Location = New System.Drawing.Point(74, 256)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(58, 13)
        Me.lbl9.TabIndex = 34
        Me.lbl9.Text = "Strain, et ="
        Me.lbl9.Visible = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Location = New System.Drawing.Point(199, 232)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(29, 13)
        Me.lbl6.TabIndex = 33
        Me.lbl6.Text = "MPa"
        Me.lbl6.Visible = False
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Location = New System.Drawing.Point(8, 232)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(127, 13)
        Me.lbl8.TabIndex = 31
        Me.lbl8.Text = "Modulus of elasticity, Ec="
        Me.lbl8.Visible = False
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Location = New System.Drawing.Point(202, 184)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(29, 13)
        Me.lbl5.TabIndex = 30
        Me.lbl5.Text = "MPa"
        Me.lbl5.Visible = False
        '
        'txtFt
        '
        Me.txtFt.Location = New System.Drawing.Point(144, 179)
        Me.txtFt.Name = "txtFt"
        Me.txtFt.Size = New System.Drawing.Size(52, 20)
        Me.txtFt.TabIndex = 29
        Me.txtFt.Tag = "Tension strength"
        Me.txtFt.Text = "3.8"
        Me.txtFt.Visible = False
        '
        'lblft
        '
        Me.lblft.AutoSize = True
        Me.lblft.Location = New System.Drawing.Point(30, 182)
        Me.lblft.Name = "lblft"
        Me.lblft.Size = New System.Drawing.Size(105, 13)
        Me.lblft.TabIndex = 28
        Me.lblft.Text = "Tensile strength, f't ="
        Me.lblft.Visible = False
        '
        'lblDIF
        '
        Me.lblDIF.AutoSize = True
        Me.lblDIF.Location = New System.Drawing.Point(105, 79)
        Me.lblDIF.Name = "lblDIF"
        Me.lblDIF.Size = New System.Drawing.Size(33, 13)
        Me.lblDIF.TabIndex = 27
        Me.lblDIF.Text = "DIF ="
        Me.lblDIF.Visible = False
        '
        'txtDIF
        '
        Me.txtDIF.Location = New System.Drawing.Point(144, 74)
        Me.txtDIF.Name = "txtDIF"
        Me.txtDIF.Size = New System.Drawing.Size(52, 20)
        Me.txtDIF.TabIndex = 25
        Me.txtDIF.Tag = "DIF concrete strength"
        Me.txtDIF.Text = "1"
        Me.txtDIF.Visible = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Location = New System.Drawing.Point(202, 107)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(44, 13)
        Me.lbl3.TabIndex = 24
        Me.lbl3.Text = "mm/mm"
        Me.lbl3.Visible = False
        '
        'txteo
        '
        Me.txteo.Location = New System.Drawing.Point(144, 100)
        Me.txteo.Name = "txteo"
        Me.txteo.Size = New System.Drawing.Size(52, 20)
        Me.txteo.TabIndex = 23
        Me.txteo.Tag = "Peak strain"
        Me.txteo.Text = "0.002"
        Me.txteo.Visible = False
        '
        'lble85
        '
        Me.lble85.AutoSize = True
        Me.lble85.Location = New System.Drawing.Point(71, 129)
        Me.lble85.Name = "lble85"
        Me.lble85.Size = New System.Drawing.Size(67, 13)
        Me.lble85.TabIndex = 22
        Me.lble85.Text = "Strain, e85 ="
        Me.lble85.Visible = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Location = New System.Drawing.Point(202, 131)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(44, 13)
        Me.lbl4.TabIndex = 15
        Me.lbl4.Text = "mm/mm"
        Me.lbl4.Visible = False
        '
        'txte85
        '
        Me.txte85.Location = New System.Drawing.Point(144, 126)
        Me.txte85.Name = "txte85"
        Me.txte85.Size = New System.Drawing.Size(52, 20)
        Me.txte85.TabIndex = 14
        Me.txte85.Tag = "Crushing strain"
        Me.txte85.Text = "0.0035"
        Me.txte85.Visible = False
        '
        'lblConcreteDensity
        '
        Me.lblConcreteDensity.AutoSize = True
        Me.lblConcreteDensity.Location = New System.Drawing.Point(23, 29)
        Me.lblConcreteDensity.Name = "lblConcreteDensity"
        Me.lblConcreteDensity.Size = New System.Drawing.Size(112, 13)
        Me.lblConcreteDensity.TabIndex = 13
        Me.lblConcreteDensity.Text = "Concrete density, yc ="
        Me.lblConcreteDensity.Visible = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(202, 55)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(29, 13)
        Me.lbl2.TabIndex = 12
        Me.lbl2.Text = "MPa"
        Me.lbl2.Visible = False
        '
        'txtFc
        '
        Me.txtFc.Location = New System.Drawing.Point(144, 50)
        Me.txtFc.Name = "txtFc"
        Me.txtFc.Size = New System.Drawing.Size(52, 20)
        Me.txtFc.TabIndex = 11
        Me.txtFc.Tag = "Concrete strength"
        Me.txtFc.Text = "40"
        Me.txtFc.Visible = False
        '
        'lbleo
        '
        Me.lbleo.AutoSize = True
        Me.lbleo.Location = New System.Drawing.Point(77, 103)
        Me.lbleo.Name = "lbleo"
        Me.lbleo.Size = New System.Drawing.Size(61, 13)
        Me.lbleo.TabIndex = 10
        Me.lbleo.Text = "Strain, eo ="
        Me.lbleo.Visible = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(202, 29)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(38, 13)
        Me.lbl1.TabIndex = 9
        Me.lbl1.Text = "kg/m3"
        Me.lbl1.Visible = False
        '
        'txtConcreteDensity
        '
        Me.txtConcreteDensity.Location = New System.Drawing.Point(144, 24)
        Me.txtConcreteDensity.Name = "txtConcreteDensity"
        Me.txtConcreteDensity.Size = New System.Drawing.Size(52, 20)
        Me.txtConcreteDensity.TabIndex = 8
        Me.txtConcreteDensity.Tag = "Concrete density"
        Me.txtConcreteDensity.Text = "2400"
        Me.txtConcreteDensity.Visible = False
        '
        'lblFc
        '
        Me.lblFc.AutoSize = True
        Me.lblFc.Location = New System.Drawing.Point(4, 55)
        Me.lblFc.Name = "lblFc"
        Me.lblFc.Size = New System.Drawing.Size(134, 13)
        Me.lblFc.TabIndex = 0
        Me.lblFc.Text = "Compressive strength, f'c ="
        Me.lblFc.Visible = False
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"NSC - Hognestad", "HSC - Popovics", "Custom"})
        Me.cboType.Location = New System.Drawing.Point(52, 6)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(131, 21)
        Me.cboType.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Type:"
        '
        'frmUnconfinedConcreteSS
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(627, 399)
        Me.Controls.Add(Me.gphConcSS)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gpbSteelProperties)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUnconfinedConcreteSS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unconfined concrete stress-strain relationship"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gpbSteelProperties.ResumeLayout(False)
        Me.gpbSteelProperties.PerformLayout()
        CType(Me.grdCustomConcSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxDGV.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gphConcSS As ZedGraph.ZedGraphControl
    Friend WithEvents gpbSteelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents grdCustomConcSS As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents txteo As System.Windows.Forms.TextBox
    Friend WithEvents lble85 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents txte85 As System.Windows.Forms.TextBox
    Friend WithEvents lblConcreteDensity As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents txtFc As System.Windows.Forms.TextBox
    Friend WithEvents lbleo As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents txtConcreteDensity As System.Windows.Forms.TextBox
    Friend WithEvents lblFc As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDIF As System.Windows.Forms.Label
    Friend WithEvents txtDIF As System.Windows.Forms.TextBox
    Friend WithEvents ctxDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents txtFt As System.Windows.Forms.TextBox
    Friend WithEvents lblft As System.Windows.Forms.Label
    Friend WithEvents lblDIF_ft As System.Windows.Forms.Label
    Friend WithEvents txtDIF_ft As System.Windows.Forms.TextBox
    Friend WithEvents lblet As System.Windows.Forms.Label
    Friend WithEvents lblEc As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label

End Class
