''' <summary>
''' Builds load–deflection resistance curves for a simply-supported beam carrying a single load at
''' midspan, one curve per entry of the hinge list. GenerateResistanceFunctions walks the hinges,
''' and GenerateResistanceFunciton analyzes the positive and negative hinge tables separately, then
''' merges them with the rebound side negated. For each rotation step, Analyze solves for the
''' midspan load whose moment PL/4 equals the hinge moment. It then writes moment, slope and
''' deflection in closed form at 11 nodes across the half span. Each call replaces the stored list,
''' so ResistanceFunctions reflects only the latest run.
''' </summary>
<Serializable()> _
Public Class clsSS_MS_PL
    Inherits clsRdTools
    ''' <summary>
    ''' Node count across the half span; row NNODES - 1 is midspan.
    ''' </summary>
    Private Const NNODES As Integer = 11
    Private objResistanceFuncions As List(Of arrLoadDeformation)
    Public Sub New()
        objResistanceFuncions = New List(Of arrLoadDeformation)
    End Sub

    Public ReadOnly Property ResistanceFunctions() As List(Of arrLoadDeformation)
        Get
            Return objResistanceFuncions
        End Get
    End Property

    Public Sub GenerateResistanceFunctions(ByRef hinges As List(Of clsHingeProperty), ByVal L As Double, ByRef buffer As Text.StringBuilder)
        ' The list is replaced rather than cleared, so a list handed out earlier keeps the old
        ' curves.
        objResistanceFuncions = New List(Of arrLoadDeformation)
        Dim w As Integer = 0
        Dim L2 As Double = L / 2.0#
        For Each h As clsHingeProperty In hinges
            Dim pa As New arrLoadDeformation
            pa.P = h.P
            pa.keyP = h.keyP
            buffer.AppendLine(vbCrLf & "Generating Resistance curve for P:=" & h.keyP)
            GenerateResistanceFunciton(L:=L, L2:=L2, _
                                       PositiveHinge:=h.PositiveHinge, NPBH:=h.NPBH, _
                                       EIpos:=h.EIPos, _
                                       NegativeHinge:=h.NegativeHinge, NNBH:=h.NNBH, _
                                       EIneg:=h.EINeg, _
                                       Rd:=pa.IncrementalResponse, buffer:=buffer)
            objResistanceFuncions.Add(pa)
            ' The merged points arrive as reversed positive points followed by rebound points, so
            ' they are put into the comparer's order before tabulating.
            pa.IncrementalResponse.Sort(New IncrementalResponseComparer)
            ' Each row holds deflection × 1000, resistance × 0.001 and kLM.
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
        buffer.AppendLine("Analyzing inbound response for simply-supported beam with midspan point load...")
        ' Returns the inserted zero point followed by 26 rotation steps.
        MemberResponse_Pos = Analyze(L, L2, PositiveHinge, NPBH, EIpos, buffer)

        buffer.AppendLine("Analyzing rebound response for simply-supported beam with midspan point load...")
        MemberResponse_Neg = Analyze(L, L2, NegativeHinge, NNBH, EIneg, buffer)

        ' Negation is applied to the point objects in place, giving the rebound curve negative
        ' load and deflection.
        For Each pt As ptLoadDeformation In MemberResponse_Neg
            pt.d = -1 * pt.d
            pt.R = -1 * pt.R
            Rd.Add(pt)
        Next pt
        MemberResponse_Neg.Clear()

        For Each pt As ptLoadDeformation In MemberResponse_Pos
            ' Skips the positive zero point at index 0, since the rebound list already put one
            ' into Rd.
            If MemberResponse_Pos(0) Is pt Then Continue For
            ' Front insertion leaves the positive points in reverse order, which is why the caller
            ' sorts Rd.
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
        Dim Δr As Double = (1.0# / EI)
        Dim R_Q1 As Double
        Dim M_Q1 As Double
        Dim moment_theta As Double
        Dim element_response As Double(,)
        Dim slope_max As Double
        Dim slope_iterator As Double

        Dim mu As Double
        Dim Rq As Double
        Dim w As Double

        'first get the maximum moment, corresponding to the
        'maximum moment capacity.
        Dim max_theta As Double = PH(NPH - 1, 0)
        ' 25 steps of 4% reach max_theta exactly at j_pt = 25.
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
                ' A zero rotation would divide by zero in current_moment / current_theta, so a
                ' tiny fraction of the rotation in table row 1 is used instead.
                current_theta = PH(1, 0) * 0.0000001
            End If
            current_moment = Linterp_Standard_Binary_Search(PH, 0, 1, current_theta, NPH)

            moment_theta = current_moment / current_theta
            slope_max = 10000.0#
            slope_iterator = slope_max * 1.1
            Increment = 1.0#
            count = 0.0#
            ' A new array is made for each point, because cLR.MemberResponse keeps the reference.
            ReDim element_response(11, 4)
            For i = 0 To 10
                element_response(i, 0) = i * 0.1 * L2
            Next
            Do
                count = count + 1
                ' Under a central load P, the midspan moment of a simply-supported span is PL/4.
                Rq = slope_max * L / 4.0#
                mu = slope_iterator * L / 4.0#


                ' Rq is linear in the load, so the first secant step reaches 4 × current_moment /
                ' L and the next gives a zero increment. Example: L = 4 and current_moment = 20
                ' give P = 20.
                Increment = (slope_max - slope_iterator) / (Rq - mu) _
                                    * (Rq - current_moment)
                slope_iterator = slope_max
                slope_max = slope_max - Increment
                For i = 0 To 10
                    w = element_response(i, 0)
                    ' Column 1 is the moment P·x/2 from the support reaction P/2, since no load
                    ' acts between the support and midspan.
                    element_response(i, 1) = slope_max * w * 0.5#
                    ' The elastic part of the slope, P(L2² - x²)/4EI, vanishes at midspan and
                    ' equals PL²/16EI at the support. current_theta is added throughout.
                    element_response(i, 2) = -slope_max * w ^ 2 / 4.0# / EI + slope_max * L2 ^ 2 / 4.0# / EI + current_theta
                    ' Deflection is zero at the support. Example: L = 4, P = 20, EI = 1000 and
                    ' current_theta = 0.01 give a midspan value of 20 × 8 / 6 / 1000 = 0.0267,
                    ' which is the elastic PL³/48EI, plus 0.01 × 2 = 0.02, for a total of 0.0467.
                    element_response(i, 3) = -slope_max * w ^ 3 / 12.0# / EI + slope_max * L2 ^ 2 * w / 4.0# / EI + current_theta * w
                Next
                ' Recomputed with slope_iterator, the value stored in cLR.w, so the saved profile
                ' matches that load.
                For i = 0 To 10
                    w = element_response(i, 0)
                    element_response(i, 1) = slope_iterator * w * 0.5#
                    element_response(i, 2) = -slope_iterator * w ^ 2 / 4.0# / EI + slope_iterator * L2 ^ 2 / 4.0# / EI + current_theta
                    element_response(i, 3) = -slope_iterator * w ^ 3 / 12.0# / EI + slope_iterator * L2 ^ 2 * w / 4.0# / EI + current_theta * w
                Next
            Loop While Not (System.Math.Abs(Increment) < convergence_increment Or count >= NElems)
            cLR = New ptLoadDeformation
            cLR.MemberResponse = element_response
            cLR.w = slope_iterator
            ' Unlike the uniform-load class, R here is the point load itself, not intensity times
            ' span.
            cLR.R = slope_iterator  'current load, Rq
            cLR.x = element_response(NNODES - 1, 0)
            cLR.d = element_response(NNODES - 1, 3)
            ' kLM here comes from the midspan point-load routine.
            cLR.kLM = modkLM.calckLM_MidspanPointLoad(element_response, NNODES, L)
            cLR.Δ = modCurvatureShortening.SymmetricCurvatureShortening(element_response, NNODES)
            Response.Add(cLR)
            j_pt += 1
        Loop

        'insert a row for zero response
        cLR = New ptLoadDeformation
        ' The zero point holds node positions only; all other columns stay zero.
        element_response = New Double(11, 4) {}
        For i = 0 To 10
            element_response(i, 0) = i * 0.1 * L2
        Next
        cLR.MemberResponse = element_response
        cLR.w = 0.0#
        cLR.R = 0.0#
        cLR.x = 0.0#
        cLR.d = 0.0#
        ' kLM is copied from the first computed point.
        cLR.kLM = Response(0).kLM
        cLR.Δ = 0.0#


        ' Index 0 holds the origin, which GenerateResistanceFunciton skips for the positive side.
        Response.Insert(0, cLR)
        Return Response
    End Function
    ''' <summary>
    ''' Single-point version of the Analyze iteration for a given current_theta, capped at 135
    ''' passes. current_theta must be nonzero, because current_moment is divided by it.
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
            Rq = slope_max * L / 4.0#
            mu = slope_iterator * L / 4.0#

            Increment = (slope_max - slope_iterator) / (Rq - mu) _
                                * (Rq - current_moment)
            slope_iterator = slope_max
            slope_max = slope_max - Increment
            For i = 0 To 10

                w = element_response(i, 0)
                element_response(i, 1) = slope_max * w * 0.5#
                element_response(i, 2) = -slope_max * w ^ 2 / 4.0# / EI + slope_max * L2 ^ 2 / 4.0# / EI + current_theta
                element_response(i, 3) = -slope_max * w ^ 3 / 12.0# / EI + slope_max * L2 ^ 2 * w / 4.0# / EI + current_theta * w
            Next

            For i = 0 To 10
                w = element_response(i, 0)
                element_response(i, 1) = slope_iterator * w * 0.5#
                element_response(i, 2) = -slope_iterator * w ^ 2 / 4.0# / EI + slope_iterator * L2 ^ 2 / 4.0# / EI + current_theta
                element_response(i, 3) = -slope_iterator * w ^ 3 / 12.0# / EI + slope_iterator * L2 ^ 2 * w / 4.0# / EI + current_theta * w
            Next
        Loop While Not (System.Math.Abs(Increment) < convergence_increment Or count >= NElems)
        load = New ptLoadDeformation
        load.MemberResponse = element_response
        load.w = slope_iterator
        load.R = slope_iterator  'current load, Rq
        load.x = element_response(NNODES - 1, 0)
        load.d = element_response(NNODES - 1, 3)
        load.kLM = modkLM.calckLM_MidspanPointLoad(element_response, NNODES, L)
        load.Δ = modCurvatureShortening.SymmetricCurvatureShortening(element_response, NNODES)
        Return load
    End Function

End Class
