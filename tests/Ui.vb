Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Plays the user's part on the program's windows: typing and leaving a box, clicking a button or
''' menu item, holding Shift or Alt, opening a graph's context menu and answering the message boxes
''' and file dialogs that the clicks open.
''' </summary>
Public Module Ui
    Friend Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Function Ctl(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A menu or toolbar item of a form, by its designer name.</summary>
    Function Item(f As Form, name As String) As ToolStripItem
        Return CType(f.GetType.GetField("_" & name, Flags).GetValue(f), ToolStripItem)
    End Function

    Function Graph(f As Control, name As String) As ZedGraph.GraphPane
        Return Ctl(Of ZedGraph.ZedGraphControl)(f, name).GraphPane
    End Function

    Function Ys(c As ZedGraph.CurveItem) As Double()
        Return Enumerable.Range(0, c.Points.Count).Select(Function(i) c.Points(i).Y).ToArray
    End Function

    ''' <summary>Raises a control's protected On... event method, as the user's action does.</summary>
    Sub Raise(c As Object, method As String, e As EventArgs)
        c.GetType.GetMethod(method, Flags, Nothing, New Type() {e.GetType}, Nothing).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Types into a box and leaves it.</summary>
    Sub Enter(f As Control, box As String, text As String)
        Dim c As Control = Ctl(Of Control)(f, box)
        c.Text = text
        Raise(c, "OnLeave", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks a button; one on a band of the navigation bar or on a tab page is shown first by
    ''' picking its band or tab.
    ''' </summary>
    Sub Click(f As Control, button As String)
        Dim b As Button = Ctl(Of Button)(f, button)
        Dim p As Control = b.Parent
        While p IsNot Nothing
            If TypeOf p Is Guifreaks.Navisuite.NaviBand Then CType(p.Parent, Guifreaks.Navisuite.NaviBar).ActiveBand = CType(p, Guifreaks.Navisuite.NaviBand)
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Assert.True(b.CanSelect, button & " is hidden or disabled")
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks a menu item that starts one of the window's workers and handles the window's messages
    ''' until the worker is done: its DoWork sets the window's controls through Invoke.
    ''' </summary>
    Sub Run(f As Form, name As String, worker As String)
        Dim w As System.ComponentModel.BackgroundWorker = CType(f.GetType.GetField("_" & worker, Flags).GetValue(f), System.ComponentModel.BackgroundWorker)
        Item(f, name).PerformClick()
        WaitFor(Function() Not w.IsBusy)
    End Sub

    ''' <summary>Handles the window's messages until the condition holds, for at most 120 s.</summary>
    Sub WaitFor(condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(120)
        While Not condition() And Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>The items of a graph's context menu as a right-click opens it.</summary>
    Function GraphMenu(f As Control, graph As String) As ToolStripItemCollection
        Dim g As ZedGraph.ZedGraphControl = Ctl(Of ZedGraph.ZedGraphControl)(f, graph)
        g.ContextMenuStrip.Show(g, New Drawing.Point(5, 5))
        g.ContextMenuStrip.Close()
        Return g.ContextMenuStrip.Items
    End Function

    ''' <summary>
    ''' The items of a grid's context menu as a right-click on the grid opens it: the click makes the
    ''' grid the menu's source control (Mono's field).
    ''' </summary>
    Function GridMenu(grd As DataGridView) As ToolStripItemCollection
        GetType(ContextMenuStrip).GetField("source_control", Flags).SetValue(grd.ContextMenuStrip, grd)
        Return grd.ContextMenuStrip.Items
    End Function

    ''' <summary>
    ''' Holds Shift or Alt down while the action runs. Mono reads Control.ModifierKeys from its X11
    ''' keyboard's key state table (VK_SHIFT 0x10, VK_MENU 0x12).
    ''' </summary>
    Sub Holding(key As Keys, action As Action)
        Dim keyboard As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim state As Byte() = CType(keyboard.GetType.GetField("key_state_table", Flags).GetValue(keyboard), Byte())
        Dim vk As Integer = If(key = Keys.Shift, &H10, &H12)
        state(vk) = &H80
        Try
            action()
        Finally
            state(vk) = 0
        End Try
    End Sub

    ''' <summary>
    ''' Answers every message box shown while it lives with the named button, as a user reading it;
    ''' Texts holds what each box said. Mono's box is a form that holds its text in "msgbox_text".
    ''' </summary>
    Public Class Boxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Private ReadOnly answer As New Timer With {.Interval = 100}

        Public Sub New(button As String)
            AddHandler answer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm" And x.Visible).ToList
                                            Texts.Add(CStr(box.GetType.GetField("msgbox_text", Flags).GetValue(box)))
                                            box.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                                        Next
                                    End Sub
            answer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            answer.Dispose()
        End Sub
    End Class

    Private fileAnswer As Timer

    ''' <summary>
    ''' Answers the next Open/Save dialog with the path, as a user typing it and pressing the button.
    ''' Mono's file dialog is a form that holds its FileDialog in "owner" and the name box in
    ''' "fileNameComboBox".
    ''' </summary>
    Sub AnswerFileDialog(path As String)
        If fileAnswer IsNot Nothing Then fileAnswer.Dispose()
        fileAnswer = New Timer With {.Interval = 200}
        AddHandler fileAnswer.Tick, Sub()
                                        Dim frm As Form = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(x) TypeOf x.GetType.GetField("owner", Flags)?.GetValue(x) Is FileDialog)
                                        If frm Is Nothing Then Return
                                        fileAnswer.Stop()
                                        Dim dlg As Object = frm.GetType.GetField("owner", Flags).GetValue(frm)
                                        CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dlg), ComboBox).Text = path
                                        frm.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                                    End Sub
        fileAnswer.Start()
    End Sub

    ''' <summary>
    ''' Clicks, and does the steps in the dialog that the click opens while it is up. A failure in
    ''' the steps closes the dialog and is thrown once the click returns.
    ''' </summary>
    Sub WhileOpen(Of T As Form)(click As Action, steps As Action(Of T))
        Dim failure As Exception = Nothing
        Dim drive As New Timer With {.Interval = 100}
        AddHandler drive.Tick, Sub()
                                   Dim dlg As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If dlg Is Nothing Then Return
                                   drive.Stop()
                                   Try
                                       steps(dlg)
                                   Catch ex As Exception
                                       failure = ex
                                       dlg.Close()
                                   End Try
                               End Sub
        drive.Start()
        Try
            click()
        Finally
            drive.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("In " & GetType(T).Name & ": " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' The main window as the program starts it with no file on the command line (Load clears the
    ''' inputs for a new analysis).
    ''' </summary>
    Function MainWindow() As frmSDOF
        Dim app As Object = GetType(frmSDOF).Assembly.GetType("WindowsApplication1.My.MyProject") _
            .GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
        app.GetType().GetProperty("InternalCommandLine", Flags).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
        ' A worker's access to the window from its own thread then throws, and its job fails.
        Control.CheckForIllegalCrossThreadCalls = True
        Dim f As New frmSDOF
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' A new analysis: 500 kg on 1 m², elastic-plastic custom curve (100 kN at ±10 mm, typed out of
    ''' order), and a 200 kPa, 10 ms triangular pulse.
    ''' </summary>
    Function NewAnalysis(Optional pulse As Boolean = True) As frmSDOF
        Dim f As frmSDOF = MainWindow()
        Enter(f, "txtMass", "500")
        Enter(f, "txtArea", "1")
        Enter(f, "txtDamping", "0")
        Ctl(Of ComboBox)(f, "cboLoadDeformationCurveType").SelectedIndex = 0
        Dim grd As DataGridView = Ctl(Of DataGridView)(f, "grdRdkLM")
        grd.Rows.Add("10", "100", "0.78")
        grd.Rows.Add("-100", "-100", "0.66")
        grd.Rows.Add("0", "0", "0.78")
        grd.Rows.Add("-10", "-100", "0.78")
        grd.Rows.Add("100", "100", "0.66")
        Raise(grd, "OnLeave", EventArgs.Empty)
        If Not pulse Then Return f
        Ctl(Of ComboBox)(f, "cboBlastPressureType").SelectedIndex = 0
        Enter(f, "txtPeakPosPr", "200")
        Enter(f, "txtPosDuration", "10")
        Return f
    End Function

    ''' <summary>Hysteresis on: yield at ±10 mm and the unloading stiffness computed from it.</summary>
    Sub Hysteresis(f As frmSDOF)
        Ctl(Of CheckBox)(f, "chkHystereticModel").Checked = True
        Enter(f, "txtPosYieldD", "10")
        Enter(f, "txtNegYieldD", "-10")
        Click(f, "btnUnloadingK")
    End Sub
End Module

''' <summary>
''' A test class whose tests open windows: every window still open after a test is disposed (a
''' shown window left to the finalizer at exit throws there under Mono). The fonts that the
''' windows leave are then finalized at once, while nothing draws: libgdiplus frees them through
''' fontconfig, which is not safe beside another thread's use of it (seen: a double free).
''' </summary>
Public MustInherit Class WindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
