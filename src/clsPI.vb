''' <summary>
''' Builds pressure–impulse curves for a single-degree-of-freedom model. For each target
''' displacement it searches for the peak pressure of a pulse whose computed displacement matches
''' the target. GeneratePI pads the shared resistance curve and derives a base time td from the
''' yield stiffness, mass and kLM. It then walks each clsPI_Curve through a fixed ladder of pulse
''' durations from 0.001·td to 75·td: FindPIPoint finds the first point by a secant search, and
''' FalsiMethod finds each later one starting from the previous point's pressure. Every trial
''' rebuilds the pulse, clears SDOF results, resets hysteresis state and reruns SDOF_Analysis on the
''' one shared model, so calls on an instance must not overlap.
''' </summary>
<Serializable()>
Public Class clsPi

#Region "Class members"
    ''' <summary>
    ''' Used as a relative limit: FindPIPoint stops when |error/target| falls below it, and
    ''' FalsiMethod stops when the bracket width is below this fraction of |t + s|.
    ''' </summary>
    Private Const PI_tolerance As Double = 0.0001 ' m

    ''' <summary>
    ''' Shared by every trial run; each search step overwrites its pulse, time step, results and
    ''' resistance-curve hysteresis state.
    ''' </summary>
    Private objSDOF As New clsSDOF
    ''' <summary>
    ''' GeneratePI only appends to each entry's PI list and never clears it, so a second run adds to
    ''' the earlier points.
    ''' </summary>
    Private _PI_Results As New List(Of clsPI_Curve)
#End Region

