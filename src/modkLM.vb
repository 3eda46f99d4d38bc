''' <summary>
''' Computes a kLM ratio from nodal results, reading column 0 of result_pt as position and column 3
''' as the profile. Both functions sum squared column-3 values by trapezoids over NNODES-1 equal
''' steps of L/(NNODES-1), then normalise by L and by the last node's value squared.
''' </summary>
Module modkLM

    Public Function calckLM_DistributedLoad(ByVal result_pt(,) As Double, ByVal NNODES As Integer, ByVal L As Double) As Double

        Dim kLM As Double = 0
        Dim Fp As Double = 0
        Dim Le As Double = 0

        Fp = 0
        Le = 0
        kLM = 0
        'calculate the uniformly distributed pressure P

        'uniform stress resultant = average over the length N = 0.5(N2 - N1)(x2-x1)
        For i = 1 To NNODES - 1

            Fp = Fp + (0.5 * (result_pt(i, 3) + result_pt(i - 1, 3)) * (result_pt(i, 0) - result_pt(i - 1, 0)))
            Le = Le + ((result_pt(i, 3) ^ 2 + result_pt(i - 1, 3) ^ 2) * 0.5 * L / (NNODES - 1))
        Next
        Fp = Fp / L / (result_pt(NNODES - 1, 3)) * 2.0
        Le = Le / L / (result_pt(NNODES - 1, 3) ^ 2)
        ' For a constant column 3, Fp is 2 and Le is 1, giving kLM 0.5.
        kLM = Le / Fp

        Return kLM

    End Function

    Public Function calckLM_MidspanPointLoad(ByVal result_pt(,) As Double, ByVal NNODES As Integer, ByVal L As Double) As Double

        Dim kLM As Double = 0
        Dim Fp As Double = 0
        Dim Le As Double = 0

        Fp = 0
        Le = 0
        kLM = 0

        ' The point-load version divides Le by one, so kLM equals the normalised Le.
        Fp = 1
        For i = 1 To NNODES - 1

            Le = Le + ((result_pt(i, 3) ^ 2 + result_pt(i - 1, 3) ^ 2) * 0.5 * L / (NNODES - 1))
        Next
        Le = Le / L / (result_pt(NNODES - 1, 3) ^ 2)
        kLM = Le / Fp

        Return kLM

    End Function
End Module
