' Runs a single-degree-of-freedom dynamic analysis. A pressure-time history times the loaded area
' drives a mass whose resistance and load-mass factor are read from a piecewise resistance curve,
' and the motion is stepped forward with a trapezoidal (average-acceleration) scheme.
' clsSDOFProperties holds the inputs and validates them. clsSDOF.SDOF_Analysis reads those inputs
' on a BackgroundWorker thread and appends one row per time step to Results and one
' displacement-resistance pair to HystereticLoop. Call CheckSDOFProperties (or CheckPIProperties
' for the PI path) first, because the analysis relies on the rules they enforce, such as at least
' two curve points and a positive time step.
Imports System.ComponentModel
Imports WindowsApplication1.clsResistanceCurve

<Serializable()>
Public Class clsSDOF
    Private _properties As New clsSDOFProperties
    ''' <summary>
    ''' Each row has five elements, of which the first four are set: time in ms at the start of the
    ''' step, displacement in mm, velocity and acceleration at that time.
    ''' </summary>
    Private _results As New List(Of Double())
    ''' <summary>
    ''' One {displacement ×1000, resistance /1000} pair per step, taken at the end of the step.
    ''' </summary>
    Private _HystereticLoop As New List(Of Double())
    Private _SDOFOverlay As New List(Of Double())

    Public Property SDOFOverlay() As List(Of Double())
        Get
            Return _SDOFOverlay
        End Get
        Set(ByVal value As List(Of Double()))
            _SDOFOverlay = value
        End Set
    End Property

    Public Property HystereticLoop() As List(Of Double())
        Get
            Return _HystereticLoop
        End Get
        Set(ByVal value As List(Of Double()))
            _HystereticLoop = value
        End Set
    End Property

    Public Property Properties() As clsSDOFProperties
        Get
            Return _properties
        End Get
        Set(ByVal value As clsSDOFProperties)
            _properties = value
        End Set
    End Property

    Public Property Results As List(Of Double())
        Get
            Return _results
        End Get
        Set(value As List(Of Double()))
            _results = value
        End Set
    End Property

    ''' <summary>
    ''' The lists are emptied in place, so any caller holding a reference to them sees the clearing;
    ''' SDOFOverlay is left untouched.
    ''' </summary>
    Sub ClearResults()
        _results.Clear()
        _HystereticLoop.Clear()
    End Sub

    ''' <summary>
    ''' The PI flag suppresses the failure boxes and progress reports, and it forces the pressure
    ''' history to be copied whatever PrType is. The loop runs until MaxTime, a displacement limit,
    ''' NaN, the chosen termination rule or cancellation.
    ''' </summary>
    Sub SDOF_Analysis(ByRef bgworker As System.ComponentModel.BackgroundWorker, ByRef e As System.ComponentModel.DoWorkEventArgs, Optional PI As Boolean = False)
        Dim FINISHED As Boolean
        Dim lIntervals As Integer
        Dim Counter As Integer, deltaT As Double, A As Double, M As Double
        Dim aSlope As Double, vSlope As Double, u1 As Double, Criteria As Double
        Dim maxcount As Double, Residual As Double, v1 As Double, Zero As Double, PrevRes As Double
        Dim K_LM As Double, r1 As Double, a1 As Double, Pr1 As Double, Pr0 As Double, tf0 As Double
        Dim r0 As Double, c1 As Double, PrType As Integer, c2 As Double, k_kn As Double, ufluid As Double
        Dim u0 As Double, t1 As Double, v0 As Double, c As Double, m1 As Double, m2 As Double, X1 As Double, X2 As Double
        Dim R0kn As Double, R1ƒ As Double, R0ƒ As Double, a0 As Double, Rebound As Double, Msg As String, Rebp As Double
        Dim Counting As Boolean, IncrTimer As Double, ListOfMaxes As New List(Of Double), i As Integer
        Dim Xmax As Double, Xmin As Double
        Dim vcheck(), dtemp As Double, Rtemp As Double, results(), Rdtemp(), ntemp As Double, temp1 As String
        Dim length As Integer
        Dim Pr(,) As Double

        ClearResults()

        ' TimeStep is taken in ms: 0.1 gives deltaT = 0.0001 s, and each row's time is written
        ' back ×1000 as ms.
        deltaT = Properties.TimeStep * 0.001
        M = Properties.Mass
        lIntervals = Properties.ResistanceCurve.Rd_kLM.Count
        Dim i1, d1, i0, d0, time0, alphaR, betaR, alphaA, betaA As Double
        Dim j As Integer
        Dim linearPoint As ResistancePoint


        ' And binds tighter than Or, so this reads as (0 ≤ PrType < 3) Or PI.
        Dim LinearPr As Boolean = Properties.PrType >= 0 And Properties.PrType < 3 Or PI
        If LinearPr Then
            length = Properties.PressureTimeHistory.GetUpperBound(0)
            ReDim Pr(length, 1)
            ' Only rows 0 to length-1 are copied and the last row stays zero; the load window
            ' further down ends at Pr(length-1, 0), the last copied time. Times are divided by
            ' 1000 to match deltaT in seconds.
            For i = 0 To (length - 1)
                Pr(i, 0) = Properties.PressureTimeHistory(i, 0) / 1000
                Pr(i, 1) = Properties.PressureTimeHistory(i, 1) * 1000
            Next
        ElseIf Properties.PrType = 3 Or Properties.PrType = -1 Then
            ' PrType 3, or none chosen (initial conditions only), is a zero-load history. Its load
            ' window ends at Pr(0,0) = 0, so Pr1 is always 0 and only the initial conditions drive
            ' the motion.
            length = 1
            ReDim Pr(1, 1)
            Pr(0, 0) = 0
            Pr(0, 0) = 0
            Pr(1, 0) = 10
            Pr(1, 1) = 0
        End If

        A = 4 / deltaT / deltaT
        aSlope = 4 / deltaT
        M1 = 4 * M / deltaT / deltaT
        vSlope = 2 / deltaT
        u1 = 0
        v1 = 0
        a0 = 0
        ' With accumulated damage on a concrete hysteretic model, the run starts from the curve's
        ' residual displacement instead of InitialDisplacement. Either value is divided by 1000,
        ' and every curve call multiplies it back. The start acceleration c is 0 in both cases.
        If Properties.ResistanceCurve.ConsiderAccumulatedDamage And Properties.ResistanceCurve.HystereticModelType = HystereticModelType.Concrete Then
            u0 = Properties.ResistanceCurve.δ_residual / 1000
            v0 = Properties.InitialVelocity
            c = 0
        Else
            u0 = Properties.InitialDisplacement / 1000
            v0 = Properties.InitialVelocity
            c = 0
        End If

        ' At most 10 fixed-point passes are made per step. A step is accepted once the
        ' displacement changes by less than 0.001 between passes, or after the 10th pass
        ' regardless.
        Counter = 10
        Zero = 0.001

        ' The failure limits are the δ of the last and first resistance points, so the curve is
        ' read as ordered from most negative to most positive δ.
        maxcount = Properties.ResistanceCurve.Rd_kLM(lIntervals - 1).δ
        Dim maxcount_neg As Double, Calcλ As Double
        maxcount_neg = Properties.ResistanceCurve.Rd_kLM(0).δ

        ' Step index: the step starts at production·deltaT and ends at (production+1)·deltaT.
        Dim production As Integer = 0

        Msg = ""

        Pr1 = 0
        R1ƒ = 0

        A1 = Properties.Area
        r0 = Properties.Damping
        ReDim results(4)
        ReDim Rdtemp(2)
        ReDim results(3)
        Dim Iteration As Double
        Do Until FINISHED
            ' A fresh array is needed on each pass because the list keeps the reference; refilling
            ' one array would overwrite every stored row.
            ReDim results(4)
            ' The load is taken at the end of the step, interpolated and multiplied by the area,
            ' and is 0 outside [0, last copied time]. Example: deltaT 0.0001 and production 9 give
            ' t = 0.001 s.
            If ((production + 1) * deltaT >= 0) And ((production + 1) * deltaT <= Pr(Pr.GetUpperBound(0) - 1, 0)) Then _
            Pr1 = Linterp_Standard_Binary_Search(Pr, 0, 1, (production + 1) * deltaT, length) * A1 Else _
            Pr1 = 0

            R1ƒ = Properties.ResistanceCurve.GetResistance((u0 * 1000), True, Properties.ResistanceCurve.HystereticModelType)
            K_LM = Properties.ResistanceCurve.getkLM(u0 * 1000)

            ' Here c is the previous step's acceleration. Solving K_LM·M·a + r0·v1 + R = P with v1
            ' = v0 + (c + a)·deltaT/2 for the new acceleration a gives this line, and the next two
            ' lines are the trapezoidal velocity and displacement updates. This first estimate
            ' uses R and K_LM at the start displacement u0.
            a0 = (Pr1 - R1ƒ - r0 * (v0 + deltaT * c / 2)) / (K_LM * M + r0 * deltaT / 2)
            v1 = v0 + 0.5 * (a0 + c) * deltaT
            u1 = u0 + 0.5 * (v1 + v0) * deltaT
            Criteria = 1
            Iteration = 0
            ' Each pass re-evaluates R and K_LM at the latest trial u1 and repeats the same
            ' update. Criteria ends up as the change in u1 across one pass.
            Do
                Iteration = Iteration + 1
                Criteria = u1
                R1ƒ = Properties.ResistanceCurve.GetResistance(u1 * 1000, True, Properties.ResistanceCurve.HystereticModelType)
                K_LM = Properties.ResistanceCurve.getkLM(u1 * 1000)
                a0 = (Pr1 - R1ƒ - r0 * (v0 + deltaT * c / 2)) / (K_LM * M + r0 * deltaT / 2)
                v1 = v0 + 0.5 * (a0 + c) * deltaT
                u1 = u0 + 0.5 * (v1 + v0) * deltaT
                Criteria = Criteria - u1
            Loop Until Math.Abs(Criteria) < Zero Or Iteration >= Counter

            ' After the step settles, the curve is queried with False as its second argument and
            ' given the accepted point. StorePreviousδR therefore runs once per step, not once per
            ' trial pass. Without hysteresis, R1ƒ keeps the last trial value.
            If (Properties.ResistanceCurve.ConsiderHysteresis) Then
                R1ƒ = Properties.ResistanceCurve.GetResistance(u1 * 1000, False, Properties.ResistanceCurve.HystereticModelType)
                Properties.ResistanceCurve.StorePreviousδR((u1 * 1000), (R1ƒ / 1000))
            End If

            ' The row records the state at the start of the step, before the advance below, so the
            ' time-0 row holds the initial conditions.
            results(0) = (production) * deltaT * 1000
            results(1) = u0 * 1000
            results(2) = v0
            results(3) = c
            ' The step is advanced, and the new acceleration becomes c, the previous acceleration
            ' for the next step's equation.
            u0 = u1
            v0 = v1
            c = a0
            ' A new array is needed here for the same reason as for results: the list stores
            ' references.
            ReDim Rdtemp(2)
            Rdtemp(0) = u0 * 1000
            Rdtemp(1) = R1ƒ / 1000
            HystereticLoop.Add(Rdtemp)

            _results.Add(results)

            ' Time is compared in ms. TimeStep 0.1 and MaxTime 200 end the run at production 2000,
            ' after 2001 rows.
            If results(0) >= Properties.MaxTime Then _
                   FINISHED = True

            ' NaN fails every comparison below, so without this check a diverged solution would
            ' run on to MaxTime. A failure's box is shown on the windows' thread (this runs on the
            ' worker's); Invoke waits until it is answered.
            If Double.IsNaN(u1) Then
                If Not PI Then Application.OpenForms(0).Invoke(New MethodInvoker(Sub() MessageBox.Show("Structure failed on inbound thrust - maximum inbound displacement exceeded @ " & (u1 * 1000).ToString("n0") & " mm at time " & results(0).ToString("n0") & " ms.", "SDOF Analysis Terminated", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)))
                FINISHED = True
            End If

            ' Limits are compared in mm, the same scale as the curve's δ.
            If u1 * 1000 > maxcount Then
                If Not PI Then Application.OpenForms(0).Invoke(New MethodInvoker(Sub() MessageBox.Show("Structure failed on inbound (positive) thrust - maximum inbound displacement exceeded @ " & (u1 * 1000).ToString("n0") & " mm at time " & results(0).ToString("n0") & " ms.", "SDOF Analysis Terminated", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)))
                FINISHED = True

            ElseIf u1 * 1000 < maxcount_neg Then
                If Not PI Then Application.OpenForms(0).Invoke(New MethodInvoker(Sub() MessageBox.Show("Structure failed on rebound (negative) thrust - maximum rebound displacement exceeded @ " & (u1 * 1000).ToString("n0") & " mm at time " & results(0).ToString("n0") & " ms.", "SDOF Analysis Terminated", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)))
                FINISHED = True
            End If

            '' exit if the structure has ceased to vibrate

            If Properties.SDOFAnalysisType = SDOF_Analysis_type.Displacement Then
                ' This stops at the first step where |displacement| falls below the previous row's
                ' value, so the run ends just after the first peak. It needs at least three rows.
                If Math.Abs(_results.Count) > 2 AndAlso Math.Abs(_results(_results.Count - 1)(1)) < Math.Abs(_results(_results.Count - 2)(1)) Then
                    FINISHED = True
                End If
            End If

            If Properties.SDOFAnalysisType = SDOF_Analysis_type.kLM Then
                ' When the middle of the last three rows is a peak of |displacement|, its signed
                ' value is stored.
                If Math.Abs(_results.Count) > 2 AndAlso (Math.Abs(_results(_results.Count - 2)(1)) > Math.Abs(_results(_results.Count - 1)(1)) And
                Math.Abs(_results(_results.Count - 2)(1)) > Math.Abs(_results(_results.Count - 3)(1))) Then
                    ListOfMaxes.Add(_results(_results.Count - 2)(1))
                End If
                ' Once six or more peaks exist, the run stops when the last two differ by under
                ' 0.5% of the latest. For example, 10.00 then 10.04 gives 0.04/10.04 ≈ 0.004.
                If ListOfMaxes.Count > 5 Then
                    If Math.Abs((ListOfMaxes.Item(ListOfMaxes.Count - 1) - ListOfMaxes.Item(ListOfMaxes.Count - 2)) / ListOfMaxes.Item(ListOfMaxes.Count - 1)) < 0.005 Then FINISHED = True
                End If

            End If


            ' Rows computed so far stay in Results and HystereticLoop; Exit Sub leaves without
            ' finishing the loop.
            If bgworker.CancellationPending Or e.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

            If Not PI And production > 0 And production Mod 1000 = 0 Then
                ' Progress is logarithmic in step count, reported every 1000 steps. MaxTime 200 and
                ' TimeStep 0.01 give 20000 steps, and step 1000 reports ln 1000 / ln 20000 ≈ 70%.
                bgworker.ReportProgress(CInt((Math.Log(production) / Math.Log(Properties.MaxTime / Properties.TimeStep)) * 100))
            End If
            production = production + 1
        Loop

    End Sub

