<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFRPSS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFRPSS))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.gphFRPSS = New ZedGraph.ZedGraphControl()
        Me.gpbFRPProperties = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDIF_Ffrpu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDIF_Ef = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txtDebondingStrain = New System.Windows.Forms.TextBox()
        Me.lblConcreteDensity = New System.Windows.Forms.Label()
        Me.lbleo = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.txtRuptureStress = New System.Windows.Forms.TextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtElasticModulus = New System.Windows.Forms.TextBox()
        Me.lblFc = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gpbFRPProperties.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(469, 301)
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
        'gphFRPSS
        '
        Me.gphFRPSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gphFRPSS.Location = New System.Drawing.Point(284, 13)
        Me.gphFRPSS.Margin = New System.Windows.Forms.Padding(4)
        Me.gphFRPSS.Name = "gphFRPSS"
        Me.gphFRPSS.ScrollGrace = 0.0R
        Me.gphFRPSS.ScrollMaxX = 0.0R
        Me.gphFRPSS.ScrollMaxY = 0.0R
        Me.gphFRPSS.ScrollMaxY2 = 0.0R
        Me.gphFRPSS.ScrollMinX = 0.0R
        Me.gphFRPSS.ScrollMinY = 0.0R
        Me.gphFRPSS.ScrollMinY2 = 0.0R
        Me.gphFRPSS.Size = New System.Drawing.Size(325, 278)
        Me.gphFRPSS.TabIndex = 10
        '
        'gpbFRPProperties
        '
        Me.gpbFRPProperties.Controls.Add(Me.Label2)
        Me.gpbFRPProperties.Controls.Add(Me.txtDIF_Ffrpu)
        Me.gpbFRPProperties.Controls.Add(Me.Label1)
        Me.gpbFRPProperties.Controls.Add(Me.txtDIF_Ef)
        Me.gpbFRPProperties.Controls.Add(Me.lbl3)
        Me.gpbFRPProperties.Controls.Add(Me.txtDebondingStrain)
        Me.gpbFRPProperties.Controls.Add(Me.lblConcreteDensity)
        Me.gpbFRPProperties.Controls.Add(Me.lbleo)
        Me.gpbFRPProperties.Controls.Add(Me.lbl2)
        Me.gpbFRPProperties.Controls.Add(Me.txtRuptureStress)
        Me.gpbFRPProperties.Controls.Add(Me.lbl1)
        Me.gpbFRPProperties.Controls.Add(Me.txtElasticModulus)
        Me.gpbFRPProperties.Controls.Add(Me.lblFc)
        Me.gpbFRPProperties.Location = New System.Drawing.Point(12, 12)
        Me.gpbFRPProperties.Name = "gpbFRPProperties"
        Me.gpbFRPProperties.Size = New System.Drawing.Size(265, 278)
        Me.gpbFRPProperties.TabIndex = 9
        Me.gpbFRPProperties.TabStop = False
        Me.gpbFRPProperties.Text = "FRP Material Properties"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "DIF for ffrpu = "
        '
        'txtDIF_Ffrpu
        '
        Me.txtDIF_Ffrpu.Location = New System.Drawing.Point(144, 117)
        Me.txtDIF_Ffrpu.Name = "txtDIF_Ffrpu"
        Me.txtDIF_Ffrpu.Size = New System.Drawing.Size(52, 20)
        Me.txtDIF_Ffrpu.TabIndex = 28
        Me.txtDIF_Ffrpu.Tag = "DIF rupture stress"
        Me.txtDIF_Ffrpu.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "DIF for Efrp = "
        '
        'txtDIF_Ef
        '
        Me.txtDIF_Ef.Location = New System.Drawing.Point(144, 48)
        Me.txtDIF_Ef.Name = "txtDIF_Ef"
        Me.txtDIF_Ef.Size = New System.Drawing.Size(52, 20)
        Me.txtDIF_Ef.TabIndex = 25
        Me.txtDIF_Ef.Tag = "DIF Modulus"
        Me.txtDIF_Ef.Text = "1"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Location = New System.Drawing.Point(202, 165)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(44, 13)
        Me.lbl3.TabIndex = 24
        Me.lbl3.Text = "mm/mm"
        '
        'txtDebondingStrain
        '
        Me.txtDebondingStrain.Location = New System.Drawing.Point(144, 158)
        Me.txtDebondingStrain.Name = "txtDebondingStrain"
        Me.txtDebondingStrain.Size = New System.Drawing.Size(52, 20)
        Me.txtDebondingStrain.TabIndex = 23
        Me.txtDebondingStrain.Tag = "Debonding strain"
        Me.txtDebondingStrain.Text = "0.01"
        '
        'lblConcreteDensity
        '
        Me.lblConcreteDensity.AutoSize = True
        Me.lblConcreteDensity.Location = New System.Drawing.Point(21, 29)
        Me.lblConcreteDensity.Name = "lblConcreteDensity"
        Me.lblConcreteDensity.Size = New System.Drawing.Size(117, 13)
        Me.lblConcreteDensity.TabIndex = 13
        Me.lblConcreteDensity.Text = "Elasitc modulus, Efrp = "
        '
        'lbleo
        '
        Me.lbleo.AutoSize = True
        Me.lbleo.Location = New System.Drawing.Point(18, 161)
        Me.lbleo.Name = "lbleo"
        Me.lbleo.Size = New System.Drawing.Size(120, 13)
        Me.lbleo.TabIndex = 10
        Me.lbleo.Text = "Debonding strain, edb ="
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(202, 96)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(29, 13)
        Me.lbl2.TabIndex = 12
        Me.lbl2.Text = "MPa"
        '
        'txtRuptureStress
        '
        Me.txtRuptureStress.Location = New System.Drawing.Point(144, 91)
        Me.txtRuptureStress.Name = "txtRuptureStress"
        Me.txtRuptureStress.Size = New System.Drawing.Size(52, 20)
        Me.txtRuptureStress.TabIndex = 11
        Me.txtRuptureStress.Tag = "Rupture stress"
        Me.txtRuptureStress.Text = "876"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(202, 29)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(28, 13)
        Me.lbl1.TabIndex = 9
        Me.lbl1.Text = "GPa"
        '
        'txtElasticModulus
        '
        Me.txtElasticModulus.Location = New System.Drawing.Point(144, 24)
        Me.txtElasticModulus.Name = "txtElasticModulus"
        Me.txtElasticModulus.Size = New System.Drawing.Size(52, 20)
        Me.txtElasticModulus.TabIndex = 8
        Me.txtElasticModulus.Tag = "Elastic modulus"
        Me.txtElasticModulus.Text = "72.4"
        '
        'lblFc
        '
        Me.lblFc.AutoSize = True
        Me.lblFc.Location = New System.Drawing.Point(27, 96)
        Me.lblFc.Name = "lblFc"
        Me.lblFc.Size = New System.Drawing.Size(111, 13)
        Me.lblFc.TabIndex = 0
        Me.lblFc.Text = "Rupture stress, ffrpu ="
        '
        'frmFRPSS
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(627, 342)
        Me.Controls.Add(Me.gphFRPSS)
        Me.Controls.Add(Me.gpbFRPProperties)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFRPSS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Externally bonded FRP stress-strain model"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gpbFRPProperties.ResumeLayout(False)
        Me.gpbFRPProperties.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gphFRPSS As ZedGraph.ZedGraphControl
    Friend WithEvents gpbFRPProperties As System.Windows.Forms.GroupBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents txtDebondingStrain As System.Windows.Forms.TextBox
    Friend WithEvents lblConcreteDensity As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents txtRuptureStress As System.Windows.Forms.TextBox
    Friend WithEvents lbleo As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents txtElasticModulus As System.Windows.Forms.TextBox
    Friend WithEvents lblFc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDIF_Ffrpu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDIF_Ef As System.Windows.Forms.TextBox
End Class
