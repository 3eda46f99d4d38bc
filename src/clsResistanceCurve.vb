''' <summary>
''' Holds a deflection–resistance table with a kLM factor per point, the positive and negative yield
''' points, and the hysteresis state that a dynamic analysis updates step by step. GetResistance
''' returns the table resistance times 1000 when hysteresis is off. Otherwise it uses the concrete
''' or steel rule, which read and update the envelope maxima, yield flag, δzero and the previous
''' deflection and resistance. SetYieldResistance must run after Rd_kLM is filled, and
''' ResetHystereticVariables before each fresh analysis so no state carries over from an earlier
''' run. Calls flagged as corrector compute a resistance without recording it as the previous step.
''' </summary>
<Serializable()>
Public Class clsResistanceCurve

    ''' <summary>
    ''' One row of Rd_kLM; ToString writes its three fields separated by commas.
    ''' </summary>
    <Serializable()>
    Structure ResistancePoint
        Dim δ As Double
        Dim R As Double
        Dim kLM As Double

        Public Overrides Function ToString() As String
            Return δ.ToString & "," & R.ToString & "," & kLM.ToString
        End Function
    End Structure

    'SDOF returns deflection relative to the location of maximum response, not location of applied load
    'SDOF determines this by subtracting the difference between resistance and damping (if defined) ahd inertial forces of load as determnined by base reaction
    Dim _δy_pos As Double 'maximum deflection
    Dim _Ry_pos As Double 'equivalent elastic resistance at εy_pos
    Dim _δy_neg As Double 'minimum deflection
    Dim _Ry_neg As Double 'equivalent elastic resistance at εy_neg
    Dim _unloadingstiffness As Double 'force/displacement
    Dim _δpos_max As Double 'maximum deflection
    Dim _Rpos_max As Double 'equivalent elastic resistance at εpos_max
    Dim _δneg_max As Double 'minimum deflection
    Dim _Rneg_max As Double 'equivalent elastic resistance at εpos_max
    Dim _δzero As Double 'defines origin for unloading and reloading phases of hysteresis
    Dim _δ_residual As Double 'unloading to εzero indicates no residual deflection
    ''' <summary>
    ''' Together with _previousR this anchors the elastic trial, _previousR + (d −
    ''' _previousδ)·_unloadingstiffness, which both hysteresis rules test.
    ''' </summary>
    Dim _previousδ As Double 'deflection of previous increment
    Dim _previousR As Double 'resistance of previous increment
    ''' <summary>
    ''' Set only in the beyond-envelope branches. Once True, the elastic table branch is skipped
    ''' until ResetHystereticVariables clears it.
    ''' </summary>
    Dim _yield As Boolean 'Determines whether the member has yielded past εmax in either compression or tension
    Dim _rdklm As New List(Of ResistancePoint) 'residual Resistance, deforamtion, k factor, M mass
    Dim _ConsiderHystersis As Boolean = False
    Dim _HystereticModelType As modMisc.HystereticModelType = modMisc.HystereticModelType.Concrete
    Dim _ConsiderAccumulatedDamage As Boolean = False


    Public Property HystereticModelType() As modMisc.HystereticModelType
        Get
            Return _HystereticModelType
        End Get
        Set(ByVal value As modMisc.HystereticModelType)
            _HystereticModelType = value
        End Set
    End Property

    Public Property δ_residual() As Double
        Get
            Return _δ_residual
        End Get
        Set(ByVal value As Double)
            _δ_residual = value
        End Set
    End Property

    Public Property δzero() As Double
        Get
            Return _δzero
        End Get
        Set(ByVal value As Double)
            _δzero = value
        End Set
    End Property

    Public Property Rneg_max() As Double
        Get
            Return _Rneg_max
        End Get
        Set(ByVal value As Double)
            _Rneg_max = value
        End Set
    End Property

    Public Property δneg_max() As Double
        Get
            Return _δneg_max
        End Get
        Set(ByVal value As Double)
            _δneg_max = value
        End Set
    End Property

    Public Property Rpos_max() As Double
        Get
            Return _Rpos_max
        End Get
        Set(ByVal value As Double)
            _Rpos_max = value
        End Set
    End Property

    Public Property δpos_max() As Double
        Get
            Return _δpos_max
        End Get
        Set(ByVal value As Double)
            _δpos_max = value
        End Set
    End Property

    Public Property Yield() As Boolean
        Get
            Return _yield
        End Get
        Set(ByVal value As Boolean)
            _yield = value
        End Set
    End Property

    Public Property Rd_kLM() As List(Of ResistancePoint)
        Get
            Return _rdklm
        End Get
        Set(ByVal value As List(Of ResistancePoint))
            _rdklm = value
        End Set
    End Property


    Public Property ConsiderHysteresis() As Boolean
        Get
            Return _ConsiderHystersis
        End Get
        Set(ByVal value As Boolean)
            _ConsiderHystersis = value
        End Set
    End Property

    Public Property ConsiderAccumulatedDamage() As Boolean
        Get
            Return _ConsiderAccumulatedDamage
        End Get
        Set(ByVal value As Boolean)
            _ConsiderAccumulatedDamage = value
        End Set
    End Property

    Public Property δy_pos() As Double
        Get
            Return _δy_pos
        End Get
        Set(ByVal value As Double)
            _δy_pos = value
        End Set
    End Property

    Public Property Ry_pos() As Double
        Get
            Return _Ry_pos
        End Get
        Set(ByVal value As Double)
            _Ry_pos = value
        End Set
    End Property

    Public Property δy_neg() As Double
        Get
            Return _δy_neg
        End Get
        Set(ByVal value As Double)
            _δy_neg = value
        End Set
    End Property

    Public Property Ry_neg() As Double
        Get
            Return _Ry_neg
        End Get
        Set(ByVal value As Double)
            _Ry_neg = value
        End Set
    End Property

    Public Property UnloadingStiffness() As Double
        Get
            Return _unloadingstiffness
        End Get
        Set(ByVal value As Double)
            _unloadingstiffness = value
        End Set
    End Property

    Public Property Previousδ() As Double
        Get
            Return _previousδ
        End Get
        Set(ByVal value As Double)
            _previousδ = value
        End Set
    End Property

    Public Property PreviousR() As Double
        Get
            Return _previousR
        End Get
        Set(ByVal value As Double)
            _previousR = value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Resets hysteresis variables
    ''' </summary>
    ''' <remarks></remarks>

    Public Sub ResetHystereticVariables()
        ' Collapses the envelope to the yield points, so the first excursion past δy_pos or δy_neg
        ' enters the yield branch and grows δpos_max or δneg_max from there.
        With Me
            .δpos_max = .δy_pos
            .Rpos_max = .Ry_pos
            .δneg_max = .δy_neg
            .Rneg_max = .Ry_neg
            .δ_residual = 0 'assume that the structure returns to zero residual deformation
            .Previousδ = 0
            .PreviousR = 0
            .δzero = 0 'deflection at which resistance = 0
            .Yield = False 'assumes that the member has not yielded in tension or compression
        End With
    End Sub

    ''' <summary>
    ''' Sets resistance curve's elastic point
    ''' </summary>
    ''' <param name="dy_pos"></param>
    ''' <param name="dy_neg"></param>
    ''' <remarks></remarks>

    Public Sub SetYieldResistance(ByVal dy_pos As Double, ByVal dy_neg As Double, ByVal ustiffness As Double)
        ' Needs a non-empty Rd_kLM; on an empty table it shows a message box and returns with all
        ' yield values left unchanged.
        Dim n As Integer = Rd_kLM.Count
        If n = 0 Then MsgBox("Please set a resistance curve") : Exit Sub
        _δy_pos = dy_pos
        Me.Ry_pos = Linterp_Standard_Binary_Search_R(Rd_kLM, _δy_pos)
        Me._δy_neg = dy_neg
        Me.Ry_neg = Linterp_Standard_Binary_Search_R(Rd_kLM, _δy_neg)
        _unloadingstiffness = ustiffness
    End Sub

    Public Function getkLM(ByVal d As Double) As Double
        Dim returnval As Double
        returnval = Linterp_Standard_Binary_Search_klm(Rd_kLM, d)
        Return returnval
    End Function
    ''' <summary>
    ''' Gets resistance from resistance curve considering current Hystereisis model. Target SDOF step value, determined as linearly interpolated value between SDFO steps, is 
    ''' first obtained and is used to split respone between linear elastic and hysteretic regions. From there, the returned SDOF resistance for the current step is determined
    ''' as a function of hysteresis type (Concrete vs. Steel) and region.
    ''' </summary>
    ''' <param name="d"></param>
    ''' <param name="corrector"></param>
    ''' <returns>passed (target) resistane</returns>
    ''' <remarks></remarks>

    Public Function GetResistance(ByVal d As Double, ByVal corrector As Boolean, ByVal HystereticModel As modMisc.HystereticModelType) As Double
        ' With hysteresis on and a model that is neither Concrete nor Steel, R stays 0. The ×1000
        ' scaling applies on every path, so a resistance of 2.5 returns 2500.
        Dim R As Double
        If Not ConsiderHysteresis Then
            R = Linterp_Standard_Binary_Search_R(Rd_kLM, d)
        Else
            If HystereticModel = modMisc.HystereticModelType.Concrete Then
                R = GetConcreteResistance(d, corrector)
            ElseIf HystereticModel = modMisc.HystereticModelType.Steel Then
                R = GetSteelResistance(d, corrector)
            End If
        End If

        Return R * 1000
    End Function
    ''' <summary>
    ''' Determines concrete hysteretic resistance.
    ''' </summary>
    ''' <param name="d"></param>
    ''' <param name="corrector"></param>
    ''' <returns>passed (target) resistane</returns>
    ''' <remarks></remarks>

    Private Function GetConcreteResistance(ByVal d As Double, ByVal corrector As Boolean) As Double
        Dim target_resist(1, 1) As Double
        target_resist(0, 0) = d
        ' Elastic branch: before any yield, deflections inside [δy_neg, δy_pos] read the table
        ' directly. d = 0 fails both sign tests and falls to the later branches.
        If (d > 0 And d <= Me._δy_pos And Not Me.Yield) Or (d < 0 And d >= Me._δy_neg And Not Me.Yield) Then
            target_resist(0, 1) = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, d)
        ElseIf (d > 0 And d >= Me._δpos_max) Or (d < 0 And d <= Me._δneg_max) Then
            ' Yield latches True and the reached extreme becomes the new envelope point, on
            ' corrector calls as well.
            Me.Yield = True
            If d > 0 And d >= Me._δpos_max Then
                Me._δpos_max = d
                Me._Rpos_max = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, Me._δpos_max)
            ElseIf d < 0 And d <= Me._δneg_max Then
                Me._δneg_max = d
                Me._Rneg_max = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, Me._δneg_max)
            End If
            target_resist(0, 1) = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, d)
            If d > 0 Then
                If Not corrector Then
                    ' δzero is where an unloading line of slope _unloadingstiffness from (d, R)
                    ' reaches zero resistance. For example, d = 0.05, R = 300 and stiffness 10000
                    ' give 0.05 − 0.03 = 0.02.
                    Me.δzero = d - target_resist(0, 1) / Me._unloadingstiffness
                End If
            ElseIf d < 0 Then
                If Not corrector Then
                    Me.δzero = d - target_resist(0, 1) / Me._unloadingstiffness
                End If
            End If
        ElseIf (d >= Me.δzero And d <= Me._δpos_max And d <= Me._previousδ _
                    And (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) * Me._previousR >= 0) _
           Or (d <= Me.δzero And d >= Me._δneg_max And d >= Me._previousδ _
                    And (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) * Me._previousR >= 0) Then
            ' Unloading toward δzero while the elastic trial keeps _previousR's sign: resistance
            ' follows the line from the previous point. Recomputing δzero from it gives _previousδ
            ' − _previousR/stiffness, the same line's zero crossing.
            target_resist(0, 1) = Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness
            If Not (d = Me.δzero) And Not corrector Then
                Me.δzero = d - target_resist(0, 1) / Me._unloadingstiffness
            End If
        ElseIf d >= Me._δneg_max And d < Me.δzero Or d <= Me._δpos_max And d > Me.δzero Then
            ' Reloading: if the elastic trial would change sign, δzero first moves to the previous
            ' point's zero crossing, and the reloading line is then drawn from there.
            If ((Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) * Me._previousR < 0) And Not corrector Then
                Me.δzero = Me._previousδ - Me._previousR / Me._unloadingstiffness
            End If
            If d >= Me._previousδ Then
                ' Line from (δzero, 0) to the positive extreme. For example, δzero = 0.02,
                ' δpos_max = 0.05, Rpos_max = 300 and d = 0.04 give 300/0.03·0.02 = 200.
                target_resist(0, 1) = (Me._Rpos_max - 0) / (Me._δpos_max - Me.δzero) * (d - Me.δzero)
            ElseIf d <= Me._previousδ Then
                ' Same construction toward (δneg_max, Rneg_max), written as −Rneg_max/(δneg_max −
                ' δzero)·(δzero − d).
                target_resist(0, 1) = ((-(Me._Rneg_max) - 0) / (Me._δneg_max - Me.δzero)) * (Me._δzero - d)
            End If

        End If

        ' Corrector calls skip this, so the next call still measures from the last accepted step.
        ' If no branch above matched, the value returned is the array default 0.
        If Not corrector Then
            Me._previousδ = d
            Me._previousR = target_resist(0, 1)
        End If

        Return target_resist(0, 1)
    End Function

    ''' <summary>
    ''' Determines steel hysteretic resistance.
    ''' </summary>
    ''' <param name="d"></param>
    ''' <param name="corrector"></param>
    ''' <returns>passed (target) resistane</returns>
    ''' <remarks></remarks>

    Private Function GetSteelResistance(ByVal d As Double, ByVal corrector As Boolean) As Double
        Dim target_resist(,) As Double
        ' Within this class, only GetResistance calls this function, and only with
        ' ConsiderHysteresis True.
        If Not ConsiderHysteresis Then

            Return Linterp_Standard_Binary_Search_R(Rd_kLM, d)

        Else
            ReDim target_resist(1, 1)

            target_resist(0, 0) = d
            If (d > 0 And d <= Me._δy_pos And Not Me.Yield) Or (d < 0 And d >= Me._δy_neg And Not Me.Yield) Then
                target_resist(0, 1) = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, d)
            ElseIf (d > 0 And d >= Me._δpos_max) Or (d < 0 And d <= Me._δneg_max) Then
                Me.Yield = True
                If d > 0 And d >= Me._δpos_max Then
                    Me._δpos_max = d
                    Me._Rpos_max = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, Me._δpos_max)
                ElseIf d < 0 And d <= Me._δneg_max Then
                    Me._δneg_max = d
                    Me._Rneg_max = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, Me._δneg_max)
                End If
                target_resist(0, 1) = Linterp_Standard_Binary_Search_R(Me.Rd_kLM, d)
                If target_resist(0, 1) > 0 Then
                    ' For steel, _δzero marks where the unloading line of slope
                    ' _unloadingstiffness reaches the opposite envelope resistance. For example,
                    ' from d = 0.05, R = 300 with Rneg_max = −300 and stiffness 10000, it is 0.05
                    ' − 600/10000 = −0.01.
                    Me._δzero = d - (target_resist(0, 1) - Me._Rneg_max) / Me._unloadingstiffness
                ElseIf target_resist(0, 1) < 0 Then
                    ' Mirror case: from a negative resistance, the line is followed up to
                    ' Rpos_max.
                    Me._δzero = d + (Me._Rpos_max - target_resist(0, 1)) / Me._unloadingstiffness
                End If
            ElseIf ((d <= Me._δpos_max And (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) >= Me._Rneg_max) _
                                                   Xor (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) >= Me._Rpos_max) _
            Or ((d >= Me._δneg_max And (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) <= Me._Rpos_max) _
                                                   Xor (Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness) <= Me._Rneg_max) Then
                ' The elastic trial is accepted while it stays between Rneg_max and Rpos_max. A
                ' trial above Rpos_max with d ≤ δpos_max, or below Rneg_max with d ≥ δneg_max,
                ' makes both Xor terms false and falls to the cap below.
                target_resist(0, 1) = Me._previousR + (d - Me._previousδ) * Me._unloadingstiffness
            ElseIf (d >= Me._δneg_max Or d <= Me._δpos_max) Then
                If d >= Me._previousδ Then

                    ' Capped at the envelope. For example, _previousR = 250 at _previousδ = 0.03
                    ' with stiffness 10000, d = 0.04 and δpos_max = 0.05 gives a trial of 350,
                    ' above Rpos_max = 300, so 300 is returned.
                    target_resist(0, 1) = Me._Rpos_max


                ElseIf d <= Me._previousδ Then

                    target_resist(0, 1) = Me._Rneg_max

                End If
            End If

            ' As in the concrete rule, only non-corrector calls advance the previous point.
            If Not corrector Then
                Me._previousδ = d
                Me._previousR = target_resist(0, 1)
            End If

            Return target_resist(0, 1)

        End If
    End Function
    ''' <summary>
    ''' Stores variables for hystereis
    ''' </summary>
    ''' <param name="δprev"></param>
    ''' <remarks></remarks>

    Public Sub StorePreviousδR(ByVal δprev As Double, ByVal Rprev As Double)
        ' Sets the anchor of the next elastic trial directly, without passing through either
        ' resistance rule.
        Me._previousδ = δprev
        Me._previousR = Rprev
    End Sub
End Class
