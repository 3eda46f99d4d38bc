''' <summary>
''' Evaluates straight-line fits to points held in an ArrayList, where each entry is indexed by
''' column, so col_x and col_y select the x and y values. FindLinearLeastSquaresFit returns m, b and
''' r2 through ByRef arguments and returns the residual sum of squares. ErrorSquared gives that same
''' residual sum for any supplied m and b.
''' </summary>
Module modLeastSquaresRegression
    Public Function ErrorSquared(ByVal points As ArrayList, ByVal num_pts As Integer, _
            ByVal m As Double, ByVal b As Double, ByVal col_x As Integer, ByVal col_y As Integer) As Double
        'find the error squared for a particular line
        Dim total_error As Double = 0.0
        Dim e As Double
        For i As Integer = 0 To num_pts - 1
            e = points(i)(col_y) - (m * points(i)(col_x) + b)
            total_error += e * e
        Next i

        Return total_error

    End Function

    Public Function FindLinearLeastSquaresFit(ByVal points As ArrayList, ByVal num_pts As Integer, _
            ByRef m As Double, ByRef b As Double, ByRef r2 As Double, ByVal col_x As Integer, ByVal col_y As Integer) As Double


        Dim num_pts_f As Double = num_pts
        Dim sum_x As Double = 0
        Dim sum_y As Double = 0
        Dim sum_x2 As Double = 0
        Dim sum_xy As Double = 0

        For i As Integer = 0 To num_pts - 1
            sum_x += points(i)(col_x)
            sum_y += points(i)(col_y)
            sum_x2 += points(i)(col_x) * points(i)(col_x)
            sum_xy += points(i)(col_x) * points(i)(col_y)
        Next i
        ' Slope of a line forced through the origin; for points (1,2) and (2,4), sum_xy is 10 and
        ' sum_x2 is 5, so m is 2.
        m = sum_xy / sum_x2
        b = 0

        Dim xbar As Double = sum_x / num_pts_f
        Dim ybar As Double = sum_y / num_pts_f
        Dim ssxx As Double = 0
        Dim ssyy As Double = 0
        Dim e As Double
        Dim f As Double
        For i As Integer = 0 To num_pts - 1
            ' ssyy is the total spread of y about its mean; ssxx is the residual sum about the
            ' fitted line.
            ssyy = ssyy + (points(i)(col_y) - ybar) ^ 2
            ssxx = ssxx + (points(i)(col_y) - m * points(i)(col_x) - b) ^ 2
        Next


        ' If every y is equal, ssyy is zero and r2 becomes NaN or infinite.
        r2 = (ssyy - ssxx) / ssyy
        Return ssxx
    End Function
End Module
