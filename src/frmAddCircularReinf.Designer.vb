<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddCircularReinf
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
        Me.lblDiameters = New System.Windows.Forms.Label()
        Me.lbln = New System.Windows.Forms.Label()
        Me.txtn = New System.Windows.Forms.TextBox()
        Me.lblTheta1 = New System.Windows.Forms.Label()
        Me.txtTheta1 = New System.Windows.Forms.TextBox()
        Me.lblTheta2 = New System.Windows.Forms.Label()
        Me.txtTheta2 = New System.Windows.Forms.TextBox()
        Me.lblr = New System.Windows.Forms.Label()
        Me.txtr = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(126, 161)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 10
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
        'lblDiameters
        '
        Me.lblDiameters.AutoSize = True
        Me.lblDiameters.Location = New System.Drawing.Point(12, 9)
        Me.lblDiameters.Name = "lblDiameters"
        Me.lblDiameters.Size = New System.Drawing.Size(250, 13)
        Me.lblDiameters.TabIndex = 11
        '
        'lbln
        '
        Me.lbln.Location = New System.Drawing.Point(12, 32)
        Me.lbln.Name = "lbln"
        Me.lbln.Size = New System.Drawing.Size(170, 20)
        Me.lbln.TabIndex = 0
        Me.lbln.Text = "Number of bars, n ="
        Me.lbln.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtn
        '
        Me.txtn.Location = New System.Drawing.Point(188, 32)
        Me.txtn.Name = "txtn"
        Me.txtn.Size = New System.Drawing.Size(80, 20)
        Me.txtn.TabIndex = 1
        Me.txtn.Tag = "Number of bars"
        Me.txtn.Text = "8"
        '
        'lblTheta1
        '
        Me.lblTheta1.Location = New System.Drawing.Point(12, 57)
        Me.lblTheta1.Name = "lblTheta1"
        Me.lblTheta1.Size = New System.Drawing.Size(170, 20)
        Me.lblTheta1.TabIndex = 2
        Me.lblTheta1.Text = "Start angle, theta1 (deg) ="
        Me.lblTheta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTheta1
        '
        Me.txtTheta1.Location = New System.Drawing.Point(188, 57)
        Me.txtTheta1.Name = "txtTheta1"
        Me.txtTheta1.Size = New System.Drawing.Size(80, 20)
        Me.txtTheta1.TabIndex = 3
        Me.txtTheta1.Tag = "Start angle"
        Me.txtTheta1.Text = "0"
        '
        'lblTheta2
        '
        Me.lblTheta2.Location = New System.Drawing.Point(12, 82)
        Me.lblTheta2.Name = "lblTheta2"
        Me.lblTheta2.Size = New System.Drawing.Size(170, 20)
        Me.lblTheta2.TabIndex = 4
        Me.lblTheta2.Text = "End angle, theta2 (deg) ="
        Me.lblTheta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTheta2
        '
        Me.txtTheta2.Location = New System.Drawing.Point(188, 82)
        Me.txtTheta2.Name = "txtTheta2"
        Me.txtTheta2.Size = New System.Drawing.Size(80, 20)
        Me.txtTheta2.TabIndex = 5
        Me.txtTheta2.Tag = "End angle"
        Me.txtTheta2.Text = "360"
        '
        'lblr
        '
        Me.lblr.Location = New System.Drawing.Point(12, 107)
        Me.lblr.Name = "lblr"
        Me.lblr.Size = New System.Drawing.Size(170, 20)
        Me.lblr.TabIndex = 6
        Me.lblr.Text = "Radius, r (mm) ="
        Me.lblr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtr
        '
        Me.txtr.Location = New System.Drawing.Point(188, 107)
        Me.txtr.Name = "txtr"
        Me.txtr.Size = New System.Drawing.Size(80, 20)
        Me.txtr.TabIndex = 7
        Me.txtr.Tag = "Radius"
        Me.txtr.Text = "100"
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(12, 132)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(170, 20)
        Me.lblA.TabIndex = 8
        Me.lblA.Text = "Bar area, A (mm2) ="
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(188, 132)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(80, 20)
        Me.txtA.TabIndex = 9
        Me.txtA.Tag = "Bar area"
        Me.txtA.Text = "500"
        '
        'frmAddCircularReinf
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 197)
        Me.Controls.Add(Me.lblDiameters)
        Me.Controls.Add(Me.lbln)
        Me.Controls.Add(Me.txtn)
        Me.Controls.Add(Me.lblTheta1)
        Me.Controls.Add(Me.txtTheta1)
        Me.Controls.Add(Me.lblTheta2)
        Me.Controls.Add(Me.txtTheta2)
        Me.Controls.Add(Me.lblr)
        Me.Controls.Add(Me.txtr)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.txtA)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddCircularReinf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add circular reinforcement pattern"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblDiameters As System.Windows.Forms.Label
    Friend WithEvents lbln As System.Windows.Forms.Label
    Friend WithEvents txtn As System.Windows.Forms.TextBox
    Friend WithEvents lblTheta1 As System.Windows.Forms.Label
    Friend WithEvents txtTheta1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTheta2 As System.Windows.Forms.Label
    Friend WithEvents txtTheta2 As System.Windows.Forms.TextBox
    Friend WithEvents lblr As System.Windows.Forms.Label
    Friend WithEvents txtr As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
End Class
