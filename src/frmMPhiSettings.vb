' A settings dialog that collects four numeric solver inputs. On load it walks the form's control
' tree and hooks every TextBox's TextChanged event, so any edit sets is_Dirty for callers to read
' afterwards. OK closes with DialogResult.OK only when CheckValues accepts all fields; otherwise
' one message lists every error and the dialog stays open. Cancel closes without validating.
Imports System.ComponentModel

Public Class frmMPhiSettings
    ''' <summary>
    ''' Only SetIsDirty changes this, and it only sets it True; nothing here clears it.
    ''' </summary>
    Public is_Dirty As Boolean = False
    Protected Overrides Sub OnHelpButtonClicked(ByVal e As System.ComponentModel.CancelEventArgs)
        Help.ShowHelp(Me, Application.StartupPath & "\Help\RCBlast Help.chm", HelpNavigator.TopicId, "42")
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If CheckValues() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Recurses into any control that has children, so TextBoxes inside panels or group boxes are
    ''' hooked too; controls added after Load are not.
    ''' </summary>
    Private Sub AddDirtyEvent(ByVal ctrl As Control)
        Dim c As Control
        For Each c In ctrl.Controls
            If TypeOf c Is TextBox Then
                Dim txt As TextBox = DirectCast(c, TextBox)
                AddHandler txt.TextChanged, AddressOf SetIsDirty
            End If
            If c.Controls.Count > 0 Then
                AddDirtyEvent(c)
            End If
        Next
    End Sub
    Private Sub frmMPhiSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddDirtyEvent(Me)
    End Sub
    Private Sub SetIsDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        is_Dirty = True
    End Sub
    ''' <summary>
    ''' Checks every field instead of stopping at the first failure, so blank epsilon plus a strain
    ''' of 0.0001 yields two message lines.
    ''' </summary>
    Public Function CheckValues() As Boolean
        Dim ret As Boolean = True
        Dim msg As String = ""
        Dim dVal As Double, iVal As Integer
        If Not Double.TryParse(txtEpsilon.Text, dVal) OrElse dVal <= 0 Then
            msg += "Epsilon must be greater than zero (0.001 recommended)." & vbCrLf
            ret = False
        End If
        If Not Integer.TryParse(txtMaxIter.Text, iVal) OrElse iVal <= 0 Then
            msg += "Maximum number of iterations must be greater than zero (500 recommended)." & vbCrLf
            ret = False
        End If
        ' Zero fails here as well as positive values.
        If Not Double.TryParse(txtStrainInc.Text, dVal) OrElse dVal >= 0 Then
            msg += "Compressive fibre strain increment must be less than zero (-0.00001 recommended)." & vbCrLf
            ret = False
        End If
        If Not Integer.TryParse(txtNoSlices.Text, iVal) OrElse iVal <= 0 Then
            msg += "Number of horizontal slices must be greater than zero (50 recommended)." & vbCrLf
            ret = False
        End If
        If Not ret Then
            MessageBox.Show(msg.ToString, "Errors detected in input data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return ret
    End Function


    ''' <summary>
    ''' Shared by both integer boxes; pasted text skips this filter, which is why CheckValues parses
    ''' again.
    ''' </summary>
    Private Sub txtMaxIter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxIter.KeyPress, txtNoSlices.KeyPress
        ' Codes 13 and 8 (Enter, Backspace) pass so the user can confirm and edit.
        If ((Asc(e.KeyChar) <> 13) AndAlso _
            (Asc(e.KeyChar) <> 8) AndAlso _
            (Not IsNumeric(e.KeyChar))) Then
            modMisc.DisplayToolTip(sender, "Integer only", "Input must be an integer.", 1)
            e.Handled = True
        End If
    End Sub

End Class
