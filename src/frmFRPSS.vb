' Edits FRP material properties in a dialog and draws their stress-strain curve with ZedGraph. The
' constructor copies a clsFRPProperties object into the text boxes and plots the curve. Leaving
' any of the five input boxes replots it from the current text. On Load, every input control is
' wired to set is_Dirty. Because that happens after the constructor fills the boxes, the initial
' values do not count as edits.
Imports ZedGraph
Public Class frmFRPSS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by SetIsDirty on any edit after Load and never reset within this form, so it can be read
    ''' after the dialog closes.
    ''' </summary>
    Public is_Dirty As Boolean = False

    Protected Overrides Sub OnHelpButtonClicked(e As System.ComponentModel.CancelEventArgs)
        Help.ShowHelp(Me, Application.StartupPath & "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "32")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Submit
        If CheckValues() Then

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Cancel
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Recurses depth-first, so controls nested in group boxes or panels are also wired. Grids
    ''' report edits through CellValueChanged instead of TextChanged.
    ''' </summary>
    Private Sub AddDirtyEvent(ByVal ctrl As Control)
        For Each ctrlChild As Control In ctrl.Controls    'Search recursively for textboxes and add an event handler
            If TypeOf ctrlChild Is TextBox Then
                Dim control As TextBox = CType(ctrlChild, TextBox)
                AddHandler control.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf ctrlChild Is ComboBox Then
                Dim control As ComboBox = CType(ctrlChild, ComboBox)
                AddHandler control.TextChanged, AddressOf SetIsDirty
            End If
            'For the datagridview, use the CellValueChanged event
            If TypeOf ctrlChild Is DataGridView Then
                Dim control As DataGridView = CType(ctrlChild, DataGridView)
                AddHandler control.CellValueChanged, AddressOf SetIsDirty
            End If
            If ctrlChild.Controls.Count > 0 Then
                AddDirtyEvent(ctrlChild)
            End If
        Next
    End Sub
    Private Sub SetIsDirty(ByVal sender As Object, ByVal e As EventArgs)
        is_Dirty = True
    End Sub
    ''' <summary>
    ''' Only text boxes directly inside gpbFRPProperties are checked. Val turns non-numeric text
    ''' into 0, so blank or malformed entries fail along with zero and negative ones. Each failure
    ''' adds its box's Tag to a single message.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Dim result As Boolean = True
        Dim strTest As String = ""
        For Each ctrlIn As Object In gpbFRPProperties.Controls
            If TypeOf ctrlIn Is TextBox Then
                If Val(ctrlIn.Text) <= 0 Then
                    strTest = strTest & ctrlIn.Tag & " must be greater than or equal to zero." & vbNewLine
                    result = False
                End If
            End If
        Next
        If Not result Then
            MessageBox.Show(strTest.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return result
    End Function

    ''' <summary>
    ''' All five boxes share this handler. The plot is redrawn only when PositiveNumbersOnly returns
    ''' True, so a rejected entry leaves the previous curve shown.
    ''' </summary>
    Private Sub txtElasticModulus_Leave(sender As Object, e As EventArgs) Handles txtElasticModulus.Leave, txtDebondingStrain.Leave, txtRuptureStress.Leave, txtDIF_Ef.Leave, txtDIF_Ffrpu.Leave

        If PositiveNumbersOnly(sender, e, sender.tag) Then
            Dim dblData(,) As Double = getFRPSS()
            plotData(gphFRPSS, dblData, "FRP", 0, dblData.GetUpperBound(0), 1, True)
        End If
    End Sub


    ''' <summary>
    ''' Row 0 is the compression end, row 1 the origin and row 2 the tension end. Column 0 holds
    ''' strain and column 1 holds stress. The end strain is the smaller of the rupture strain and
    ''' the debonding strain. Example: modulus 60, rupture stress 600, DIFs 1 and debonding strain
    ''' 0.005 give Ef_frp 60000 and rupture strain 0.01. The debonding branch then sets the ends to
    ''' ±0.005 and ±300.
    ''' </summary>
    Public Function getFRPSS() As Double(,)
        Dim dblData(3, 2) As Double
        Dim sig_rupt As Double = Val(txtDIF_Ffrpu.Text) * Val(txtRuptureStress.Text)
        Dim Ef_frp As Double = Val(txtDIF_Ef.Text) * Val(txtElasticModulus.Text) * 1000
        If sig_rupt / Ef_frp < Val(txtDebondingStrain.Text) Then
            dblData(0, 0) = -sig_rupt / Ef_frp
            dblData(0, 1) = -sig_rupt
        Else
            dblData(0, 0) = -Val(txtDebondingStrain.Text)
            dblData(0, 1) = -Val(txtDebondingStrain.Text) * Ef_frp
        End If
        dblData(1, 0) = 0
        dblData(1, 1) = 0
        If sig_rupt / Ef_frp < Val(txtDebondingStrain.Text) Then
            dblData(2, 0) = sig_rupt / Ef_frp
            dblData(2, 1) = sig_rupt
        Else
            dblData(2, 0) = Val(txtDebondingStrain.Text)
            dblData(2, 1) = Val(txtDebondingStrain.Text) * Ef_frp
        End If

        Return dblData
    End Function

    ''' <summary>
    ''' The graph must be initialised before plotData, and LoadData must run before getFRPSS reads
    ''' the boxes.
    ''' </summary>
    Public Sub New(ByRef frp As clsMaterials.clsFRPProperties)
        InitializeComponent()
        initializeGraph(gphFRPSS, "Strain", "Stress", "FRP Stress-Strain Curve")
        LoadData(frp)
        Dim dblData(,) As Double = getFRPSS()
        plotData(gphFRPSS, dblData, "FRP", 0, dblData.GetUpperBound(0), 1, True)

    End Sub
    Private Sub LoadData(ByRef frp As clsMaterials.clsFRPProperties)
        txtElasticModulus.Text = frp.ElasticModulus
        txtDIF_Ef.Text = frp.DIF_ElasticModulus
        txtRuptureStress.Text = frp.RuptureStress
        txtDIF_Ffrpu.Text = frp.DIF_RuptureStress
        txtDebondingStrain.Text = frp.DebondingStrain
    End Sub

    Private Sub frmFRPSS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddDirtyEvent(Me)
    End Sub
End Class
