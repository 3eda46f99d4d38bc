' Builds load–deflection resistance curves for a half-span model of 11 nodes under a midspan point
' load, one curve per hinge entry. GenerateResistanceFunctions loops over the hinge list, fills
' each entry's point list, sorts it with IncrementalResponseComparer and turns it into a scaled
' table. GenerateResistanceFunciton runs Analyze for the inbound and rebound directions and can
' first shift the node-0 curve for a support spring. It then joins both runs, with the rebound
' points negated and placed first. Analyze steps the node-0 rotation and, for each step, repeats
' AnalyzeLoadStep until the point load agrees with the summed node-0 and node-10 moments.
Imports System.Text

<Serializable()> _
Public Class clsFF_MS_PL
    Inherits clsRdTools

    ''' <summary>
    ''' ReDim(NNODES, 4) gives 12 rows; rows 0 to 10 hold the 11 nodes at tenths of L/2.
    ''' </summary>
    Private Const NNODES As Integer = 11


    ''' <summary>
    ''' Replaced by a new list on every GenerateResistanceFunctions call, so curves from an earlier
    ''' call are dropped.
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
        ' Only half the span is modelled; the node x-coordinates run from 0 to L2.
        Dim L2 As Double = L / 2
        For Each hinge As clsHingeProperty In hinges
            Dim loadarr As New arrLoadDeformation()
            loadarr.P = hinge.P
            loadarr.keyP = hinge.keyP
            buffer.AppendLine(vbCrLf & "Generating Resistance curve for P:=" & hinge.keyP)
            ' Appends the negated rebound points at the front, followed by the zero origin and the
            ' inbound points.
            GenerateResistanceFunciton(L, L2, krot, hinge.PositiveHinge, hinge.NPBH, hinge.EIPos, hinge.NegativeHinge, hinge.NNBH, hinge.EINeg, loadarr.IncrementalResponse, buffer)
            objResistanceFuncions.Add(loadarr)

            'coerses the resistance function
            loadarr.IncrementalResponse.Sort(New IncrementalResponseComparer)

            ' Rows follow the sorted order. VB upper bounds give Count + 1 rows and four columns,
            ' and the loop writes rows 0 to Count − 1 in columns 0 to 2: d × 1000, R × 0.001 and
            ' kLM.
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
    ''' Otherwise the curve acting at node 0 is replaced by a copy shifted by the support spring's
    ''' rotation.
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
            ' Row 0 is a zero origin, so the shifted curve has NPBH + 1 points, which is the count
            ' Analyze receives.
            NewPH(0, 1) = 0.0
            θ_ext = PositiveHinge(0, 1) / krot
            ' Each rotation is shifted by θ_ext = PositiveHinge(0,1) / krot. For example, 120 and
            ' krot = 2000 give θ_ext = 0.06, so the point (0.02, 120) becomes (0.08, 120).
            For i = 0 To NPBH - 1 Step 1
                NewPH(i + 1, 0) = PositiveHinge(i, 0) + θ_ext
                NewPH(i + 1, 1) = PositiveHinge(i, 1)
            Next i

            ' Define Negative Hinge Rotional Spring
            NewNH(0, 0) = 0.0
            NewNH(0, 1) = 0.0
            θ_ext = NegativeHinge(0, 1) / krot
            ' The negative curve gets the same origin row and a shift of NegativeHinge(0,1) /
            ' krot, giving NNBH + 1 points.
            For i = 0 To NNBH - 1 Step 1
                NewNH(i + 1, 0) = NegativeHinge(i, 0) + θ_ext
                NewNH(i + 1, 1) = NegativeHinge(i, 1)
            Next i

            buffer.AppendLine("Analyzing inbound response for system with rotational spring at support...")
            ' Inbound run: the unshifted positive hinge acts at node 10 and the spring-shifted
            ' negative curve at node 0.
            Analyze(L, L2, PositiveHinge, NPBH, NewNH, NNBH + 1, EIpos, LoadingResponse, buffer)
            buffer.AppendLine("Analyzing rebound response for system with rotational spring at support...")
            ' Rebound run with EIneg: the negative hinge acts at node 10 and the spring-shifted
            ' positive curve at node 0.
            Analyze(L, L2, NegativeHinge, NNBH, NewPH, NPBH + 1, EIneg, UnloadingResponse, buffer)
        End If

        ' Analyze gives d and R positive here (wn > 0), so the inbound points stay positive, as in
        ' clsFF2, clsSS2 and clsSS_MS_PL. Rd is appended to, not cleared.
        For Each ptResponse In LoadingResponse
            Rd.Add(ptResponse)
        Next

        LoadingResponse.Clear()

        ' Rebound points are negated and go to the front in reverse order. The first is skipped
        ' because both lists start with the zero origin from Analyze.
        For Each ptReverseResponse In UnloadingResponse
            If UnloadingResponse(0) IsNot ptReverseResponse Then
                ptReverseResponse.d = -1.0 * ptReverseResponse.d
                ptReverseResponse.R = -1.0 * ptReverseResponse.R
                Rd.Insert(0, ptReverseResponse)
            End If
        Next
        UnloadingResponse.Clear()

    End Sub

    ''' <summary>
    ''' Steps the node-0 rotation in 26 increments of θ_max_n / 26, from 0 up to 25/26 of θ_max_n.
    ''' For each step it finds the point load that balances the moments and appends one point per
    ''' converged step. The run stops on non-convergence or once the node-10 rotation passes the
    ''' last PH rotation, and a zero origin then goes to index 0.
    ''' </summary>
    Private Sub Analyze(ByVal L As Double, ByVal L2 As Double, _
                        ByVal PH(,) As Double, ByVal NPH As Integer, _
                        ByVal NH(,) As Double, ByVal NNH As Integer, ByVal EI As Double, _
                        ByRef Response As List(Of ptLoadDeformation), _
                        ByRef buffer As StringBuilder)

        Dim MaxIt As Integer
        Dim tol As Double
        Dim θ_cur_n As Double
        Dim θ_cur_p As Double
        Dim θ_cur_p_old As Double
        Dim θ_max_n As Double
        Dim θ_max_p As Double
        Dim θ_guess_p As Double
        Dim resultsArr(,) As Double
        Dim i As Integer
        Dim m As Double
        Dim ptResponse As ptLoadDeformation
        Dim ptResponseNext As New ptLoadDeformation
        Dim kn As Double
        Dim kp As Double
        Dim θ_inc_n As Double
        Dim wn As Double
        Dim d As Double
        Dim d1 As Double
        Dim mx As Double
        Dim mp As Double
        Dim k As Double

        MaxIt = 100
        tol = 0.00001
        k = 1.0 / EI

        θ_max_p = PH(NPH - 1, 0)
        θ_max_n = NH(NNH - 1, 0)

        θ_inc_n = 1.0 / 26 * θ_max_n


        θ_cur_n = 0.0
        θ_cur_p_old = 0.0
        ptResponse = New ptLoadDeformation
        θ_cur_p = 0.0

        ReDim resultsArr(NNODES, 4)


        For i = 0 To 10 Step 1
            ' Row i sits at i·L2/10; with L = 4 the nodes are at 0, 0.2, …, 2.0.
            resultsArr(i, 0) = i * 0.1 * L2
        Next

        buffer.AppendLine("For the current axial load level:")
        buffer.AppendLine(vbTab & "θ_max_n:=" & θ_max_n)
        buffer.AppendLine(vbTab & "θ_inc_n:=" & θ_inc_n)

        θ_cur_p_old = 0.0000001
        ' This value feeds only the first θ_guess_p, because wn is reset from mx before the load
        ' loop of every step.
        wn = 10000

        For i = 0 To 25 Step 1
            θ_cur_n = i * θ_inc_n

            ' A zero rotation would make kn = mx / θ_cur_n divide by zero, so step 0 uses a tiny
            ' fraction of the second NH rotation. NH therefore needs at least two rows.
            If θ_cur_n = 0 Then
                θ_cur_n = NH(1, 0) * 0.0000001
            End If
            mx = Linterp_Standard_Binary_Search(NH, 0, 1, θ_cur_n, NNH)

            ' kn is the secant ratio of the NH column-1 value at θ_cur_n to θ_cur_n. It serves as
            ' the node-0 spring stiffness in AnalyzeLoadStep.
            kn = mx / θ_cur_n

            mp = Linterp_Standard_Binary_Search(PH, 0, 1, θ_cur_p_old, NPH)


            kp = mp / θ_cur_p_old

            θ_guess_p = Math.Abs(wn) * L / 4

            ' θ_guess_p was set from the previous step's load as |wn|·L/4, the static moment of a
            ' midspan point load, and is compared each pass with the moment sum.
            d = 1

            d1 = 1

            m = 0

            ' Seeds the load as 8·|mx|/L, the point load whose fixed-end moment PL/8 equals mx.
            ' For example, mx = 50 and L = 4 give wn = 100.
            wn = Math.Abs(mx) * 8 / L

            θ_cur_p_old = 1

            ' Each pass solves the half span, then sets wn = 4(|M10| + |M0|)/L so that the static
            ' moment PL/4 equals the moment sum just produced. For example, |M10| = 30, |M0| = 20
            ' and L = 4 give wn = 50. The last argument passed is θ_cur_n, so the PH lookup inside
            ' AnalyzeLoadStep starts from the node-0 rotation.
            Do
                m += 1
                d = θ_guess_p

                ptResponse = New ptLoadDeformation

                ptResponse = AnalyzeLoadStep(L, L2, wn, EI, kn, θ_cur_n, PH, NPH, θ_cur_n)


                θ_guess_p = Math.Abs(ptResponse.MemberResponse(10, 1)) + Math.Abs(ptResponse.MemberResponse(0, 1))

                d -= θ_guess_p
                wn = (Math.Abs(ptResponse.MemberResponse(10, 1)) + Math.Abs(ptResponse.MemberResponse(0, 1))) * 4 / L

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
                buffer.AppendLine("Final results for load analysis for rotation step:=" & i & vbCrLf & "θ_cur_n:=" & θ_cur_n & vbCrLf & "θ_cur_p_old:=" & θ_cur_p_old & vbCrLf & "wn:=" & wn & vbCrLf & "d:=" & d & vbCrLf & "m:=" & m)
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

        ' GenerateResistanceFunciton relies on the origin being at index 0 to skip the rebound
        ' origin by reference.
        Response.Insert(0, ptResponseNext)
    End Sub

    ''' <summary>
    ''' Makes a single pass for the given point load wn, node-0 spring kspn and node-0 rotation
    ''' θ_cur_n. kp is taken once from the PH curve at θ_guess_p, and the table is filled directly
    ''' from closed-form expressions.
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
        Dim mX As Double
        Dim f2 As Double
        Dim resultsArr(,) As Double
        Dim r As Integer
        Dim res As ptLoadDeformation
        Dim x As Double

        res = New ptLoadDeformation
        MaxIt = 135
        tol = 0.00000000001

        d = 1.0
        m = 0.0

        f2 = 1.0 / EI

        ReDim resultsArr(NNODES, 4)

        For r = 0 To 10 Step 1
            resultsArr(r, 0) = r * 0.1 * L2
        Next

        d = 1.0
        m = 0.0


        m += 1
        mX = Linterp_Standard_Binary_Search(PH, 0, 1, θ_guess_p, NPH)
        ' kp is the secant ratio of the PH column-1 value to θ_guess_p, so θ_guess_p must not be
        ' zero.
        kp = mX / θ_guess_p
        d = θ_guess_p

        ' b depends on wn, kspn·θ_cur_n and kp. Multiplied by EI it is the column-2 value at x =
        ' 0, and multiplied by EI·x it is the linear term of column 3.
        b = (wn * L * 0.25 / kp - kspn * θ_cur_n / kp - (wn * L ^ 2 / 16 / EI / EI - kspn * θ_cur_n * L * 0.5 / EI / EI)) / EI


        a = 0
        C = 0
        E = 0
        For r = 0 To 10 Step 1
            x = resultsArr(r, 0)
            ' The moment is linear with slope wn/2, the shear from half the point load, and starts
            ' at −kspn·θ_cur_n at node 0. For example, wn = 100, L2 = 2 and kspn·θ_cur_n = 40 give
            ' 60 at node 10.
            resultsArr(r, 1) = wn * x * 0.5 - kspn * θ_cur_n

            resultsArr(r, 2) = (-wn) * x ^ 2 / 4 / EI + kspn * θ_cur_n * x / EI + (b) * EI
            ' Column 3 is zero at node 0, and its x-derivative term by term equals column 2.
            resultsArr(r, 3) = (-wn) * x ^ 3 / 12 / EI + kspn * θ_cur_n * x ^ 2 / 2 / EI + b * EI * x

        Next

        θ_guess_p = Math.Abs(resultsArr(10, 2))
        d -= Math.Abs(resultsArr(10, 2))


        res.MemberResponse = resultsArr
        res.w = wn
        ' R is the point load itself rather than wn·L, and d is the column-3 value at node 10. kLM
        ' uses the inherited midspan point-load helper.
        res.R = wn
        res.x = resultsArr(10, 0)
        res.d = resultsArr(10, 3)
        res.kLM = calckLM_MidspanPointLoad(resultsArr, 11, L)
        res.Δ = SymmetricCurvatureShortening(resultsArr, 11)
        Return res
    End Function

End Class
