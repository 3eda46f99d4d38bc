<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutomatedEI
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gphMPhi = New ZedGraph.ZedGraphControl()
        Me.tvwMain = New System.Windows.Forms.TreeView()
        Me.lblAxialLoad = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNumPts = New System.Windows.Forms.TextBox()
        Me.txtm = New System.Windows.Forms.TextBox()
        Me.txtb = New System.Windows.Forms.TextBox()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ZedGraphControl1 = New ZedGraph.ZedGraphControl()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(207, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Hinge Properties for P:="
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
        Me.gphMPhi.Size = New System.Drawing.Size(385, 259)
        Me.gphMPhi.TabIndex = 32
        '
        'tvwMain
        '
        Me.tvwMain.HideSelection = False
        Me.tvwMain.Location = New System.Drawing.Point(12, 12)
        Me.tvwMain.Name = "tvwMain"
        Me.tvwMain.Size = New System.Drawing.Size(190, 287)
        Me.tvwMain.TabIndex = 31
        '
        'lblAxialLoad
        '
        Me.lblAxialLoad.AutoSize = True
        Me.lblAxialLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAxialLoad.Location = New System.Drawing.Point(447, 13)
        Me.lblAxialLoad.Name = "lblAxialLoad"
        Me.lblAxialLoad.Size = New System.Drawing.Size(123, 24)
        Me.lblAxialLoad.TabIndex = 34
        Me.lblAxialLoad.Text = "{value here}"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(612, 371)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 26)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "Fit based on least squares"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 333)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "m:="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 356)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "b:="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(31, 447)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 24)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "y = m * x + b"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 379)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Error:="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 309)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Num pts:="
        '
        'txtNumPts
        '
        Me.txtNumPts.Location = New System.Drawing.Point(93, 306)
        Me.txtNumPts.Name = "txtNumPts"
        Me.txtNumPts.Size = New System.Drawing.Size(53, 20)
        Me.txtNumPts.TabIndex = 41
        '
        'txtm
        '
        Me.txtm.Location = New System.Drawing.Point(93, 333)
        Me.txtm.Name = "txtm"
        Me.txtm.Size = New System.Drawing.Size(109, 20)
        Me.txtm.TabIndex = 42
        '
        'txtb
        '
        Me.txtb.Location = New System.Drawing.Point(94, 359)
        Me.txtb.Name = "txtb"
        Me.txtb.Size = New System.Drawing.Size(108, 20)
        Me.txtb.TabIndex = 43
        '
        'txtError
        '
        Me.txtError.Location = New System.Drawing.Point(93, 385)
        Me.txtError.Name = "txtError"
        Me.txtError.Size = New System.Drawing.Size(109, 20)
        Me.txtError.TabIndex = 44
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(612, 27)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(697, 312)
        Me.ListView1.TabIndex = 45
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "i"
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "r2"
        Me.ColumnHeader2.Width = 102
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Error"
        Me.ColumnHeader3.Width = 92
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Error/n"
        Me.ColumnHeader4.Width = 99
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "m/EI"
        Me.ColumnHeader11.Width = 130
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "b"
        Me.ColumnHeader12.Width = 135
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(612, 411)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(149, 26)
        Me.Button2.TabIndex = 46
        Me.Button2.Text = "Fit based on picking points"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(911, 371)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 36)
        Me.Button3.TabIndex = 47
        Me.Button3.Text = "Copy"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(1028, 371)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(281, 288)
        Me.ListView2.TabIndex = 48
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "phi"
        Me.ColumnHeader6.Width = 75
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "M"
        Me.ColumnHeader7.Width = 82
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "EI"
        Me.ColumnHeader8.Width = 102
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "m"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "b"
        '
        'ZedGraphControl1
        '
        Me.ZedGraphControl1.Location = New System.Drawing.Point(211, 305)
        Me.ZedGraphControl1.Name = "ZedGraphControl1"
        Me.ZedGraphControl1.ScrollGrace = 0.0R
        Me.ZedGraphControl1.ScrollMaxX = 0.0R
        Me.ZedGraphControl1.ScrollMaxY = 0.0R
        Me.ZedGraphControl1.ScrollMaxY2 = 0.0R
        Me.ZedGraphControl1.ScrollMinX = 0.0R
        Me.ZedGraphControl1.ScrollMinY = 0.0R
        Me.ZedGraphControl1.ScrollMinY2 = 0.0R
        Me.ZedGraphControl1.Size = New System.Drawing.Size(385, 259)
        Me.ZedGraphControl1.TabIndex = 49
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(612, 450)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(148, 31)
        Me.Button4.TabIndex = 50
        Me.Button4.Text = "r2"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmAutomatedEI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1321, 658)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ZedGraphControl1)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.txtError)
        Me.Controls.Add(Me.txtb)
        Me.Controls.Add(Me.txtm)
        Me.Controls.Add(Me.txtNumPts)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblAxialLoad)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gphMPhi)
        Me.Controls.Add(Me.tvwMain)
        Me.Name = "frmAutomatedEI"
        Me.Text = "frmAutomatedEI"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gphMPhi As ZedGraph.ZedGraphControl
    Friend WithEvents tvwMain As System.Windows.Forms.TreeView
    Friend WithEvents lblAxialLoad As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNumPts As System.Windows.Forms.TextBox
    Friend WithEvents txtm As System.Windows.Forms.TextBox
    Friend WithEvents txtb As System.Windows.Forms.TextBox
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ZedGraphControl1 As ZedGraph.ZedGraphControl
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
