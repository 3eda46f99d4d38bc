' Event handlers for the main form cover four jobs: copying plotted curves to the clipboard,
' managing the SDOF displacement overlay and clearing stored results, shifting graphs when the
' navigation bar collapses, and help-menu actions. The four copy handlers look up the curve
' through the Tag of the sending control, so that Tag must be a valid curve index or curve label
' in the target graph. The clear handlers empty collections on objStructure.SDOF and
' objStructure.PI and then blank the matching graphs, keeping stored data and display in step. The
' update check downloads a version string and compares it with the stored setting through
' CompareVersionText.
Imports eag = Guifreaks.Navisuite
Partial Public Class frmSDOF
    Inherits System.Windows.Forms.Form

#Region "Copy Data"

#Region "Copy plot data to clipboard"

    ''' <summary>
    ''' Copy all the data (moment-capacity) to clipboard
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CopyPlotDataToClipboardRd(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Builds tab-separated text in three parts: the curve label, a header of axis titles, then
        ' one "X<tab>Y" line per point of the curve chosen by sender.tag.
        Dim sb As New System.Text.StringBuilder
        Dim obj As ZedGraph.PointPair
        Dim gph As ZedGraph.ZedGraphControl = gphRdkLM
        ' The check is only that some curve exists; a tagged curve with zero points still yields
        ' the label and header lines.
        If gph.GraphPane.CurveList.Count <> 0 Then
            Dim intLenght As Integer = 0
            'Write the axises Title   
            sb.AppendLine(gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString)
            ' The header depends on the label text: "Resistance" or "Yield" pairs the X title with
            ' the Y axis title, "Transformation" pairs it with the Y2 axis title, and any other
            ' label gets a fixed placeholder header.
            If gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString.Contains("Resistance") = True Or gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString.Contains("Yield") = True Then
                sb.AppendLine(CType(gph.GraphPane.XAxis.Title, ZedGraph.Label).Text.ToString + vbTab + CType(gph.GraphPane.YAxis.Title, ZedGraph.Label).Text.ToString)
            ElseIf gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString.Contains("Transformation") = True Then
                sb.AppendLine(CType(gph.GraphPane.XAxis.Title, ZedGraph.Label).Text.ToString + vbTab + CType(gph.GraphPane.Y2Axis.Title, ZedGraph.Label).Text.ToString)
            Else
                sb.AppendLine("Copied text")
            End If
            ' Count - 1 makes the loop run zero times for an empty curve.
            For intLenght = 0 To gph.GraphPane.CurveList.Item(sender.tag).Points.Count - 1
                obj = gph.GraphPane.CurveList.Item(sender.tag).Points.Item(intLenght)
                ' The & operator converts the doubles with the current culture, so the decimal
                ' separator in the copied text follows the user's locale.
                sb = sb.AppendLine(obj.X & vbTab & obj.Y)                                                                         'Displacement and momemnt
            Next
            My.Computer.Clipboard.SetText(sb.ToString)
        Else
            MsgBox("No data to copy!", vbExclamation, "Warning")
        End If
        gph = Nothing
    End Sub

    ''' <summary>
    ''' Same output as the Rd handler, but for gphPI; the header always uses the X and Y axis
    ''' titles.
    ''' </summary>
    Private Sub CopyPlotDataToClipboardPI(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sb As New System.Text.StringBuilder
        Dim obj As ZedGraph.PointPair
        Dim gph As ZedGraph.ZedGraphControl = gphPI
        If gph.GraphPane.CurveList.Count <> 0 Then
            Dim intLenght As Integer = 0
            'Write the axises Title   
            sb.AppendLine(gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString)
            sb.AppendLine(CType(gph.GraphPane.XAxis.Title, ZedGraph.Label).Text.ToString + vbTab + CType(gph.GraphPane.YAxis.Title, ZedGraph.Label).Text.ToString)
            For intLenght = 0 To gph.GraphPane.CurveList.Item(sender.tag).Points.Count - 1
                obj = gph.GraphPane.CurveList.Item(sender.tag).Points.Item(intLenght)
                sb = sb.AppendLine(obj.X & vbTab & obj.Y)                                                                         'Displacement and momemnt
            Next
            My.Computer.Clipboard.SetText(sb.ToString)
        Else
            MsgBox("No data to copy!", vbExclamation, "Warning")
        End If
        gph = Nothing
    End Sub

    ''' <summary>
    ''' Same as the PI handler, but reads curves from gphPr.
    ''' </summary>
    Private Sub CopyPlotDataToClipboardLoading(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sb As New System.Text.StringBuilder
        Dim obj As ZedGraph.PointPair
        Dim gph As ZedGraph.ZedGraphControl = gphPr
        If gph.GraphPane.CurveList.Count <> 0 Then
            Dim intLenght As Integer = 0
            'Write the axises Title   
            sb.AppendLine(gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString)
            sb.AppendLine(CType(gph.GraphPane.XAxis.Title, ZedGraph.Label).Text.ToString + vbTab + CType(gph.GraphPane.YAxis.Title, ZedGraph.Label).Text.ToString)
            For intLenght = 0 To gph.GraphPane.CurveList.Item(sender.tag).Points.Count - 1
                obj = gph.GraphPane.CurveList.Item(sender.tag).Points.Item(intLenght)
                sb = sb.AppendLine(obj.X & vbTab & obj.Y)                                                                         'Displacement and momemnt
            Next
            My.Computer.Clipboard.SetText(sb.ToString)
        Else
            MsgBox("No data to copy!", vbExclamation, "Warning")
        End If
        gph = Nothing
    End Sub

#End Region

#End Region
#Region "SDOF"
    Private Sub OverlayDisplacementHistory(sender As Object, e As EventArgs)
        'Display the overlay form with the current displacement overlay
        Dim frmChild As New frmOverlaySDOF(objStructure.SDOF.SDOFOverlay)

        ' The child form is built with the current overlay, and only an OK result replaces it;
        ' cancelling leaves both the stored overlay and the plotted curve unchanged.
        If (frmChild.ShowDialog() = DialogResult.OK) Then
            objStructure.SDOF.SDOFOverlay = frmChild.GetOverlay
            If objStructure.SDOF.SDOFOverlay.Count > 0 Then
                ' The label "Displacement overlay" is also how the removal branch below finds this
                ' curve, so both strings must stay identical.
                plotData(gphSDOF, _
                         objStructure.SDOF.SDOFOverlay, _
                         "Displacement overlay", 0, 1, False, Drawing.Color.Black, 4, Drawing2D.DashStyle.Dash, False)
            Else
                ' An empty overlay removes the curve by its label; Invalidate is needed because
                ' changing the curve list alone does not repaint the control.
                gphSDOF.GraphPane.CurveList.Remove(gphSDOF.GraphPane.CurveList.Item("Displacement overlay"))
                gphSDOF.Invalidate()
            End If

        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here
        ' explicitly.
        frmChild.Dispose()
        frmChild = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Copy all the data (moment-capacity) to clipboard
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CopyPlotDataToClipboardSDOFResults(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same output format as the other copy handlers, reading the tagged curve from gphSDOF.
        Dim sb As New System.Text.StringBuilder
        Dim obj As ZedGraph.PointPair
        Dim gph As ZedGraph.ZedGraphControl = gphSDOF
        If gph.GraphPane.CurveList.Count <> 0 Then
            Dim intLenght As Integer = 0
            'Write the axises Title   
            sb.AppendLine(gph.GraphPane.CurveList.Item(sender.tag).Label.Text.ToString)
            sb.AppendLine(CType(gph.GraphPane.XAxis.Title, ZedGraph.Label).Text.ToString + vbTab + CType(gph.GraphPane.YAxis.Title, ZedGraph.Label).Text.ToString)
            For intLenght = 0 To gph.GraphPane.CurveList.Item(sender.tag).Points.Count - 1
                obj = gph.GraphPane.CurveList.Item(sender.tag).Points.Item(intLenght)
                sb = sb.AppendLine(obj.X & vbTab & obj.Y)                                                                         'Displacement and momemnt
            Next
            My.Computer.Clipboard.SetText(sb.ToString)
        Else
            MsgBox("No data to copy!", vbExclamation, "Warning")
        End If
        gph = Nothing
    End Sub

    ''' <summary>
    ''' Clears the results, overlay and hysteretic loop, empties the SDOF graph, then passes the
    ''' now-empty loop to plotData on gphRdkLM under the "Hysteretic Loop" label.
    ''' </summary>
    Private Sub ClearSDOFResults(sender As Object, e As EventArgs)

        With objStructure.SDOF
            .Results.Clear()
            .SDOFOverlay.Clear()
            .HystereticLoop.Clear()

            gphSDOF.GraphPane.CurveList.Clear()
            gphSDOF.Invalidate()
            plotData(gphRdkLM, objStructure.SDOF.HystereticLoop, "Hysteretic Loop", 0, 1, False, False)
        End With
    End Sub


    ''' <summary>
    ''' Clears only the stored PI results and the PI graph; other result sets are untouched.
    ''' </summary>
    Private Sub ClearPIResults(sender As Object, e As EventArgs)
        With objStructure.PI
            .PI_Results.Clear()
            gphPI.GraphPane.CurveList.Clear()
            gphPI.Invalidate()
        End With
    End Sub

#End Region

#Region "Toolbars"
    Private Sub AboutRCBlastToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutRCBlastToolStripMenuItem.Click
        'Pass the focus to the tsp
        tspMain.Focus()

        Dim objAbout As New frmAbout
        ' Shown modeless, so each click opens another About window.
        objAbout.Show()

    End Sub

#End Region

#Region "Naviebar resizing dockpanel"
    Private Sub naviBar_CollapsedChanged(sender As System.Object, e As System.EventArgs) Handles naviBar.CollapsedChanged
        ' 227 and 33 are the open and closed navigation bar widths, and their difference is the
        ' 194 px shift (227 - 33 = 194). Any other width leaves the layout unchanged.
        If naviBar.Width = 227 Then                                                                     'Open the navibar (resize gph to the left)
            ' Moving Left by 194 while growing Width by 194 keeps each control's right edge fixed,
            ' so only the left edge moves.
            gphPI.Left -= 194
            gphPI.Width += 194
            SplitContainer1.Left -= 194
            SplitContainer1.Width += 194

        ElseIf naviBar.Width = 33 Then                                                                  'Close the naviebar (resize gph to right)
            gphPI.Left += 194
            gphPI.Width -= 194
            SplitContainer1.Left += 194
            SplitContainer1.Width -= 194
        End If
    End Sub
#End Region

#Region "Help"
    Private Sub ViewHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewHelpToolStripMenuItem.Click

        'Pass the focus to the tsp
        tspMain.Focus()

        'Show the help with the index
        Help.ShowHelp(Me, Application.StartupPath + "\Help\RCBlast Help.chm", HelpNavigator.TableOfContents)
    End Sub

    Private Sub ReportABugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportABugToolStripMenuItem.Click

        'Pass the focus to the tsp
        tspMain.Focus()

        'Open an email with fields filled
        Dim objCall As New System.Diagnostics.Process()
        ' A mailto URI with subject and body parameters opens a prefilled message in the system's
        ' mail handler.
        objCall.StartInfo.FileName = "mailto:" & "bugs@support.example?subject=RCBlast Bug Report&body=I'd like to report a bug!"
        objCall.Start()
    End Sub
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        'Pass the focus to the tsp
        tspMain.Focus()

        ' WebRequest.Create returns a WebRequest, which is converted implicitly to HttpWebRequest
        ' here.
        Dim WebRequestObject As System.Net.HttpWebRequest = System.Net.WebRequest.Create("http://www.updates.example/download/version.txt")

        Try
            ' Any failure while getting or reading the response falls to the Catch, which shows a
            ' generic connection message.
            Using WebResponseObject As System.Net.HttpWebResponse = WebRequestObject.GetResponse()
            Using sr As New System.IO.StreamReader(WebResponseObject.GetResponseStream())
            Dim newestversion As String = sr.ReadToEnd()
            Dim currentversion As String = My.Settings.Version
            ' A result of zero or more means the installed version is equal to or newer than the
            ' downloaded one, and both count as up to date.
            If CompareVersionText(currentversion, newestversion) >= 0 Then
                MessageBox.Show("Your version of RCBlast (v" & currentversion.ToString & ") is up to date with the latest version (v" & newestversion.ToString & ").", "RCBlast", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("A newer version of RCBlast is available. Please visit http://www.updates.example/ to download the latest version(v" & newestversion.ToString & ").", "RCBlast", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            WebResponseObject.Close()
            WebRequestObject = Nothing
            WebResponseObject.Close()
            WebRequestObject = Nothing
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Cannot check for the latest version of RCBlast." & vbNewLine & _
                            "Please check your network connection, or try again later.", "RCBlast", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns -1, 0 or 1 by comparing dot-separated parts numerically from left to right, with a
    ''' missing part counting as 0. For example, "1.2" against "1.10" compares 1 = 1, then 2 &lt;
    ''' 10, giving -1, and "2.0" against "2" gives 0.
    ''' </summary>
    Private Function CompareVersionText(ByVal strA As String, ByVal strB As String) As Integer
        ' Trim removes surrounding whitespace, such as a trailing newline in the downloaded text,
        ' before splitting.
        Dim partsA() As String = strA.Trim().Split("."c)
        Dim partsB() As String = strB.Trim().Split("."c)
        For i As Integer = 0 To Math.Max(partsA.Length, partsB.Length) - 1
            ' Val reads only the leading number of a part, so a part with no leading digits counts
            ' as 0.
            Dim dblA As Double = If(i < partsA.Length, Val(partsA(i)), 0)
            Dim dblB As Double = If(i < partsB.Length, Val(partsB(i)), 0)
            If dblA <> dblB Then Return If(dblA < dblB, -1, 1)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Handles both the menu item and the toolbar button, and brings an already open donate window
    ''' forward instead of opening a second one.
    ''' </summary>
    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click, tsDonate.Click
        'Pass the focus to the tsp
        tspMain.Focus()

        Dim blnIsOpened As Boolean = False
        'Verify if the form is opened and close it before creating a new form
        For Each objForm As Form In My.Application.OpenForms
            ' The loop does not stop at the first match, so every open instance gets activated.
            If TypeOf (objForm) Is frmDonate Then
                blnIsOpened = True
                objForm.Activate()
            End If
        Next

        'Verify if the form is opened (if the form is open, give a value to read the form)
        If blnIsOpened = False Then
            ' A new window is created only when no open instance was found.
            Dim newMDIChild As New frmDonate
            newMDIChild.Show()
            newMDIChild.Activate()
        End If
    End Sub

#End Region

End Class
