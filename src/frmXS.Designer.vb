<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXS))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkCoreConfinement = New System.Windows.Forms.CheckBox
        Me.lblunit4 = New System.Windows.Forms.Label
        Me.lblunit3 = New System.Windows.Forms.Label
        Me.txt4 = New System.Windows.Forms.TextBox
        Me.txt3 = New System.Windows.Forms.TextBox
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lblunit2 = New System.Windows.Forms.Label
        Me.lblunit1 = New System.Windows.Forms.Label
        Me.txt2 = New System.Windows.Forms.TextBox
        Me.txt1 = New System.Windows.Forms.TextBox
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.cboSectionType = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(150, 210)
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCoreConfinement)
        Me.GroupBox2.Controls.Add(Me.lblunit4)
        Me.GroupBox2.Controls.Add(Me.lblunit3)
        Me.GroupBox2.Controls.Add(Me.txt4)
        Me.GroupBox2.Controls.Add(Me.txt3)
        Me.GroupBox2.Controls.Add(Me.lbl4)
        Me.GroupBox2.Controls.Add(Me.lbl3)
        Me.GroupBox2.Controls.Add(Me.lblunit2)
        Me.GroupBox2.Controls.Add(Me.lblunit1)
        Me.GroupBox2.Controls.Add(Me.txt2)
        Me.GroupBox2.Controls.Add(Me.txt1)
        Me.GroupBox2.Controls.Add(Me.lbl2)
        Me.GroupBox2.Controls.Add(Me.lbl1)
        Me.GroupBox2.Controls.Add(Me.cboSectionType)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 192)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cross-section"
        '
        'chkCoreConfinement
        '
        Me.chkCoreConfinement.AutoSize = True
        Me.chkCoreConfinement.Location = New System.Drawing.Point(18, 49)
        Me.chkCoreConfinement.Name = "chkCoreConfinement"
        Me.chkCoreConfinement.Size = New System.Drawing.Size(158, 17)
        Me.chkCoreConfinement.TabIndex = 60
        Me.chkCoreConfinement.Text = "Consider core confinement?"
        Me.chkCoreConfinement.UseVisualStyleBackColor = True
        '
        'lblunit4
        '
        Me.lblunit4.AutoSize = True
        Me.lblunit4.Location = New System.Drawing.Point(257, 159)
        Me.lblunit4.Name = "lblunit4"
        Me.lblunit4.Size = New System.Drawing.Size(23, 13)
        Me.lblunit4.TabIndex = 59
        Me.lblunit4.Text = "mm"
        Me.lblunit4.Visible = False
        '
        'lblunit3
        '
        Me.lblunit3.AutoSize = True
        Me.lblunit3.Location = New System.Drawing.Point(257, 133)
        Me.lblunit3.Name = "lblunit3"
        Me.lblunit3.Size = New System.Drawing.Size(23, 13)
        Me.lblunit3.TabIndex = 58
        Me.lblunit3.Text = "mm"
        Me.lblunit3.Visible = False
        '
        'txt4
        '
        Me.txt4.Location = New System.Drawing.Point(181, 156)
        Me.txt4.Name = "txt4"
        Me.txt4.Size = New System.Drawing.Size(70, 20)
        Me.txt4.TabIndex = 57
        Me.txt4.Visible = False
        '
        'txt3
        '
        Me.txt3.Location = New System.Drawing.Point(181, 130)
        Me.txt3.Name = "txt3"
        Me.txt3.Size = New System.Drawing.Size(70, 20)
        Me.txt3.TabIndex = 56
        Me.txt3.Visible = False
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(15, 156)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(159, 16)
        Me.lbl4.TabIndex = 55
        Me.lbl4.Text = "lbl4"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl4.Visible = False
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(15, 130)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(160, 16)
        Me.lbl3.TabIndex = 54
        Me.lbl3.Text = "lbl3"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl3.Visible = False
        '
        'lblunit2
        '
        Me.lblunit2.AutoSize = True
        Me.lblunit2.Location = New System.Drawing.Point(257, 107)
        Me.lblunit2.Name = "lblunit2"
        Me.lblunit2.Size = New System.Drawing.Size(23, 13)
        Me.lblunit2.TabIndex = 53
        Me.lblunit2.Text = "mm"
        Me.lblunit2.Visible = False
        '
        'lblunit1
        '
        Me.lblunit1.AutoSize = True
        Me.lblunit1.Location = New System.Drawing.Point(257, 81)
        Me.lblunit1.Name = "lblunit1"
        Me.lblunit1.Size = New System.Drawing.Size(23, 13)
        Me.lblunit1.TabIndex = 52
        Me.lblunit1.Text = "mm"
        Me.lblunit1.Visible = False
        '
        'txt2
        '
        Me.txt2.Location = New System.Drawing.Point(181, 104)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(70, 20)
        Me.txt2.TabIndex = 51
        Me.txt2.Visible = False
        '
        'txt1
        '
        Me.txt1.Location = New System.Drawing.Point(181, 78)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(70, 20)
        Me.txt1.TabIndex = 50
        Me.txt1.Visible = False
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(15, 104)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(159, 16)
        Me.lbl2.TabIndex = 49
        Me.lbl2.Text = "lbl2"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl2.Visible = False
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(15, 78)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(160, 16)
        Me.lbl1.TabIndex = 48
        Me.lbl1.Text = "lbl1"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl1.Visible = False
        '
        'cboSectionType
        '
        Me.cboSectionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSectionType.FormattingEnabled = True
        Me.cboSectionType.Items.AddRange(New Object() {"Circular", "Rectangular"})
        Me.cboSectionType.Location = New System.Drawing.Point(124, 22)
        Me.cboSectionType.Name = "cboSectionType"
        Me.cboSectionType.Size = New System.Drawing.Size(127, 21)
        Me.cboSectionType.TabIndex = 47
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 13)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Select Section Type"
        '
        'frmXS
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(308, 251)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmXS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define cross-section"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCoreConfinement As System.Windows.Forms.CheckBox
    Friend WithEvents lblunit4 As System.Windows.Forms.Label
    Friend WithEvents lblunit3 As System.Windows.Forms.Label
    Friend WithEvents txt4 As System.Windows.Forms.TextBox
    Friend WithEvents txt3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lblunit2 As System.Windows.Forms.Label
    Friend WithEvents lblunit1 As System.Windows.Forms.Label
    Friend WithEvents txt2 As System.Windows.Forms.TextBox
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents cboSectionType As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
End Class
