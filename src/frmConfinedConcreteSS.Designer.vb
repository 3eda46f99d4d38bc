<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfinedConcreteSS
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
        Me.gphConcSS = New ZedGraph.ZedGraphControl()
        Me.gpbProperties = New System.Windows.Forms.GroupBox()
        Me.lblConcreteDensity = New System.Windows.Forms.Label()
        Me.txtConcreteDensity = New System.Windows.Forms.TextBox()
        Me.pnlModel = New System.Windows.Forms.Panel()
        Me.lblFco = New System.Windows.Forms.Label()
        Me.txtFco = New System.Windows.Forms.TextBox()
        Me.lblDIF = New System.Windows.Forms.Label()
        Me.txtDIF = New System.Windows.Forms.TextBox()
        Me.lbleo = New System.Windows.Forms.Label()
        Me.txteo = New System.Windows.Forms.TextBox()
        Me.lble85 = New System.Windows.Forms.Label()
        Me.txte85 = New System.Windows.Forms.TextBox()
        Me.lblFt = New System.Windows.Forms.Label()
        Me.txtFt = New System.Windows.Forms.TextBox()
        Me.lblDIF_ft = New System.Windows.Forms.Label()
        Me.txtDIF_ft = New System.Windows.Forms.TextBox()
        Me.lblfle = New System.Windows.Forms.Label()
        Me.txtfle = New System.Windows.Forms.TextBox()
        Me.lblk1 = New System.Windows.Forms.Label()
        Me.txtk1 = New System.Windows.Forms.TextBox()
        Me.lblp = New System.Windows.Forms.Label()
        Me.txtp = New System.Windows.Forms.TextBox()
        Me.lblk2 = New System.Windows.Forms.Label()
        Me.txtk2 = New System.Windows.Forms.TextBox()
        Me.lblfyt = New System.Windows.Forms.Label()
        Me.txtfyt = New System.Windows.Forms.TextBox()
        Me.grdCustomConcSS = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gpbProperties.SuspendLayout()
        Me.pnlModel.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(482, 372)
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
        Me.gphConcSS.Location = New System.Drawing.Point(290, 37)
        Me.gphConcSS.Name = "gphConcSS"
        Me.gphConcSS.ScrollGrace = 0.0R
        Me.gphConcSS.ScrollMaxX = 0.0R
        Me.gphConcSS.ScrollMaxY = 0.0R
        Me.gphConcSS.ScrollMaxY2 = 0.0R
        Me.gphConcSS.ScrollMinX = 0.0R
        Me.gphConcSS.ScrollMinY = 0.0R
        Me.gphConcSS.ScrollMinY2 = 0.0R
        Me.gphConcSS.Size = New System.Drawing.Size(338, 326)
        Me.gphConcSS.TabIndex = 3
        '
        'gpbProperties
        '
        Me.gpbProperties.Controls.Add(Me.lblConcreteDensity)
        Me.gpbProperties.Controls.Add(Me.txtConcreteDensity)
        Me.gpbProperties.Controls.Add(Me.pnlModel)
        Me.gpbProperties.Controls.Add(Me.grdCustomConcSS)
        Me.gpbProperties.Location = New System.Drawing.Point(12, 33)
        Me.gpbProperties.Name = "gpbProperties"
        Me.gpbProperties.Size = New System.Drawing.Size(270, 330)
        Me.gpbProperties.TabIndex = 2
        Me.gpbProperties.TabStop = False
        Me.gpbProperties.Text = "Properties"
        '
        'lblConcreteDensity
        '
        Me.lblConcreteDensity.Location = New System.Drawing.Point(4, 19)
        Me.lblConcreteDensity.Name = "lblConcreteDensity"
        Me.lblConcreteDensity.Size = New System.Drawing.Size(190, 20)
        Me.lblConcreteDensity.TabIndex = 0
        Me.lblConcreteDensity.Text = "Concrete density, yc (kg/m3) ="
        Me.lblConcreteDensity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtConcreteDensity
        '
        Me.txtConcreteDensity.Location = New System.Drawing.Point(200, 19)
        Me.txtConcreteDensity.Name = "txtConcreteDensity"
        Me.txtConcreteDensity.Size = New System.Drawing.Size(60, 20)
        Me.txtConcreteDensity.TabIndex = 1
        Me.txtConcreteDensity.Tag = "Concrete density"
        Me.txtConcreteDensity.Text = "2400"
        '
        'pnlModel
        '
        Me.pnlModel.Controls.Add(Me.lblFco)
        Me.pnlModel.Controls.Add(Me.txtFco)
        Me.pnlModel.Controls.Add(Me.lblDIF)
        Me.pnlModel.Controls.Add(Me.txtDIF)
        Me.pnlModel.Controls.Add(Me.lbleo)
        Me.pnlModel.Controls.Add(Me.txteo)
        Me.pnlModel.Controls.Add(Me.lble85)
        Me.pnlModel.Controls.Add(Me.txte85)
        Me.pnlModel.Controls.Add(Me.lblFt)
        Me.pnlModel.Controls.Add(Me.txtFt)
        Me.pnlModel.Controls.Add(Me.lblDIF_ft)
        Me.pnlModel.Controls.Add(Me.txtDIF_ft)
        Me.pnlModel.Controls.Add(Me.lblfle)
        Me.pnlModel.Controls.Add(Me.txtfle)
        Me.pnlModel.Controls.Add(Me.lblk1)
        Me.pnlModel.Controls.Add(Me.txtk1)
        Me.pnlModel.Controls.Add(Me.lblp)
        Me.pnlModel.Controls.Add(Me.txtp)
        Me.pnlModel.Controls.Add(Me.lblk2)
        Me.pnlModel.Controls.Add(Me.txtk2)
        Me.pnlModel.Controls.Add(Me.lblfyt)
        Me.pnlModel.Controls.Add(Me.txtfyt)
        Me.pnlModel.Location = New System.Drawing.Point(0, 44)
        Me.pnlModel.Name = "pnlModel"
        Me.pnlModel.Size = New System.Drawing.Size(268, 280)
        Me.pnlModel.TabIndex = 2
        '
        'lblFco
        '
        Me.lblFco.Location = New System.Drawing.Point(4, 0)
        Me.lblFco.Name = "lblFco"
        Me.lblFco.Size = New System.Drawing.Size(190, 20)
        Me.lblFco.TabIndex = 0
        Me.lblFco.Text = "Unconfined strength, f'co (MPa) ="
        Me.lblFco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFco
        '
        Me.txtFco.Location = New System.Drawing.Point(200, 0)
        Me.txtFco.Name = "txtFco"
        Me.txtFco.Size = New System.Drawing.Size(60, 20)
        Me.txtFco.TabIndex = 1
        Me.txtFco.Tag = "Unconfined concrete strength"
        Me.txtFco.Text = "40"
        '
        'lblDIF
        '
        Me.lblDIF.Location = New System.Drawing.Point(4, 25)
        Me.lblDIF.Name = "lblDIF"
        Me.lblDIF.Size = New System.Drawing.Size(190, 20)
        Me.lblDIF.TabIndex = 2
        Me.lblDIF.Text = "DIF ="
        Me.lblDIF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDIF
        '
        Me.txtDIF.Location = New System.Drawing.Point(200, 25)
        Me.txtDIF.Name = "txtDIF"
        Me.txtDIF.Size = New System.Drawing.Size(60, 20)
        Me.txtDIF.TabIndex = 3
        Me.txtDIF.Tag = "DIF concrete strength"
        Me.txtDIF.Text = "1"
        '
        'lbleo
        '
        Me.lbleo.Location = New System.Drawing.Point(4, 50)
        Me.lbleo.Name = "lbleo"
        Me.lbleo.Size = New System.Drawing.Size(190, 20)
        Me.lbleo.TabIndex = 4
        Me.lbleo.Text = "Unconfined peak strain, eo ="
        Me.lbleo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txteo
        '
        Me.txteo.Location = New System.Drawing.Point(200, 50)
        Me.txteo.Name = "txteo"
        Me.txteo.Size = New System.Drawing.Size(60, 20)
        Me.txteo.TabIndex = 5
        Me.txteo.Tag = "Peak strain"
        Me.txteo.Text = "0.002"
        '
        'lble85
        '
        Me.lble85.Location = New System.Drawing.Point(4, 75)
        Me.lble85.Name = "lble85"
        Me.lble85.Size = New System.Drawing.Size(190, 20)
        Me.lble85.TabIndex = 6
        Me.lble85.Text = "Unconfined strain at 0.85f'co, e85 ="
        Me.lble85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txte85
        '
        Me.txte85.Location = New System.Drawing.Point(200, 75)
        Me.txte85.Name = "txte85"
        Me.txte85.Size = New System.Drawing.Size(60, 20)
        Me.txte85.TabIndex = 7
        Me.txte85.Tag = "Strain at 0.85f'co"
        Me.txte85.Text = "0.0038"
        '
        'lblFt
        '
        Me.lblFt.Location = New System.Drawing.Point(4, 100)
        Me.lblFt.Name = "lblFt"
        Me.lblFt.Size = New System.Drawing.Size(190, 20)
        Me.lblFt.TabIndex = 8
        Me.lblFt.Text = "Tensile strength, f't (MPa) ="
        Me.lblFt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFt
        '
        Me.txtFt.Location = New System.Drawing.Point(200, 100)
        Me.txtFt.Name = "txtFt"
        Me.txtFt.Size = New System.Drawing.Size(60, 20)
        Me.txtFt.TabIndex = 9
        Me.txtFt.Tag = "Tension strength"
        Me.txtFt.Text = "3.8"
        '
        'lblDIF_ft
        '
        Me.lblDIF_ft.Location = New System.Drawing.Point(4, 125)
        Me.lblDIF_ft.Name = "lblDIF_ft"
        Me.lblDIF_ft.Size = New System.Drawing.Size(190, 20)
        Me.lblDIF_ft.TabIndex = 10
        Me.lblDIF_ft.Text = "DIF ="
        Me.lblDIF_ft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDIF_ft
        '
        Me.txtDIF_ft.Location = New System.Drawing.Point(200, 125)
        Me.txtDIF_ft.Name = "txtDIF_ft"
        Me.txtDIF_ft.Size = New System.Drawing.Size(60, 20)
        Me.txtDIF_ft.TabIndex = 11
        Me.txtDIF_ft.Tag = "DIF tension strength"
        Me.txtDIF_ft.Text = "1"
        '
        'lblfle
        '
        Me.lblfle.Location = New System.Drawing.Point(4, 150)
        Me.lblfle.Name = "lblfle"
        Me.lblfle.Size = New System.Drawing.Size(190, 20)
        Me.lblfle.TabIndex = 12
        Me.lblfle.Text = "Lateral pressure, fle (MPa) ="
        Me.lblfle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfle
        '
        Me.txtfle.Location = New System.Drawing.Point(200, 150)
        Me.txtfle.Name = "txtfle"
        Me.txtfle.Size = New System.Drawing.Size(60, 20)
        Me.txtfle.TabIndex = 13
        Me.txtfle.Tag = "Equivalent lateral pressure"
        Me.txtfle.Text = "2"
        '
        'lblk1
        '
        Me.lblk1.Location = New System.Drawing.Point(4, 175)
        Me.lblk1.Name = "lblk1"
        Me.lblk1.Size = New System.Drawing.Size(190, 20)
        Me.lblk1.TabIndex = 14
        Me.lblk1.Text = "Coefficient, k1 ="
        Me.lblk1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtk1
        '
        Me.txtk1.Location = New System.Drawing.Point(200, 175)
        Me.txtk1.Name = "txtk1"
        Me.txtk1.Size = New System.Drawing.Size(60, 20)
        Me.txtk1.TabIndex = 15
        Me.txtk1.Tag = "k1"
        Me.txtk1.Text = "5.96"
        '
        'lblp
        '
        Me.lblp.Location = New System.Drawing.Point(4, 200)
        Me.lblp.Name = "lblp"
        Me.lblp.Size = New System.Drawing.Size(190, 20)
        Me.lblp.TabIndex = 16
        Me.lblp.Text = "Transverse steel ratio, p ="
        Me.lblp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtp
        '
        Me.txtp.Location = New System.Drawing.Point(200, 200)
        Me.txtp.Name = "txtp"
        Me.txtp.Size = New System.Drawing.Size(60, 20)
        Me.txtp.TabIndex = 17
        Me.txtp.Tag = "Transverse reinforcement ratio"
        Me.txtp.Text = "0.02"
        '
        'lblk2
        '
        Me.lblk2.Location = New System.Drawing.Point(4, 225)
        Me.lblk2.Name = "lblk2"
        Me.lblk2.Size = New System.Drawing.Size(190, 20)
        Me.lblk2.TabIndex = 18
        Me.lblk2.Text = "Effectiveness, k2 ="
        Me.lblk2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblk2.Visible = False
        '
        'txtk2
        '
        Me.txtk2.Location = New System.Drawing.Point(200, 225)
        Me.txtk2.Name = "txtk2"
        Me.txtk2.Size = New System.Drawing.Size(60, 20)
        Me.txtk2.TabIndex = 19
        Me.txtk2.Tag = "k2"
        Me.txtk2.Text = "1"
        Me.txtk2.Visible = False
        '
        'lblfyt
        '
        Me.lblfyt.Location = New System.Drawing.Point(4, 250)
        Me.lblfyt.Name = "lblfyt"
        Me.lblfyt.Size = New System.Drawing.Size(190, 20)
        Me.lblfyt.TabIndex = 20
        Me.lblfyt.Text = "Tie yield strength, fyt (MPa) ="
        Me.lblfyt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfyt.Visible = False
        '
        'txtfyt
        '
        Me.txtfyt.Location = New System.Drawing.Point(200, 250)
        Me.txtfyt.Name = "txtfyt"
        Me.txtfyt.Size = New System.Drawing.Size(60, 20)
        Me.txtfyt.TabIndex = 21
        Me.txtfyt.Tag = "Tie yield strength"
        Me.txtfyt.Text = "400"
        Me.txtfyt.Visible = False
        '
        'grdCustomConcSS
        '
        Me.grdCustomConcSS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomConcSS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.grdCustomConcSS.ContextMenuStrip = Me.ctxDGV
        Me.grdCustomConcSS.Location = New System.Drawing.Point(6, 48)
        Me.grdCustomConcSS.Name = "grdCustomConcSS"
        Me.grdCustomConcSS.Size = New System.Drawing.Size(258, 270)
        Me.grdCustomConcSS.TabIndex = 3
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
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"NSC - Saatcioglu", "HSC - Saatcioglu", "Custom"})
        Me.cboType.Location = New System.Drawing.Point(52, 6)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(150, 21)
        Me.cboType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Type:"
        '
        'frmConfinedConcreteSS
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(640, 410)
        Me.Controls.Add(Me.gphConcSS)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gpbProperties)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfinedConcreteSS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confined concrete stress-strain relationship"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gpbProperties.ResumeLayout(False)
        Me.gpbProperties.PerformLayout()
        Me.pnlModel.ResumeLayout(False)
        Me.pnlModel.PerformLayout()
        CType(Me.grdCustomConcSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxDGV.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gphConcSS As ZedGraph.ZedGraphControl
    Friend WithEvents gpbProperties As System.Windows.Forms.GroupBox
    Friend WithEvents lblConcreteDensity As System.Windows.Forms.Label
    Friend WithEvents txtConcreteDensity As System.Windows.Forms.TextBox
    Friend WithEvents pnlModel As System.Windows.Forms.Panel
    Friend WithEvents lblFco As System.Windows.Forms.Label
    Friend WithEvents txtFco As System.Windows.Forms.TextBox
    Friend WithEvents lblDIF As System.Windows.Forms.Label
    Friend WithEvents txtDIF As System.Windows.Forms.TextBox
    Friend WithEvents lbleo As System.Windows.Forms.Label
    Friend WithEvents txteo As System.Windows.Forms.TextBox
    Friend WithEvents lble85 As System.Windows.Forms.Label
    Friend WithEvents txte85 As System.Windows.Forms.TextBox
    Friend WithEvents lblFt As System.Windows.Forms.Label
    Friend WithEvents txtFt As System.Windows.Forms.TextBox
    Friend WithEvents lblDIF_ft As System.Windows.Forms.Label
    Friend WithEvents txtDIF_ft As System.Windows.Forms.TextBox
    Friend WithEvents lblfle As System.Windows.Forms.Label
    Friend WithEvents txtfle As System.Windows.Forms.TextBox
    Friend WithEvents lblk1 As System.Windows.Forms.Label
    Friend WithEvents txtk1 As System.Windows.Forms.TextBox
    Friend WithEvents lblp As System.Windows.Forms.Label
    Friend WithEvents txtp As System.Windows.Forms.TextBox
    Friend WithEvents lblk2 As System.Windows.Forms.Label
    Friend WithEvents txtk2 As System.Windows.Forms.TextBox
    Friend WithEvents lblfyt As System.Windows.Forms.Label
    Friend WithEvents txtfyt As System.Windows.Forms.TextBox
    Friend WithEvents grdCustomConcSS As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctxDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
