<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLineReinf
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
        Me.lbln = New System.Windows.Forms.Label()
        Me.txtn = New System.Windows.Forms.TextBox()
        Me.lblX1 = New System.Windows.Forms.Label()
        Me.txtX1 = New System.Windows.Forms.TextBox()
        Me.lblY1 = New System.Windows.Forms.Label()
        Me.txtY1 = New System.Windows.Forms.TextBox()
        Me.lblX2 = New System.Windows.Forms.Label()
        Me.txtX2 = New System.Windows.Forms.TextBox()
        Me.lblY2 = New System.Windows.Forms.Label()
        Me.txtY2 = New System.Windows.Forms.TextBox()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(126, 166)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 12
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
        'lbln
        '
        Me.lbln.Location = New System.Drawing.Point(12, 12)
        Me.lbln.Name = "lbln"
        Me.lbln.Size = New System.Drawing.Size(170, 20)
        Me.lbln.TabIndex = 0
        Me.lbln.Text = "Number of bars, n ="
        Me.lbln.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtn
        '
        Me.txtn.Location = New System.Drawing.Point(188, 12)
        Me.txtn.Name = "txtn"
        Me.txtn.Size = New System.Drawing.Size(80, 20)
        Me.txtn.TabIndex = 1
        Me.txtn.Tag = "Number of bars"
        Me.txtn.Text = "2"
        '
        'lblX1
        '
        Me.lblX1.Location = New System.Drawing.Point(12, 37)
        Me.lblX1.Name = "lblX1"
        Me.lblX1.Size = New System.Drawing.Size(170, 20)
        Me.lblX1.TabIndex = 2
        Me.lblX1.Text = "Start point, x1 (mm) ="
        Me.lblX1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtX1
        '
        Me.txtX1.Location = New System.Drawing.Point(188, 37)
        Me.txtX1.Name = "txtX1"
        Me.txtX1.Size = New System.Drawing.Size(80, 20)
        Me.txtX1.TabIndex = 3
        Me.txtX1.Tag = "Start point x1"
        Me.txtX1.Text = "0"
        '
        'lblY1
        '
        Me.lblY1.Location = New System.Drawing.Point(12, 62)
        Me.lblY1.Name = "lblY1"
        Me.lblY1.Size = New System.Drawing.Size(170, 20)
        Me.lblY1.TabIndex = 4
        Me.lblY1.Text = "Start point, y1 (mm) ="
        Me.lblY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtY1
        '
        Me.txtY1.Location = New System.Drawing.Point(188, 62)
        Me.txtY1.Name = "txtY1"
        Me.txtY1.Size = New System.Drawing.Size(80, 20)
        Me.txtY1.TabIndex = 5
        Me.txtY1.Tag = "Start point y1"
        Me.txtY1.Text = "0"
        '
        'lblX2
        '
        Me.lblX2.Location = New System.Drawing.Point(12, 87)
        Me.lblX2.Name = "lblX2"
        Me.lblX2.Size = New System.Drawing.Size(170, 20)
        Me.lblX2.TabIndex = 6
        Me.lblX2.Text = "End point, x2 (mm) ="
        Me.lblX2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtX2
        '
        Me.txtX2.Location = New System.Drawing.Point(188, 87)
        Me.txtX2.Name = "txtX2"
        Me.txtX2.Size = New System.Drawing.Size(80, 20)
        Me.txtX2.TabIndex = 7
        Me.txtX2.Tag = "End point x2"
        Me.txtX2.Text = "100"
        '
        'lblY2
        '
        Me.lblY2.Location = New System.Drawing.Point(12, 112)
        Me.lblY2.Name = "lblY2"
        Me.lblY2.Size = New System.Drawing.Size(170, 20)
        Me.lblY2.TabIndex = 8
        Me.lblY2.Text = "End point, y2 (mm) ="
        Me.lblY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtY2
        '
        Me.txtY2.Location = New System.Drawing.Point(188, 112)
        Me.txtY2.Name = "txtY2"
        Me.txtY2.Size = New System.Drawing.Size(80, 20)
        Me.txtY2.TabIndex = 9
        Me.txtY2.Tag = "End point y2"
        Me.txtY2.Text = "0"
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(12, 137)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(170, 20)
        Me.lblA.TabIndex = 10
        Me.lblA.Text = "Bar area, A (mm2) ="
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(188, 137)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(80, 20)
        Me.txtA.TabIndex = 11
        Me.txtA.Tag = "Bar area"
        Me.txtA.Text = "500"
        '
        'frmAddLineReinf
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 202)
        Me.Controls.Add(Me.lbln)
        Me.Controls.Add(Me.txtn)
        Me.Controls.Add(Me.lblX1)
        Me.Controls.Add(Me.txtX1)
        Me.Controls.Add(Me.lblY1)
        Me.Controls.Add(Me.txtY1)
        Me.Controls.Add(Me.lblX2)
        Me.Controls.Add(Me.txtX2)
        Me.Controls.Add(Me.lblY2)
        Me.Controls.Add(Me.txtY2)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.txtA)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLineReinf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add line reinforcement pattern"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lbln As System.Windows.Forms.Label
    Friend WithEvents txtn As System.Windows.Forms.TextBox
    Friend WithEvents lblX1 As System.Windows.Forms.Label
    Friend WithEvents txtX1 As System.Windows.Forms.TextBox
    Friend WithEvents lblY1 As System.Windows.Forms.Label
    Friend WithEvents txtY1 As System.Windows.Forms.TextBox
    Friend WithEvents lblX2 As System.Windows.Forms.Label
    Friend WithEvents txtX2 As System.Windows.Forms.TextBox
    Friend WithEvents lblY2 As System.Windows.Forms.Label
    Friend WithEvents txtY2 As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
End Class