#Region "Properties"
    Public Property SDOF() As clsSDOF
        Get
            Return objSDOF
        End Get
        Set(ByVal value As clsSDOF)
            objSDOF = value
        End Set
    End Property

    Public Property PI_Results() As List(Of clsPI_Curve)
        Get
            Return _PI_Results
        End Get
        Set(ByVal value As List(Of clsPI_Curve))
            _PI_Results = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Generates a pressure impulse curve(s) for a specific SDOF analysis
    ''' </summary>
    '''<param name="bgworker">Background worker pointer for cancelling asynchronous analysis.</param> 
    '''<param name="e">Background worker event args. Pass 'ByRef'.</param> 
    ''' <remarks></remarks>

    Public Sub GeneratePI(ByRef bgworker As System.ComponentModel.BackgroundWorker, ByRef e As System.ComponentModel.DoWorkEventArgs)
        ' Holds 6.28318/sqrt(Ω/Mass/kLM); every pulse duration below is a multiple of it.
        Dim td As Double
        Dim kLM As Double, Ω As Double, yield_kLM_index As Integer
        Dim temp_res_point As New clsResistanceCurve.ResistancePoint

        'ensure origin points
        If SDOF.Properties.ResistanceCurve.Rd_kLM(0).δ < 0 Then
            ' Padding point far out on the negative side: a first point of δ = −0.05, R = −200
            ' gives an inserted point of δ = −5, R = −2,000,000 that keeps the same kLM.
            temp_res_point.δ = SDOF.Properties.ResistanceCurve.Rd_kLM(0).δ * 100
            temp_res_point.R = SDOF.Properties.ResistanceCurve.Rd_kLM(0).R * 10000
            temp_res_point.kLM = SDOF.Properties.ResistanceCurve.Rd_kLM(0).kLM
        Else
            ' When the first point is at or right of zero, the fixed point δ = −100, R = −10000 is
            ' used instead.
            temp_res_point.δ = -100
            temp_res_point.R = -10000
            temp_res_point.kLM = SDOF.Properties.ResistanceCurve.Rd_kLM(0).kLM
        End If
        ' The shared curve is changed in place; the Finally block removes one point from each end
        ' to undo these two inserts.
        SDOF.Properties.ResistanceCurve.Rd_kLM.Insert(0, temp_res_point)
        ' Resets the structure to all-zero fields, so when the last δ is not positive the appended
        ' point is (0, 0, 0).
        temp_res_point = Nothing

        ' Mirrors the start: a last point of δ = 0.05, R = 200 is echoed as δ = 5, R = 2,000,000.
        If SDOF.Properties.ResistanceCurve.Rd_kLM(SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).δ > 0 Then
            temp_res_point.δ = SDOF.Properties.ResistanceCurve.Rd_kLM(SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).δ * 100
            temp_res_point.R = SDOF.Properties.ResistanceCurve.Rd_kLM(SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).R * 10000
            temp_res_point.kLM = SDOF.Properties.ResistanceCurve.Rd_kLM(SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1).kLM
        End If
        SDOF.Properties.ResistanceCurve.Rd_kLM.Insert(SDOF.Properties.ResistanceCurve.Rd_kLM.Count, temp_res_point)
        ' The Try begins after both inserts, so the cleanup runs on normal completion, on each
        ' cancellation Return and on exceptions.
        Try

        ' Takes the first point with δ exactly 0; if there is none, yield_kLM_index stays 0, which
        ' is the padding point just inserted.
        For n As Integer = 0 To SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1
            If SDOF.Properties.ResistanceCurve.Rd_kLM(n).δ = 0 Then
                yield_kLM_index = n
                Exit For
            End If
        Next

        Ω = (SDOF.Properties.ResistanceCurve.Ry_pos - SDOF.Properties.ResistanceCurve.Ry_neg) / (SDOF.Properties.ResistanceCurve.δy_pos - SDOF.Properties.ResistanceCurve.δy_neg)

        'calculate yield spand by accounting for both sides of the symetrical response
        kLM = SDOF.Properties.ResistanceCurve.Rd_kLM(yield_kLM_index).kLM
        ' Ω is the secant stiffness between the negative and positive yield points. For example, Ω
        ' = 1000, Mass = 10 and kLM = 0.5 give sqrt(200) ≈ 14.14 and td ≈ 0.444.
        td = 6.28318 / Math.Sqrt(Ω / SDOF.Properties.Mass / kLM)

        ' Each curve owns 18 progress steps of the overall percentage. With two curves, step 1 of
        ' the second gives (1 + 18)/36·100 ≈ 52.8, which reaches ReportProgress as an integer.
        Dim n_PI As Integer = PI_Results.Count
        Dim i_PI As Integer = 1
        ' The order of the calls below matters: each FalsiMethod call uses the pressure (index 1)
        ' of the point added just before it as its upper starting guess.
        For Each PI_curve In PI_Results
            'From the C&C study--> Incident impulse not PSP impulse

            'Stage 0 search results:
            '-- always impulse type #1
            'td=0.072m=100= 1 ms 	-->		0.001 sec impulse duration
            PI_curve.PI.Add(FindPIPoint(PI_curve.TargetDisplacement, 0.001 * td, 1, 1000, bgworker, e))

            'update global progress
            bgworker.ReportProgress((1 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            ' On cancellation the method returns at once. Points already added stay in
            ' PI_curve.PI, and the inserted points are removed from the resistance curve on return.
            If ThreadCancelled(bgworker, e) Then Return

            'Stage 1 search results:
            '-- Since stage 0 search results show a type #2 
            'td = 1%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 2, td, 0.01 * td, PI_curve.TargetDisplacement, bgworker, e))
            ' ThreadCancelled also sees an e.Cancel set inside FindPIPoint or FalsiMethod. A
            ' cancellation noticed mid-search therefore stops the whole run here, after that
            ' search's partial point has been added.
            If ThreadCancelled(bgworker, e) Then Return
            '-- since stage 0 search results show a type #3
            'td=0.256m=2.5%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 3, td, 0.025 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((3 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=0.512=5%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 4, td, 0.05 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            'td=0.768=7.5%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 5, td, 0.075 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((5 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=1.02m=10%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 6, td, 0.1 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            '-- Since results show that the search is very close to a type 7 response
            'td=4.1=40%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 7, td, 0.4 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((7 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            '-- since results show that the search is getting past type 7 into a type 8 impulse-structure interaction
            'td=7.69m=75%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 8, td, 0.75 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            '-- last point to search to is a type 9 
            'td=10.2m=100%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 9, td, td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((9 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)

            '---Stage 2 search results: these are large impulse duration points to check for deflections
            'td=51=500%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), 0.00001, 10, td, 5 * td, PI_curve.TargetDisplacement, bgworker, e))
            ' From here durations are multiples of td. Points 10, 14 and 18 pass their own bracket
            ' tolerances (0.00001, 0.001, 0.0011) instead of PI_tolerance.
            If ThreadCancelled(bgworker, e) Then Return
            'td=102=1000%
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 11, td, 10 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((11 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=153
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 12, td, 15 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            'td=255
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 13, td, 25 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((13 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=355
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), 0.001, 14, td, 35 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            'td=455
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 15, td, 45 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((15 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=555
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 16, td, 55 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((16 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            'td=655
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), PI_tolerance, 17, td, 65 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return
            ' td=755
            PI_curve.PI.Add(FalsiMethod(1, PI_curve.PI(PI_curve.PI.Count - 1)(1), 0.0011, 18, td, 75 * td, PI_curve.TargetDisplacement, bgworker, e))
            If ThreadCancelled(bgworker, e) Then Return

            bgworker.ReportProgress((18 + 18 * (i_PI - 1)) / (n_PI * 18) * 100)
            i_PI += 1

        Next

        Finally
            ' Restore the resistance curve to its original points
            SDOF.Properties.ResistanceCurve.Rd_kLM.RemoveAt(SDOF.Properties.ResistanceCurve.Rd_kLM.Count - 1)
            SDOF.Properties.ResistanceCurve.Rd_kLM.RemoveAt(0)
        End Try
    End Sub

    ''' <summary>
    ''' Tests both the pending flag and e.Cancel, and sets e.Cancel so the worker's caller sees the
    ''' run as cancelled even when only CancellationPending was raised.
    ''' </summary>
    Private Function ThreadCancelled(ByRef bgworker As System.ComponentModel.BackgroundWorker, ByRef e As System.ComponentModel.DoWorkEventArgs) As Boolean
        If bgworker.CancellationPending Or e.Cancel Then
            e.Cancel = True
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Secant search on pressure for a pulse of duration td. It makes trial runs at 0.9, 1 and 10
    ''' times |previous_Pr|, then iterates on the last two (Pr1, Pr2) until |error/target| &lt;
    ''' PI_tolerance or n exceeds 500. A cancelled search returns {0, 0}.
    ''' </summary>
    Private Function FindPIPoint(ByVal target_displacement As Double, ByVal td As Double, ByVal TN As Double, ByVal previous_Pr As Double, ByRef bgworker As System.ComponentModel.BackgroundWorker, ByRef e As System.ComponentModel.DoWorkEventArgs) As Double()
        Dim displacement As Double, displacement0 As Double, displacement1 As Double, displacement2 As Double, error1 As Double, error2 As Double, error0 As Double, n As Integer, Pr2 As Double, Pr1 As Double, Pr0 As Double
        Dim Pr As Double, [error] As Double
        Dim Pr_td As Double() = {0, 0}
        Dim str As String = ""

        SDOF.Results.Clear()
        ' The step is td/100 unless td exceeds TN, in which case it is 0.1. With GeneratePI's TN =
        ' 1 and td = 0.001·0.444, the step is 4.44e-6.
        If (td / 100) > (TN / 100) Then
            SDOF.Properties.TimeStep = 0.1
        Else
            SDOF.Properties.TimeStep = td / 100
        End If
        SDOF.Properties.MaxTime = 10000000
        SDOF.Properties.SDOFAnalysisType = 0

        Pr0 = 0.9 * Math.Abs(previous_Pr)
        SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(Pr0, td)
        SDOF.Results.Clear()
        ' Hysteresis state lives on the shared resistance curve, so it is reset before every run;
        ' otherwise the yield flag and envelope maxima of the previous trial would shape this one.
        SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
        SDOF.SDOF_Analysis(bgworker, e, True)
        ' Each trial's response is column 1 of the final results row, compared against the target
        ' as a signed error.
        displacement0 = SDOF.Results(SDOF.Results.Count - 1)(1)
        error0 = displacement0 - target_displacement
        str &= "3rd guess:=" & vbTab & Pr0.ToString("n1") & vbTab & error0.ToString("n2") & vbCrLf

        Pr1 = 1.0 * Math.Abs(previous_Pr)
        SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(Pr1, td)
        SDOF.Results.Clear()
        SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
        SDOF.SDOF_Analysis(bgworker, e, True)
        displacement1 = SDOF.Results(SDOF.Results.Count - 1)(1)
        error1 = displacement1 - target_displacement
        str &= "2nd guess:=" & vbTab & Pr1.ToString("n1") & vbTab & error1.ToString("n2") & vbCrLf

        Pr2 = 10.0 * Math.Abs(previous_Pr)
        SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(Pr2, td)
        SDOF.Results.Clear()
        SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
        SDOF.SDOF_Analysis(bgworker, e, True)
        displacement2 = SDOF.Results(SDOF.Results.Count - 1)(1)
        error2 = displacement2 - target_displacement
        str &= "1st guess:=" & vbTab & Pr2.ToString("n1") & vbTab & error2.ToString("n2") & vbCrLf

        n = 0
        Do
            ' Secant step through (Pr1, error1) and (Pr2, error2). For example, Pr1 = 1000, error1
            ' = −0.02, Pr2 = 10000, error2 = 0.05 gives Pr = 10000 − 0.05·9000/0.07 ≈ 3571.4.
            Pr = Pr2 - error2 * (Pr2 - Pr1) / (error2 - error1)
            SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(Pr, td)
            SDOF.Results.Clear()
            SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
            SDOF.SDOF_Analysis(bgworker, e, True)
            displacement = SDOF.Results(SDOF.Results.Count - 1)(1)
            [error] = displacement - target_displacement
            Pr1 = Pr2
            error1 = error2
            Pr2 = Pr
            error2 = [error]
            str &= (n + 4).ToString & "th guess:=" & vbTab & Pr.ToString("n1") & vbTab & [error].ToString("n2") & vbCrLf
            n += 1
            ' Cancellation is checked once per iteration, and Pr_td is still {0, 0} when it
            ' returns here.
            If bgworker.CancellationPending Or e.Cancel Then
                e.Cancel = True
                Return Pr_td
            End If
        Loop While Not (n > 500 Or Math.Abs([error] / target_displacement) < PI_tolerance)

        ' Impulse is Pr·td/2, the area under a linear drop from Pr at time 0 to zero at td. For
        ' example, Pr = 3571.4 and td = 0.000444 give ≈ 0.793.
        Pr_td(0) = Pr * td / 2 'impulse
        Pr_td(1) = Pr 'pressure

        Return Pr_td
    End Function

    ''' <summary>
    ''' Returns (time, pressure) rows (0, Pr), (td, 0), (10·td, 0) and (0, 0); entries not assigned
    ''' below keep Double's default 0.
    ''' </summary>
    Private Function calcPressureTimeHistory(ByVal Pr As Double, ByVal td As Double) As Double(,)

        'Pressure time histories are defined by 4 points:
        '1) pressure value vs time point for pressure increase over 0 to td (linear ramp, viscous delays, etc)
        '2) pressure value vs time over td to 10td equal to zero
        '3) pressure value vs time over 10td to 10000td,  
        '4) zero pressure once the structure response has returned to zero

        Dim Pressure(3, 1) As Double
        'Create the PR_td
        Pressure(0, 0) = 0
        Pressure(0, 1) = Pr

        Pressure(1, 0) = td
        Pressure(1, 1) = 0

        Pressure(2, 0) = 10 * td
        Pressure(3, 1) = 0

        Return Pressure
    End Function

    ''' <summary>
    ''' Regula falsi search on pressure between s and t for a pulse of duration td. When the same
    ''' end is replaced twice in a row, the kept end's error is halved so that side does not stall.
    ''' It runs at most 100 iterations and returns {u·td/2, u} for the latest estimate u, also on
    ''' cancellation.
    ''' </summary>
    Private Function FalsiMethod(ByVal s As Double, ByVal t As Double, ByVal epsilon As Double, ByVal m As Integer, ByVal TN As Double, ByVal td As Double, ByVal target_displacement As Double, ByRef bgworker As System.ComponentModel.BackgroundWorker, ByRef e As System.ComponentModel.DoWorkEventArgs) As Double()
        Dim u As Double, fu As Double, fx As Double, fw As Double
        Dim i As Integer, bracket As Integer
        Dim Pr_td(1) As Double
        Dim str As String = ""

        SDOF.Results.Clear()
        ' The step is td/100 capped at 0.5; for example, td = 75·0.444 = 33.3 gives 0.333.
        SDOF.Properties.TimeStep = td / 100
        If SDOF.Properties.TimeStep > 0.5 Then SDOF.Properties.TimeStep = 0.5
        SDOF.Properties.MaxTime = 10000000
        SDOF.Properties.SDOFAnalysisType = 0 'check deflection

        i = 0
        bracket = 0

        SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(s, td)
        SDOF.Results.Clear()
        SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
        SDOF.SDOF_Analysis(bgworker, e, True)
        ' fu and fx are signed displacement errors at s and t. The result is bracketed only when
        ' they differ in sign.
        fu = SDOF.Results(SDOF.Results.Count - 1)(1) - target_displacement

        SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(t, td)
        SDOF.Results.Clear()
        SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
        SDOF.SDOF_Analysis(bgworker, e, True)
        fx = SDOF.Results(SDOF.Results.Count - 1)(1) - target_displacement

        ' For example, s = 1, fu = −0.05, t = 5000, fx = 0.03 gives u = (−0.05·5000 −
        ' 0.03)/(−0.08) ≈ 3125.4. u is computed before the width test, so even an immediate exit
        ' returns this estimate.
        For i = 1 To 100
            ' Next guess, by secant method, is intersection of secant line
            u = (fu * t - fx * s) / (fu - fx)
            ' First test: is the bracket recognizeably narrow?
            If Math.Abs(t - s) < epsilon * Math.Abs(t + s) Then Exit For
            ' Get new function value, the old one fu is thrown away
            SDOF.Properties._SDOF_Pr = calcPressureTimeHistory(u, td)
            SDOF.Results.Clear()
            SDOF.Properties.ResistanceCurve.ResetHystereticVariables()
            SDOF.SDOF_Analysis(bgworker, e, True)
            fw = SDOF.Results(SDOF.Results.Count - 1)(1) - target_displacement
            ' If fw is exactly 0 neither branch runs, so s and t stay put and later passes
            ' recompute the same u until the loop ends.
            If fw * fx > 0 Then
                ' Same sign as the more recent f(a), replace it
                t = u
                fx = fw
                ' bracket records which end moved last. A second consecutive move of t halves fu,
                ' pulling the next secant point toward s; the branch below does the same for s.
                If bracket = -1 Then fu = fu / 2
                bracket = -1
            ElseIf fu * fw > 0 Then
                ' Same sign as the older f(b), replace it
                s = u
                fu = fw
                If bracket = 1 Then fx = fx / 2
                bracket = 1
            End If
            If bgworker.CancellationPending Or e.Cancel Then
                Pr_td(0) = u * td / 2 'impulse
                Pr_td(1) = u 'pressure
                e.Cancel = True
                Return Pr_td
            End If

        Next

        ' After 100 iterations without the width test passing, the last u is returned as is.
        Pr_td(0) = u * td / 2 'impulse
        Pr_td(1) = u 'pressure

        Return Pr_td
    End Function
End Class
''' <summary>
''' One pressure–impulse curve: a target displacement plus points that GeneratePI fills as
''' two-element arrays {impulse, pressure}.
''' </summary>
<Serializable()>
Public Class clsPI_Curve
    Dim target_displacement As Double
    Dim PI_points As New List(Of Double())
    Public Property PI() As List(Of Double())
        Get
            Return PI_points
        End Get
        Set(ByVal value As List(Of Double()))
            PI_points = value
        End Set
    End Property
    Public Property TargetDisplacement() As Double
        Get
            Return target_displacement
        End Get
        Set(ByVal value As Double)
            target_displacement = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the passed list itself, not a copy, so later changes made through either reference
    ''' show in both.
    ''' </summary>
    Public Sub New(ByVal ductility As Double, ByVal displacement As Double, ByRef r As List(Of Double()))
        target_displacement = displacement
        PI_points = r
    End Sub
    Public Sub New()

    End Sub
End Class