End Class

''' <summary>
''' Input set for one analysis, serializable along with clsSDOF. A value of -1 in RdType or PrType
''' means nothing is chosen, and both validators test for it.
''' </summary>
<Serializable()>
Public Class clsSDOFProperties
    Implements INotifyPropertyChanged

    Private _mass As Double
    Private _damping As Double
    Private _area As Double
    Private _Rdtype As Integer = -1
    Private _hystereticmodel As New clsResistanceCurve
    Private _Prtype As Integer = -1
    ''' <summary>
    ''' These are stored apart from PressureTimeHistory; SDOF_Analysis reads neither of them.
    ''' </summary>
    Private _TriangularPr As Double(,)
    Private _CustomPr As Double(,)
    Private _ChargeStandoffBlastParameters As New clsBlastEffectsCalc
    Private _sdofanalysisttype As Integer = 1
    ''' <summary>
    ''' Both are in ms. The defaults give 2000 steps, which passes the 100-step rule in
    ''' CheckSDOFProperties.
    ''' </summary>
    Private _timestep As Double = 0.1
    Private _maxtime As Double = 200

    ''' <summary>
    ''' Backs PressureTimeHistory, the only history SDOF_Analysis reads, as rows of {time in ms,
    ''' pressure}. Friend lets code elsewhere in the assembly fill it directly.
    ''' </summary>
    Friend _SDOF_Pr As Double(,)
    Private _IntitialDisplacement As Double = 0
    Private _InitialVelocity As Double = 0

    Public Property Mass As Double
        Get
            Return _mass
        End Get
        Set(ByVal value As Double)
            _mass = value
        End Set
    End Property

    Public Property Damping As Double
        Get
            Return _damping
        End Get
        Set(ByVal value As Double)
            _damping = value
        End Set
    End Property

    Public Property Area As Double
        Get
            Return _area
        End Get
        Set(ByVal value As Double)
            _area = value
        End Set
    End Property

    Public Property RdType As Integer
        Get
            Return _Rdtype
        End Get
        Set(ByVal value As Integer)
            _Rdtype = value
        End Set
    End Property

    Public Property ResistanceCurve As clsResistanceCurve
        Get
            Return _hystereticmodel
        End Get
        Set(ByVal value As clsResistanceCurve)
            _hystereticmodel = value
        End Set
    End Property

    Public Property CustomPr() As Double(,)
        Get
            Return _CustomPr
        End Get
        Set(ByVal value As Double(,))
            _CustomPr = value
        End Set
    End Property

    Public Property ChargeStandoffBlastParameters() As clsBlastEffectsCalc
        Get
            Return _ChargeStandoffBlastParameters
        End Get
        Set(ByVal value As clsBlastEffectsCalc)
            _ChargeStandoffBlastParameters = value
        End Set
    End Property

    Public Property TriangularPr() As Double(,)
        Get
            Return _TriangularPr
        End Get
        Set(ByVal value As Double(,))
            _TriangularPr = value
        End Set
    End Property


    '' 0 triangular
    '' 1 cs Pr
    '' 2 custom PrT

    Public Property PrType() As Integer
        Get
            Return _Prtype
        End Get
        Set(ByVal value As Integer)
            _Prtype = value
        End Set
    End Property

    Public Property PressureTimeHistory() As Double(,)
        Get
            Return _SDOF_Pr
        End Get
        Set(ByVal value As Double(,))
            _SDOF_Pr = value
        End Set
    End Property


    Public Property SDOFAnalysisType As Integer
        Get
            Return _sdofanalysisttype
        End Get
        Set(ByVal value As Integer)
            _sdofanalysisttype = value
        End Set
    End Property

    Public Property TimeStep As Double
        Get
            Return _timestep
        End Get
        Set(ByVal value As Double)
            _timestep = value
        End Set
    End Property

    Public Property MaxTime As Double
        Get
            Return _maxtime
        End Get
        Set(ByVal value As Double)
            _maxtime = value
        End Set
    End Property


    Public Property InitialDisplacement As Double
        Get
            Return _IntitialDisplacement
        End Get
        Set(ByVal value As Double)
            _IntitialDisplacement = value
        End Set
    End Property

    Public Property InitialVelocity As Double
        Get
            Return _InitialVelocity
        End Get
        Set(ByVal value As Double)
            _InitialVelocity = value
        End Set
    End Property


    ''' <summary>
    ''' Every failed rule adds a line to one message, which is shown in a single box; the function
    ''' returns False if any rule failed.
    ''' </summary>
    Function CheckSDOFProperties() As Boolean
        Dim bool As Boolean = True
        Dim sb As String = ""

        If Mass = 0 Then
            sb += "Mass must be greater than zero." & vbNewLine
            bool = False
        End If

        If Area = 0 Then
            sb += "Loaded area must be greater than zero." & vbNewLine
            bool = False
        End If

        If RdType = -1 Then
            sb += "Please specify a resistance function for the analysis." & vbNewLine
            bool = False
        Else
            If ResistanceCurve.Rd_kLM.Count < 2 Then
                sb += "At least 2 points are required to defined the resistance curve." & vbNewLine
                bool = False
            End If

            ' Exits at the first bad kLM, so that message appears once however many points fail.
            For Each pt As ResistancePoint In ResistanceCurve.Rd_kLM
                If pt.kLM <= 0 Then
                    sb += "Positive non-zero values for load-mass factor, kLM, must be defined in the resistance curve." & vbNewLine
                    bool = False
                    Exit For
                End If
            Next

            '' hysteretic checks
            If ResistanceCurve.ConsiderHysteresis Then
                If ResistanceCurve.δy_pos <= 0 Then
                    sb += "Positive non-zero values for positive yield displacement, δy+, must be defined in the hysteretic model." & vbNewLine
                    bool = False
                End If

                If ResistanceCurve.δy_neg >= 0 Then
                    sb += "Negative non-zero values for negative yield displacement, δy-, must be defined in the hysteretic model." & vbNewLine
                    bool = False
                End If

                ' The NaN test is needed because NaN ≤ 0 is False and would otherwise pass.
                If ResistanceCurve.UnloadingStiffness <= 0 Or Double.IsNaN(ResistanceCurve.UnloadingStiffness) Then
                    sb += "Positive non-zero values for unloading stiffness, Kun, must be defined in the hysteretic model." & vbNewLine
                    bool = False
                End If
            End If

        End If

        ' With no pressure type, nonzero initial conditions alone are accepted; SDOF_Analysis then
        ' runs the zero-load history.
        If PrType = -1 And InitialDisplacement = 0 And InitialVelocity = 0 Then
            sb += "Please specify a pressure time-history, or initial condition, for analysis." & vbNewLine
            bool = False
        ElseIf PrType = 0 Then
            ' An upper bound of 2 means three rows. SDOF_Analysis copies rows 0 and 1, the two
            ' points the custom message asks for.
            If PressureTimeHistory.GetUpperBound(0) < 2 Then
                sb += "Verify inputs for triangular pressure time-history." & vbNewLine
                bool = False
            End If
        ElseIf PrType = 1 Then
            If PressureTimeHistory.GetUpperBound(0) < 2 Then
                sb += "Verify inputs for TNT charge weight and stand-off distance pressure time-history." & vbNewLine
                bool = False
            End If
        ElseIf PrType = 2 Then
            If PressureTimeHistory.GetUpperBound(0) < 2 Then
                sb += "Verify custom pressure time-history; at least 2 points must be defined." & vbNewLine
                bool = False
            End If
        End If

        If TimeStep <= 0 Then
            sb += "Positive non-zero values for time step must be defined." & vbNewLine
            bool = False
        End If

        If MaxTime <= 0 Then
            sb += "Positive non-zero values for maximum analysis time must be defined." & vbNewLine
            bool = False
        End If

        ' Example: TimeStep 0.1 requires MaxTime above 10, so a run has more than 100 steps. This
        ' also keeps the progress formula's ln(MaxTime/TimeStep) above ln 100.
        If MaxTime <= 100 * TimeStep Then
            sb += "Maximum analysis time must be greater than 100 times the specified time step." & vbNewLine
            bool = False
        End If

        If SDOFAnalysisType < 0 Then
            sb += "Must specified an SDOF termination criteria (maximum displacement or rebound)" & vbNewLine
            bool = False
        End If

        If Not bool Then MessageBox.Show(sb.ToString, "Errors detected in SDOF input data", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Return bool
    End Function

    ''' <summary>
    ''' Repeats the mass, area and resistance checks but makes hysteresis mandatory, and it checks
    ''' neither the pressure history nor the time settings. The function name serves as the result
    ''' variable.
    ''' </summary>
    Function CheckPIProperties() As Boolean
        CheckPIProperties = True
        Dim sb As String = ""

        If Mass = 0 Then
            sb += "Mass must be greater than zero." & vbNewLine
            CheckPIProperties = False
        End If

        If Area = 0 Then
            sb += "Loaded area must be greater than zero." & vbNewLine
            CheckPIProperties = False
        End If

        If RdType = -1 Then
            sb += "Please specify a resistance function for the analysis." & vbNewLine
            CheckPIProperties = False
        Else
            If ResistanceCurve.Rd_kLM.Count < 2 Then
                sb += "At least 2 points are required to defined the resistance curve." & vbNewLine
                CheckPIProperties = False
            End If

            For Each pt As ResistancePoint In ResistanceCurve.Rd_kLM
                If pt.kLM <= 0 Then
                    sb += "Positive non-zero values for load-mass factor, kLM, must be defined in the resistance curve." & vbNewLine
                    CheckPIProperties = False
                    Exit For

                End If
            Next

            '' hysteretic checks
            If Not ResistanceCurve.ConsiderHysteresis Then
                sb += "Hysteretic parameters (ie positive negative yields and unloading stiffness) must be defined for PI diagram generation." & vbNewLine
                CheckPIProperties = False
            Else
                If ResistanceCurve.δy_pos <= 0 Then
                    sb += "Positive non-zero values for positive yield displacement, δy+, must be defined in the hysteretic model." & vbNewLine
                    CheckPIProperties = False
                End If

                If ResistanceCurve.δy_neg >= 0 Then
                    sb += "Negative non-zero values for negative yield displacement, δy-, must be defined in the hysteretic model." & vbNewLine
                    CheckPIProperties = False
                End If

                If ResistanceCurve.UnloadingStiffness <= 0 Or Double.IsNaN(ResistanceCurve.UnloadingStiffness) Then
                    sb += "Positive non-zero values for unloading stiffness, Kun, must be defined in the hysteretic model." & vbNewLine
                    CheckPIProperties = False
                End If
            End If

        End If

        If Not CheckPIProperties Then MessageBox.Show(sb.ToString, "Errors detected in PI input data", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' A PrType of 4 falls outside 0 to 2, so SDOF_Analysis takes the copied-history branch for it
    ''' only through its PI flag.
    ''' </summary>
    Public Enum PressureType
        Pr_10Pso = 4
    End Enum
End Class
