''' <summary>
''' Analyses a simply supported member on a half span, with 11 nodes from x = 0 to L2. The inbound
''' and rebound hinge curves are analysed separately, each with its own EI.
''' </summary>
<Serializable()> _
Public Class clsSS
    ''' <summary>
    ''' UB is dimensioned (NNODES, 4), which is 12×5. Only rows 0–10 are filled, so row 11 stays
    ''' zero.
    ''' </summary>
    Private Const NNODES As Integer = 11
    Private MidInboundHinge(,) As Double
    Private EIInbound As Double
    Private NMIH As Integer
    Private MidReboundHinge(,) As Double
    Private EIRebound As Double
    Private NMRH As Integer
    Private L As Double, L2 As Double
    Private LoadDeformation As New System.Collections.ArrayList

    Public ReadOnly Property AnalysisResults() As System.Collections.ArrayList
        Get
            Return LoadDeformation
        End Get
    End Property

    Public Property MidspanInboundHinge() As Double(,)
        Get
            Return MidInboundHinge
        End Get
        Set(ByVal value As Double(,))
            MidInboundHinge = value
        End Set
    End Property

    Public Property MidspanInboundHingePoints() As Integer
        Get
            Return NMIH
        End Get
        Set(ByVal value As Integer)
            NMIH = value
        End Set
    End Property

    Public Property MidspanReboundHinge() As Double(,)
        Get
            Return MidReboundHinge
        End Get
        Set(ByVal value As Double(,))
            MidReboundHinge = value
        End Set
    End Property

    Public Property MidspanReboundHingePoints() As Integer
        Get
            Return NMRH
        End Get
        Set(ByVal value As Integer)
            NMRH = value
        End Set
    End Property

    Public Property Length() As Double
        Get
            Return L
        End Get
        Set(ByVal value As Double)
            L = value
        End Set
    End Property

    ''' <summary>
    ''' This is not derived from Length, and Analyze uses both, so the two must be set consistently.
    ''' </summary>
    Public Property HalfLength() As Double
        Get
            Return L2
        End Get
        Set(ByVal value As Double)
            L2 = value
        End Set
    End Property

    Public Property InboundFlexuralRigidity() As Double
        Get
            Return EIInbound
        End Get
        Set(ByVal value As Double)
            EIInbound = value
        End Set
    End Property

    Public Property ReboundFlexuralRigidity() As Double
        Get
            Return EIRebound
        End Get
        Set(ByVal value As Double)
            EIRebound = value
        End Set
    End Property

    ''' <summary>
    ''' Rebound points are negated and each inserted at the front, which reverses them ahead of the
    ''' inbound points. For example, inbound d 0, 1, 2 and rebound 0, 1, 2 give −2, −1, 0, 0, 1, 2,
    ''' and both zero points are kept.
    ''' </summary>
    Public Sub GenerateResistanceFunciton()
        Dim LoadDeformationInboundHinge As New System.Collections.ArrayList
        Dim LoadDeformationReboundHinge As New System.Collections.ArrayList

        LoadDeformation.Clear()
        'Analyze the inbound const. EI response
        Analyze(MidInboundHinge, NMIH, EIInbound, LoadDeformationInboundHinge)
        'Analyze the rebound const EI response
        Analyze(MidReboundHinge, NMRH, EIRebound, LoadDeformationReboundHinge)
        'Add to the total loads deformation response
        For Each pt As Object In LoadDeformationInboundHinge
            LoadDeformation.Add(pt)
        Next
        'Clear collection
        LoadDeformationInboundHinge.Clear()
        'Add to the total loads deformation response
        For Each pt As Object In LoadDeformationReboundHinge
            'convert the rebound response to negative values, and insert into proper location
            'Convert shape to negative values
            pt.d = (-1) * pt.d
            pt.R = (-1) * pt.R
            LoadDeformation.Insert(0, pt)
        Next
        LoadDeformationReboundHinge.Clear()

    End Sub

    ''' <summary>
    ''' Sweeps the hinge displacement in 26 steps of 4 % of PH's last Y, from 0 to 100 %, with one
    ''' point per step, then puts a zero point in front. PH needs at least two rows.
    ''' </summary>
    Private Sub Analyze(ByVal PH(,) As Double, ByVal NPH As Integer, ByVal EI As Double, ByRef Response As System.Collections.ArrayList)
        Dim dwl As New ptLoadDeformation
        Dim maxIterations As Integer = 15
        Dim tolerance As Double = 0.00001

        Dim dx1, dx2, dx2x2, dx2x3, dx3, dx3x3, h, I1, IteratedForce As Double
        Dim IterIndex, LoopParamIndex As Integer
        Dim theta_LM, theta_UM, v_LM, w_LM, w_UM, Force_LM, Force_UM As Double
        Dim IterationCount As Integer
        Dim One_Over_EI As Double

        One_Over_EI = 1 / EI

        Dim YBottom As Double = PH(NPH - 1, 0)
        Dim mystep As Double = YBottom * 0.04
        Dim Yleft As Double = 0, Pleft As Double = 0
        Dim UB(NNODES, 4) As Double '0 = x, 1 = v(x), 2 = theta(x), 3 = v(w,x)

        Dim it As Integer

        'Initialize the curvature dependent function
        'In meters
        For it = 0 To 10
            'Fill x locations for all 11 nodes
            UB(it, 0) = it * 0.1 * L2
        Next

        For LoopParamIndex = 0 To 25
            'Find the value of the three other conditions associated with the hinges
            Yleft = LoopParamIndex * mystep
            ' Step 0 is replaced by a tiny fraction of PH(1,0) so that h = Pleft/Yleft is not 0/0.
            If Yleft = 0 Then Yleft = PH(1, 0) * 0.0000001
            Pleft = modBinarySearchInterpolator.Linterp_Standard_Binary_Search(PH, 0, 1, Yleft, NPH)
            h = Pleft / Yleft

            'Initialize UB(nbt,5) - Set Initial Guess for vs(nbt), theta_s at nbt = 0
            w_LM = 10000
            w_UM = w_LM * 1.1
            dx1 = 1
            IterationCount = 0
            ' Force is linear in w, so one secant step reaches w = 8·Pleft/L² and the second pass
            ' finds dx1 = 0. For example, Pleft = 50 and L = 4 give w = 25 and R = 100.
            Do
                IterationCount = IterationCount + 1
                'Solve for the force
                Force_LM = w_LM * L ^ 2 / 8
                Force_UM = w_UM * L ^ 2 / 8
                'Solve the difference
                dx1 = (w_LM - w_UM) / (Force_LM - Force_UM) * (Force_LM - Pleft)

                'Update w_UM
                w_UM = w_LM
                w_LM = w_LM - dx1

                'Find the relationship between d2v/dx2 and response parameters
                dx3 = -w_LM * L2 * 0.5 - h * Yleft / L2
                dx2 = 0
                dx2x2 = EI * Yleft + w_LM * L2 ^ 3 / 12 + h * Yleft * L2 / 2
                dx2x3 = 0

                'store v(x) and dv/dx for all 11 nodes
                'also store x for all 11 nodes

                For IterIndex = 0 To 10
                    'Find: v(x),  0 =< x <= L2
                    I1 = UB(IterIndex, 0)

                    UB(IterIndex, 1) = w_LM * I1 ^ 2 * 0.5 + dx3 * I1 + dx2
                    UB(IterIndex, 2) = w_LM * I1 ^ 3 * 0.1666667 * One_Over_EI + dx3 * I1 ^ 2 * 0.5 * One_Over_EI + dx2 * I1 * One_Over_EI + dx2x2 * One_Over_EI
                    UB(IterIndex, 3) = w_LM * I1 ^ 4 * 0.041666667 * One_Over_EI + dx3 * I1 ^ 3 * 0.16666667 * One_Over_EI + dx2 * I1 ^ 2 * 0.5 * One_Over_EI + dx2x2 * I1 * One_Over_EI + dx2x3 * One_Over_EI

                Next

                dx3 = -w_UM * L2 * 0.5 - h * Yleft / L2
                dx2 = 0
                dx2x2 = EI * Yleft + w_UM * L2 ^ 3 / 12 + h * Yleft * L2 / 2
                dx2x3 = 0

                For IterIndex = 0 To 10
                    'Find: v(x),  0 =< x <= L2
                    I1 = UB(IterIndex, 0)
                    'v(x)  =  w_UM/2 * x^2 + dx3 * x + dx2
                    UB(IterIndex, 1) = w_UM * I1 ^ 2 * 0.5 + dx3 * I1 + dx2

                    'dv/dx = w_UM/6 * x^3 + dx3/2 * x^2 + dx2 * x + dx2x2
                    UB(IterIndex, 2) = w_UM * I1 ^ 3 * 0.1666667 * One_Over_EI + dx3 * I1 ^ 2 * 0.5 * One_Over_EI + dx2 * I1 * One_Over_EI + dx2x2 * One_Over_EI

                    'v(w.x) =  w_UM/24 * x^4 + dx3/6 * x^3 + dx2/2 * x^2 + dx2x2 * x + dx2x3
                    UB(IterIndex, 3) = w_UM * I1 ^ 4 * 0.041666667 * One_Over_EI + dx3 * I1 ^ 3 * 0.16666667 * One_Over_EI + dx2 * I1 ^ 2 * 0.5 * One_Over_EI + dx2x2 * I1 * One_Over_EI + dx2x3 * One_Over_EI


                Next
                'update increment if necessary, check tolerance

            Loop Until Math.Abs(dx1) < tolerance Or IterationCount >= maxIterations

            ' The stored values use w_UM, which holds the converged w after the last shift. d is
            ' the deflection at node 10, where x = L2.
            dwl = New ptLoadDeformation
            dwl.MemberResponse = UB.Clone()
            dwl.w = w_UM
            dwl.R = w_UM * L
            dwl.x = UB(10, 0)
            dwl.d = UB(10, 3)
            dwl.kLM = modkLM.calckLM_DistributedLoad(UB, NNODES, L)
            dwl.Δ = modCurvatureShortening.SymmetricCurvatureShortening(UB, NNODES)
            Response.Add(dwl)

        Next LoopParamIndex

        dwl = New ptLoadDeformation
        dwl.MemberResponse = UB
        dwl.w = 0
        dwl.R = 0
        dwl.x = 0
        dwl.d = 0
        ' The zero point borrows kLM from the first computed point, so the curve does not start
        ' with a kLM of 0.
        dwl.kLM = Response(0).kLM
        dwl.Δ = 0

        Response.Insert(0, dwl)

    End Sub

End Class
