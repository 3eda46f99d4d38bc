''' <summary>
''' Builds load–deflection resistance curves for a simply-supported beam under uniform load, one
''' curve per entry of the hinge list. GenerateResistanceFunctions walks the hinges and hands each
''' one's positive and negative hinge tables to GenerateResistanceFunciton. That method runs Analyze
''' on each side, negates the rebound side into negative load and deflection, and merges both into
''' one point list. Analyze steps the hinge rotation, solves for the uniform load whose midspan
''' moment matches the hinge moment, and integrates moment into slope and deflection at 11 nodes
''' across the half span. Each call replaces the stored list, so ResistanceFunctions reflects only
''' the latest run.
''' </summary>
<Serializable()> _
Public Class clsSS2
    Inherits clsRdTools
    ''' <summary>
    ''' Nodes across the half span are rows 0 to 10 of each response array, and row NNODES - 1 is
    ''' midspan, where x equals L2.
    ''' </summary>
    Private Const NNODES As Integer = 11
    Private objResistanceFuncions As List(Of arrLoadDeformation)
    Public Sub New()
        objResistanceFuncions = New List(Of arrLoadDeformation)
    End Sub

    Public ReadOnly Property ResistanceFunctions() As List(Of arrLoadDeformation)
        Get
            ' Returns the stored list itself, which is empty after construction until
            ' GenerateResistanceFunctions runs.
            Return objResistanceFuncions
        End Get
    End Property

    Public Sub GenerateResistanceFunctions(ByRef hinges As List(Of clsHingeProperty), ByVal L As Double, ByRef buffer As Text.StringBuilder)
        ' A new list is made rather than the old one cleared, so a list already handed out by
        ' ResistanceFunctions keeps the previous curves.
        objResistanceFuncions = New List(Of arrLoadDeformation)
        Dim w As Integer = 0
        Dim L2 As Double = L / 2.0#
        For Each h As clsHingeProperty In hinges
            Dim pa As New arrLoadDeformation
            pa.P = h.P
            pa.keyP = h.keyP
            buffer.AppendLine(vbCrLf & "Generating Resistance curve for P:=" & h.keyP)
            ' Rebound points are added to the end of pa.IncrementalResponse, and positive points
            ' are inserted at its front in reverse order.
            GenerateResistanceFunciton(L:=L, L2:=L2, _
                                       PositiveHinge:=h.PositiveHinge, NPBH:=h.NPBH, _
                                       EIpos:=h.EIPos, _
                                       NegativeHinge:=h.NegativeHinge, NNBH:=h.NNBH, _
                                       EIneg:=h.EINeg, _
                                       Rd:=pa.IncrementalResponse, buffer:=buffer)
            objResistanceFuncions.Add(pa)
            ' The merged list is sorted before tabulating. pa was already added above, so the sort
            ' acts on that same stored object.
            pa.IncrementalResponse.Sort(New IncrementalResponseComparer)
            ' Each row holds deflection scaled by 1000, resistance scaled by 0.001 and kLM, one
            ' row per sorted point.
            Dim tmp(pa.IncrementalResponse.Count, 3) As Double
            w = 0
            For Each tmp2 As ptLoadDeformation In pa.IncrementalResponse
                tmp(w, 0) = tmp2.d * 1000
                tmp(w, 1) = tmp2.R * 0.001
                tmp(w, 2) = tmp2.kLM
                w += 1
            Next
            pa.ResistanceFunction = tmp
        Next h
    End Sub

    Public Sub GenerateResistanceFunciton(ByVal L As Double, ByVal L2 As Double, _
                                          ByRef PositiveHinge As Double(,), ByVal NPBH As Integer, ByVal EIpos As Double, _
                                          ByRef NegativeHinge As Double(,), ByVal NNBH As Integer, ByVal EIneg As Double, _
                                          ByRef Rd As List(Of ptLoadDeformation), ByRef buffer As Text.StringBuilder)
        Dim PlasticHingeData_Neg As Double(,)
        Dim PlasticHingeData_Pos As Double(,)
        Dim MemberResponse_Pos As New List(Of ptLoadDeformation)
        Dim MemberResponse_Neg As New List(Of ptLoadDeformation)

        ReDim PlasticHingeData_Pos(NPBH + 1, 2)
        ReDim PlasticHingeData_Neg(NNBH + 1, 2)
        buffer.AppendLine("Analyzing inbound response for simply-supported beam...")
        ' Each Analyze call returns 27 points: the inserted zero point followed by 26 rotation
        ' steps.
        MemberResponse_Pos = Analyze(L, L2, PositiveHinge, NPBH, EIpos, buffer)

        buffer.AppendLine("Analyzing rebound response for simply-supported beam...")
        MemberResponse_Neg = Analyze(L, L2, NegativeHinge, NNBH, EIneg, buffer)

        ' Negating d and R puts the rebound curve in the negative quadrant. The point objects are
        ' changed in place and then appended to Rd.
        For Each pt As ptLoadDeformation In MemberResponse_Neg
            pt.d = -1 * pt.d
            pt.R = -1 * pt.R
            Rd.Add(pt)
        Next pt
        MemberResponse_Neg.Clear()

        For Each pt As ptLoadDeformation In MemberResponse_Pos
            ' Index 0 is the zero point from Analyze. The rebound list already put its own zero
            ' point into Rd, so skipping this one keeps the origin from appearing twice.
            If MemberResponse_Pos(0) Is pt Then Continue For
            ' Inserting at the front reverses the positive points, so the largest rotation ends up
            ' first in Rd.
            Rd.Insert(0, pt)
        Next pt
        MemberResponse_Pos.Clear()
    End Sub
    Private Function Analyze(ByVal L As Double, ByVal L2 As Double, _
                             ByVal PH As Double(,), ByVal NPH As Integer, ByVal EI As Double, _
                             ByRef buffer As Text.StringBuilder) As List(Of ptLoadDeformation)
        Dim r As Integer
        Dim j As Integer
        Dim Increment As Double
        Dim convergence_increment As Double
        Dim count As Double
        Dim current_theta As Double
        Dim NElems As Integer
        Dim Response As New List(Of ptLoadDeformation)
        Dim cLR As New ptLoadDeformation
        NElems = 15

        Dim i As Integer
        convergence_increment = 0.00001#
        Increment = 1.0#
        count = 0
        ' Reciprocal of the flexural stiffness, multiplied into every slope and deflection term
        ' below.
        Dim Δr As Double = (1.0# / EI)
        Dim R_Q1 As Double
        Dim M_Q1 As Double
        Dim moment_theta As Double
        Dim th_Q0 As Double
        Dim element_response As Double(,)
        Dim slope_max As Double
        Dim slope_iterator As Double

        Dim mu As Double
        Dim Rq As Double
        Dim w As Double

        'first get the maximum moment, corresponding to the
        'maximum moment capacity.
        Dim max_theta As Double = PH(NPH - 1, 0)
        ' Steps are 4% of max_theta. j_pt runs from 0 to 25, so the 26 points reach 25 × 0.04 =
        ' 1.0 × max_theta.
        Dim theta_step As Double = 0.04 * max_theta
        Dim max_moment As Double
        Dim current_moment As Double

        current_theta = 0.0#
        w = 0.0#
        ReDim element_response(11, 4)
        Dim j_pt As Integer = 0
        Do While j_pt <= 25


            current_theta = j_pt * theta_step
            If current_theta = 0 Then
                ' A zero rotation would make current_moment / current_theta divide by zero, so the
                ' first step uses 1e-7 of the rotation in table row 1 instead. This needs at least
                ' two table rows.
                current_theta = PH(1, 0) * 0.0000001
            End If
            ' Moment at current_theta, looked up with column 0 as the key and column 1 as the
            ' value.
            current_moment = Linterp_Standard_Binary_Search(PH, 0, 1, current_theta, NPH)

            ' moment_theta × current_theta gives back current_moment. R_Q1 and th_Q0 use that
            ' product.
            moment_theta = current_moment / current_theta
            slope_max = 10000.0#
            ' Two distinct starting loads give the first secant step a nonzero denominator.
            slope_iterator = slope_max * 1.1
            Increment = 1.0#
            count = 0.0#
            ' A fresh array is needed for every point because cLR keeps a reference to it. Reusing
            ' one array would leave every stored point showing the last profile.
            ReDim element_response(11, 4)
            For i = 0 To 10
                element_response(i, 0) = i * 0.1 * L2
            Next
            Do
                count = count + 1
                ' Under uniform load w, the midspan moment of a simply-supported span is wL²/8. Rq
                ' and mu are that moment for the two current guesses.
                Rq = slope_max * L ^ 2 / 8.0#
                mu = slope_iterator * L ^ 2 / 8.0#


                ' Secant step toward Rq = current_moment. Because Rq is linear in the load, the
                ' first step lands exactly on 8 × current_moment / L², and the second yields a
                ' zero increment, which ends the loop. Example: L = 4 and current_moment = 20 give
                ' 8 × 20 / 16 = 10.
                Increment = (slope_max - slope_iterator) / (Rq - mu) _
                                    * (Rq - current_moment)
                slope_iterator = slope_max
                slope_max = slope_max - Increment
                ' Support term of the moment polynomial, which equals -w × L2 at the converged
                ' load. For w = 10, L2 = 2 and current_moment = 20 it is -10 - 10 = -20, and the
                ' midspan moment 10 × 4 / 2 - 20 × 2 = -20 is the hinge moment with a negative
                ' sign.
                R_Q1 = -slope_max * L2 * 0.5# - (moment_theta * current_theta / L2)
                M_Q1 = 0.0#
                ' EI times the support slope. Its load terms cancel the moment integral at
                ' midspan, so the slope there equals current_theta, and current_theta × x is added
                ' to every deflection.
                th_Q0 = EI * current_theta + slope_max * L2 ^ 3 / 12.0# + (moment_theta * current_theta * L2 / 2.0#)
                Dim th_Q1 As Double
                th_Q1 = 0.0#
                For i = 0 To 10
                    w = element_response(i, 0)
                    ' Column 1 is moment, column 2 slope and column 3 deflection, each the
                    ' integral of the previous column scaled by 1/EI. th_Q1 = 0 pins deflection to
                    ' zero at the support. Example: L = 4, w = 10, EI = 1000 and current_theta =
                    ' 0.01 give a midspan deflection of (6.667 - 26.667 + 73.333) / 1000 = 0.0533.
                    ' That is the elastic 5wL⁴/384EI = 0.0333 plus current_theta × L2 = 0.02.
                    element_response(i, 1) = slope_max * w ^ 2 * 0.5# + R_Q1 * w + M_Q1
                    element_response(i, 2) = slope_max * w ^ 3 * 0.1666667# * Δr + R_Q1 * w ^ 2 * 0.5# * Δr + M_Q1 * w * Δr + th_Q0 * Δr
                    element_response(i, 3) = slope_max * w ^ 4 * 0.041666667# * Δr + R_Q1 * w ^ 3 * 0.16666667# * Δr + M_Q1 * w ^ 2 * 0.5# * Δr + th_Q0 * w * Δr + th_Q1 * Δr
                Next

                ' The same columns are recomputed with slope_iterator, so on exit element_response
                ' describes the load stored in cLR.w.
                R_Q1 = -slope_iterator * L2 * 0.5# - (moment_theta * current_theta / L2)
                M_Q1 = 0.0#
                th_Q0 = EI * current_theta + slope_iterator * L2 ^ 3 / 12.0# + (moment_theta * current_theta * L2 / 2.0#)
                th_Q1 = 0.0#
                For i = 0 To 10
                    w = element_response(i, 0)
                    element_response(i, 1) = slope_iterator * w ^ 2 * 0.5# + R_Q1 * w + M_Q1
                    element_response(i, 2) = slope_iterator * w ^ 3 * 0.1666667# * Δr + R_Q1 * w ^ 2 * 0.5# * Δr + M_Q1 * w * Δr + th_Q0 * Δr
                    element_response(i, 3) = slope_iterator * w ^ 4 * 0.041666667# * Δr + R_Q1 * w ^ 3 * 0.16666667# * Δr + M_Q1 * w ^ 2 * 0.5# * Δr + th_Q0 * w * Δr + th_Q1 * Δr
                Next
            Loop While Not (System.Math.Abs(Increment) < convergence_increment Or count >= NElems)
            cLR = New ptLoadDeformation
            cLR.MemberResponse = element_response
            cLR.w = slope_iterator
            ' R is the total load: intensity times span.
            cLR.R = slope_iterator * L  'current load, Rq
            cLR.x = element_response(NNODES - 1, 0)
            ' Midspan deflection, taken from row 10, column 3.
            cLR.d = element_response(NNODES - 1, 3)
            cLR.kLM = modkLM.calckLM_DistributedLoad(element_response, NNODES, L)
            cLR.Δ = modCurvatureShortening.SymmetricCurvatureShortening(element_response, NNODES)
            Response.Add(cLR)
            j_pt += 1
        Loop

        'insert a row for zero response


        cLR = New ptLoadDeformation
        ' The zero point has node positions only. Moment, slope and deflection stay zero, and
        ' Analyze never writes column 4.
        element_response = New Double(11, 4) {}
        For i = 0 To 10
            element_response(i, 0) = i * 0.1 * L2
        Next
        cLR.MemberResponse = element_response
        cLR.w = 0.0#
        cLR.R = 0.0#
        cLR.x = 0.0#
        cLR.d = 0.0#
        ' kLM is copied from the first computed point, the one at near-zero rotation.
        cLR.kLM = Response(0).kLM
        cLR.Δ = 0.0#


        ' Index 0 holds the origin, and GenerateResistanceFunciton relies on this when it skips
        ' the first positive point.
        Response.Insert(0, cLR)
        Return Response
    End Function
    ''' <summary>
    ''' Computes a single point for a given current_theta by the same load iteration as Analyze,
    ''' capped at 135 passes instead of 15. current_theta must be nonzero, since current_moment is
    ''' divided by it.
    ''' </summary>
    Private Function AnalyzeLoadStep(ByVal L As Double, ByVal L2 As Double, _
                             ByVal PH As Double(,), ByVal NPH As Integer, ByVal current_theta As Double, ByVal EI As Double) As ptLoadDeformation
        Dim NElems As Integer
        Dim load As New ptLoadDeformation
        NElems = 135

        Dim i As Integer
        Dim convergence_increment As Double = 0.00001#
        Dim Increment As Double = 1.0#
        Dim count As Double = 0
        Dim Δr As Double = (1.0# / EI)
        Dim R_Q1 As Double
        Dim M_Q1 As Double
        Dim moment_theta As Double
        Dim th_Q0 As Double
        Dim th_Q1 As Double
        Dim element_response As Double(,)
        Dim slope_max As Double
        Dim slope_iterator As Double

        Dim mu As Double
        Dim Rq As Double
        Dim w As Double

        'first get the maximum moment, corresponding to the
        'maximum moment capacity.
        Dim max_theta As Double = PH(NPH - 1, 0)
        Dim theta_step As Double = 0.04 * max_theta
        Dim max_moment As Double
        Dim current_moment As Double

        w = 0.0#
        ReDim element_response(11, 4)

        For i = 0 To 10
            element_response(i, 0) = i * 0.1 * L2
        Next
        Increment = 1.0#
        count = 0.0#

        current_moment = Linterp_Standard_Binary_Search(PH, 0, 1, current_theta, NPH)

        moment_theta = current_moment / current_theta
        slope_max = 10000.0#
        slope_iterator = slope_max * 1.1
        Do
            count = count + 1
            Rq = slope_max * L ^ 2 / 8.0#
            mu = slope_iterator * L ^ 2 / 8.0#

            Increment = (slope_max - slope_iterator) / (Rq - mu) _
                                * (Rq - current_moment)
            slope_iterator = slope_max
            slope_max = slope_max - Increment
            R_Q1 = -slope_max * L2 * 0.5# - (moment_theta * current_theta / L2)
            M_Q1 = 0.0#
            th_Q0 = EI * current_theta + slope_max * L2 ^ 3 / 12.0# + (moment_theta * current_theta * L2 / 2.0#)
            th_Q1 = 0.0#
            For i = 0 To 10

                w = element_response(i, 0)
                element_response(i, 1) = slope_max * w ^ 2 * 0.5# + R_Q1 * w + M_Q1
                element_response(i, 2) = slope_max * w ^ 3 * 0.1666667# * Δr + R_Q1 * w ^ 2 * 0.5# * Δr + M_Q1 * w * Δr + th_Q0 * Δr
                element_response(i, 3) = slope_max * w ^ 4 * 0.041666667# * Δr + R_Q1 * w ^ 3 * 0.16666667# * Δr + M_Q1 * w ^ 2 * 0.5# * Δr + th_Q0 * w * Δr + th_Q1 * Δr
            Next

            R_Q1 = -slope_iterator * L2 * 0.5# - (moment_theta * current_theta / L2)
            M_Q1 = 0.0#
            th_Q0 = EI * current_theta + slope_iterator * L2 ^ 3 / 12.0# + (moment_theta * current_theta * L2 / 2.0#)
            th_Q1 = 0.0#
            For i = 0 To 10
                w = element_response(i, 0)
                element_response(i, 1) = slope_iterator * w ^ 2 * 0.5# + R_Q1 * w + M_Q1
                element_response(i, 2) = slope_iterator * w ^ 3 * 0.1666667# * Δr + R_Q1 * w ^ 2 * 0.5# * Δr + M_Q1 * w * Δr + th_Q0 * Δr
                element_response(i, 3) = slope_iterator * w ^ 4 * 0.041666667# * Δr + R_Q1 * w ^ 3 * 0.16666667# * Δr + M_Q1 * w ^ 2 * 0.5# * Δr + th_Q0 * w * Δr + th_Q1 * Δr
            Next
        Loop While Not (System.Math.Abs(Increment) < convergence_increment Or count >= NElems)
        load = New ptLoadDeformation
        load.MemberResponse = element_response
        load.w = slope_iterator
        load.R = slope_iterator * L  'current load, Rq
        load.x = element_response(NNODES - 1, 0)
        load.d = element_response(NNODES - 1, 3)
        load.kLM = modkLM.calckLM_DistributedLoad(element_response, NNODES, L)
        load.Δ = modCurvatureShortening.SymmetricCurvatureShortening(element_response, NNODES)
        Return load
    End Function

End Class
