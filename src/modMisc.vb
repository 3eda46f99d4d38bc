' Provides the shared helpers behind the analysis forms: text-box input filters and validators,
' small array and grid utilities, a parabolic strain-hardening stress curve, clipboard and
' tree-view helpers, and a PDF report builder. The keypress filters limit which characters can be
' typed. The whole-value validators then check the finished text and report problems through
' DisplayToolTip. GeneratePDFReport reads an analysis object and the My.Settings section flags. It
' writes a PDF with iTextSharp, drawing each chart on an off-screen ZedGraph control and turning
' it into an image through SaveZedGraphImage. It also uses OnlyAlphaNumericChars to build the file
' name and getRdkLM to convert built-in resistance arrays. The enums near the end name the numeric
' codes that the report code compares against.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.ComponentModel

''' <summary>
''' A VB Module, so every member is shared and can be called from anywhere in the project without
''' qualifying it by the module name.
''' </summary>
Public Module modMisc

    ''' <summary>
    ''' The Description attributes on these members are what GetDescription returns. The report
    ''' compares a resistance curve's model type against Steel and Concrete to choose the wording it
    ''' prints.
    ''' </summary>
    Public Enum HystereticModelType
        <Description("Concrete")> _
        Concrete
        <Description("Steel")> _
        Steel
    End Enum
    Public Enum HystereticModel
        None
        ElastoPlastic
        StiffnessDegrading
    End Enum


    ''' <summary>
    ''' Returns the string associated with the description attribute.
    ''' </summary>
    ''' <param name="currentEnum">Enumeration type to pass into function</param>
    ''' <returns>Description attribute string result</returns>
    ''' <remarks></remarks>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function GetDescription(currentEnum As [Enum]) As String

        ' Both branches below overwrite this value, so the empty string is never returned on its
        ' own.
        Dim resultStr As String = String.Empty
        ' Looks up the enum field whose name matches the value's text. This works only when the
        ' value equals a single declared member, because otherwise no field of that name exists.
        Dim fieldInfo As System.Reflection.FieldInfo = currentEnum.GetType().GetField(currentEnum.ToString)
        ' GetCustomAttribute returns Nothing when the member carries no DescriptionAttribute, and
        ' the If below tests for that case.
        Dim desAttr As DescriptionAttribute = CType(Attribute.GetCustomAttribute(fieldInfo, GetType(DescriptionAttribute)), DescriptionAttribute)
        If desAttr IsNot Nothing Then
            resultStr = desAttr.Description
        Else
            ' Falls back to the member name. HystereticModelType.Steel returns "Steel" from its
            ' attribute, while HystereticModel.ElastoPlastic, which has no attribute, returns
            ' "ElastoPlastic".
            resultStr = currentEnum.ToString()
        End If

        Return resultStr
    End Function
    ''' <summary>
    ''' Forces Text entryes (accessible by 'Text' property) to be only positive numbers.
    ''' </summary>
    ''' <param name="sender">The sender object that called the main program.</param>
    ''' <param name="e">Additional event arguments.</param>
    ''' <param name="title">The title to be used in error messages.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function PositiveNumbersOnly(sender As Object, e As EventArgs, title As String) As Boolean
        ' Stays False for blank text, because neither branch below matches it. Blank input
        ' therefore gives False without showing a tooltip.
        PositiveNumbersOnly = False
        ' sender is late-bound, so any control with Text and Focus members works. The
        ' non-short-circuit And evaluates both tests, and only non-blank, non-numeric text reaches
        ' this branch.
        If Not IsNumeric(sender.Text) And sender.text <> "" Then
            ' Icon code 1 selects the information icon listed in the DisplayToolTip remarks.
            DisplayToolTip(sender, title, "Must enter a number.", 1)
            ' Clearing the text and returning focus to the control makes the user re-enter the
            ' value before moving on.
            sender.text = ""
            sender.focus()
            Return False

        ElseIf IsNumeric(sender.Text) Then
            ' Val reads the leading number, so "-3" is rejected here while "0" and "12.5" pass and
            ' return True.
            If Val(sender.Text) < 0 Then
                DisplayToolTip(sender, title, title & " must be a positive number.", 1)
                sender.text = ""
                sender.focus()
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Forces Text entryes (accessible by 'Text' property) to be only negative numbers.
    ''' </summary>
    ''' <param name="sender">The sender object that called the main program.</param>
    ''' <param name="e">Additional event arguments.</param>
    ''' <param name="title">The title to be used in error messages.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function NegativeNumbersOnly(sender As Object, e As EventArgs, title As String) As Boolean
        ' Defaults to False, which is the result for blank text, exactly as in
        ' PositiveNumbersOnly.
        NegativeNumbersOnly = False
        If Not IsNumeric(sender.Text) And sender.text <> "" Then
            DisplayToolTip(sender, title, "Must enter a number.", 1)
            sender.text = ""
            sender.focus()
            Return False

        ElseIf IsNumeric(sender.Text) Then
            ' Only values greater than zero are refused. "0" and "-2.5" both return True, and "4"
            ' clears the box with a tooltip.
            If Val(sender.Text) > 0 Then
                DisplayToolTip(sender, title, title & " must be a negative number.", 1)
                sender.text = ""
                sender.focus()
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Forces Text entryes (accessible by 'Text' property) to be only integers (including positive & negative)
    ''' </summary>
    ''' <param name="sender">The sender object that called the main program.</param>
    ''' <param name="e">Additional event arguments.</param>
    ''' <param name="title">The title to be used in error messages.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function NumbersOnly(sender As Object, e As EventArgs, title As String) As Boolean
        ' Unlike the two validators above, this one returns True for blank text, because blank
        ' input falls into the Else branch.
        NumbersOnly = False
        ' Only the numeric test is applied, so decimals such as "2.5" and negatives such as "-7"
        ' both pass.
        If Not IsNumeric(sender.Text) And sender.text <> "" Then
            DisplayToolTip(sender, title, "Must enter a number.", 1)
            sender.text = ""
            sender.focus()
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Displays a neat little balloon tooltip message. Useful for errors.
    ''' </summary>
    ''' <param name="sender">The sender object that called the main program.</param>
    ''' <param name="title">Title of tooltip</param>
    ''' <param name="message">Message of tooltip</param>
    ''' <param name="icon">Display icon</param>
    ''' <remarks>
    ''' Icon values:
    ''' 0 - no icon
    ''' 1 - information icon
    ''' 2 - warning icon
    ''' 3 - error icon
    ''' </remarks>
    Public Sub DisplayToolTip(ByRef sender As Object, ByVal title As String, ByVal message As String, ByVal icon As Integer)
        ' sender must be a Control; the balloon shows below it for three seconds. The icon numbers
        ' are those of ToolTipIcon.
        Dim tip As New ToolTip With {.IsBalloon = True, .ToolTipTitle = title, .ToolTipIcon = CType(icon, ToolTipIcon)}
        ' The offsets are relative to the control, so x = 0 and y = sender.Height place the
        ' balloon's anchor at the control's lower-left corner.
        tip.Show(message, sender, 0, sender.Height, 3000)
    End Sub
    ''' <summary>
    ''' VBByRefStr passes each string as a writable native buffer, and any change is copied back
    ''' into the .NET string after the call returns. The handles, flags and rectangle pointer are
    ''' all passed as Integer.
    ''' </summary>
    Private Declare Function XBalloonMsgShow Lib "\Tools\XBalloonMsg\XBalloonMsgDll.dll" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszTitle As String,
        <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszMsg As String,
        ByVal hCtrl As Integer,
        ByVal hParent As Integer,
        ByVal hInstance As Integer,
        ByVal hIcon As Integer,
        ByVal bUseBalloonTips As Integer,
        ByVal nTimeOutSeconds As Integer,
        ByVal pRect As Integer,
        ByVal bSubclassParent As Integer) As Integer

    ''' <summary>
    ''' These user32 declarations return the handle of the window that has keyboard focus and the
    ''' parent handle of a given window.
    ''' </summary>
    Private Declare Function GetFocus Lib "user32" () As Integer
    Private Declare Function GetParent Lib "user32" (ByVal hwnd As Integer) As Integer


    ''' <summary>
    ''' Finds the max value in an array.
    ''' </summary>
    ''' <param name="r">Array method applies to.</param>
    ''' <param name="j">Column to find max value from.</param>
    ''' <param name="startrow">Row to start at</param>
    ''' <param name="endrow">Row to end at</param>
    ''' <param name="step_size">Step size to check each row at.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindMax(r As ArrayList, j As Integer, startrow As Integer, endrow As Integer, step_size As Integer) As Integer
        ' Returned as-is when the loop does not run, for example when startrow is greater than
        ' endrow with a positive step. In that case row 0 is reported.
        FindMax = 0
        For j2 = startrow To endrow Step step_size
            ' The first visited row seeds the running best index, so no sentinel value is needed
            ' for the comparison.
            If j2 = startrow Then
                FindMax = j2
            Else
                ' The <= comparison lets a later row win a tie. With column values 5, 7, 7, 2 in
                ' rows 0 to 3 and step 1, the result is row 2, not row 1.
                If r(FindMax)(j) <= r(j2)(j) Then
                    FindMax = j2
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Mirror of FindMax that returns the row index of the smallest value in column j. It also
    ''' returns 0 when the range is empty.
    ''' </summary>
    Public Function FindMin(r As ArrayList, j As Integer, startrow As Integer, endrow As Integer, step_size As Integer) As Integer
        FindMin = 0
        For j2 = startrow To endrow Step step_size
            If j2 = startrow Then
                FindMin = j2
            Else
                ' The >= comparison makes ties go to the later row. For values 4, 1, 1, 6 the
                ' result is row 2.
                If r(FindMin)(j) >= r(j2)(j) Then
                    FindMin = j2
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Gets the hinge properties for a hinge properties datagridview.
    ''' </summary>
    ''' <param name="grid">Hinge properties datagridview.</param>
    ''' <returns>Array of hinge properties.</returns>
    ''' <remarks></remarks>
    Public Function getHingeProperties(grid As DataGridView) As Double(,)
        ' The grid needs more than three rows, counting its last row, before any values are
        ' copied. Smaller grids produce the fixed zero array below.
        If grid.RowCount > 3 Then
            ' The array has RowCount - 1 rows and three columns, so the grid's last row is left
            ' out. With RowCount = 5, rows 0 to 3 are copied into a 4 x 3 array.
            Dim tmpprop(grid.RowCount - 2, 2) As Double
            Dim i As Integer = 0
            For i = 0 To grid.RowCount - 2
                ' Cell values are converted implicitly to Double. Only grid columns 0 and 1 are
                ' read, so the array's third column stays 0.
                tmpprop(i, 0) = grid.Item(0, i).Value
                tmpprop(i, 1) = grid.Item(1, i).Value
            Next
            Return tmpprop
        Else
            ' A 2 x 3 array of zeros is returned when the grid is too short to hold hinge data.
            Dim end_array(1, 2) As Double
            Return end_array
        End If
    End Function

    ''' <summary>
    ''' Forces only numeric characters as allowable keypress events for a textbox.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub NumericCharactersOnly(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Meant for KeyPress handlers. It checks only the typed character, not where it lands, so
        ' text like "1-.-" can still be typed and must be caught by the validators above.
        Dim alphad As String = "0123456789.-" 'This line adds the alloed character

        ' Character code 8 is backspace, and it is always let through so the user can still delete
        ' text.
        If AscW(e.KeyChar) <> 8 Then ' if you want to allow backspace key
            ' Setting Handled to True suppresses the keystroke, so the character never reaches the
            ' text box.
            If alphad.IndexOf(e.KeyChar) = -1 Then
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Forces only positive numeric characters as allowable keypress events for a textbox.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub PositiveNumericCharactersOnly(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' The same filter without the minus sign, so a negative value cannot be typed, although a
        ' decimal point still can.
        Dim alphad As String = "0123456789." 'This line adds the alloed character

        If AscW(e.KeyChar) <> 8 Then ' if you want to allow backspace key
            If alphad.IndexOf(e.KeyChar) = -1 Then
                e.Handled = True ' If you want to display an error message, put your codes here instead of e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Forces only integer characters as allowable keypress events for a textbox.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub IntegerCharactersOnly(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only the ten digits are allowed, which rules out signs and decimal points.
        Dim alphad As String = "0123456789" 'This line adds the alloed character

        If AscW(e.KeyChar) <> 8 Then ' if you want to allow backspace key
            If alphad.IndexOf(e.KeyChar) = -1 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Strain hardening slope for concrete and steel stress-strain representations.
    ''' </summary>
    Public Function StrainHardeningStress(fy As Double, fu As Double, es As Double, esh As Double, eu As Double) As Double
        ' Uses x = (es - esh) / (eu - esh) and scales 2x - x^2 by (fu - fy). At es = esh the
        ' stress is fy, and at es = eu it is fu with zero slope. For example, fy = 400, fu = 600,
        ' esh = 0.01, eu = 0.1 and es = 0.055 give x = 0.5, so the stress is 400 + 200 * 0.75 =
        ' 550. eu must differ from esh.
        Return fy + (fu - fy) * (2 * (es - esh) / (eu - esh) - ((es - esh) / (eu - esh)) ^ 2)
    End Function
    Public Function StrainHardeningStress(fy As Double, fu As Double, fsh As Double, es As Double, esh As Double, eu As Double) As Double
        ' Same parabola, but the rise is fu - fsh added on top of fy. At es = eu the stress is fy
        ' + fu - fsh, which equals fu only when fsh = fy.
        Return fy + (fu - fsh) * (2 * (es - esh) / (eu - esh) - ((es - esh) / (eu - esh)) ^ 2)
    End Function

    ''' <summary>
    ''' Copies plot data to clipboard in CSV format.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub CopyPlotDataToClipboardAsCSV(sender As System.Object, e As System.EventArgs)

        ' Wired to a context-menu item. The chain of casts runs from the clicked item to its
        ' ContextMenuStrip, then to the control the menu was opened on. Any other sender type
        ' throws InvalidCastException.
        Dim menuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim owner As ContextMenuStrip = DirectCast(menuItem.Owner, ContextMenuStrip)
        Dim zg1 As ZedGraph.ZedGraphControl = DirectCast(owner.SourceControl, ZedGraph.ZedGraphControl)
        Dim csv As New System.Text.StringBuilder
        Dim i As Integer = 0
        ' Only the first curve in the pane is copied. Any further curves are ignored.
        If zg1.GraphPane.CurveList.Count <> 0 Then
            ' The header row holds the X and Y axis titles. Values on every line are tab-separated
            ' despite the method's name.
            csv.AppendLine(zg1.GraphPane.XAxis.Title.Text.ToString & vbTab & zg1.GraphPane.YAxis.Title.Text.ToString)
            For i = 0 To zg1.GraphPane.CurveList(0).Points.Count - 1 Step 1
                Dim pointpair As ZedGraph.PointPair = zg1.GraphPane.CurveList(0).Points(i)
                ' Numbers are turned into text by string concatenation, so they use the current
                ' culture's decimal separator.
                csv = csv.AppendLine(pointpair.X & vbTab & pointpair.Y)
            Next
            My.Computer.Clipboard.SetText(csv.ToString)
        Else
            ' With no curves on the pane, nothing is put on the clipboard and the user gets a
            ' warning box instead.
            MsgBox("Not data to copy!", MsgBoxStyle.Exclamation, "No data to copy")
        End If
    End Sub

    ''' <summary>
    ''' Recursive check tree view nodes.
    ''' </summary>
    ''' <param name="parent_node"></param>
    ''' <param name="is_checked"></param>
    ''' <remarks></remarks>
    Public Sub SetSubtreeChecked(ByVal parent_node As TreeNode, ByVal is_checked As Boolean)
        ' Sets the node before recursing into its children, giving a pre-order walk of the whole
        ' subtree. Each assignment can raise the TreeView's BeforeCheck and AfterCheck events.
        parent_node.Checked = is_checked
        Dim i As Integer
        For i = 0 To parent_node.Nodes.Count - 1
            SetSubtreeChecked(parent_node.Nodes(i), is_checked)
        Next i
    End Sub
    ''' <summary>
    ''' Quick array sort function.
    ''' </summary>
    ''' <param name="pvarArray">Array</param>
    ''' <param name="plngDim">Sort by this dimension</param>
    ''' <param name="plngCol">Sort this column</param>
    ''' <param name="plngLeft">Left value</param>
    ''' <param name="plngRight">Right value</param>
    ''' <remarks></remarks>
    Sub QuickSort2(ByRef pvarArray As Object, plngDim As Long, plngCol As Long, Optional plngLeft As Long = 0, Optional plngRight As Long = 0)

        Dim lngFirst As Long
        Dim lngLast As Long
        Dim varMid As Object
        Dim lngI As Long
        Dim lngJ As Long
        Dim varSwap As Object
        Dim lngK As Long

        ' These bounds belong to the dimension that is not being reordered. The swap loops walk
        ' across them so that whole rows or columns move together.
        lngFirst = LBound(pvarArray, plngDim)
        lngLast = UBound(pvarArray, plngDim)

        ' With plngDim = 1, the columns of the array are reordered by the values in row plngCol.
        ' With plngDim = 2, the rows are reordered by the values in column plngCol.
        Select Case plngDim

            Case 1
                ' plngRight = 0 marks the first call, which widens the range to the whole second
                ' dimension. Recursive calls always pass a right bound above zero, so they keep
                ' their subrange.
                If plngRight = 0 Then
                    plngLeft = LBound(pvarArray, 2)
                    plngRight = UBound(pvarArray, 2)
                End If
                lngI = plngLeft
                lngJ = plngRight
                ' The middle element's key is copied as the pivot before any swap. Later swaps
                ' therefore do not change the value being compared against.
                varMid = pvarArray(plngCol, (plngLeft + plngRight) \ 2)
                Do
                    ' Hoare-style scans move inward until each side finds an element on the wrong
                    ' side of the pivot. The bound checks stop a scan at the range edge.
                    Do While pvarArray(plngCol, lngI) < varMid And lngI < plngRight
                        lngI = lngI + 1
                    Loop
                    Do While varMid < pvarArray(plngCol, lngJ) And lngJ > plngLeft
                        lngJ = lngJ - 1
                    Loop
                    ' Swaps entire columns, so all the values in a column stay together. Equal
                    ' keys can still change order, which means the sort is not stable.
                    If lngI <= lngJ Then
                        For lngK = lngFirst To lngLast
                            varSwap = pvarArray(lngK, lngI)
                            pvarArray(lngK, lngI) = pvarArray(lngK, lngJ)
                            pvarArray(lngK, lngJ) = varSwap
                        Next
                        lngI = lngI + 1
                        lngJ = lngJ - 1
                    End If
                Loop Until lngI > lngJ
                ' Recursion covers the left part up to lngJ and the right part from lngI. Ranges
                ' with a single element stop the recursion.
                If plngLeft < lngJ Then QuickSort2(pvarArray, plngDim, plngCol, plngLeft, lngJ)
                If lngI < plngRight Then QuickSort2(pvarArray, plngDim, plngCol, lngI, plngRight)
            Case 2
                If plngRight = 0 Then
                    plngLeft = LBound(pvarArray, 1)
                    plngRight = UBound(pvarArray, 1)
                End If
                lngI = plngLeft
                lngJ = plngRight
                ' Row version of the same partition. For keys 3, 1, 2 the first pass swaps rows 0
                ' and 1, and the recursion on rows 1 to 2 swaps them, ending with 1, 2, 3.
                varMid = pvarArray((plngLeft + plngRight) \ 2, plngCol)
                Do
                    Do While pvarArray(lngI, plngCol) < varMid And lngI < plngRight
                        lngI = lngI + 1
                    Loop
                    Do While varMid < pvarArray(lngJ, plngCol) And lngJ > plngLeft
                        lngJ = lngJ - 1
                    Loop
                    If lngI <= lngJ Then
                        ' Moves every column of rows lngI and lngJ, so each row keeps its own data
                        ' while it is reordered.
                        For lngK = lngFirst To lngLast
                            varSwap = pvarArray(lngI, lngK)
                            pvarArray(lngI, lngK) = pvarArray(lngJ, lngK)
                            pvarArray(lngJ, lngK) = varSwap
                        Next
                        lngI = lngI + 1
                        lngJ = lngJ - 1
                    End If
                Loop Until lngI > lngJ
                If plngLeft < lngJ Then QuickSort2(pvarArray, plngDim, plngCol, plngLeft, lngJ)
                If lngI < plngRight Then QuickSort2(pvarArray, plngDim, plngCol, lngI, plngRight)
            Case Else
                ' Any dimension other than 1 or 2 returns without changing the array.
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Dual-sorter sorts an array values of n-rows and 2 columns according to DimensionToSort parameter.
    ''' </summary>
    ''' <param name="arrArray">Array</param>
    ''' <param name="DimensionToSort">Column number to sort.</param>
    ''' <remarks></remarks>
    Sub DualSorter(ByRef arrArray As Object, DimensionToSort As Object)
        Dim i As Object
        Dim iMaxIndex As Object
        Dim j As Object
        Dim iCurrentValue1 As Object
        Dim iCurrentValue2 As Object
        Dim iMaxValue1 As Object
        Dim iMaxValue2 As Object
        Dim iColumnIndex As Object
        ' The partner column is the other one of the two, so each key travels with its paired
        ' value. Only values 1 and 0 are accepted.
        If DimensionToSort = 1 Then
            iColumnIndex = 0
        ElseIf DimensionToSort = 0 Then
            iColumnIndex = 1
        Else
            MsgBox("Invalid dimension for DimensionToSort: must be value of 1 or 0.")
        End If

        ' UBound with no rank gives the upper bound of the first dimension, which is the last row
        ' index. Each pass fixes one position, selection-sort style.
        For i = 0 To UBound(arrArray)

            'store current values
            iCurrentValue1 = arrArray(i, DimensionToSort)
            iCurrentValue2 = arrArray(i, iColumnIndex)

            iMaxValue1 = arrArray(i, DimensionToSort)
            iMaxValue2 = arrArray(i, iColumnIndex)

            'set the current max index to the current array iteration
            iMaxIndex = i

            ' Scans the rows below i for the smallest key, despite the "Max" variable names, so
            ' the result is in ascending order.
            For j = i + 1 To UBound(arrArray)
                ' The strict < keeps the first of several equal minimums.
                If arrArray(j, DimensionToSort) < iMaxValue1 Then
                    iMaxIndex = j
                    iMaxValue1 = arrArray(j, DimensionToSort)
                    iMaxValue2 = arrArray(j, iColumnIndex)
                End If
            Next

            ' swap array values if necessary
            If iMaxIndex <> i Then
                ' Exchanges both columns of row i and the minimum row. Keys 5, 2, 9 paired with a,
                ' b, c become 2b, 5a, 9c after the first pass.
                arrArray(iMaxIndex, DimensionToSort) = iCurrentValue1
                arrArray(iMaxIndex, iColumnIndex) = iCurrentValue2
                arrArray(i, DimensionToSort) = iMaxValue1
                arrArray(i, iColumnIndex) = iMaxValue2
            End If

        Next
    End Sub
    ''' <summary>
    ''' Writes the PDF and returns its full path. Six sections are each controlled by a My.Settings
    ''' flag. Progress is reported to the background worker after each section, whether or not it
    ''' was included.
    ''' </summary>
    Public Function GeneratePDFReport(ByRef obj As clsStructuralAnalysis, FilePath As String, ByRef bgworker As System.ComponentModel.BackgroundWorker) As String
        GeneratePDFReport = ""
        Const arialuniTTF As String = "ARIALUNI.TTF" 'has the file name of ariuni.ttf (a font supporting the Euro symbol)
        'arialuniTTF variable is used in this method
        'Open font ARIALUNI.TTF (this is a Microsoft font - included with Microsft Office and downloadable from their site in depth
        'See MSDN on GetFolderPath

        'Create a document object

        'Create an output file stream
        If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/RCBlast Reports") Then
            ' The reports folder on the user's desktop is created on first use, before the file
            ' stream below is opened inside it.
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/RCBlast Reports")
        End If
        ' The name is a date stamp, a time stamp and the analysis title stripped to ASCII letters
        ' and digits, joined by underscores. A title of "Wall A-1" contributes "WallA1". The same
        ' value becomes the function's return.
        GeneratePDFReport = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/RCBlast Reports/" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & "_" & OnlyAlphaNumericChars(obj.Title) & ".pdf"
        Dim n As Integer = 0
        ' FileMode.Create overwrites any file that already has this name.
        Dim file As New System.IO.FileStream(GeneratePDFReport, IO.FileMode.Create)
        ' US Letter page with left and right margins of 50 points and top and bottom margins of 40
        ' points.
        Dim Adoc As New iTextSharp.text.Document(iTextSharp.text.PageSize.LETTER, 50, 50, 40, 40)


        ' Progress advances in steps of 14 through the sections and jumps to 100 at the end.
        bgworker.ReportProgress(14)

        'Associate document on disk

        'Associate it with the event
        Dim evnt As New pdfPage
        ' Registering the pdfPage object as the writer's page-event handler, with showPageCount
        ' set, gives it a call at each page event while the document is written.
        evnt.showPageCount = True
        Dim aWrite = iTextSharp.text.pdf.PdfWriter.GetInstance(Adoc, file)
        aWrite.PageEvent = evnt

        ' The font file is taken from the system Fonts folder. If it is missing, CreateFont throws
        ' before any section's Try block runs, so the exception reaches the caller.
        Dim arialuniTTFPath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.Fonts), arialuniTTF)
        'Create a new base font
        Dim basicFont As iTextSharp.text.pdf.BaseFont = iTextSharp.text.pdf.BaseFont.CreateFont(arialuniTTFPath, iTextSharp.text.pdf.BaseFont.IDENTITY_H, False)

        ' All four fonts share one base font and differ only in size and weight. Text set in them
        ' can draw any glyph the font file contains, such as δ and ε.
        Dim fontTitle As iTextSharp.text.Font = New iTextSharp.text.Font(basicFont, 24, iTextSharp.text.Font.BOLD, iTextSharp.text.BaseColor.BLACK)
        Dim fontH1 As iTextSharp.text.Font = New iTextSharp.text.Font(basicFont, 18, iTextSharp.text.Font.BOLD, iTextSharp.text.BaseColor.BLACK)
        Dim fontBody As iTextSharp.text.Font = New iTextSharp.text.Font(basicFont, 12, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.BLACK)
        Dim fontBodyBold As iTextSharp.text.Font = New iTextSharp.text.Font(basicFont, 12, iTextSharp.text.Font.BOLD, iTextSharp.text.BaseColor.BLACK)

        'Meta data
        With Adoc
            ' Metadata must be added before the document is opened, which is why this block comes
            ' before Open.
            .AddAuthor(obj.Analyst)
            .AddCreator("RCBlast - Blast Analysis Software")
            .AddKeywords("SDOF time-history PI results blast pressure impulse")
            .AddSubject("Analysis: " & obj.Title & "; by: " & obj.Analyst)
            .AddTitle("RCBlast Analysis Report")
        End With


        'open document for writing
        Adoc.Open()


        ''''''''''''''''''''''''''''''''
        ' General Information
        ''''''''''''''''''''''''''''''''
        If My.Settings.chkGeneralInfo Then 'only add if selected to be added to report.
            ' n counts only the sections that are included, so headings are numbered without gaps.
            ' If the general section is off, the structure section becomes "1.".
            n += 1
            ' A blank title is replaced by a bracketed placeholder heading.
            If obj.Title = "" Then Adoc.Add(New iTextSharp.text.Paragraph("[ Unnamed RCBlast Analysis ]" & Environment.NewLine, fontTitle)) Else Adoc.Add(New iTextSharp.text.Paragraph(obj.Title & Environment.NewLine, fontTitle))
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". General Information" & Environment.NewLine, fontH1))

            ' Each section has its own Try. A failure shows a numbered message box and keeps
            ' whatever the section had already added, and the report then carries on with the next
            ' section.
            Try
                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Analyst: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(obj.Analyst & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Analysis Units: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk("Metric (ms, mm, kg, kN)" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Date Created: ", fontBodyBold))
                ' The analysis date is printed as month-day-year.
                Paragraph1.Add(New iTextSharp.text.Chunk(obj.AnalysisDate.ToString("MM-dd-yyyy") & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Analysis Filepath: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(FilePath & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Comments: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(obj.Comments & Environment.NewLine, fontBody))
                Adoc.Add(Paragraph1)
            Catch ex As Exception
                MsgBox("1" & vbCrLf & ex.ToString)
            End Try

        End If
        bgworker.ReportProgress(28)


        ''''''''''''''''''''''''''''''''
        ' Structure Properties
        ''''''''''''''''''''''''''''''''
        If My.Settings.chkStructureProperties Then
            ' The heading is added outside the Try, so it stays in the report even when building
            ' the section's body fails.
            n += 1
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". Structure Properties" & Environment.NewLine, fontH1))
            Try
                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Total Mass: ", fontBodyBold))
                ' Values are rounded to two decimals before being joined to their unit labels.
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.Mass, 2) & " kg" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Area: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.Area, 2), fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk(" m", fontBody))
                ' A small 8-point "2" raised 5 points acts as the superscript in m².
                Paragraph1.Add(New iTextSharp.text.Chunk("2", iTextSharp.text.FontFactory.GetFont("th", 8)).SetTextRise(5))
                Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))
                Paragraph1.Add(New iTextSharp.text.Chunk("Damping: ", fontBodyBold))
                ' Damping is divided by 1000 to match the kNs/m label, so a stored 2500 prints as
                ' 2.5.
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.Damping / 1000, 2) & " kNs/m" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))
                Adoc.Add(Paragraph1)
                ' RdType 0 prints the user's resistance table, and RdType 1 prints the settings,
                ' material curves, section and moment-curvature of the selected built-in function.
                Select Case obj.SDOF.Properties.RdType
                    Case 0
                        Dim Paragraph As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                        Paragraph.Add(New iTextSharp.text.Chunk("Resistance Function Type: ", fontBodyBold))
                        Paragraph.Add(New iTextSharp.text.Chunk("User-defined custom resistance function" & Environment.NewLine & Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph)
                        Dim myTable As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(3)
                        ' KeepTogether moves the whole table to the next page rather than
                        ' splitting it, as long as it fits on one page.
                        myTable.KeepTogether = True

                        Dim ptitle As New iTextSharp.text.Phrase
                        ptitle.Add(New iTextSharp.text.Chunk("Table: ", fontBodyBold))
                        ptitle.Add(New iTextSharp.text.Chunk("Resistance curve data points.", fontBody))
                        Dim pcell As New iTextSharp.text.pdf.PdfPCell(ptitle)
                        ' The caption cell spans all three columns. Horizontal alignment 1 centres
                        ' it.
                        pcell.Colspan = 3
                        pcell.HorizontalAlignment = 1
                        myTable.AddCell(pcell)

                        Dim ptext As New iTextSharp.text.Phrase
                        ptext = New iTextSharp.text.Phrase
                        ptext.Add(New iTextSharp.text.Chunk("δ  (mm)", fontBodyBold))
                        myTable.AddCell(ptext)
                        ptext = New iTextSharp.text.Phrase
                        ptext.Add(New iTextSharp.text.Chunk("R  (kN)", fontBodyBold))
                        myTable.AddCell(ptext)
                        ptext = New iTextSharp.text.Phrase
                        ptext.Add(New iTextSharp.text.Chunk("k", fontBodyBold))
                        ' Negative text rise lowers "LM" to form the subscript in kLM.
                        ptext.Add(New iTextSharp.text.Chunk("LM", iTextSharp.text.FontFactory.GetFont("th", 8)).SetTextRise(-5))
                        myTable.AddCell(ptext)
                        ' Each resistance point fills one table row of three cells: δ and R
                        ' rounded to two decimals, and kLM rounded to three.
                        For Each rlkPt As clsResistanceCurve.ResistancePoint In obj.CustomResistancefunction.Rd_kLM
                            ptext = New iTextSharp.text.Phrase
                            ptext.Add(New iTextSharp.text.Chunk(Math.Round(rlkPt.δ, 2), fontBody))
                            myTable.AddCell(ptext)
                            ptext = New iTextSharp.text.Phrase
                            ptext.Add(New iTextSharp.text.Chunk(Math.Round(rlkPt.R, 2), fontBody))
                            myTable.AddCell(ptext)
                            ptext = New iTextSharp.text.Phrase
                            ptext.Add(New iTextSharp.text.Chunk(Math.Round(rlkPt.kLM, 3), fontBody))
                            myTable.AddCell(ptext)
                        Next
                        Adoc.Add(myTable)
                    Case 1
                        Dim Paragraph As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                        Paragraph.Add(New iTextSharp.text.Chunk("Resistance Function Type: ", fontBodyBold))
                        Paragraph.Add(New iTextSharp.text.Chunk("Built-in structural analysis module" & Environment.NewLine, fontBody))
                        Paragraph.Add(New iTextSharp.text.Chunk("Resistance Function Name: ", fontBodyBold))
                        ' lstRdSelectedIndex picks which built-in resistance function's name is
                        ' printed. The same index is used for the hysteresis and damage values
                        ' further down.
                        Paragraph.Add(New iTextSharp.text.Chunk(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).keyP & Environment.NewLine, fontBody))


                        Paragraph.Add(New iTextSharp.text.Chunk("Analysis Type: ", fontBodyBold))
                        ' Codes 1 to 4 each add their own load details. Code 0 prints a
                        ' placeholder, and any other code adds nothing after the label.
                        Select Case obj.AnalysisType
                            Case 0
                                Paragraph.Add(New iTextSharp.text.Chunk("None selected." & Environment.NewLine, fontBody))
                            Case 1
                                Paragraph.Add(New iTextSharp.text.Chunk("One or more axial loads." & Environment.NewLine, fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Initial axial load: ", fontBody))
                                ' Axial loads are divided by 1000 for the kN label, so 150000
                                ' prints as 150.
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MinAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                                Paragraph.Add(New iTextSharp.text.Chunk("       End axial load: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MaxAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Number of intermediate load steps: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(obj.MPhi.NumAxialLoadIncrements.ToString & Environment.NewLine))
                            Case 2
                                Paragraph.Add(New iTextSharp.text.Chunk("Variable axial load." & Environment.NewLine, fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Initial axial load: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MinAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                                Paragraph.Add(New iTextSharp.text.Chunk("       End axial load: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MaxAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Number of intermediate load steps: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(obj.MPhi.NumAxialLoadIncrements.ToString & Environment.NewLine))
                            Case 3
                                Paragraph.Add(New iTextSharp.text.Chunk("Post-peak FRP debonding." & Environment.NewLine, fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Axial load: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MinAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                            Case 4
                                Paragraph.Add(New iTextSharp.text.Chunk("Compression membrane arching action." & Environment.NewLine, fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Axial load: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.MinAxialLoad / 1000, 2).ToString & " kN" & Environment.NewLine))
                                Paragraph.Add(New iTextSharp.text.Chunk("       Axial stiffness of lateral supports: ", fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.AxialSupportStiffness, 2).ToString & " kN/mm" & Environment.NewLine))
                        End Select
                        Paragraph.Add(New iTextSharp.text.Chunk("Support Conditions: ", fontBodyBold))
                        ' Only code 2 adds the rotational spring stiffness line.
                        Select Case obj.SupportType
                            Case 0
                                Paragraph.Add(New iTextSharp.text.Chunk("None." & Environment.NewLine, fontBody))
                            Case 1
                                Paragraph.Add(New iTextSharp.text.Chunk("Simply-supported." & Environment.NewLine, fontBody))
                            Case 2
                                Paragraph.Add(New iTextSharp.text.Chunk("Partially or fully-fixed." & Environment.NewLine, fontBody))
                                Paragraph.Add(New iTextSharp.text.Chunk("Rotational support stiffness: ", fontBodyBold))
                                Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.RotationalSpringStiffness, 2) & " Nm/rad" & Environment.NewLine, fontBody))
                        End Select
                        Paragraph.Add(New iTextSharp.text.Chunk("Member Length: ", fontBodyBold))
                        Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.Length, 2) & " m" & Environment.NewLine, fontBody))
                        Paragraph.Add(New iTextSharp.text.Chunk("Plastic Hinge Length: ", fontBodyBold))
                        ' The hinge length is multiplied by 1000 for the mm label and rounded to
                        ' one decimal, so 0.25 prints as 250.
                        Paragraph.Add(New iTextSharp.text.Chunk(Math.Round(obj.MPhi.PlasticHingeLength * 1000, 1).ToString & " mm" & Environment.NewLine, fontBody))
                        Paragraph.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph)

                        '''''''''''''''''''''''''''''''''''''''
                        'Material properties
                        '''''''''''''''''''''''''''''''''''''''
                        Dim g1 As Integer = 0
                        ' Five off-screen graph controls are created up front. g1 counts how many
                        ' of them were actually drawn, so that the two-column table can be padded.
                        Dim g1_concrete As New ZedGraph.ZedGraphControl
                        Dim g2_concrete As New ZedGraph.ZedGraphControl
                        Dim g3_tensionsteel As New ZedGraph.ZedGraphControl
                        Dim g4_compressionsteel As New ZedGraph.ZedGraphControl
                        Dim g5_frp As New ZedGraph.ZedGraphControl

                        ' A two-column table lays out the material charts side by side.
                        Dim materialtable As New iTextSharp.text.pdf.PdfPTable(2)

                        ' A curve is drawn only when its array exists and has an upper bound above
                        ' zero, meaning at least two points.
                        If Not obj.Materials.UnconfinedConcrete.ssConcrete Is Nothing Then
                            If obj.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0) > 0 Then
                                g1 += 1
                                ' Setting the size explicitly is what gives a control that is
                                ' never shown a real drawing area.
                                g1_concrete.Width = 800
                                g1_concrete.Height = 800
                                initializeGraph(g1_concrete, "Strain ε (mm/m)", "Stress, σ (MPa)", "Unconfined Concrete Stress-Strain Curve")
                                If obj.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0) > 0 Then plotData(g1_concrete, obj.Materials.UnconfinedConcrete.ssConcrete, "Unconfined concrete stress-strain curve", 0, obj.Materials.UnconfinedConcrete.ssConcrete.GetUpperBound(0), 1, True)
                                ' Converts the rendered chart to a PDF image. Transparent pixels
                                ' are replaced with white.
                                Dim g1_concrete_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(g1_concrete), iTextSharp.text.BaseColor.WHITE)
                                ' Scaling to 75 percent fits two 800-pixel-wide charts into the
                                ' two columns.
                                g1_concrete_png.ScalePercent(75, 75)
                                ' Alignment 1 centres the image.
                                g1_concrete_png.Alignment = 1
                                materialtable.AddCell(g1_concrete_png)
                            End If
                        End If
                        If Not obj.Materials.ConfinedConcrete.ssConcrete Is Nothing Then
                            If obj.Materials.ConfinedConcrete.ssConcrete.GetUpperBound(0) > 0 Then
                                g1 += 1
                                g2_concrete.Width = 800
                                g2_concrete.Height = 800
                                initializeGraph(g2_concrete, "Strain ε (mm/m)", "Stress, σ (MPa)", "Confined Concrete Stress-Strain Curve")

                                If obj.Materials.ConfinedConcrete.ssConcrete.GetUpperBound(0) > 0 Then plotData(g2_concrete, obj.Materials.ConfinedConcrete.ssConcrete, "Confined concrete stress-strain curve", 0, obj.Materials.ConfinedConcrete.ssConcrete.GetUpperBound(0), 1, True)
                                Dim g2_concrete_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(g2_concrete), iTextSharp.text.BaseColor.WHITE)
                                g2_concrete_png.ScalePercent(75, 75)
                                g2_concrete_png.Alignment = 1
                                materialtable.AddCell(g2_concrete_png)
                            End If
                        End If
                        If Not obj.Materials.TensionSteel.ssSteel Is Nothing Then
                            If obj.Materials.TensionSteel.ssSteel.GetUpperBound(0) > 0 Then
                                g1 += 1
                                g3_tensionsteel.Width = 800
                                g3_tensionsteel.Height = 800
                                initializeGraph(g3_tensionsteel, "Strain ε (mm/m)", "Stress, σ (MPa)", "Tension Steel Stress-Strain Curve")
                                If obj.Materials.TensionSteel.ssSteel.GetUpperBound(0) > 0 Then plotData(g3_tensionsteel, obj.Materials.TensionSteel.ssSteel, "Tension steel stress-strain curve", 0, obj.Materials.TensionSteel.ssSteel.GetUpperBound(0), 1, True)
                                Dim g3_tensionsteel_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(g3_tensionsteel), iTextSharp.text.BaseColor.WHITE)
                                g3_tensionsteel_png.ScalePercent(75, 75)
                                g3_tensionsteel_png.Alignment = 1
                                materialtable.AddCell(g3_tensionsteel_png)
                            End If
                        End If

                        If Not obj.Materials.CompressionSteel.ssSteel Is Nothing Then
                            If obj.Materials.CompressionSteel.ssSteel.GetUpperBound(0) > 0 Then
                                g1 += 1
                                g4_compressionsteel.Width = 800
                                g4_compressionsteel.Height = 800
                                initializeGraph(g4_compressionsteel, "Strain ε (mm/m)", "Stress, σ (MPa)", "Compression Steel Stress-Strain Curve")
                                If obj.Materials.CompressionSteel.ssSteel.GetUpperBound(0) > 0 Then plotData(g4_compressionsteel, obj.Materials.CompressionSteel.ssSteel, "Compression steel stress-strain curve", 0, obj.Materials.CompressionSteel.ssSteel.GetUpperBound(0), 1, True)
                                Dim g4_compressionsteel_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(g4_compressionsteel), iTextSharp.text.BaseColor.WHITE)
                                g4_compressionsteel_png.ScalePercent(75, 75)
                                g4_compressionsteel_png.Alignment = 1
                                materialtable.AddCell(g4_compressionsteel_png)
                            End If
                        End If

                        If Not obj.Materials.FRP.ssFRP Is Nothing Then
                            If obj.Materials.FRP.ssFRP.GetUpperBound(0) > 0 Then
                                g1 += 1
                                g5_frp.Width = 800
                                g5_frp.Height = 800
                                initializeGraph(g5_frp, "Strain ε (mm/m)", "Stress, σ (MPa)", "Externally bonded FRP Stress-Strain Curve")
                                If obj.Materials.FRP.ssFRP.GetUpperBound(0) > 0 Then plotData(g5_frp, obj.Materials.FRP.ssFRP, "Externally bonded FRP stress-strain curve", 0, obj.Materials.FRP.ssFRP.GetUpperBound(0), 1, True)
                                Dim g5_frp_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(g5_frp), iTextSharp.text.BaseColor.WHITE)
                                g5_frp_png.ScalePercent(75, 75)
                                g5_frp_png.Alignment = 1
                                materialtable.AddCell(g5_frp_png)
                            End If
                        End If
                        ' iText drops a table row that is not complete, so an odd chart count gets
                        ' an empty cell. Three charts become four cells and two full rows.
                        If Not g1 Mod 2 = 0 Then
                            materialtable.AddCell("")
                        End If

                        Adoc.Add(materialtable)
                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Material property summary." & Environment.NewLine & Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)

                        ' The images were already extracted, so the graph controls can be released
                        ' here, including any that were never drawn.
                        g1_concrete.Dispose()
                        g2_concrete.Dispose()
                        g3_tensionsteel.Dispose()
                        g4_compressionsteel.Dispose()
                        g5_frp.Dispose()
                        '''''''''''''''''''''''''''''''''''''''
                        '''''''''''''''''''''''''''''''''''''''


                        '''''''''''''''''''''''''''''''''''''''
                        'Section properties
                        '''''''''''''''''''''''''''''''''''''''
                        Dim pnlSection As New DoubleBufferPanel
                        ' The panel is never shown. Its 600 x 400 size sets the canvas that the
                        ' cross-section is drawn for.
                        pnlSection.Size = New Drawing.Size(600, 400)
                        Dim pea As PaintEventArgs = New PaintEventArgs(pnlSection.CreateGraphics(), pnlSection.DisplayRectangle)
                        ' The section drawing method receives the cross-section together with the
                        ' rebar and bonded-FRP collections, and returns a finished image.
                        Dim sectiondrawing As Image = obj.CrossSection.DrawCrossSectionForReport(obj.CrossSection, obj.Rebar.Rebar, obj.EBFRP.EBFRP, pnlSection)
                        Dim sectiondrawing_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(sectiondrawing, iTextSharp.text.BaseColor.WHITE)
                        sectiondrawing_png.ScalePercent(50, 50)
                        sectiondrawing_png.Alignment = 1
                        ' GetVerticalPosition gives the space left above the bottom of the page.
                        ' When less than 1.25 times the figure's height remains, a new page is
                        ' started so the figure and its caption stay together. A figure 200 points
                        ' tall needs 250 points.
                        If aWrite.GetVerticalPosition(True) < 1.25 * sectiondrawing_png.ScaledHeight Then
                            Adoc.NewPage()
                        End If
                        Adoc.Add(sectiondrawing_png)
                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Structure cross-section." & Environment.NewLine & Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)
                        '''''''''''''''''''''''''''''''''''''''
                        '''''''''''''''''''''''''''''''''''''''


                        '''''''''''''''''''''''''''''''''''''''
                        'Moment-curvature
                        '''''''''''''''''''''''''''''''''''''''
                        Dim graphMomentCurvature As New ZedGraph.ZedGraphControl
                        graphMomentCurvature.Width = 800
                        graphMomentCurvature.Height = 400
                        initializeGraph(graphMomentCurvature, "Curvature, ϕ (1/m)", "Moment, M (Nm)", "Moment-curvature")
                        ' Each hinge adds one curve from its MPhi_Global data, labelled with its
                        ' keyP, so every hinge appears on a shared moment-curvature plot.
                        For Each hng As clsHingeProperty In obj.HingeArray
                            plotData(graphMomentCurvature, hng.MPhi_Global, hng.keyP, 3, 2, False, False, 0)
                        Next
                        Dim graphMomentCurvature_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphMomentCurvature), iTextSharp.text.BaseColor.WHITE)
                        ' Charts that are 800 x 400 are scaled to 45 percent to fit the width of
                        ' the text column.
                        graphMomentCurvature_png.ScalePercent(45, 45)
                        graphMomentCurvature_png.Alignment = 1

                        If aWrite.GetVerticalPosition(True) < 1.25 * graphMomentCurvature_png.ScaledHeight Then
                            Adoc.NewPage()
                        End If
                        Adoc.Add(graphMomentCurvature_png)
                        graphMomentCurvature.Dispose()
                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Moment-curvature relationships of the structure.", fontBody))
                        Adoc.Add(Paragraph1)
                        '''''''''''''''''''''''''''''''''''''''''''
                        '''''''''''''''''''''''''''''''''''''''''''
                End Select

                ' This paragraph sits outside the Select, so hysteresis settings are printed for
                ' every resistance type. RdType picks where the values come from.
                Paragraph1 = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Consider Hysteretic Response? ", fontBodyBold))
                If obj.SDOF.Properties.ResistanceCurve.ConsiderHysteresis Then
                    Paragraph1.Add(New iTextSharp.text.Chunk("Yes" & Environment.NewLine, fontBody))
                    Paragraph1.Add(New iTextSharp.text.Chunk("Hysteretic Model: ", fontBodyBold))
                    ' Custom functions take their yield displacements and unloading stiffness from
                    ' CustomResistancefunction.
                    If obj.SDOF.Properties.RdType = 0 Then
                        If obj.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Steel Then
                            Paragraph1.Add(New iTextSharp.text.Chunk("Perfect plastic (steel)" & Environment.NewLine, fontBody))
                        ElseIf obj.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Concrete Then
                            Paragraph1.Add(New iTextSharp.text.Chunk("Degrading stiffness Clough (reinforced concrete)" & Environment.NewLine, fontBody))
                        End If
                        Paragraph1.Add(New iTextSharp.text.Chunk("Inbound (positive) yield displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.δy_pos, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Rebound (negative) yield displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.δy_neg, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Unloading stiffness: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.UnloadingStiffness, 2) & " kN/mm" & Environment.NewLine, fontBody))
                    ElseIf obj.SDOF.Properties.RdType = 1 Then
                        If obj.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Steel Then
                            Paragraph1.Add(New iTextSharp.text.Chunk("Perfect plastic (steel)" & Environment.NewLine, fontBody))
                        ElseIf obj.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Concrete Then
                            Paragraph1.Add(New iTextSharp.text.Chunk("Degrading stiffness Clough (reinforced concrete)" & Environment.NewLine, fontBody))
                        End If
                        Paragraph1.Add(New iTextSharp.text.Chunk("Inbound (positive) yield displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).δy_pos, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Rebound (negative) yield displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).δy_neg, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Unloading stiffness: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).unloadingstiffness, 2) & " kN/mm" & Environment.NewLine, fontBody))
                    End If
                Else
                    Paragraph1.Add(New iTextSharp.text.Chunk("No" & Environment.NewLine, fontBody))
                End If
                Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))
                Adoc.Add(Paragraph1)

                Paragraph1 = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Consider Accumulated Damage? ", fontBodyBold))
                ' Accumulated damage is reported as Yes only when hysteresis is also turned on. If
                ' either flag is off, "No" is printed.
                If obj.SDOF.Properties.ResistanceCurve.ConsiderAccumulatedDamage And obj.SDOF.Properties.ResistanceCurve.ConsiderHysteresis Then
                    Paragraph1.Add(New iTextSharp.text.Chunk("Yes" & Environment.NewLine, fontBody))
                    If obj.SDOF.Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Steel Then
                        Paragraph1.Add(New iTextSharp.text.Chunk("NOTE: Accumulated damage and the steel hysteretic model are currently not compatible. I'm working on this issue." & Environment.NewLine, fontBody))
                    End If
                    If obj.SDOF.Properties.RdType = 0 Then
                        Paragraph1.Add(New iTextSharp.text.Chunk("Residual displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.δ_residual, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Previous inbound (positive) max. displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.δpos_max, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Previous rebound (negative) max. displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.CustomResistancefunction.δneg_max, 2) & " mm" & Environment.NewLine, fontBody))
                    ElseIf obj.SDOF.Properties.RdType = 1 Then
                        Paragraph1.Add(New iTextSharp.text.Chunk("Residual displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).δ_residual, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Previous inbound (positive) max. displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).δpos_max, 2) & " mm" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Previous rebound (negative) max. displacement: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).δneg_max, 2) & " mm" & Environment.NewLine, fontBody))
                    End If
                Else
                    Paragraph1.Add(New iTextSharp.text.Chunk("No" & Environment.NewLine, fontBody))
                End If
                Adoc.Add(Paragraph1)


            Catch ex As Exception
                MsgBox("2" & vbCrLf & ex.ToString)
            End Try

        End If
        bgworker.ReportProgress(42)

        ''''''''''''''''''''''''''''''''''''''''''''''
        ' Static resistance time-history (PI analysis)
        ''''''''''''''''''''''''''''''''''''''''''''''
        If My.Settings.chkResistanceCurve Then
            ' Numbered like the other sections. Its caption paragraph is reused for the figure
            ' below the chart.
            n += 1
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". Resistance Curve" & Environment.NewLine, fontH1))
            Try

                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()

                '''''''''''''''''''
                'Resistance curve plot
                '''''''''''''''''''
                Dim graphResistance As New ZedGraph.ZedGraphControl
                graphResistance.Width = 800
                graphResistance.Height = 400
                ' This call passes a secondary axis title for kLM, so the chart carries both
                ' resistance and load-mass factor axes.
                initializeGraph(graphResistance, "Displacement, δ (mm)", "Resistance, R (kN)", "Load-mass Factor, kLM", "Load-Deformation Characteristics")
                ' A negative RdType skips all plotting, and the empty chart's image is still added
                ' to the report.
                If obj.SDOF.Properties.RdType > -1 Then
                    If obj.SDOF.Properties.RdType = 0 Then
                        plotResistanceCurve(graphResistance, obj.CustomResistancefunction.Rd_kLM, "ok?", "Resistance", "Transformation Factor")
                    ElseIf obj.SDOF.Properties.RdType = 1 Then
                        ' Built-in functions keep their curve as a plain array, which getRdkLM
                        ' converts to the point list that plotResistanceCurve expects.
                        plotResistanceCurve(graphResistance, getRdkLM(obj.BuiltInResistanceFunctions.Item(obj.lstRdSelectedIndex).ResistanceFunction), "ok?", "Resistance", "Transformation Factor")
                    End If
                    ' The hysteretic loop recorded by the SDOF run is drawn over the resistance
                    ' curve when it holds any points.
                    If obj.SDOF.HystereticLoop.Count > 0 Then plotData(graphResistance, obj.SDOF.HystereticLoop, "Hysteretic Loop", 0, 1, False, True)
                End If
                Dim graphResistance_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphResistance), iTextSharp.text.BaseColor.WHITE)
                graphResistance_png.ScalePercent(45, 45)
                graphResistance_png.Alignment = 1

                ' The same page-break rule as the other figures: a new page is started when less
                ' than 1.25 times the image's scaled height remains.
                If aWrite.GetVerticalPosition(True) < 1.25 * graphResistance_png.ScaledHeight Then
                    Adoc.NewPage()
                End If
                Adoc.Add(graphResistance_png)
                graphResistance.Dispose()
                '''''''''''''''''''


                Paragraph1 = New iTextSharp.text.Paragraph()
                Paragraph1.Alignment = 1
                Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk("Structure resistance curve.", fontBody))
                Adoc.Add(Paragraph1)
            Catch ex As Exception
                MsgBox("3" & vbCrLf & ex.ToString)
            End Try


        End If
        bgworker.ReportProgress(56)


        ' Applied pressure time history (really important)
        If My.Settings.chkAppliedPressure Then
            ' The applied pressure section is numbered from the running section count like the
            ' others.
            n += 1
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". Applied Pressure" & Environment.NewLine, fontH1))
            Try
                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Applied Pressure Type: ", fontBodyBold))
                ' Adding 1 shifts the codes so that -1 maps to case 0 (None), and the PrType enum
                ' values 0 to 3 map to cases 1 to 4. For example, ChargeWeightStandoff = 1 lands
                ' in case 2.
                Select Case obj.SDOF.Properties.PrType + 1
                    Case 0
                        Paragraph1.Add(New iTextSharp.text.Chunk("None" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)
                    Case 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Triangular blast parameters" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Peak positive pressure: ", fontBodyBold))
                        ' The triangular pulse values are read from the
                        ' ChargeStandoffBlastParameters object, the same object the charge-weight
                        ' case uses.
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.Pr_pos, 2) & " kPa" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Positive phase duration: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.td_pos, 2) & " ms" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Peak negative pressure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.Pr_neg, 2) & " kPa" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Negative phase duration: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.td_neg, 2) & " ms" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)

                        Dim graphPr As New ZedGraph.ZedGraphControl
                        graphPr.Width = 800
                        graphPr.Height = 400
                        initializeGraph(graphPr, "Time, t (ms)", "Pressure, P (kPa)", "Applied Pressure")
                        ' The plotted curve is TriangularPr, drawn over its full row range.
                        plotData(graphPr, obj.SDOF.Properties.TriangularPr, "Applied Pressure", 0, obj.SDOF.Properties.TriangularPr.GetUpperBound(0), 1, True)
                        Dim graphPr_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphPr), iTextSharp.text.BaseColor.WHITE)
                        graphPr_png.ScalePercent(45, 45)
                        graphPr_png.Alignment = 1

                        If aWrite.GetVerticalPosition(True) < 1.25 * graphPr_png.ScaledHeight Then
                            Adoc.NewPage()
                        End If
                        Adoc.Add(graphPr_png)
                        graphPr.Dispose()

                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Applied pressure time-history.", fontBody))
                        Adoc.Add(Paragraph1)


                    Case 2
                        Paragraph1.Add(New iTextSharp.text.Chunk("Charge-weight/stand-off" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Hemispherical TNT charge-weight: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.ChargeMass, 2) & " kg" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Stand-off distance: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.ChargeStandoffBlastParameters.StandoffDistance, 2) & " m" & Environment.NewLine, fontBody))

                        Dim BlastEffect As clsBlastEffectsCalc.BlastParameters
                        ' Computes the blast parameters from the stored charge mass and stand-off.
                        ' The result supplies every printed value below and the pressure history
                        ' that is plotted.
                        BlastEffect = obj.SDOF.Properties.ChargeStandoffBlastParameters.CalcBlastEffects(False)

                        Paragraph1.Add(New iTextSharp.text.Chunk("Scaled distance: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.Z, 2), fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk(" m/kg", fontBody))
                        ' A raised 8-point "1/3" renders the unit of scaled distance as
                        ' m/kg^(1/3).
                        Paragraph1.Add(New iTextSharp.text.Chunk("1/3", iTextSharp.text.FontFactory.GetFont("th", 8)).SetTextRise(5))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))

                        Paragraph1.Add(New iTextSharp.text.Chunk("Positive reflected pressure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.Pr_pos, 2) & " kPa" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Positive reflected impulse: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.Ir_pos, 2) & " kPa-ms" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Positive phase duration: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.td_pos, 2) & " ms" & Environment.NewLine, fontBody))


                        Paragraph1.Add(New iTextSharp.text.Chunk("Negative reflected pressure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.Pr_neg, 2) & " kPa" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Negative reflected impulse: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.Ir_neg, 2) & " kPa-ms" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Negative phase duration: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(BlastEffect.td_neg, 2) & " ms" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)

                        Dim graphPr As New ZedGraph.ZedGraphControl
                        graphPr.Width = 800
                        graphPr.Height = 400
                        initializeGraph(graphPr, "Time, t (ms)", "Pressure, P (kPa)", "Applied Pressure")
                        plotData(graphPr, BlastEffect.Pr, "Applied Pressure", 0, BlastEffect.Pr.GetUpperBound(0), 1, True)
                        Dim graphPr_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphPr), iTextSharp.text.BaseColor.WHITE)
                        graphPr_png.ScalePercent(45, 45)
                        graphPr_png.Alignment = 1

                        If aWrite.GetVerticalPosition(True) < 1.25 * graphPr_png.ScaledHeight Then
                            Adoc.NewPage()
                        End If
                        Adoc.Add(graphPr_png)
                        graphPr.Dispose()

                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Applied pressure time-history.", fontBody))
                        Adoc.Add(Paragraph1)

                    Case 3
                        Paragraph1.Add(New iTextSharp.text.Chunk("Custom time-history" & Environment.NewLine & Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)
                        ' A new paragraph for the note printed below the table.
                        Paragraph1 = New iTextSharp.text.Paragraph()

                        ' A two-column time and pressure table, kept on one page when it fits.
                        Dim myTable As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(2)
                        myTable.KeepTogether = True


                        Dim ptitle As New iTextSharp.text.Phrase
                        ptitle.Add(New iTextSharp.text.Chunk("Table: ", fontBodyBold))
                        ptitle.Add(New iTextSharp.text.Chunk("Applied pressure time-history.", fontBody))
                        Dim pcell As New iTextSharp.text.pdf.PdfPCell(ptitle)
                        pcell.Colspan = 2
                        pcell.HorizontalAlignment = 1
                        myTable.AddCell(pcell)

                        Dim ptext As New iTextSharp.text.Phrase
                        ptext = New iTextSharp.text.Phrase
                        ptext.Add(New iTextSharp.text.Chunk("t  (ms)", fontBodyBold))
                        myTable.AddCell(ptext)
                        ptext = New iTextSharp.text.Phrase
                        ptext.Add(New iTextSharp.text.Chunk("Pr  (kPa)", fontBodyBold))
                        myTable.AddCell(ptext)
                        ' ubound is the last row index of the custom pressure history.
                        Dim ubound As Integer = obj.SDOF.Properties.CustomPr.GetUpperBound(0)
                        ' Long histories are cut to rows 0 to 14, and a note saying so is added
                        ' below the table.
                        If ubound > 15 Then
                            For i = 0 To 14
                                ptext = New iTextSharp.text.Phrase
                                ptext.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.CustomPr(i, 0), 2), fontBody))
                                myTable.AddCell(ptext)
                                ptext = New iTextSharp.text.Phrase
                                ptext.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.CustomPr(i, 1), 2), fontBody))
                                myTable.AddCell(ptext)
                            Next
                            Paragraph1.Add(New iTextSharp.text.Chunk("Only displaying the first 15 rows of the custom pressure time-history." & Environment.NewLine, fontBody))
                        Else
                            ' Shorter histories list rows 0 through ubound - 1. With ubound = 10,
                            ' rows 0 to 9 are printed.
                            For i = 0 To ubound - 1
                                ptext = New iTextSharp.text.Phrase
                                ptext.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.CustomPr(i, 0), 2), fontBody))
                                myTable.AddCell(ptext)
                                ptext = New iTextSharp.text.Phrase
                                ptext.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.CustomPr(i, 1), 2), fontBody))
                                myTable.AddCell(ptext)
                            Next
                        End If
                        Adoc.Add(myTable)


                        ' The paragraph holding the optional truncation note is added after the
                        ' table, so the note appears beneath it.
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)

                        Dim graphPr As New ZedGraph.ZedGraphControl
                        graphPr.Width = 800
                        graphPr.Height = 400
                        initializeGraph(graphPr, "Time, t (ms)", "Pressure, P (kPa)", "Applied Pressure")
                        ' The chart plots the whole custom history, even when the table was cut
                        ' short.
                        plotData(graphPr, obj.SDOF.Properties.CustomPr, "Applied Pressure", 0, obj.SDOF.Properties.CustomPr.GetUpperBound(0), 1, True)
                        Dim graphPr_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphPr), iTextSharp.text.BaseColor.WHITE)
                        graphPr_png.ScalePercent(45, 45)
                        graphPr_png.Alignment = 1
                        If aWrite.GetVerticalPosition(True) < 1.25 * graphPr_png.ScaledHeight Then
                            Adoc.NewPage()
                        End If

                        Adoc.Add(graphPr_png)
                        graphPr.Dispose()

                        Paragraph1 = New iTextSharp.text.Paragraph()
                        Paragraph1.Alignment = 1
                        Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                        Paragraph1.Add(New iTextSharp.text.Chunk("Applied pressure time-history.", fontBody))
                        Adoc.Add(Paragraph1)
                    ' Code 4 is PrType.NoPressure shifted by one, so it prints the same text as
                    ' case 0.
                    Case 4
                        Paragraph1.Add(New iTextSharp.text.Chunk("None" & Environment.NewLine, fontBody))
                        Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine, fontBody))
                        Adoc.Add(Paragraph1)
                End Select
            Catch ex As Exception
                MsgBox("4" & vbCrLf & ex.ToString)
            End Try
        End If
        bgworker.ReportProgress(70)

        ''''''''''''''''''''''''''''''''''''''''''''''
        ' SDOF results
        ''''''''''''''''''''''''''''''''''''''''''''''
        If My.Settings.chkSDOFHistory Then
            n += 1
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". SDOF Time-History" & Environment.NewLine, fontH1))
            Try

                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                Paragraph1.Add(New iTextSharp.text.Chunk("Analysis type: ", fontBodyBold))
                ' Code 0 prints as maximum displacement and code 1 as steady state. Any other
                ' value leaves the label without text.
                If obj.SDOF.Properties.SDOFAnalysisType = 0 Then
                    Paragraph1.Add(New iTextSharp.text.Chunk("Maximum displacement" & Environment.NewLine, fontBody))
                ElseIf obj.SDOF.Properties.SDOFAnalysisType = 1 Then
                    Paragraph1.Add(New iTextSharp.text.Chunk("Steady state displacement" & Environment.NewLine, fontBody))
                End If
                Paragraph1.Add(New iTextSharp.text.Chunk("Time step: ", fontBodyBold))
                ' The time step keeps four decimals because it is much smaller than the other
                ' printed times.
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.TimeStep, 4) & " ms" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Max. analysis time: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.MaxTime, 2) & " ms" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Initial displacement: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.InitialDisplacement, 2) & " mm" & Environment.NewLine, fontBody))
                Paragraph1.Add(New iTextSharp.text.Chunk("Initial velocity: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk(Math.Round(obj.SDOF.Properties.InitialVelocity, 2) & " m/s" & Environment.NewLine, fontBody))

                Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))

                Paragraph1.Add(New iTextSharp.text.Chunk(Environment.NewLine))

                Adoc.Add(Paragraph1)

                Dim graphSDOFResults As New ZedGraph.ZedGraphControl
                graphSDOFResults.Width = 800
                graphSDOFResults.Height = 400

                initializeGraph(graphSDOFResults, "Time, t (ms)", "Displacement, d (mm)", "Displacement-Time History")

                '''''''''''''''''''''''''''''''''''
                'SDOF results
                '''''''''''''''''''''''''''''''''''
                If obj.SDOF.Results.Count > 0 Then
                    ' The SDOF displacement is drawn as a solid red line of width 3. The overlay,
                    ' drawn as a dashed black line, is added only when results exist and the
                    ' overlay has points.
                    plotData(graphSDOFResults, obj.SDOF.Results, "SDOF Displacement", 0, 1, False, Color.Red, 3, DashStyle.Solid, False)
                    If obj.SDOF.SDOFOverlay.Count > 0 Then plotData(graphSDOFResults, obj.SDOF.SDOFOverlay, "Displacement overlay", 0, 1, False, Color.Black, 4, DashStyle.Dash, False)
                End If
                '''''''''''''''''''''''''''''''''''
                Dim graphSDOFResults_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphSDOFResults), iTextSharp.text.BaseColor.WHITE)
                graphSDOFResults_png.ScalePercent(45, 45)
                graphSDOFResults_png.Alignment = 1
                If aWrite.GetVerticalPosition(True) < 1.25 * graphSDOFResults_png.ScaledHeight Then
                    Adoc.NewPage()
                End If
                Adoc.Add(graphSDOFResults_png)
                graphSDOFResults.Dispose()


                Paragraph1 = New iTextSharp.text.Paragraph()
                Paragraph1.Alignment = 1
                Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk("SDOF time-history plot.", fontBody))
                Adoc.Add(Paragraph1)
            Catch ex As Exception
                MsgBox("5" & vbCrLf & ex.ToString)
            End Try

        End If
        bgworker.ReportProgress(84)

        ''''''''''''''''''''''''''''''''''''''''''''''
        ' PI diagram
        ''''''''''''''''''''''''''''''''''''''''''''''
        If My.Settings.chkPIDiagram Then
            n += 1
            Adoc.Add(New iTextSharp.text.Paragraph(n & ". PI Diagram" & Environment.NewLine, fontH1))
            Try

                Dim Paragraph1 As iTextSharp.text.Paragraph = New iTextSharp.text.Paragraph()
                Dim graphPI As New ZedGraph.ZedGraphControl
                graphPI.Width = 800
                graphPI.Height = 400
                initializeGraph(graphPI, "Impulse, Ir (kPa-ms)", "Pressure, Pr (kPa)", "Pressure-Impulse Diagram")
                ' The diagram is drawn only when PI results exist. Otherwise the empty axes are
                ' still added as an image.
                If obj.PI.PI_Results.Count > 0 Then plotPIDiagram(graphPI, obj.PI.PI_Results, False)
                Dim graphPI_png As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(SaveZedGraphImage(graphPI), iTextSharp.text.BaseColor.WHITE)
                graphPI_png.ScalePercent(45, 45)
                graphPI_png.Alignment = 1
                If aWrite.GetVerticalPosition(True) < 1.25 * graphPI_png.ScaledHeight Then
                    Adoc.NewPage()
                End If
                Adoc.Add(graphPI_png)
                graphPI.Dispose()

                Paragraph1 = New iTextSharp.text.Paragraph()
                Paragraph1.Alignment = 1
                Paragraph1.Add(New iTextSharp.text.Chunk("Figure: ", fontBodyBold))
                Paragraph1.Add(New iTextSharp.text.Chunk("Pressure-impulse PI diagram.", fontBody))
                Adoc.Add(Paragraph1)
            Catch ex As Exception
                MsgBox("6" & vbCrLf & ex.ToString)
            End Try

        End If
        ' The final progress report marks completion just before the document is closed.
        bgworker.ReportProgress(100)

        ' Closing the document writes its last page and trailer. The writer and the file stream
        ' are closed after it, in that order.
        Adoc.Close()
        aWrite.Close()
        file.Close()
    End Function
    ''' <summary>
    ''' GetImage renders the control's current graph to a bitmap. It works on controls that were
    ''' never shown, as long as their size was set.
    ''' </summary>
    Public Function SaveZedGraphImage(ByRef graph As ZedGraph.ZedGraphControl) As Image
        Return graph.GetImage
    End Function
    ''' <summary>
    ''' Turns a three-column array of displacement, resistance and kLM into a list of resistance
    ''' points for plotting.
    ''' </summary>
    Public Function getRdkLM(ByRef rd As Double(,)) As List(Of clsResistanceCurve.ResistancePoint)
        Dim tmp As New List(Of clsResistanceCurve.ResistancePoint)
        Dim mydp As New clsResistanceCurve.ResistancePoint
        Dim i As Integer = 0
        ' The loop ends at GetUpperBound(0) - 1, so an array with upper bound 4 yields points from
        ' rows 0 to 3.
        For i = 0 To rd.GetUpperBound(0) - 1
            ' A fresh point is created for every row before its fields are set and it is added to
            ' the list.
            mydp = New clsResistanceCurve.ResistancePoint
            mydp.δ = rd(i, 0)
            mydp.R = rd(i, 1)
            mydp.kLM = rd(i, 2)
            tmp.Add(mydp)
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Builds the title part of the report file name by keeping only ASCII letters and digits.
    ''' </summary>
    Public Function OnlyAlphaNumericChars(ByVal OrigString As String) As String

        Dim CleanString As String = "" ' variable to hold the generated string

        Dim currentChar As String

        Dim iLoop As Long
        Dim iLen As Long

        ' Trimming only drops leading and trailing spaces. Inner spaces are removed by the
        ' character test below.
        OrigString = Trim(OrigString) ' remove any unwanted leading/trailing spaces
        iLen = Len(OrigString)

        ' Mid$ counts from 1, so the loop runs from 1 to the string length. An empty or all-symbol
        ' title returns an empty string.
        For iLoop = 1 To iLen
            currentChar = Mid$(OrigString, iLoop, 1)
            If IsAlphaNumeric(Mid$(OrigString, iLoop, 1)) Then ' keep the Alphanumeric and discard others 
                CleanString = CleanString & currentChar
            End If
        Next

        ' For example, "Wall A-1 (rev)" becomes "WallA1rev". Accented letters are dropped as well.
        OnlyAlphaNumericChars = CleanString

    End Function

    Private Function IsAlphaNumeric(ByVal sChr As String) As Boolean

        ' Like with a one-character class matches a single ASCII digit or letter. Anything else,
        ' including spaces and punctuation, gives False.
        IsAlphaNumeric = sChr Like "[0-9A-Za-z]"

    End Function

    ''' <summary>
    ''' The values 0 and 1 match the RdType codes the report checks: 0 for a custom resistance table
    ''' and 1 for a built-in function.
    ''' </summary>
    Public Enum Rd_Types
        CustomRd = 0
        BuiltInRd = 1
    End Enum
    ''' <summary>
    ''' Same numbering as PrType for its first three members, but with no member for the no-pressure
    ''' case.
    ''' </summary>
    Public Enum Pr_Types
        Triangular = 0
        ChargeStandoff = 1
        CustomPr = 2
    End Enum
    ''' <summary>
    ''' The report adds 1 to these codes before choosing a case, so TriangularPulse is case 1 and
    ''' NoPressure is case 4.
    ''' </summary>
    Public Enum PrType
        TriangularPulse = 0
        ChargeWeightStandoff = 1
        CustomPressure = 2
        NoPressure = 3
    End Enum
    ''' <summary>
    ''' The report prints code 0 as maximum displacement and code 1 as steady-state displacement.
    ''' </summary>
    Public Enum SDOF_Analysis_type
        Displacement = 0
        kLM = 1
    End Enum
    ''' <summary>
    ''' Orders resistance points by ascending δ.
    ''' </summary>
    Public Function compareDisplacements(ByVal p1 As clsResistanceCurve.ResistancePoint, ByVal p2 As clsResistanceCurve.ResistancePoint) As Integer
        ' Works as a Comparison for List.Sort, ordering points by ascending δ. Equal displacements
        ' return 0, and Double.CompareTo places NaN before every number.
        Return p1.δ.CompareTo(p2.δ)
    End Function
End Module
