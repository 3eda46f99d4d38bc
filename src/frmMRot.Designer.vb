<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMRot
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tvwMain = New System.Windows.Forms.TreeView()
        Me.gphMPhi = New ZedGraph.ZedGraphControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPosEI = New System.Windows.Forms.Label()
        Me.gphPositiveHinge = New ZedGraph.ZedGraphControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNegEI = New System.Windows.Forms.Label()
        Me.gphNegativeHinge = New ZedGraph.ZedGraphControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblAxialLoad = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(531, 571)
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
        'tvwMain
        '
        Me.tvwMain.HideSelection = False
        Me.tvwMain.Location = New System.Drawing.Point(12, 12)
        Me.tvwMain.Name = "tvwMain"
        Me.tvwMain.Size = New System.Drawing.Size(190, 287)
        Me.tvwMain.TabIndex = 4
        '
        'gphMPhi
        '
        Me.gphMPhi.Location = New System.Drawing.Point(211, 40)
        Me.gphMPhi.Name = "gphMPhi"
        Me.gphMPhi.ScrollGrace = 0.0R
        Me.gphMPhi.ScrollMaxX = 0.0R
        Me.gphMPhi.ScrollMaxY = 0.0R
        Me.gphMPhi.ScrollMaxY2 = 0.0R
        Me.gphMPhi.ScrollMinX = 0.0R
        Me.gphMPhi.ScrollMinY = 0.0R
        Me.gphMPhi.ScrollMinY2 = 0.0R
        Me.gphMPhi.Size = New System.Drawing.Size(466, 259)
        Me.gphMPhi.TabIndex = 27
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblPosEI)
        Me.GroupBox2.Controls.Add(Me.gphPositiveHinge)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 305)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 262)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Positive Bending Hinge Properties"
        '
        'lblPosEI
        '
        Me.lblPosEI.AutoSize = True
        Me.lblPosEI.Location = New System.Drawing.Point(112, 22)
        Me.lblPosEI.Name = "lblPosEI"
        Me.lblPosEI.Size = New System.Drawing.Size(114, 13)
        Me.lblPosEI.TabIndex = 24
        Me.lblPosEI.Text = "{value for EI Pos here}"
        '
        'gphPositiveHinge
        '
        Me.gphPositiveHinge.Location = New System.Drawing.Point(9, 43)
        Me.gphPositiveHinge.Name = "gphPositiveHinge"
        Me.gphPositiveHinge.ScrollGrace = 0.0R
        Me.gphPositiveHinge.ScrollMaxX = 0.0R
        Me.gphPositiveHinge.ScrollMaxY = 0.0R
        Me.gphPositiveHinge.ScrollMaxY2 = 0.0R
        Me.gphPositiveHinge.ScrollMinX = 0.0R
        Me.gphPositiveHinge.ScrollMinY = 0.0R
        Me.gphPositiveHinge.ScrollMinY2 = 0.0R
        Me.gphPositiveHinge.Size = New System.Drawing.Size(304, 211)
        Me.gphPositiveHinge.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Flexural rigidity, EI:="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNegEI)
        Me.GroupBox1.Controls.Add(Me.gphNegativeHinge)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(348, 305)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 262)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Negative Bending Hinge Properties"
        '
        'lblNegEI
        '
        Me.lblNegEI.AutoSize = True
        Me.lblNegEI.Location = New System.Drawing.Point(112, 22)
        Me.lblNegEI.Name = "lblNegEI"
        Me.lblNegEI.Size = New System.Drawing.Size(116, 13)
        Me.lblNegEI.TabIndex = 25
        Me.lblNegEI.Text = "{value for EI Neg here}"
        '
        'gphNegativeHinge
        '
        Me.gphNegativeHinge.Location = New System.Drawing.Point(9, 43)
        Me.gphNegativeHinge.Name = "gphNegativeHinge"
        Me.gphNegativeHinge.ScrollGrace = 0.0R
        Me.gphNegativeHinge.ScrollMaxX = 0.0R
        Me.gphNegativeHinge.ScrollMaxY = 0.0R
        Me.gphNegativeHinge.ScrollMaxY2 = 0.0R
        Me.gphNegativeHinge.ScrollMinX = 0.0R
        Me.gphNegativeHinge.ScrollMinY = 0.0R
        Me.gphNegativeHinge.ScrollMinY2 = 0.0R
        Me.gphNegativeHinge.Size = New System.Drawing.Size(304, 211)
        Me.gphNegativeHinge.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Flexural rigidity, EI:="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(207, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 24)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Hinge Properties for P:="
        '
        'lblAxialLoad
        '
        Me.lblAxialLoad.AutoSize = True
        Me.lblAxialLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAxialLoad.Location = New System.Drawing.Point(438, 12)
        Me.lblAxialLoad.Name = "lblAxialLoad"
        Me.lblAxialLoad.Size = New System.Drawing.Size(123, 24)
        Me.lblAxialLoad.TabIndex = 31
        Me.lblAxialLoad.Text = "{value here}"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 570)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(470, 24)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "SHIFT+LEFT CLICK TO SELECT POINTS FOR EI"
        '
        'frmMRot
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(689, 612)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAxialLoad)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gphMPhi)
        Me.Controls.Add(Me.tvwMain)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMRot"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Step 2/3 - Generate nonlinear hinge properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tvwMain As System.Windows.Forms.TreeView
    Friend WithEvents gphMPhi As ZedGraph.ZedGraphControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gphPositiveHinge As ZedGraph.ZedGraphControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gphNegativeHinge As ZedGraph.ZedGraphControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAxialLoad As System.Windows.Forms.Label
    Friend WithEvents lblPosEI As System.Windows.Forms.Label
    Friend WithEvents lblNegEI As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
