' Builds load–deflection resistance curves for a half-span model of 11 nodes under uniform load,
' one curve per hinge entry. GenerateResistanceFunctions loops over the hinge list, fills each
' entry's point list through GenerateResistanceFunciton and turns it into a scaled table.
' GenerateResistanceFunciton runs Analyze twice, once with the positive hinge at node 10 and once
' with the roles swapped, and can first shift the node-0 curve for a support spring. It then joins
' both runs into one list, rebound points first. Analyze steps the node-0 rotation and, for each
' step, repeats AnalyzeLoadStep until the load agrees with the summed node-0 and node-10 moments.
Imports System.Text

<Serializable()> _
Public Class clsFF2
    Inherits clsRdTools

    ''' <summary>
    ''' Sizes the results arrays: ReDim(NNODES, 4) gives 12 rows, of which rows 0 to 10 hold the 11
    ''' nodes at tenths of L/2.
    ''' </summary>
    Public Const NNODES As Integer = 11

    ''' <summary>
    ''' Replaced by a new list on every GenerateResistanceFunctions call, so curves from an earlier
    ''' call are dropped, not merged.
    ''' </summary>
    Private objResistanceFuncions As New List(Of arrLoadDeformation)

    Public ReadOnly Property ResistanceFunctions() As List(Of arrLoadDeformation)
        Get
            Return objResistanceFuncions
        End Get
    End Property

    Public Sub GenerateResistanceFunctions(ByRef hinges As List(Of clsHingeProperty), ByVal L As Double, ByVal krot As Double, ByRef buffer As StringBuilder)
        objResistanceFuncions = New List(Of arrLoadDeformation)
        Dim m As Integer = 0
        ' Only half the span is modelled; the node x-coordinates run from 0 to L2 in steps of
        ' L2/10.
        Dim L2 As Double = L / 2
        For Each hinge As clsHingeProperty In hinges
            Dim loadarr As New arrLoadDeformation()
            loadarr.P = hinge.P
            loadarr.keyP = hinge.keyP
            buffer.AppendLine(vbCrLf & "Generating Resistance curve for P:=" & hinge.keyP)
            ' Fills loadarr.IncrementalResponse with the rebound points (R ≤ 0), then the zero
            ' origin, then the inbound points (R ≥ 0).
            GenerateResistanceFunciton(L, L2, krot, hinge.PositiveHinge, hinge.NPBH, hinge.EIPos, hinge.NegativeHinge, hinge.NNBH, hinge.EINeg, loadarr.IncrementalResponse, buffer)
            objResistanceFuncions.Add(loadarr)
            ' VB bounds are upper bounds, so pts has Count + 1 rows and four columns. The loop
            ' writes rows 0 to Count − 1 and columns 0 to 2: d × 1000, R × 0.001 and kLM.
            Dim pts(loadarr.IncrementalResponse.Count, 3) As Double
            m = 0
            For Each pt As ptLoadDeformation In loadarr.IncrementalResponse
                pts(m, 0) = pt.d * 1000
                pts(m, 1) = pt.R * 0.001
                pts(m, 2) = pt.kLM
                m += 1
            Next
            loadarr.ResistanceFunction = pts
        Next
    End Sub

    ''' <summary>
    ''' Appends to Rd rather than clearing it. With krot = 0 both hinge curves are used as given.
    ''' Otherwise the curve acting at node 0 is replaced by a copy that also carries the rotation of
    ''' the support spring.
    ''' </summary>
    Public Sub GenerateResistanceFunciton(ByVal L As Double, ByVal L2 As Double, ByVal krot As Double, ByRef PositiveHinge(,) As Double, ByVal NPBH As Integer, ByVal EIpos As Double, ByRef NegativeHinge(,) As Double, ByVal NNBH As Integer, ByVal EIneg As Double, ByRef Rd As List(Of ptLoadDeformation), ByRef buffer As StringBuilder)
        Dim LoadingResponse As New List(Of ptLoadDeformation)
        Dim UnloadingResponse As New List(Of ptLoadDeformation)

        Dim NewPH(NPBH + 1, 2) As Double

        Dim NewNH(NNBH + 1, 2) As Double

        Dim θ_ext As Double
        Dim ptResponse As ptLoadDeformation
        Dim ptReverseResponse As ptLoadDeformation
        Dim i As Integer

        If krot = 0.0 Then
            buffer.AppendLine("Analyzing inbound response for system without rotational spring at support...")
            Analyze(L, L2, PositiveHinge, NPBH, NegativeHinge, NNBH, EIpos, LoadingResponse, buffer)
            buffer.AppendLine("Analyzing rebound response for system without rotational spring at support...")
            Analyze(L, L2, NegativeHinge, NNBH, PositiveHinge, NPBH, EIneg, UnloadingResponse, buffer)
        Else
            ' Define Positive Hinge Rotional Spring
            NewPH(0, 0) = 0.0
            ' Row 0 is a zero origin, so the shifted curve has NPBH + 1 points and Analyze is told
            ' NPBH + 1. NewPH is dimensioned one row larger than that.
            NewPH(0, 1) = 0.0
            θ_ext = PositiveHinge(0, 1) / krot
            ' Every rotation is shifted by θ_ext, the first point's column-1 value divided by
            ' krot. For example, PositiveHinge(0,1) = 50 and krot = 1000 give θ_ext = 0.05, so the
            ' point (0.01, 50) becomes (0.06, 50).
            For i = 0 To NPBH - 1 Step 1
                NewPH(i + 1, 0) = PositiveHinge(i, 0) + θ_ext
                NewPH(i + 1, 1) = PositiveHinge(i, 1)
            Next i

            ' Define Negative Hinge Rotional Spring
            NewNH(0, 0) = 0.0
            ' The negative curve gets the same origin row and a shift of NegativeHinge(0,1) /
            ' krot, giving NNBH + 1 points.
            NewNH(0, 1) = 0.0
            θ_ext = NegativeHinge(0, 1) / krot
            For i = 0 To NNBH - 1 Step 1
                NewNH(i + 1, 0) = NegativeHinge(i, 0) + θ_ext
                NewNH(i + 1, 1) = NegativeHinge(i, 1)
            Next i

            buffer.AppendLine("Analyzing inbound response for system with rotational spring at support...")
            ' Inbound run: the unshifted positive hinge acts at node 10 and the spring-shifted
            ' negative curve at node 0.
            Analyze(L, L2, PositiveHinge, NPBH, NewNH, NNBH + 1, EIpos, LoadingResponse, buffer)
            buffer.AppendLine("Analyzing rebound response for system with rotational spring at support...")
            ' Rebound run: the roles are swapped and EIneg is used, so the negative hinge acts at
            ' node 10 and the spring-shifted positive curve at node 0.
            Analyze(L, L2, NegativeHinge, NNBH, NewPH, NPBH + 1, EIneg, UnloadingResponse, buffer)
        End If

        For Each ptResponse In LoadingResponse
            ' Analyze gives R = w·L with w ≤ 0, so negating d and R makes the inbound branch
            ' positive, while the origin stays zero. ptLoadDeformation is a reference type, since
            ' IsNot is used on it below, so the objects themselves change.
            ptResponse.d = -1.0 * ptResponse.d
            ptResponse.R = -1.0 * ptResponse.R
            Rd.Add(ptResponse)
        Next

        LoadingResponse.Clear()

        For Each ptReverseResponse In UnloadingResponse
            ' This skips, by reference, the zero origin that Analyze puts at index 0, so Rd keeps
            ' only the inbound origin. Inserting each remaining point at index 0 reverses them, so
            ' the last rebound step comes first.
            If UnloadingResponse(0) IsNot ptReverseResponse Then
                Rd.Insert(0, ptReverseResponse)
            End If
        Next
        UnloadingResponse.Clear()

    End Sub

    ''' <summary>
    ''' Steps the node-0 rotation in 26 equal increments of θ_max_n / 26, from 0 up to 25/26 of
    ''' θ_max_n, and finds for each step the load that balances the moments. The converged load of
    ''' one step seeds the next. Each converged step adds one point. The run stops on
    ''' non-convergence, or once the node-10 rotation passes the last PH rotation, and then a zero
    ''' origin is inserted.
    ''' </summary>
    Private Sub Analyze(ByVal L As Double, ByVal L2 As Double, ByVal PH(,) As Double, ByVal NPH As Integer, ByVal NH(,) As Double, ByVal NNH As Integer, ByVal EI As Double, ByRef Response As List(Of ptLoadDeformation), ByRef buffer As StringBuilder)
        Dim MaxIt As Integer
        Dim tol As Double
        Dim θ_cur_n As Double
        Dim θ_cur_p As Double
        Dim θ_cur_p_old As Double
        Dim θ_max_n As Double
        Dim θ_max_p As Double
        Dim θ_guess_p As Double
        Dim resultsArr(,) As Double
        Dim r As Integer
        Dim m As Double
        Dim d As Double
        Dim ptResponse As ptLoadDeformation
        Dim ptResponseNext As New ptLoadDeformation
        Dim f1 As Double
        Dim f2 As Double
        Dim mx As Double
        Dim kn As Double
        Dim θ_inc_n As Double
        Dim w_n As Double

        MaxIt = 100
        tol = 0.00001
        f2 = 1.0 / EI

        θ_max_p = PH(NPH - 1, 0)
        θ_max_n = NH(NNH - 1, 0)

        θ_inc_n = 1 / 26 * θ_max_n
        θ_cur_n = 0
        θ_cur_p_old = 0
        ptResponse = New ptLoadDeformation
        θ_cur_p = 0

        ReDim resultsArr(NNODES, 4)


        ' Row r sits at r·L2/10; with L = 6 the nodes are at 0, 0.3, …, 3.0.
        For r = 0 To 10 Step 1
            resultsArr(r, 0) = r * 0.1 * L2
        Next


        buffer.AppendLine("For the current axial load level:")
        buffer.AppendLine(vbTab & "θ_max_n:=" & θ_max_n)
        buffer.AppendLine(vbTab & "θ_inc_n:=" & θ_inc_n)

        θ_cur_p_old = 0.0000001
        ' This starting load is used only on the first step. The minus sign in the update keeps
        ' every later w_n at zero or below.
        w_n = -1000.0

        For r = 0 To 25 Step 1
            θ_cur_n = r * θ_inc_n
            ' A zero rotation would make kn = mx / θ_cur_n divide by zero, so step 0 uses a tiny
            ' fraction of the second NH rotation. NH therefore needs at least two rows.
            If θ_cur_n = 0 Then
                θ_cur_n = NH(1, 0) * 0.0000001
            End If
            mx = Linterp_Standard_Binary_Search(NH, 0, 1, θ_cur_n, NNH)


            ' kn is the secant ratio of the NH column-1 value, looked up at θ_cur_n, to θ_cur_n.
            ' It is passed to AnalyzeLoadStep as the node-0 spring stiffness.
            kn = mx / θ_cur_n

            f1 = Linterp_Standard_Binary_Search(PH, 0, 1, θ_cur_p_old, NPH) / θ_cur_p_old

            θ_guess_p = Math.Abs(w_n) * L ^ 2.0 / 8

            ' θ_guess_p starts as |w_n|·L²/8, the static moment of the uniform load, and each pass
            ' compares it with |M at node 10| + |M at node 0|.
            d = 1
            m = 0
            m = 0

            θ_cur_p_old = 1
            ' Fixed-point loop: each pass solves the half span for w_n, then sets w_n = −8(|M10| +
            ' |M0|)/L² so the load matches the moments it produced. For example, |M10| = 30, |M0|
            ' = 20 and L = 10 give w_n = −4. The node-10 rotation found becomes the next starting
            ' guess; it is 1 on the first pass of each step.
            Do
                m += 1
                d = θ_guess_p

                ptResponse = New ptLoadDeformation

                ptResponse = AnalyzeLoadStep(L, L2, w_n, EI, kn, θ_cur_n, PH, NPH, θ_cur_p_old)

                θ_guess_p = Math.Abs(ptResponse.MemberResponse(10, 1)) + Math.Abs(ptResponse.MemberResponse(0, 1))
                d -= θ_guess_p
                w_n = -(Math.Abs(ptResponse.MemberResponse(10, 1)) + Math.Abs(ptResponse.MemberResponse(0, 1))) * 8 / L ^ 2
                θ_cur_p_old = Math.Abs(ptResponse.MemberResponse(10, 2))
                ' The test is an absolute change below 1.0 in the moment sum, so how tight it is
                ' depends on the units of the hinge curves.
                If Math.Abs(d) < 1.0 Or m >= MaxIt Then
                    Exit Do
                End If
            Loop

            ' A step that reaches MaxIt is logged and ends the run before it is added, so Response
            ' keeps only converged steps.
            If m >= MaxIt Then
                buffer.AppendLine("Too many iterations" & vbCrLf & m & vbCrLf & "positive rotation capacity exceeded @:=" & ptResponse.d & vbCrLf & ptResponse.R & "result:= " & ptResponse.MemberResponse(10, 2) & "  PH:= " & PH(NPH - 1, 0))
                Exit For
            Else
                buffer.AppendLine("Final results for load analysis for rotation step:=" & r & vbCrLf & "θ_cur_n:=" & θ_cur_n & vbCrLf & "θ_cur_p_old:=" & θ_cur_p_old & vbCrLf & "wn:=" & w_n & vbCrLf & "d:=" & d & vbCrLf & "m:=" & m)
            End If

            ptResponseNext = New ptLoadDeformation

            ' ptResponseNext now refers to the object just computed, which is the one added to
            ' Response.
            ptResponseNext = ptResponse
            If m < MaxIt Then Response.Add(ptResponseNext)
            ' The point that first exceeds the positive capacity is added before the run stops, so
            ' each curve ends just past the last PH rotation.
            If (Math.Abs(ptResponse.MemberResponse(10, 2)) > PH(NPH - 1, 0)) Then
                buffer.AppendLine("Member failure precipitaed by failure of the positive hinge" & vbCrLf & "positive rotation capacity exceeded @:=" & ptResponse.d & vbCrLf & ptResponse.R & "result:= " & ptResponse.MemberResponse(10, 2) & "  PH:= " & PH(NPH - 1, 0))
                Exit For
            End If
        Next

        ' The zero origin reuses the first point's kLM when Response already holds a point.
        ptResponseNext = New ptLoadDeformation
        ' The origin's MemberResponse holds only the node x-coordinates; its other columns are
        ' zero.
        ptResponseNext.MemberResponse = resultsArr
        ptResponseNext.w = 0
        ptResponseNext.R = 0
        ptResponseNext.x = 0
        ptResponseNext.d = 0.0
        If Response.Count > 0 Then ptResponseNext.kLM = Response(0).kLM
        ptResponseNext.Δ = 0

        ' GenerateResistanceFunciton relies on the origin being at index 0 to recognise and skip
        ' the rebound origin.
        Response.Insert(0, ptResponseNext)
    End Sub


    ''' <summary>
    ''' Solves the half span for the given load wn, node-0 spring kspn and node-0 rotation θ_cur_n.
    ''' It repeats the secant stiffness kp of the PH curve at node 10 until the node-10 rotation
    ''' changes by less than tol, or until 135 passes. Column 1 is M(x) = wn·x²/2 + a·x + b, column
    ''' 2 is its integral over EI plus C/EI, and column 3 is the next integral plus E/EI.
    ''' </summary>
    Private Function AnalyzeLoadStep(ByVal L As Double, ByVal L2 As Double, ByVal wn As Double, ByVal EI As Double, ByVal kspn As Double, ByVal θ_cur_n As Double, ByVal PH(,) As Double, ByVal NPH As Integer, ByVal θ_guess_p As Double) As ptLoadDeformation
        Dim a As Double
        Dim b As Double
        Dim C As Double
        Dim d As Double
        Dim E As Double
        Dim MaxIt As Integer
        Dim tol As Double
        Dim kp As Double
        Dim m As Double
        Dim f1 As Double
        Dim f2 As Double
        Dim resultsArr(,) As Double
        Dim r As Integer
        Dim res As ptLoadDeformation
        Dim x As Double

        res = New ptLoadDeformation
        MaxIt = 135
        tol = 0.000001

        d = 1.0
        m = 0.0

        f2 = 1.0 / EI

        ReDim resultsArr(NNODES, 4)

        For r = 0 To 10 Step 1
            resultsArr(r, 0) = r * 0.1 * L2
        Next

        d = 1.0
        m = 0.0

        Do
            m += 1
            f1 = Linterp_Standard_Binary_Search(PH, 0, 1, θ_guess_p, NPH)
            ' kp is the secant ratio of the PH column-1 value to the guessed rotation, so a zero
            ' guess would divide by zero.
            kp = f1 / θ_guess_p
            d = θ_guess_p

            ' a is set so that the column-2 value at x = L2 equals −M(L2)/kp, where M(L2) =
            ' wn·L2²/2 + a·L2 + b. This makes the node-10 rotation match what the secant hinge
            ' gives for the node-10 moment.
            a = (wn * L2 ^ 2 * 0.5 * (L2 / 3 / EI + 1 / kp) - kspn * θ_cur_n * L2 / EI - kspn * θ_cur_n / kp - θ_cur_n) / (-L2 / kp - L2 ^ 2 / 2 / EI)
            ' At x = 0 the moment is −kspn·θ_cur_n, the column-2 value is C/EI = −θ_cur_n, and the
            ' column-3 value is E/EI = 0.
            b = -kspn * θ_cur_n
            C = -θ_cur_n * EI
            E = 0
            For r = 0 To 10 Step 1
                x = resultsArr(r, 0)
                resultsArr(r, 1) = wn * x ^ 2 * 0.5 + a * x + b
                ' 0.1666667, 0.041666667 and 0.16666667 are 1/6, 1/24 and 1/6 from the repeated
                ' integration, cut to a few digits.
                resultsArr(r, 2) = wn * x ^ 3 * 0.1666667 * f2 + a * x ^ 2 * 0.5 * f2 + b * x * f2 + C * f2
                resultsArr(r, 3) = wn * x ^ 4 * 0.041666667 * f2 + a * x ^ 3 * 0.16666667 * f2 + b * x ^ 2 * 0.5 * f2 + C * x * f2 + E * f2
            Next

            θ_guess_p = Math.Abs(resultsArr(10, 2))
            d -= Math.Abs(resultsArr(10, 2))
        Loop Until Math.Abs(d) < tol Or m >= MaxIt

        res.MemberResponse = resultsArr
        res.w = wn
        ' R is the total load over the full length L, while d is the column-3 value at node 10 (x
        ' = L2). kLM and Δ come from inherited helpers that read the final 11-node table.
        res.R = wn * L
        res.x = resultsArr(10, 0)
        res.d = resultsArr(10, 3)
        res.kLM = calckLM_DistributedLoad(resultsArr, 11, L)
        res.Δ = SymmetricCurvatureShortening(resultsArr, 11)
        Return res
    End Function

End Class
