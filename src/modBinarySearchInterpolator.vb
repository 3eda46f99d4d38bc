Module modBinarySearchInterpolator


    ''' <summary>
    ''' Interpolates column j against column i over rows 0 to num_rows-1, which must be sorted
    ''' ascending. Fewer than two rows return 0.
    ''' </summary>
    Public Function Linterp_Standard_Binary_Search(ByVal r(,) As Double, ByVal i As Integer, ByVal j As Integer, ByVal x As Double, ByVal num_rows As Integer) As Double
        'this subroutine is a safed out version of linterp to increase efficiency
        Dim guess As Integer
        Dim index_iguess, index_i_x, index_i_xplus1 As Long
        Linterp_Standard_Binary_Search = 0

        index_iguess = num_rows - 1

        If (index_iguess < 1) Then
            'before doing anything, check if there is anything in the array
            Exit Function 'just get out of here
        End If

        'check for out of bounds...and set to the end of the range if exceeded
        If (x < r(0, i)) Then
            'x is out of the low bounds of data
            'this can happen, so assume linear outside data boundaries...
            index_i_x = 0
            ' Below the table, the first two rows are extended linearly. For example, rows (0,0)
            ' and (1,10) at x = -0.5 give -5.
            index_i_xplus1 = 1
        ElseIf (x > r(index_iguess, i)) Then
            ' Above the table, the last two rows are extended the same way.
            index_i_x = index_iguess - 1
            index_i_xplus1 = index_iguess
        Else
            guess = BinarySearch(r, x, i, 0, index_iguess)
            If guess >= 0 Then
                'result is exact
                'return exact
                Linterp_Standard_Binary_Search = r(guess, j)
                Exit Function
            Else
                'take the lower bound "index"
                guess = -1 * guess
                ' BinarySearch returns -low, the index of the first row above x. Since x lies
                ' inside the range and is not a hit at row 0, low is at least 1, so a miss never
                ' collides with an exact hit at index 0.
                index_i_x = guess - 1
                index_i_xplus1 = guess
            End If
        End If

        Try
            ' Between rows (1,10) and (2,30), x = 1.5 gives 20. Double division does not throw, so
            ' equal x values in the two rows yield Infinity or NaN. An exception leaves the preset
            ' 0.
            Linterp_Standard_Binary_Search = r(index_i_x, j) + (r(index_i_xplus1, j) - r(index_i_x, j)) * (x - r(index_i_x, i)) / (r(index_i_xplus1, i) - r(index_i_x, i))
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same rules as the array form, with each row held as a Double array.
    ''' </summary>
    Public Function Linterp_Standard_Binary_Search(ByVal r As List(Of Double()), ByVal i As Integer, ByVal j As Integer, ByVal x As Double, ByVal num_rows As Integer) As Double
        'this subroutine is a safed out version of linterp to increase efficiency
        Dim guess As Integer
        Dim index_iguess, index_i_x, index_i_xplus1 As Long
        Linterp_Standard_Binary_Search = 0

        index_iguess = num_rows - 1

        If (index_iguess < 1) Then
            'before doing anything, check if there is anything in the array
            Exit Function 'just get out of here
        End If

        'check for out of bounds...and set to the end of the range if exceeded
        If (x < r(0)(i)) Then
            'x is out of the low bounds of data
            'this can happen, so assume linear outside data boundaries...
            index_i_x = 0
            index_i_xplus1 = 1
        ElseIf (x > r(index_iguess)(i)) Then
            index_i_x = index_iguess - 1
            index_i_xplus1 = index_iguess
        Else
            guess = BinarySearch(r, x, i, 0, index_iguess)
            If guess >= 0 Then
                'result is exact
                'return exact
                Linterp_Standard_Binary_Search = r(guess)(j)
                Exit Function
            Else
                'take the lower bound "index"
                guess = -1 * guess
                index_i_x = guess - 1
                index_i_xplus1 = guess
            End If
        End If

        Try
            Linterp_Standard_Binary_Search = r(index_i_x)(j) + (r(index_i_xplus1)(j) - r(index_i_x)(j)) * (x - r(index_i_x)(i)) / (r(index_i_xplus1)(i) - r(index_i_x)(i))
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Resistance R at deflection x along a curve sorted ascending by δ. Fewer than two points
    ''' return 0.
    ''' </summary>
    Public Function Linterp_Standard_Binary_Search_R(ByVal r As List(Of clsResistanceCurve.ResistancePoint), ByVal x As Double) As Double
        'this subroutine is a safed out version of linterp to increase efficiency
        Dim guess As Integer
        Dim index_iguess, index_i_x, index_i_xplus1 As Long
        Linterp_Standard_Binary_Search_R = 0

        index_iguess = r.Count - 1

        If (index_iguess < 1) Then
            'before doing anything, check if there is anything in the array
            Exit Function 'just get out of here
        End If

        'check for out of bounds...and set to the end of the range if exceeded
        If (x < r(0).δ) Then
            'x is out of the low bounds of data
            'this can happen, so assume linear outside data boundaries...
            index_i_x = 0
            index_i_xplus1 = 1
        ElseIf (x > r(index_iguess).δ) Then
            index_i_x = index_iguess - 1
            index_i_xplus1 = index_iguess
        Else
            guess = BinarySearch(r, x, 0, index_iguess)
            If guess >= 0 Then
                'result is exact
                'return exact
                Return r(guess).R
            Else
                'take the lower bound "index"
                guess = -1 * guess
                index_i_x = guess - 1
                index_i_xplus1 = guess
            End If
        End If

        Try
            Return r(index_i_x).R + (r(index_i_xplus1).R - r(index_i_x).R) * (x - r(index_i_x).δ) / (r(index_i_xplus1).δ - r(index_i_x).δ)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Load-mass factor kLM at deflection x, with the same rules as the R lookup.
    ''' </summary>
    Public Function Linterp_Standard_Binary_Search_klm(ByVal r As List(Of clsResistanceCurve.ResistancePoint), ByVal x As Double) As Double
        'this subroutine is a safed out version of linterp to increase efficiency
        Dim guess As Integer
        Dim index_iguess, index_i_x, index_i_xplus1 As Long
        Linterp_Standard_Binary_Search_klm = 0

        index_iguess = r.Count - 1

        If (index_iguess < 1) Then
            'before doing anything, check if there is anything in the array
            Exit Function 'just get out of here
        End If

        'check for out of bounds...and set to the end of the range if exceeded
        If (x < r(0).δ) Then
            'x is out of the low bounds of data
            'this can happen, so assume linear outside data boundaries...
            index_i_x = 0
            index_i_xplus1 = 1
        ElseIf (x > r(index_iguess).δ) Then
            index_i_x = index_iguess - 1
            index_i_xplus1 = index_iguess
        Else
            guess = BinarySearch(r, x, 0, index_iguess)
            If guess >= 0 Then
                'result is exact
                'return exact
                Return r(guess).kLM
            Else
                'take the lower bound "index"
                guess = -1 * guess
                index_i_x = guess - 1
                index_i_xplus1 = guess
            End If
        End If

        Try
            Return r(index_i_x).kLM + (r(index_i_xplus1).kLM - r(index_i_x).kLM) * (x - r(index_i_x).δ) / (r(index_i_xplus1).δ - r(index_i_x).δ)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the index of an exact δ match, otherwise -low, where low is the insertion point. A
    ''' miss at index 0 would look the same as a hit there, so callers only search values that are
    ''' not below the first point.
    ''' </summary>
    Public Function BinarySearch(ByRef r As List(Of clsResistanceCurve.ResistancePoint), ByVal value As Double, ByVal low As Integer, ByVal high As Integer) As Integer
        Dim guess As Integer
        While low <= high 'loop condition
            ' Assigning a Double to an Integer rounds half to even, so 0.5*(0+3) gives 2 and
            ' 0.5*(0+1) gives 0. The result stays within low to high, so the loop still ends.
            guess = 0.5 * (low + high) 'do a new guess
            If value = r(guess).δ Then Return guess
            If value < r(guess).δ Then high = guess - 1 Else low = guess + 1
        End While
        Return -low
    End Function

    Public Function BinarySearch(ByRef r As List(Of Double()), ByVal value As Double, ByVal j As Integer, ByVal low As Integer, ByVal high As Integer) As Integer
        Dim guess As Integer
        While low <= high 'loop condition
            guess = 0.5 * (low + high) 'do a new guess
            If value = r(guess)(j) Then Return guess
            If value < r(guess)(j) Then high = guess - 1 Else low = guess + 1
        End While
        Return -low
    End Function

    Public Function BinarySearch(ByRef r(,) As Double, ByVal value As Double, ByVal j As Integer, ByVal low As Integer, ByVal high As Integer) As Integer
        Dim guess As Integer
        While low <= high 'loop condition
            guess = 0.5 * (low + high) 'do a new guess
            If value = r(guess, j) Then Return guess
            If value < r(guess, j) Then high = guess - 1 Else low = guess + 1
        End While
        Return -low
    End Function

    ''' <summary>
    ''' Indexing an Object element with (j) is late-bound and needs Option Strict Off.
    ''' </summary>
    Public Function BinarySearch(ByRef r As System.Collections.ArrayList, ByVal value As Double, ByVal j As Integer, ByVal low As Integer, ByVal high As Integer) As Integer
        Dim guess As Integer
        While low <= high 'loop condition
            guess = 0.5 * (low + high) 'do a new guess
            If value = r(guess)(j) Then Return guess
            If value < r(guess)(j) Then high = guess - 1 Else low = guess + 1
        End While
        Return -low
    End Function
End Module
