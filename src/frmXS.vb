''' <summary>
''' A dialog for editing a cross-section's shape (circular or rectangular) and whether its core is
''' confined, using four generic label, text box and unit rows. The constructor copies the section's
''' values into those rows and then calls SectionType, which relabels the rows and shows or hides
''' them; changing the combo or the checkbox runs SectionType again. On Load, AddDirtyEvent walks
''' the whole control tree so that any later edit sets is_Dirty. OK closes with DialogResult.OK only
''' when CheckValues passes, and ClearRebar reports whether the user accepted a shape change that
''' should clear the reinforcing steel inputs.
''' </summary>
Public Class frmXS
    ''' <summary>
    ''' Set to True by any hooked change event and never reset in this class. The hooks are attached
    ''' in Load, after the constructor has filled the controls, so the loaded values do not count as
    ''' edits.
    ''' </summary>
    Public is_Dirty As Boolean = False
    ''' <summary>
    ''' Becomes True only when the user confirms a change of section type. It stays True even if the
    ''' user later switches back to the original type.
    ''' </summary>
    Private boolClearRebar As Boolean = False
    ''' <summary>
    ''' Combo index last accepted for the section type, used to restore the selection when the user
    ''' cancels a type change. If the section type matches neither case in LoadSectionDetails, it
    ''' keeps its default of 0.
    ''' </summary>
    Private previous_section As Integer
    Protected Overrides Sub OnHelpButtonClicked(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Opens topic "26" of the compiled help file in the Help folder under the application's
        ' startup path.
        Help.ShowHelp(Me, Application.StartupPath & "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "26")
    End Sub

    Public Property ClearRebar() As Boolean
        Get
            Return boolClearRebar
        End Get
        Set(ByVal value As Boolean)
            boolClearRebar = value
        End Set
    End Property


   ''' <summary>
   ''' Recursive depth-first walk: each TextBox, ComboBox, DataGridView or CheckBox found has its
   ''' change event routed to SetIsDirty. Any control that has children is also searched, so inputs
   ''' inside group boxes or panels are covered too.
   ''' </summary>
   Private Sub AddDirtyEvent(ByVal ctrl As Control)

        Dim stb_control As Control
        For Each stb_control In ctrl.Controls
            ' control specifics    
            If TypeOf (stb_control) Is TextBox Then
                Dim temp As TextBox
                temp = CType(stb_control, TextBox)
                AddHandler temp.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf (stb_control) Is ComboBox Then
                Dim temp As ComboBox
                temp = CType(stb_control, ComboBox)
                AddHandler temp.TextChanged, AddressOf SetIsDirty
            End If
            If TypeOf (stb_control) Is DataGridView Then
                Dim temp As DataGridView
                temp = CType(stb_control, DataGridView)
                AddHandler temp.CellValueChanged, AddressOf SetIsDirty
            End If
            If TypeOf (stb_control) Is CheckBox Then
                Dim temp As CheckBox
                temp = CType(stb_control, CheckBox)
                AddHandler temp.CheckedChanged, AddressOf SetIsDirty
            End If
            ' Recurse into any control that has children, including a matched one, so nested
            ' inputs are reached at every depth.
            If stb_control.Controls.Count > 0 Then
                AddDirtyEvent(stb_control)
            End If
        Next
    End Sub

    Private Sub SetIsDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        is_Dirty = True
    End Sub

    ''' <summary>
    ''' When CheckValues fails, it has already shown its error list, and the form stays open so the
    ''' user can correct the inputs.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Check values entered in the form
        If CheckValues() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cancel skips validation entirely.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' LoadSectionDetails must run before SectionType, because SectionType lays out the rows from
    ''' the combo index and the checkbox state that LoadSectionDetails sets.
    ''' </summary>
    Public Sub New(ByRef section As clsSection)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LoadSectionDetails(section)
        ' Needed even though setting the checkbox may already have fired CheckedChanged. When the
        ' loaded Checked value equals the designer default, no event fires, and the layout would
        ' otherwise stay as the designer left it.
        SectionType()
    End Sub

    Private Sub LoadSectionDetails(ByRef section As clsSection)
        ' Numeric section properties are assigned straight to Text through implicit conversion.
        ' For a section type outside these two cases, the controls keep their designer defaults.
        Select Case section.SectionType

            Case modEnums.SectionType.Circular
                cboSectionType.SelectedIndex = 0
                previous_section = 0
                chkCoreConfinement.Checked = section.CircularXS.Confined
                ' A circle uses only txt1, plus txt2 for the confined diameter when confined. txt3
                ' and txt4 are always cleared for circles.
                If section.CircularXS.Confined = False Then
                    txt1.Text = section.CircularXS.UnconfinedDiameter
                    txt2.Text = ""
                    txt3.Text = ""
                    txt4.Text = ""
                Else
                    txt1.Text = section.CircularXS.UnconfinedDiameter
                    txt2.Text = section.CircularXS.ConfinedDiameter
                    txt3.Text = ""
                    txt4.Text = ""
                End If


            Case modEnums.SectionType.Rectangular
                cboSectionType.SelectedIndex = 1
                previous_section = 1
                chkCoreConfinement.Checked = section.RectangularXS.Confined
                If section.RectangularXS.Confined = False Then
                    txt1.Text = section.RectangularXS.UnconfinedWidth
                    txt2.Text = section.RectangularXS.UnconfinedDepth
                    txt3.Text = ""
                    txt4.Text = ""
                Else
                    txt1.Text = section.RectangularXS.UnconfinedWidth
                    txt2.Text = section.RectangularXS.UnconfinedDepth
                    txt3.Text = section.RectangularXS.ConfinedWidth
                    txt4.Text = section.RectangularXS.ConfinedDepth
                End If

        End Select
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user commit, so restoring SelectedIndex in the Else
    ''' branch does not re-enter this handler. Example: previous_section is 0 and the user picks 1,
    ''' then presses Cancel; the index goes back to 0 and the last line stores 0 again.
    ''' </summary>
    Private Sub cboSectionType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSectionType.SelectionChangeCommitted
        If previous_section <> cboSectionType.SelectedIndex Then
            Dim val As DialogResult
            val = MessageBox.Show("Changing cross-section type will clear reinforcing steel inputs. Continue anyway?", _
                                  "Change Cross-Section", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
            If val = DialogResult.OK Then
                SectionType()
                ' Recorded for the caller. The rebar inputs themselves are not touched in this
                ' form.
                boolClearRebar = True
            Else
                cboSectionType.SelectedIndex = previous_section
            End If
        Else
            SectionType()
        End If
        previous_section = cboSectionType.SelectedIndex

    End Sub

    Private Sub chkCoreConfinement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCoreConfinement.CheckedChanged
        SectionType()
    End Sub

    ''' <summary>
    ''' Maps the pair (section index, confined) to the number of visible rows: circle unconfined
    ''' shows 1 row, circle confined 2, rectangle unconfined 2, rectangle confined 4. Assigning
    ''' Checked its current value raises no CheckedChanged, so this does not recurse. Hidden boxes
    ''' keep their text.
    ''' </summary>
    Private Sub SectionType()
        Select Case cboSectionType.SelectedIndex
            Case 0
                If Not chkCoreConfinement.Checked Then
                    chkCoreConfinement.Checked = False
                    lbl1.Visible = True
                    txt1.Visible = True
                    lblunit1.Visible = True
                    lbl1.Text = "Unconfined section diameter ="
                    lbl2.Visible = False
                    txt2.Visible = False
                    lblunit2.Visible = False
                    lbl3.Visible = False
                    txt3.Visible = False
                    lblunit3.Visible = False
                    lbl4.Visible = False
                    txt4.Visible = False
                    lblunit4.Visible = False
                Else
                    chkCoreConfinement.Checked = True
                    lbl1.Visible = True
                    txt1.Visible = True
                    lblunit1.Visible = True
                    lbl1.Text = "Unconfined section diameter ="
                    lbl2.Visible = True
                    txt2.Visible = True
                    lblunit2.Visible = True
                    lbl2.Text = "Confined section diameter ="
                    lbl3.Visible = False
                    txt3.Visible = False
                    lblunit3.Visible = False
                    lbl4.Visible = False
                    txt4.Visible = False
                    lblunit4.Visible = False
                End If
            Case 1
                If Not chkCoreConfinement.Checked Then
                    chkCoreConfinement.Checked = False
                    lbl1.Visible = True
                    txt1.Visible = True
                    lblunit1.Visible = True
                    lbl1.Text = "Unconfined section width ="
                    lbl2.Visible = True
                    txt2.Visible = True
                    lblunit2.Visible = True
                    lbl2.Text = "Unconfined section depth ="
                    lbl3.Visible = False
                    txt3.Visible = False
                    lblunit3.Visible = False
                    lbl4.Visible = False
                    txt4.Visible = False
                    lblunit4.Visible = False
                Else
                    chkCoreConfinement.Checked = True
                    lbl1.Visible = True
                    txt1.Visible = True
                    lblunit1.Visible = True
                    lbl1.Text = "Unconfined section width ="
                    lbl2.Visible = True
                    txt2.Visible = True
                    lblunit2.Visible = True
                    lbl2.Text = "Unconfined section depth ="
                    lbl3.Visible = True
                    txt3.Visible = True
                    lblunit3.Visible = True
                    lbl3.Text = "Confined section width ="
                    lbl4.Visible = True
                    txt4.Visible = True
                    lblunit4.Visible = True
                    lbl4.Text = "Confined section depth ="
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Collects every failed rule into one message instead of stopping at the first. Val reads the
    ''' leading number and gives 0 for blank or non-numeric text, so an empty box counts as zero.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Dim dataIn As Boolean = True
        Dim strMsg As String = ""
        Select Case cboSectionType.SelectedIndex

            Case 0
                If chkCoreConfinement.Checked = True Then

                    ' Confined circle: the unconfined diameter may be zero, and then the size
                    ' comparison below is skipped. Example: txt1 "0" and txt2 "10" pass, but txt1
                    ' "12" and txt2 "14" fail because 14 > 12.
                    If Val(txt1.Text) < 0 Then
                        strMsg = strMsg & "Unconfined diameter must be greater than or equal to zero." & vbCrLf
                        dataIn = False
                    End If

                    If Val(txt2.Text) <= 0 Then
                        strMsg = strMsg & "Confined diameter must be greater than zero." & vbCrLf
                        dataIn = False
                    End If

                    If Val(txt1.Text) > 0 Then
                        If Val(txt2.Text) > Val(txt1.Text) Then
                            strMsg = strMsg & "Confined diameter must be less than or equal to unconfined diameter when unconfined diameter is not zero." & vbCrLf
                            dataIn = False
                        End If
                    End If
                Else
                    If chkCoreConfinement.Checked = False Then
                        If Val(txt1.Text) <= 0 Then
                            strMsg = strMsg & "Unconfined diameter must be greater than zero." & vbCrLf
                            dataIn = False
                        End If
                    End If
                End If

            Case 1
                If chkCoreConfinement.Checked = True Then
                    ' Rejects any zero or negative dimension among the four. The two comparisons
                    ' below can add further messages for the same input.
                    If Val(txt1.Text) <= 0 Or Val(txt2.Text) <= 0 Or Val(txt3.Text) <= 0 Or Val(txt4.Text) <= 0 Then
                        strMsg = strMsg & "Specimen dimensions must be greater than or equal to zero." & vbCrLf
                        dataIn = False
                    End If

                    ' The confined width must be strictly smaller. Example: unconfined width 24
                    ' with confined width 24 is rejected, while 24 with 20 passes.
                    If Val(txt3.Text) >= Val(txt1.Text) Then
                        strMsg = strMsg & "Confined width must be less than unconfined width." & vbCrLf
                        dataIn = False

                    End If

                    If Val(txt4.Text) >= Val(txt2.Text) Then
                        strMsg = strMsg & "Confined depth must be less than unconfined depth." & vbCrLf
                        dataIn = False
                    End If
                Else
                    If chkCoreConfinement.Checked = False Then
                        ' Without confinement this check rejects zero and negative values.
                        If Val(txt1.Text) <= 0 Or Val(txt2.Text) <= 0 Then
                            strMsg = strMsg & "Unconfined width and depth must be greater than zero." & vbCrLf
                            dataIn = False
                        End If
                    End If
                End If
        End Select

        ' Shows one box listing every message, each on its own line.
        If dataIn = False Then
            MessageBox.Show(strMsg.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return dataIn

    End Function


    ''' <summary>
    ''' Each of the four dimension boxes runs the same check when focus leaves it, passing itself as
    ''' sender and "Dimension" as the label.
    ''' </summary>
    Private Sub txt1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1.Leave
        'Only accept positive values
        PositiveNumbersOnly(sender, e, "Dimension")
    End Sub

    Private Sub txt2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt2.Leave
        'Only accept positive values
        PositiveNumbersOnly(sender, e, "Dimension")
    End Sub
    Private Sub txt3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt3.Leave
        'Only accept positive values
        PositiveNumbersOnly(sender, e, "Dimension")
    End Sub

    Private Sub txt4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt4.Leave
        'Only accept positive values
        PositiveNumbersOnly(sender, e, "Dimension")
    End Sub



    ''' <summary>
    ''' Hooking the change events here, after the constructor has loaded values, keeps the initial
    ''' values from marking the form dirty.
    ''' </summary>
    Private Sub frmXS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddDirtyEvent(Me)
    End Sub
End Class
