<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlexuralReinforcement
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlexuralReinforcement))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.grdLongReinf = New System.Windows.Forms.DataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.grdFRP = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabpageReinforcingSteel = New System.Windows.Forms.TabPage
        Me.tabEBFRP = New System.Windows.Forms.TabPage
        Me.panelFlexReinf = New WindowsApplication1.DoubleBufferPanel
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdLongReinf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFRP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tabpageReinforcingSteel.SuspendLayout()
        Me.tabEBFRP.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(601, 390)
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
        'grdLongReinf
        '
        DataGridViewCellStyle1.NullValue = Nothing
        Me.grdLongReinf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdLongReinf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLongReinf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4})
        Me.grdLongReinf.Location = New System.Drawing.Point(6, 41)
        Me.grdLongReinf.MultiSelect = False
        Me.grdLongReinf.Name = "grdLongReinf"
        Me.grdLongReinf.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdLongReinf.RowHeadersWidth = 40
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.grdLongReinf.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdLongReinf.Size = New System.Drawing.Size(374, 299)
        Me.grdLongReinf.TabIndex = 5
        '
        'Column2
        '
        Me.Column2.HeaderText = "x (mm)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "y (mm)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Bar Area, Ab (mm²)"
        Me.Column4.Name = "Column4"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(123, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 29)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "Add circular pattern"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 29)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Add line pattern"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(240, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 29)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Clear all"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grdFRP
        '
        DataGridViewCellStyle3.NullValue = Nothing
        Me.grdFRP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdFRP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFRP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.grdFRP.Location = New System.Drawing.Point(6, 6)
        Me.grdFRP.MultiSelect = False
        Me.grdFRP.Name = "grdFRP"
        Me.grdFRP.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdFRP.RowHeadersWidth = 40
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.grdFRP.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdFRP.Size = New System.Drawing.Size(374, 334)
        Me.grdFRP.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Depth from centroid (mm)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "FRP Thickness (mm)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "FRP Width (mm)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabpageReinforcingSteel)
        Me.tabMain.Controls.Add(Me.tabEBFRP)
        Me.tabMain.Location = New System.Drawing.Point(12, 12)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(394, 372)
        Me.tabMain.TabIndex = 28
        '
        'tabpageReinforcingSteel
        '
        Me.tabpageReinforcingSteel.Controls.Add(Me.Button1)
        Me.tabpageReinforcingSteel.Controls.Add(Me.grdLongReinf)
        Me.tabpageReinforcingSteel.Controls.Add(Me.Button4)
        Me.tabpageReinforcingSteel.Controls.Add(Me.Button2)
        Me.tabpageReinforcingSteel.Location = New System.Drawing.Point(4, 22)
        Me.tabpageReinforcingSteel.Name = "tabpageReinforcingSteel"
        Me.tabpageReinforcingSteel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpageReinforcingSteel.Size = New System.Drawing.Size(386, 346)
        Me.tabpageReinforcingSteel.TabIndex = 0
        Me.tabpageReinforcingSteel.Text = "Reinforcing Steel"
        Me.tabpageReinforcingSteel.UseVisualStyleBackColor = True
        '
        'tabEBFRP
        '
        Me.tabEBFRP.Controls.Add(Me.grdFRP)
        Me.tabEBFRP.Location = New System.Drawing.Point(4, 22)
        Me.tabEBFRP.Name = "tabEBFRP"
        Me.tabEBFRP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEBFRP.Size = New System.Drawing.Size(386, 346)
        Me.tabEBFRP.TabIndex = 1
        Me.tabEBFRP.Text = "Externally Bonded FRP"
        Me.tabEBFRP.UseVisualStyleBackColor = True
        '
        'panelFlexReinf
        '
        Me.panelFlexReinf.Location = New System.Drawing.Point(412, 12)
        Me.panelFlexReinf.Name = "panelFlexReinf"
        Me.panelFlexReinf.Size = New System.Drawing.Size(335, 372)
        Me.panelFlexReinf.TabIndex = 27
        '
        'frmFlexuralReinforcement
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(759, 431)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.panelFlexReinf)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlexuralReinforcement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define flexural reinforcement"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grdLongReinf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFRP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tabpageReinforcingSteel.ResumeLayout(False)
        Me.tabEBFRP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grdLongReinf As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents panelFlexReinf As WindowsApplication1.DoubleBufferPanel
    Friend WithEvents grdFRP As System.Windows.Forms.DataGridView
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabpageReinforcingSteel As System.Windows.Forms.TabPage
    Friend WithEvents tabEBFRP As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
