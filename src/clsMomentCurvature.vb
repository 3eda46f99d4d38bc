''' <summary>
''' Sectional moment-curvature analysis by horizontal fibre slices and plane sections. Lengths in the
''' section are mm, stresses MPa, forces N, moments N·m and curvatures 1/m. Strains and stresses
''' are tensile positive, so a compressive strain is negative. Sagging (top in compression) is the
''' positive sense; hogging is found by mirroring the section about its mid-depth.
''' </summary>
<Serializable()> Public Class clsMomentCurvature

    'Solver settings (frmMPhiSettings)
    Public epsilon As Double = 0.001 'equilibrium tolerance on ΣF - P, N
    Public maxIter As Integer = 500 'iterations per top fibre strain step
    Public CompressiveStrainIncrement As Double = -0.00001 'top fibre strain step, negative
    Public NumLayers As Integer = 50 'horizontal concrete slices

    ''' <summary>
    ''' Boxed numbers: the callers test them with Is Nothing and pass them to Math.Round. The hinge
    ''' length is Nothing until a dialog sets it; the axial loads start as the 0 their boxes show.
    ''' Loads in N with compression negative, hinge length in m.
    ''' </summary>
    Public PlasticHingeLength As Object
    Public MinAxialLoad As Object = 0
    Public MaxAxialLoad As Object = 0
    Public NumAxialLoadIncrements As Object = 0

    ''' <summary>
    ''' Rows of (slice centre y in mm above mid-depth, unconfined width, confined core width), top
    ''' slice first and evenly spaced. The drawing code reads the full width as the sum of the two.
    ''' </summary>
    Public SectionDiscretization(1, 2) As Double
    ''' <summary>Rows of (y, bar area mm²), bars at the same y summed into one layer.</summary>
    Public RebarDiscretization(-1, 1) As Double
    ''' <summary>Rows of (y, strip area t·w in mm²).</summary>
    Public FRPDiscretization(-1, 1) As Double

    Public Sub DefineSectionLayers(ByVal section As clsSection)
        Dim n As Integer = Math.Max(NumLayers, 2)
        Dim h, R, Rc, w, wc, y As Double
        ReDim SectionDiscretization(n - 1, 2)
        Select Case section.SectionType
            Case 1
                R = Math.Max(section.CircularXS.UnconfinedDiameter, section.CircularXS.ConfinedDiameter) / 2
                If section.CircularXS.Confined Then Rc = section.CircularXS.ConfinedDiameter / 2
                h = 2 * R
            Case 2
                h = section.RectangularXS.UnconfinedDepth
                If section.RectangularXS.Confined Then h = Math.Max(h, section.RectangularXS.ConfinedDepth)
        End Select
        For i As Integer = 0 To n - 1
            y = h / 2 - (i + 0.5) * h / n
            w = 0 : wc = 0
            If section.SectionType = 1 Then
                ' Chord widths at the slice centre.
                w = 2 * Math.Sqrt(Math.Max(R * R - y * y, 0))
                wc = 2 * Math.Sqrt(Math.Max(Rc * Rc - y * y, 0))
            ElseIf section.SectionType = 2 Then
                w = section.RectangularXS.UnconfinedWidth
                If section.RectangularXS.Confined And Math.Abs(y) < section.RectangularXS.ConfinedDepth / 2 Then wc = section.RectangularXS.ConfinedWidth
            End If
            SectionDiscretization(i, 0) = y
            SectionDiscretization(i, 1) = Math.Max(w - wc, 0)
            SectionDiscretization(i, 2) = wc
        Next
    End Sub

    ''' <summary>Each entry is Double(){x, y, A}.</summary>
    Public Sub DefineRebarLayers(ByVal rebar As ArrayList)
        Dim layers As New List(Of Double())
        For Each bar As Double() In rebar
            Dim y As Double = bar(1)
            Dim layer As Double() = layers.Find(Function(l) l(0) = y)
            If layer Is Nothing Then layers.Add(New Double() {bar(1), bar(2)}) Else layer(1) += bar(2)
        Next
        ReDim RebarDiscretization(layers.Count - 1, 1)
        For i As Integer = 0 To layers.Count - 1
            RebarDiscretization(i, 0) = layers(i)(0)
            RebarDiscretization(i, 1) = layers(i)(1)
        Next
    End Sub

    ''' <summary>Each entry is Double(){y, t, w}.</summary>
    Public Sub DefineFRPLayers(ByVal frp As ArrayList)
        ReDim FRPDiscretization(frp.Count - 1, 1)
        For i As Integer = 0 To frp.Count - 1
            FRPDiscretization(i, 0) = frp(i)(0)
            FRPDiscretization(i, 1) = frp(i)(1) * frp(i)(2)
        Next
    End Sub

    ''' <summary>
    ''' Concrete tables store compression positive with the cracking point in row 0. Returns the
    ''' stress with tension positive; past either end of the table (cracked or crushed) it is 0.
    ''' </summary>
    Public Function ConcreteStress(ByVal strain As Double, ByVal ss(,) As Double) As Double
        Return -Lookup(-strain, ss)
    End Function

    Public Function SteelStress(ByVal strain As Double, ByVal ssTension(,) As Double, ByVal ssCompression(,) As Double) As Double
        ' Steel tables: rows (strain, stress), both positive magnitudes, row 0 = (0, 0), last row
        ' spare (point count = GetUpperBound(0)), dynamic increase factors already applied.
        ' Positive strain reads the tension table; negative strain reads the compression table by
        ' magnitude and gets its sign back. Past the end of a table the bar has failed (stress 0).
        If strain >= 0 Then Return Lookup(strain, ssTension)
        Return -Lookup(-strain, ssCompression)
    End Function

    ''' <summary>FRP tables hold both signs (compression end, origin, tension end).</summary>
    Public Function FRPStress(ByVal strain As Double, ByVal ssFRP(,) As Double) As Double
        Return Lookup(strain, ssFRP)
    End Function

    ''' <summary>
    ''' One section state from top strain e1 and bottom strain e2. a is an arch thrust in N
    ''' (compression negative, like P) acting a distance b in mm from mid-depth, positive towards
    ''' the compression (top) side. Returns {εtop, εbtm, M, φ, ΣF}: M is the applied moment about
    ''' mid-depth (stress moment plus a·b), ΣF the stress resultant less a, so equilibrium is ΣF =
    ''' P. P, c and d do not enter the state; every caller passes 0 for c and d.
    ''' </summary>
    Public Function calcMPhi(ByVal e1 As Double, ByVal e2 As Double, ByVal P As Double, ByVal a As Double, ByVal b As Double, ByVal materials As clsMaterials, ByVal sd(,) As Double, ByVal rd(,) As Double, ByVal fd(,) As Double, ByVal c As Double, ByVal d As Double) As Double()
        Dim uc(,) As Double = materials.UnconfinedConcrete.ssConcrete
        Dim cc(,) As Double = materials.ConfinedConcrete.ssConcrete
        If cc Is Nothing Then cc = uc
        Dim t As Double = sd(0, 0) - sd(1, 0)
        Dim h As Double = sd(0, 0) - sd(sd.GetUpperBound(0), 0) + t
        Dim F, M, f1, eps As Double
        For i As Integer = 0 To sd.GetUpperBound(0)
            eps = StrainAt(e1, e2, sd, sd(i, 0))
            f1 = (ConcreteStress(eps, uc) * sd(i, 1) + ConcreteStress(eps, cc) * sd(i, 2)) * t
            F += f1 : M -= f1 * sd(i, 0)
        Next
        For i As Integer = 0 To rd.GetUpperBound(0)
            f1 = SteelStress(StrainAt(e1, e2, sd, rd(i, 0)), materials.TensionSteel.ssSteel, materials.CompressionSteel.ssSteel) * rd(i, 1)
            F += f1 : M -= f1 * rd(i, 0)
        Next
        For i As Integer = 0 To fd.GetUpperBound(0)
            f1 = FRPStress(StrainAt(e1, e2, sd, fd(i, 0)), materials.FRP.ssFRP) * fd(i, 1)
            F += f1 : M -= f1 * fd(i, 0)
        Next
        Dim phi As Double = 0
        If h <> 0 Then phi = (e2 - e1) / (h / 1000)
        Return New Double() {e1, e2, (M + a * b) / 1000, phi, F - a}
    End Function

    ''' <summary>
    ''' One full curve at constant axial load P, sagging and hogging. See calcMPhi for archThrust,
    ''' archEccentricity, c and d.
    ''' </summary>
    Public Function MPhiAnalysis(ByVal section As clsSection, ByVal materials As clsMaterials, ByVal rebar As ArrayList, ByVal frp As ArrayList, ByVal P As Double, ByVal archThrust As Double, ByVal archEccentricity As Double, ByVal c As Double, ByVal d As Double) As clsHingeProperty
        DefineSectionLayers(section)
        DefineRebarLayers(rebar)
        DefineFRPLayers(frp)
        Dim sd(,) As Double = SectionDiscretization, rd(,) As Double = RebarDiscretization, fd(,) As Double = FRPDiscretization
        Dim hp As New clsHingeProperty
        hp.P = P
        hp.keyP = (P / 1000).ToString("0.0") & " kN"

        ' Uniform strain carrying P at zero curvature; both branches start from it.
        Dim fa As Func(Of Double, Double) = Function(x) calcMPhi(x, x, P, archThrust, archEccentricity, materials, sd, rd, fd, c, d)(4) - P
        If Not FindRoot(fa, 0, -1, 1, hp.εa) Then
            hp.PositiveFailureString = "No uniform strain carries the axial load P = " & hp.keyP & "."
            hp.NegativeFailureString = hp.PositiveFailureString
            Return hp
        End If

        hp.MPhi_Positive = Branch(materials, sd, rd, fd, P, archThrust, archEccentricity, c, d, hp.εa, hp.PositiveFailureString)

        ' Hogging: the section mirrored about mid-depth, top slice first again.
        Dim n As Integer = sd.GetUpperBound(0)
        Dim sdm(n, 2) As Double, rdm(,) As Double = rd.Clone, fdm(,) As Double = fd.Clone
        For i As Integer = 0 To n
            sdm(i, 0) = -sd(n - i, 0) : sdm(i, 1) = sd(n - i, 1) : sdm(i, 2) = sd(n - i, 2)
        Next
        For i As Integer = 0 To rdm.GetUpperBound(0) : rdm(i, 0) = -rdm(i, 0) : Next
        For i As Integer = 0 To fdm.GetUpperBound(0) : fdm(i, 0) = -fdm(i, 0) : Next
        hp.MPhi_Negative = Branch(materials, sdm, rdm, fdm, P, archThrust, archEccentricity, c, d, hp.εa, hp.NegativeFailureString)
        ' Columns 0 and 1 back to the real top and bottom fibres.
        For Each r As Double() In hp.MPhi_Negative
            Dim e As Double = r(0) : r(0) = r(1) : r(1) = e
        Next

        ' Global curve: hogging rows (φ and M negated) from the far end in, then the sagging rows.
        For i As Integer = hp.MPhi_Negative.Count - 1 To 1 Step -1
            Dim r As Double() = hp.MPhi_Negative(i)
            hp.MPhi_Global.Add(New Double() {r(0), r(1), -r(2), -r(3), r(4)})
        Next
        hp.MPhi_Global.AddRange(hp.MPhi_Positive)
        hp.ϕpos_ult = hp.MPhi_Positive(hp.MPhi_Positive.Count - 1)(3)
        hp.ϕneg_ult = -hp.MPhi_Negative(hp.MPhi_Negative.Count - 1)(3)
        Return hp
    End Function

    ''' <summary>
    ''' Appends n + 1 hinges at loads evenly spaced from Pstart to Pend (one at Pstart when n is 0).
    ''' </summary>
    Public Sub MPhiAnalyses(ByVal section As clsSection, ByVal materials As clsMaterials, ByVal rebar As ArrayList, ByVal frp As ArrayList, ByVal Pstart As Double, ByVal Pend As Double, ByVal n As Integer, ByVal hinges As List(Of clsHingeProperty))
        For i As Integer = 0 To n
            Dim P As Double = Pstart
            If n > 0 Then P = Pstart + i * (Pend - Pstart) / n
            Dim hp As clsHingeProperty = MPhiAnalysis(section, materials, rebar, frp, P, 0, 0, 0, 0)
            ' keyP names the curve in the charts and menus, so it must not repeat.
            Dim key As String = hp.keyP, k As Integer = 1
            While hinges.Exists(Function(x) x.keyP = hp.keyP)
                k += 1 : hp.keyP = key & " (" & k & ")"
            End While
            hinges.Add(hp)
        Next
    End Sub

    ''' <summary>
    ''' Steps the top fibre strain from the uniform state ea and solves the bottom strain for ΣF = P
    ''' until a material passes the end of its table or no equilibrium is found. Rows whose
    ''' curvature does not exceed the last kept row are skipped, so φ ascends strictly.
    ''' </summary>
    Private Function Branch(ByVal materials As clsMaterials, ByVal sd(,) As Double, ByVal rd(,) As Double, ByVal fd(,) As Double, ByVal P As Double, ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double, ByVal ea As Double, ByRef failure As String) As ArrayList
        Dim rows As New ArrayList
        rows.Add(calcMPhi(ea, ea, P, a, b, materials, sd, rd, fd, c, d))
        Dim eTop As Double = ea, eBtm As Double = ea
        Do
            eTop += CompressiveStrainIncrement
            If eTop < -1 Then
                failure = "No material failed before a compression fibre strain of -1."
                Exit Do
            End If
            Dim et As Double = eTop
            Dim f As Func(Of Double, Double) = Function(x) calcMPhi(et, x, P, a, b, materials, sd, rd, fd, c, d)(4) - P
            If Not FindRoot(f, eBtm, eTop, eBtm + 1, eBtm) Then
                failure = "No equilibrium found at a compression fibre strain of " & eTop.ToString("0.00000") & "."
                Exit Do
            End If
            failure = FailureAt(eTop, eBtm, materials, sd, rd, fd)
            If failure <> "" Then
                failure &= " at a compression fibre strain of " & eTop.ToString("0.00000") & "."
                Exit Do
            End If
            Dim r As Double() = calcMPhi(eTop, eBtm, P, a, b, materials, sd, rd, fd, c, d)
            If r(3) > rows(rows.Count - 1)(3) Then rows.Add(r)
        Loop
        Return rows
    End Function

    ''' <summary>Names the first material past the end of its table, or returns "".</summary>
    Private Function FailureAt(ByVal e1 As Double, ByVal e2 As Double, ByVal materials As clsMaterials, ByVal sd(,) As Double, ByVal rd(,) As Double, ByVal fd(,) As Double) As String
        Dim uc(,) As Double = materials.UnconfinedConcrete.ssConcrete
        Dim cc(,) As Double = materials.ConfinedConcrete.ssConcrete
        If cc Is Nothing Then cc = uc
        ' With a confined core the cover may spall; the section crushes when the core's top does.
        Dim core As Integer = -1
        For i As Integer = sd.GetUpperBound(0) To 0 Step -1
            If sd(i, 2) > 0 Then core = i
        Next
        Dim t As Double = sd(0, 0) - sd(1, 0)
        If core < 0 Then
            If Beyond(-e1, uc) Then Return "Concrete crushing"
        ElseIf Beyond(-StrainAt(e1, e2, sd, sd(core, 0) + t / 2), cc) Then
            Return "Confined concrete crushing"
        End If
        Dim e As Double
        For i As Integer = 0 To rd.GetUpperBound(0)
            e = StrainAt(e1, e2, sd, rd(i, 0))
            If e > 0 And Beyond(e, materials.TensionSteel.ssSteel) Then Return "Tension steel rupture"
            If e < 0 And Beyond(-e, materials.CompressionSteel.ssSteel) Then Return "Compression steel failure"
        Next
        For i As Integer = 0 To fd.GetUpperBound(0)
            If Beyond(Math.Abs(StrainAt(e1, e2, sd, fd(i, 0))), materials.FRP.ssFRP) Then Return "FRP debonding or rupture"
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Finds x with |f(x)| within epsilon, from x0 and no lower than xmin nor higher than xmax.
    ''' The step away from x0 doubles until f changes sign, then the bracket closes by the Illinois
    ''' form of false position.
    ''' </summary>
    Private Function FindRoot(ByVal f As Func(Of Double, Double), ByVal x0 As Double, ByVal xmin As Double, ByVal xmax As Double, ByRef x As Double) As Boolean
        Dim lo, hi, flo, fhi, fx As Double
        Dim dx As Double = Math.Max(Math.Abs(CompressiveStrainIncrement), 0.000001)
        fx = f(x0)
        If Math.Abs(fx) <= epsilon Then x = x0 : Return True
        If fx < 0 Then
            lo = x0 : flo = fx : hi = x0
            Do
                hi = Math.Min(hi + dx, xmax) : fhi = f(hi) : dx *= 2
                If fhi >= 0 Then Exit Do
                If hi >= xmax Then Return False
                lo = hi : flo = fhi
            Loop
        Else
            hi = x0 : fhi = fx : lo = x0
            Do
                lo = Math.Max(lo - dx, xmin) : flo = f(lo) : dx *= 2
                If flo <= 0 Then Exit Do
                If lo <= xmin Then Return False
                hi = lo : fhi = flo
            Loop
        End If
        Dim side As Integer = 0
        For it As Integer = 1 To maxIter
            If Math.Abs(flo) <= epsilon Then x = lo : Return True
            If Math.Abs(fhi) <= epsilon Then x = hi : Return True
            x = (lo * fhi - hi * flo) / (fhi - flo)
            If Not (x > lo And x < hi) Then x = (lo + hi) / 2
            ' A bracket closed to rounding: f steps across zero here.
            If x <= lo Or x >= hi Then Return True
            fx = f(x)
            If Math.Abs(fx) <= epsilon Then Return True
            If fx < 0 Then
                lo = x : flo = fx
                If side = -1 Then fhi /= 2
                side = -1
            Else
                hi = x : fhi = fx
                If side = 1 Then flo /= 2
                side = 1
            End If
        Next
        Return False
    End Function

    Private Function StrainAt(ByVal e1 As Double, ByVal e2 As Double, ByVal sd(,) As Double, ByVal y As Double) As Double
        Dim t As Double = sd(0, 0) - sd(1, 0)
        Dim h As Double = sd(0, 0) - sd(sd.GetUpperBound(0), 0) + t
        If h = 0 Then Return e1
        Return e1 + (e2 - e1) * (sd(0, 0) + t / 2 - y) / h
    End Function

    ''' <summary>
    ''' Table value at x over rows 0 to GetUpperBound(0) - 1 (the last row is spare); 0 outside
    ''' them or for a table of fewer than two points.
    ''' </summary>
    Private Function Lookup(ByVal x As Double, ByVal ss(,) As Double) As Double
        If ss Is Nothing OrElse ss.GetUpperBound(0) < 2 Then Return 0
        Dim n As Integer = ss.GetUpperBound(0)
        If x < ss(0, 0) Or x > ss(n - 1, 0) Then Return 0
        Return Linterp_Standard_Binary_Search(ss, 0, 1, x, n)
    End Function

    Private Function Beyond(ByVal x As Double, ByVal ss(,) As Double) As Boolean
        If ss Is Nothing OrElse ss.GetUpperBound(0) < 2 Then Return False
        Return x > ss(ss.GetUpperBound(0) - 1, 0)
    End Function
End Class
