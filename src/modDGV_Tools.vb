''' <summary>
''' Moves numeric tables between a DataGridView and either a two-dimensional array or the clipboard.
''' Loading and pasting both clear the grid first, then add one row per source row and fill cells by
''' column index from zero. Pasting also checks each tab-separated value and clears the grid again
''' when a check fails, so a rejected paste leaves it empty. Copying sends only the selected cells,
''' without header text, to the clipboard.
''' </summary>
Module modDGV_Tools
    ''' <summary>
    ''' Fills the grid row by row from r, read as r(row, column); num_cols must not exceed the
    ''' grid's column count, or indexing a cell throws.
    ''' </summary>
    Public Sub LoadDGVDataFrom2DArray(ByRef dgv As DataGridView, ByRef r(,) As Double, ByVal num_rows As Integer, ByVal num_cols As Integer)
        dgv.Rows.Clear()
        For i As Integer = 0 To num_rows - 1
            dgv.Rows.Add()
            For j As Integer = 0 To num_cols - 1
                dgv.Item(j, i).Value = r(i, j)
            Next
        Next
        dgv.Update()
        dgv.Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with tab-separated clipboard text, one line per row; when
    ''' bolPositiveValuesOnly is set, negative numbers are also rejected.
    ''' </summary>
    Public Sub PasteNumericDataToDGV(ByRef dgv As DataGridView, ByVal bolPositiveValuesOnly As Boolean)
        Dim bolWarn As Boolean = False
        Dim s As String = Clipboard.GetText
        Dim lines() As String = s.Split(Environment.NewLine)
        Dim rows, cols As Integer

        dgv.Rows.Clear()

        Dim r As Integer = 0
        Dim c As Integer = 0

        Try

            For i As Integer = 0 To lines.Length - 1
                Dim vals() As String = lines(i).Split(vbTab)
                ' cols restarts from c, which stays zero, so each pasted line fills from the first
                ' column.
                cols = c
                dgv.Rows.Add()
                For j As Integer = 0 To vals.Length - 1
                    'check to make sure we are not over the number of columns of the dgv
                    If cols > dgv.ColumnCount - 1 Then
                        ' Extra columns do not abort the paste: the rest of that line is dropped
                        ' and a single warning is shown after all lines are read.
                        bolWarn = True
                        GoTo skip
                    End If

                    If r > dgv.Rows.Count - 1 Then
                        MsgBox("too many rows")
                        Exit Sub
                    End If


                    ' The value is written before it is checked; a failed check below clears every
                    ' row, so no partial paste is left behind.
                    With dgv.Item(cols, r)
                        .Value = vals(j).TrimStart()
                    End With
                    cols = cols + 1


                    ' Empty cells pass, so short lines are accepted; any other non-numeric text
                    ' aborts the paste.
                    If Not IsNumeric(vals(j).TrimStart) And Not vals(j).TrimStart = "" Then
                        MsgBox("Data must contain numeric values only.", MsgBoxStyle.Critical, "Check copied data")
                        dgv.Rows.Clear()
                        Exit Sub
                    End If

                    If bolPositiveValuesOnly And Val(vals(j).TrimStart) < 0 Then
                        MsgBox("Data must contain positive numeric values only.", MsgBoxStyle.Critical, "Check copied data")
                        dgv.Rows.Clear()
                        Exit Sub
                    End If
                Next
skip:
                r = r + 1
            Next

            'get rid of the empty dv row that a trailing newline on the clipboard adds
            If lines(lines.Length - 1).Trim = "" Then dgv.Rows.RemoveAt(dgv.Rows.Count - 2)

            If bolWarn = True Then MsgBox("Data contains too many columns. Pasted results may have errors.", MsgBoxStyle.Critical, "Check copied data")


        Catch ex As ArgumentOutOfRangeException
            ' Any out-of-range cell or row index raised in the loop ends up here and empties the
            ' grid.
            MsgBox("Data must be nx2 to be pasted properly. Check the data copied to the clipboard.", MsgBoxStyle.Critical, "Check copied data")
            dgv.Rows.Clear()

        End Try

    End Sub


    ''' <summary>
    ''' copies information from the DGV to the clipboard. usually to paste into excel
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <remarks></remarks>
    Public Sub CopyFromDGV(ByRef dgv As DataGridView)
        'Copy to clipboard functionality
        ' Mono counts no selected cells in GetCellCount and copies the row header unless told not to.
        If (dgv.SelectedCells.Count > 0) Then
            dgv.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            Try
                ' GetClipboardContent packages only the selected cells; if the clipboard is
                ' locked, ExternalException is reported once, with no retry.
                Clipboard.SetDataObject(dgv.GetClipboardContent())
            Catch ex As Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub

    Public Sub ClearDGV(ByRef dgv As DataGridView)
        dgv.Rows.Clear()
    End Sub

End Module
