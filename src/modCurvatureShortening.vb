Module modCurvatureShortening
    Public Function SymmetricCurvatureShortening(ByVal result_pt(,) As Double, ByVal num_pts As Integer) As Double
        'particular formula for symmetrical problems
        'solves for unloaded length by inspection
        'This is based on assuming the arch deformation follows a circular in all loading domains. This is essentially
        'the same as the Euler theory of straight beams.
        'valid for all deflection ranges

        'this routine calculates the end shortening due to the elliptic integral end
        'shortening assuming an infinitesmall deflection for essentially Euler
        '(very small deflections), Using Castigliano's theorem we have this
        'integral as the derivative with respect to tension:
        '2 * value of integral when solved gives N/EA for a uniformly distributed load



        'i'm using the deflection function w= 4d/l^2 (x^2 - Lx)
        'but instead of integrating, I solve add shortening as summation


        Dim dx As Double
        Dim dy As Double
        Dim total As Double = 0

        ' Needs num_pts >= 2; with fewer points the loop is skipped and the result is 0.
        For i = 1 To num_pts - 1
            dx = result_pt(i, 0) - result_pt(i - 1, 0)
            dy = result_pt(i, 3) - result_pt(i - 1, 3)
            ' Each segment adds dx minus the square root of dx^2 - dy^2, using column 0 as x and
            ' column 3 as y. For example, dx = 1 and dy = 0.1 add 1 - 0.99499 = 0.00501. If |dy|
            ' exceeds |dx|, the root is NaN and so is the total.
            total = total + (dx - Math.Sqrt(dx ^ 2 - dy ^ 2))
        Next


        ' The summed shortening is doubled here; otherwise this matches CurvatureShortening.
        Return (total * 2)

    End Function
    ''B. Curvature Shortening Function - This function will be used to find the end shortening of the arch caused by the arc shortening
    ''   Solves the elliptic integral end shortening from little-g    
    ''   a correction value to be added to the EULER (system unloaded length value)

    Public Function CurvatureShortening(ByVal result_pt(,) As Double, ByVal num_pts As Integer) As Double


        'This is based on assuming the arch deformation follows a circular in all loading domains. This is essentially
        'the same as the Euler theory of straight beams.
        'valid for all deflection ranges

        Dim dx As Double
        Dim dy As Double
        Dim total As Double = 0

        ' Same segment sum as the symmetric version, with no doubling.
        For i = 1 To num_pts - 1
            dx = result_pt(i, 0) - result_pt(i - 1, 0)
            dy = result_pt(i, 3) - result_pt(i - 1, 3)
            total = total + (dx - Math.Sqrt(dx ^ 2 - dy ^ 2))
        Next
        Return total

    End Function
End Module
