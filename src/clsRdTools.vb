''' <summary>
''' Builds composite resistance curves from curves already computed. Each public method returns a
''' new arrLoadDeformation whose ResistanceFunction rows hold deformation in mm, resistance in kN
''' and kLM. VB array bounds are upper bounds, so each array carries one extra all-zero row.
''' </summary>
<Serializable()> _
Public Class clsRdTools
    Private Const TOLERANCE As Double = 0.0001

    ''' <summary>
    ''' Only RdCurves(0) is read. Each point is solved on its own, and the ResistanceFunction gets
    ''' dmid, Ptotal and kLM for each point.
    ''' </summary>
    Public Function calcCompressionMembraneArching(ByRef RdCurves As List(Of arrLoadDeformation), ByRef buffer As System.Text.StringBuilder, _
                                                   ByVal ConcreteSS(,) As Double, ByVal L As Double, ByVal ksup As Double, _
                                                   ByVal LoadType As Integer, ByRef XS As clsSection, ByVal OutputResults As Boolean) As arrLoadDeformation
        buffer = buffer.Append(vbNewLine & vbNewLine & "Begin composite resistance curve generator for compression membrane arching action")

        Dim RECA As New List(Of clsArchingPoint)
        Dim ip As Integer

        'Initialize the resistance family output
        Dim RF_CMA As New arrLoadDeformation()
        RF_CMA.P = RdCurves(0).P
        RF_CMA.keyP = (RF_CMA.P / 1000.0).ToString("n1") & " kN with compression membrane arching"

        'Populate the preliminary resistance family output, without arching contributions in resistance enhancement
        For Each pt As ptLoadDeformation In RdCurves(0).IncrementalResponse
            Dim CMApt As New clsArchingPoint
            CMApt.dmid = pt.d * 1000.0                       'CMApt.dmid is expressed in mm, pt.d is expressed in m
            CMApt.Pflex = pt.R / 1000.0                      'CMApt.Pflex is expressed in kN, pt.R is expressed in N
            CMApt.kLM = pt.kLM
            CMApt.Δps = pt.Δ
            ' Column 2 of node 0 holds the end rotation. Its magnitude is used so rebound points
            ' get the same arch geometry as inbound ones, and Parch takes its sign from Pflex
            ' instead.
            CMApt.θend = Math.Abs(pt.MemberResponse(0, 2))
            RECA.Add(CMApt)
        Next

        'Step 1: Characterize the beam mechanism with the appropriate beam parameters to initiate the analysis
        For ic As Integer = 0 To RECA.Count - 1
            ' Every point starts its search from the same tiny seed rather than from the previous
            ' point's solution, so the points do not depend on their order.
            Call FindLateralSupportMovement(0.0000001, ConcreteSS, ksup, LoadType, L, XS, RECA(ic))
        Next
        'Populate the available RF_CMA data
        Dim RFarray(,) As Double = New Double(RECA.Count, 3) {}
        ip = 0
        For Each arch As clsArchingPoint In RECA
            RFarray(ip, 0) = arch.dmid
            RFarray(ip, 1) = arch.Ptotal
            RFarray(ip, 2) = arch.kLM
            ip += 1
        Next
        RF_CMA.ResistanceFunction = RFarray
        'Send the output to the buffer
        If OutputResults Then
            Dim frmCMA As New frmCMAOutput(RECA)
            frmCMA.Show()
        End If

        Return RF_CMA
    End Function

    ''' <summary>
    ''' Finds the support movement Δld at which the internal arch force equals the support reaction
    ''' ksup·Δld, driving Farch(Δld) − ksup·Δld to zero by the secant method, then fills pt. ksup
    ''' must be non-zero, because with ksup = 0 the relative convergence test can never pass and the
    ''' point ends up flagged.
    ''' </summary>
    Private Sub FindLateralSupportMovement(ByVal previous_Δld As Double, ByRef ConcreteSS(,) As Double, ByVal ksup As Double, _
                                           ByVal LoadType As Integer, ByVal L As Double, ByRef XS As clsSection, _
                                           ByRef pt As clsArchingPoint)
        'Step 1(b) : Initialize the lateral support movement calculations
        Dim ExceedSpanLimit As Boolean = False
        Dim FArchP(1) As Double
        Dim Farchnm3, Farchnm2, Farchnm1, Farchn, Δldnm1, Δldn, Δldnm2, Δldnm3 As Double
        Dim itc As Integer
        Dim displacementFactor As Double
        ' Turns the arch moment into a load as P = factor·M/L, e.g. M = 10, L = 2 and factor 8
        ' give 40. A LoadType other than 1 or 2 leaves the factor at 0, so Parch is 0.
        If LoadType = 1 Then displacementFactor = 4 Else If LoadType = 2 Then displacementFactor = 8

        ' This is 0 for a SectionType other than 1 or 2, and then every radius meets the dbo/2
        ' test below, so no point gets arching.
        Dim dbo As Double = GetThickness(XS)

        'Step 2(b) : Initialize
        If pt.θend <> 0 Then
            'Generate n-1 value
            Δldnm3 = 0.9 * Math.Abs(previous_Δld)

            FArchP = CalculateInternalArchForce(Δldnm3, ConcreteSS, L, dbo, XS, pt.Δps, pt.θend)
            Farchnm3 = FArchP(0) - Δldnm3 * ksup

            'Generate n value
            Δldnm1 = 1.01 * Math.Abs(previous_Δld)

            ' The secant starts from the pair at 1.01 and 1.1 times the seed.
            FArchP = CalculateInternalArchForce(Δldnm1, ConcreteSS, L, dbo, XS, pt.Δps, pt.θend)
            Farchnm1 = FArchP(0) - Δldnm1 * ksup

            'Generate n+1 value
            Δldnm2 = 1.1 * Math.Abs(previous_Δld)

            FArchP = CalculateInternalArchForce(Δldnm2, ConcreteSS, L, dbo, XS, pt.Δps, pt.θend)
            Farchnm2 = FArchP(0) - Δldnm2 * ksup

            'START the iterative solution process
            itc = 0

            ' Each pass extrapolates the line through the last two (Δld, residual) pairs to zero
            ' residual. The loop stops when the residual is under 0.01 % of ksup·Δld (e.g. 0.04
            ' against 500 gives 8e-5), or after 101 passes. If two residuals are equal the update
            ' divides by zero, and the non-finite result never passes the test, so the loop runs
            ' out and the point is flagged.
            Do
                'Step 3(b) : Establish the latest seccant stiffness method
                Δldn = Δldnm2 - Farchnm2 * (Δldnm2 - Δldnm1) / (Farchnm2 - Farchnm1)

                'Step 4(b) : Calculate the internal arch force corresponding to this midheight displacment
                'FArchP(0) = Arch Internal Force
                'FArchP(1) = Distance from edge of member to arch centroid
                'FArchP(2) = Radius used within the formula
                'FArchP(3) = Height of 'arch'
                'FArchP(4) = The equivalent axial strain across the 'arch'
                FArchP = CalculateInternalArchForce(Δldn, ConcreteSS, L, dbo, XS, pt.Δps, pt.θend)

                'Step 5(b) : Calculate force deficit
                Farchn = FArchP(0) - Δldn * ksup

                'set enq = seccant stiffness, assign values for nm1 iteration
                Δldnm1 = Δldnm2
                Farchnm1 = Farchnm2

                'assign values for nm2 iteration
                Δldnm2 = Δldn
                Farchnm2 = Farchn

                'Increment
                itc = itc + 1

                'Step : continue iteration if Farchn/ksup*Δldn > 0.0001
            Loop Until itc > 100 Or (Math.Abs(Farchn / (ksup * Δldn)) < TOLERANCE)
            'Declare a solution
            If Math.Abs(FArchP(2)) >= dbo / 2 Or itc > 100 Then
                'Flag that the arch has reached it's half hinging state, or it has exceeded its half length
                ExceedSpanLimit = True
            End If

            'THE LEVEL VALUES FOR WHEN THE END OF THE BEAM CAN MOVE CLOSER WITHOUT FAIL
            If Not ExceedSpanLimit Then
                ' This branch is reached only when the solve converged with the radius below
                ' dbo/2. A radius at or above dbo/2 leaves no depth for the arch, since t/2 −
                ' radius ≤ 0.
                pt.Δld = Δldn
                pt.x1 = FArchP(2)
                pt.Δl = FArchP(3)
                pt.εb = FArchP(4)
                pt.Farch = FArchP(0)
                pt.xarch = FArchP(1)
                pt.Fsup = ksup * Δldn
                ' Lever arm ld = 2·xarch − |dmid|, e.g. xarch = 120 and dmid = 40 give 200. March
                ' then divides by 1000 to go from force·mm to force·m, matching L.
                pt.ld = 2.0 * pt.xarch - Math.Abs(pt.dmid)

                pt.March = pt.Farch * pt.ld / 1000.0
                ' Parch carries the sign of Pflex. When Pflex is exactly 0 neither branch runs,
                ' and Parch is not set here.
                If pt.Pflex < 0 Then
                    pt.Parch = -displacementFactor * pt.March / L
                ElseIf pt.Pflex > 0 Then
                    pt.Parch = displacementFactor * pt.March / L
                End If
                pt.Ptotal = pt.Pflex + pt.Parch
            ElseIf ExceedSpanLimit Then
                'Here is the step to declare beyond maximum arch action
                'It was not possible to find a solution to the closest approach of the hinge supports
                'due to the capacity reaching the confined
                'capacity Solution could not be derived before or on Δld = Δldn
                pt.Δld = Δldn
                ' The geometry is still stored for the output form, but the arch adds nothing to
                ' Ptotal.
                pt.x1 = FArchP(2)
                pt.Δl = FArchP(3)
                pt.εb = FArchP(4)
                pt.Farch = FArchP(0)
                pt.xarch = FArchP(1)
                pt.Fsup = ksup * Δldn
                pt.ld = 2.0 * pt.xarch - Math.Abs(pt.dmid)

                pt.March = 0
                pt.Parch = 0
                pt.Ptotal = pt.Pflex
            End If
        Else
            'No end rotation, therefore no arching contribution
            pt.Δld = Δldn
            ' A θend of 0 would give an infinite radius through the division by Sin 0, so the
            ' solve is skipped. Δldn is still 0 here.
            pt.x1 = 0
            pt.Δl = 0
            pt.εb = 0
            pt.Farch = 0
            pt.xarch = 0
            pt.Fsup = 0
            pt.ld = 0
            pt.March = 0
            pt.Parch = 0
            pt.Ptotal = pt.Pflex
        End If

    End Sub

    ''' <summary>
    ''' Δld, t and the radius are in mm, while Δps and L are in m. Returns the force, the arch
    ''' centroid (radius + moment/force), the radius, the arch height deltaA and the peak strain.
    ''' </summary>
    Public Function CalculateInternalArchForce(ByVal Δld As Double, ByRef ConcreteSS(,) As Double, ByVal L As Double, ByVal t As Double, _
                                               ByRef XS As clsSection, ByVal Δps As Double, ByVal θend As Double) As Double()
        Dim ForceArchProps(4) As Double
        Dim radius As Double
        'Radius calculation
        radius = (Δld + 0.5 * (Δps * 1000.0)) / Math.Sin(θend)
        'Maximum strain calculation
        Dim deltaA As Double = (0.5 * t - radius) * Math.Tan(θend)
        ' Example: Δld = 2, Δps = 0.004, θend = 0.05, t = 300 and L = 3 give radius = 4/sin 0.05 ≈
        ' 80.0, deltaA ≈ 70.0·0.0500 ≈ 3.50 and max_ε ≈ 7.0/3000 ≈ 0.00233.
        Dim max_ε As Double = 2.0 * deltaA / (L * 1000.0)
        ' Rows 0–11 split the depth from the radius to t/2 into 11 equal strips, and the strain
        ' rises linearly from 0 at the radius to max_ε at t/2. The columns hold y*, strain,
        ' stress, width, strip force and strip moment.
        Dim b(11, 5) As Double
        ' If every strip carries zero force, the centroid division after the loop gives NaN.
        For ip As Integer = 0 To b.GetUpperBound(0)
            ' the local coordinate - the LOCAL y* is measured the same direction as the final global y direction
            b(ip, 0) = (t / 2 - radius) / (b.GetUpperBound(0)) * ip
            'Generate the appropriate strain location
            b(ip, 1) = max_ε * ip / b.GetUpperBound(0)
            'Determine the concrete stress from the stress-strain relationship
            b(ip, 2) = modBinarySearchInterpolator.Linterp_Standard_Binary_Search(ConcreteSS, 0, 1, b(ip, 1), ConcreteSS.GetUpperBound(0))
            'Determine the width of the concrete at a distance y* from the edge of the beam
            b(ip, 3) = GetWidth(radius + b(ip, 0), XS)
            ' Row 0 is only the lower edge of the first strip, so its force and moment stay 0. The
            ' strips are integrated with the trapezoid rule, using the width at the upper edge.
            If ip > 0 Then
                'The differential force  = (y*_2 - y*_1)(f_c2 + f_c1)/2 * w_c2
                b(ip, 4) = ((b(ip, 0) - b(ip - 1, 0)) * (b(ip, 2) + b(ip - 1, 2))) * 0.5 * b(ip, 3) / 1000
                'The differential moment about the local origin
                b(ip, 5) = 0.5 * (b(ip, 0) + b(ip - 1, 0)) * b(ip, 4)
            End If
            'Calculate the summation of the force to arrive at a solution
            ForceArchProps(0) += b(ip, 4)
            'Calculate the summation of the differential moment 'SUM(dm)
            ForceArchProps(1) += b(ip, 5)
        Next
        'Develop the location of the arch force: xArch
        ForceArchProps(1) = ForceArchProps(1) / ForceArchProps(0) + radius
        'Output the variables for use outside of the subroutine that developed them
        ForceArchProps(2) = radius
        ForceArchProps(3) = deltaA
        'Variables to be fed are then: Arch force, Arch x-coordinate, radius,
        'arch height, and the maximum strain
        ForceArchProps(4) = max_ε

        Return ForceArchProps
    End Function

    ''' <summary>
    ''' When the section is confined, this uses the larger of the confined and unconfined depth or
    ''' diameter. It returns 0 for any other SectionType.
    ''' </summary>
    Private Function GetThickness(ByRef xs As clsSection) As Double
        Dim t As Double = 0
        If xs.SectionType = 1 Then
            'circular section
            If xs.CircularXS.Confined Then
                If xs.CircularXS.ConfinedDiameter > xs.CircularXS.UnconfinedDiameter Then
                    t = xs.CircularXS.ConfinedDiameter
                Else
                    t = xs.CircularXS.UnconfinedDiameter
                End If
            ElseIf Not xs.CircularXS.Confined Then
                t = xs.CircularXS.UnconfinedDiameter
            End If
        ElseIf xs.SectionType = 2 Then
            'rectangular cross-section
            If xs.RectangularXS.Confined Then
                If xs.RectangularXS.ConfinedDepth > xs.RectangularXS.UnconfinedDepth Then
                    t = xs.RectangularXS.ConfinedDepth
                Else
                    t = xs.RectangularXS.UnconfinedDepth
                End If
            ElseIf Not xs.RectangularXS.Confined Then
                t = xs.RectangularXS.UnconfinedDepth
            End If
        End If
        Return t
    End Function

    ''' <summary>
    ''' A rectangle has a constant width. A circle returns the chord width at distance di from the
    ''' centre, 2·r·sin(acos(di/r)) = 2√(r² − di²).
    ''' </summary>
    Private Function GetWidth(ByVal di As Double, ByRef XS As clsSection) As Double
        Dim w As Double = 0
        If XS.SectionType = 1 Then
            'circular cross-section
            Dim d As Double
            If XS.CircularXS.Confined Then
                If XS.CircularXS.ConfinedDiameter > XS.CircularXS.UnconfinedDiameter Then
                    d = XS.CircularXS.ConfinedDiameter
                Else
                    d = XS.CircularXS.UnconfinedDiameter
                End If
            ElseIf Not XS.CircularXS.Confined Then
                d = XS.CircularXS.UnconfinedDiameter
            End If
            ' Clamping di to the radius keeps Acos in range and gives zero width there. For
            ' example, d = 300 and di = 90 give r = 150 and acos 0.6, whose sine is 0.8, for a
            ' width of 240.
            If di > d / 2 Then di = d / 2
            w = 2 * (d / 2) * Math.Sin(2 * Math.Acos(di / (d / 2)) / 2)
        ElseIf XS.SectionType = 2 Then
            'rectangular cross section
            If XS.RectangularXS.Confined Then
                If XS.RectangularXS.ConfinedWidth > XS.RectangularXS.UnconfinedWidth Then
                    w = XS.RectangularXS.ConfinedWidth
                Else
                    w = XS.RectangularXS.UnconfinedWidth
                End If
            ElseIf Not XS.RectangularXS.Confined Then
                w = XS.RectangularXS.UnconfinedWidth
            End If
        End If
        Return w
    End Function

    ''' <summary>
    ''' Keeps every point of RdCurves(0) and adds RdCurves(1) points only where they lie strictly
    ''' outside curve 0's deformation range. Points inside the range or on its bounds are dropped.
    ''' </summary>
    Public Function calcDebondedFRPCurve(ByRef RdCurves As List(Of arrLoadDeformation), ByRef buffer As System.Text.StringBuilder) As arrLoadDeformation
        buffer = buffer.Append(vbNewLine & vbNewLine & "Begin composite resistance curve generator for FRP debonding")
        Dim ip As Integer
        'CALCULATION OF DEFLECTIONS DUE TO DEBONDING
        'Flexible load deformation response, w_flex,debonded, includes enhancements due to FRP's (independent of load)
        'RdCurves(0) = resistance curve response (without debonding)
        'RdCurves(1) = resistance curve response (with debonded wrap portion)
        Dim raw_composite_DeformationsCurve As New List(Of ptLoadDeformation)

        Dim RF_debonded As New arrLoadDeformation()
        RF_debonded.P = RdCurves(0).P
        RF_debonded.keyP = (RF_debonded.P / 1000.0).ToString("n1") & " kN Composite FRP debonding curve"

        'Calculate the deformations due to debonding
        Dim xa, xb As Double
        xa = RdCurves(0).ResistanceFunction(0, 0)
        ' xa and xb come from curve 0's first and last real rows, with GetUpperBound − 1 skipping
        ' the zero row. They bound the range only if column 0 ascends. The values are in mm, hence
        ' pt.d * 1000 below.
        xb = RdCurves(0).ResistanceFunction(RdCurves(0).ResistanceFunction.GetUpperBound(0) - 1, 0)
        For Each pt As ptLoadDeformation In RdCurves(0).IncrementalResponse
            RF_debonded.IncrementalResponse.Add(pt)
        Next

        For Each pt As ptLoadDeformation In RdCurves(1).IncrementalResponse
            If pt.d * 1000 < xa Then
                RF_debonded.IncrementalResponse.Insert(0, pt)
            ElseIf pt.d * 1000 > xb Then
                RF_debonded.IncrementalResponse.Add(pt)
            End If
        Next
        ' Sorting by d makes the order of the Insert and Add calls irrelevant. Points with equal d
        ' may come out in either order.
        RF_debonded.IncrementalResponse.Sort(New IncrementalResponseComparer)
        Dim RFarray(,) As Double = New Double(RF_debonded.IncrementalResponse.Count, 3) {}
        ip = 0
        For Each pt As ptLoadDeformation In RF_debonded.IncrementalResponse
            RFarray(ip, 0) = pt.d * 1000
            RFarray(ip, 1) = pt.R * 0.001
            RFarray(ip, 2) = pt.kLM
            ip += 1
        Next

        RF_debonded.ResistanceFunction = RFarray
        Return RF_debonded
    End Function

    ''' <summary>
    ''' Stitches one curve from several axial-load curves, taken in ascending load order. Hinges(ip)
    ''' and Rd_P(ip) are paired by index, so Hinges.Count must be at least Rd_P.Count and at most
    ''' Rd_P.Count + 1.
    ''' </summary>
    Public Function calcHydralicJackShortening(ByVal L As Double, ByRef Hinges As List(Of clsHingeProperty), _
                                               ByRef Rd_P As List(Of arrLoadDeformation), ByRef buffer As System.Text.StringBuilder) As arrLoadDeformation
        'THIS SUBROUTINE ASSUMES:
        '1) SYMMETRIC AXIAL LOADING ON THE MEMBER
        '2) SINGLE DEGREE-OF-FREEDOM RESPONSE

        'Calculate the Axial Shortening Array
        Dim tempMaxD As Double = 0.0

        Dim RD_Hydraulic_Jack As New arrLoadDeformation()
        ' NaN because the result spans several axial loads.
        RD_Hydraulic_Jack.P = Double.NaN
        RD_Hydraulic_Jack.keyP = "Variable Axial Load - Hydraulic Jack"

        Dim CPai(Rd_P.Count, 2) As Double
        'Define the column values to be associated with Hinges.  CPai(ip, jp)
        'where jp = 0 for the force, jp = 1 for the reference curvature shortening
        'and jp = 2 for the actual curvature shortening.
        Dim ip As Integer = 0
        For ip = 0 To Hinges.Count - 1
            'Populate the Hinge array
            CPai(ip, 0) = Hinges(ip).P
            'Calculate the curvature shortening that would occur if corresponding leading to hinge had the same curvature as
            'every other hinge
            If ip = Hinges.Count - 1 Then
                ' The last hinge has no successor, so 10000 acts as an unbounded shortening cap.
                CPai(ip, 2) = 10000
            Else
                CPai(ip, 2) = L * Hinges(ip + 1).εa
            End If
        Next

        'Transfer reference curvature shortening values to their assocaited resistance function values
        buffer.AppendLine(vbNewLine & vbNewLine & "Generating composite resistance curve for axial load shortening")
        buffer.AppendLine("Reference curvature shortening array based on concentric axial load")
        buffer.AppendLine("PRIOR TO SORTING")
        buffer.AppendLine("P" & vbTab & "εa" & vbTab & "curvshortening")
        For ip = 0 To Rd_P.Count - 1
            ' Copies column 2 into column 1 in reverse order. With three curves and three hinges,
            ' row 0 gets row 2's cap of 10000, row 1 keeps its own and row 2 gets row 0's.
            CPai(ip, 1) = CPai(Rd_P.Count - 1 - ip, 2)
            buffer.AppendLine(CPai(ip, 0) & vbTab & Hinges(ip).εa & vbTab & vbTab & CPai(ip, 1))
        Next

        'Sort a new array based on the force values
        Dim sortIndex(Rd_P.Count - 1) As Integer
        Dim jp As Integer
        For jp = 0 To sortIndex.GetUpperBound(0)
            sortIndex(jp) = jp
        Next

        Dim myrc As New RectangularComparer(CPai)
        ' Only the index array is sorted. CPai rows stay in place and are read through sortIndex.
        Array.Sort(sortIndex, myrc)

        buffer.AppendLine("Reference curvature shortening array based on concentric axial load")
        buffer.AppendLine("AFTER SORTING")
        buffer.AppendLine("P" & vbTab & "εa" & vbTab & "curvshortening")
        For jp = 0 To Rd_P.Count - 1
            buffer.AppendLine(CPai(sortIndex(jp), 0) & vbTab & Hinges(jp).εa & vbTab & vbTab & CPai(sortIndex(jp), 1))
        Next

        'Build the sorted array based on the smallest values of curvature shortening
        Dim pos_bound As Double = 0.0, hasNegFirst As Boolean = False, hasPosFirst As Boolean = False
        Dim neg_upbound As Double = 0.0, neg_bound As Double = -10000
        Dim previous_upperBound As Double = 0.0, pos_upbound As Double = 10000
        Dim maxposx As Double = 0.0
        ' Only points whose shortening magnitude is within the curve's cap are used. On the
        ' positive side, a point is taken if d is at least the last accepted positive d of the
        ' previous curve, or if it exceeds the largest positive d so far. On the negative side, a
        ' curve's first negative point sets its lower bound, and its points must lie between that
        ' bound and the previous curve's first negative d (0 for the first curve).
        For jp = 0 To sortIndex.GetUpperBound(0)
            For ip = 0 To Rd_P(sortIndex(jp)).IncrementalResponse.Count - 1
                'Check that the sorted curvature shortening is consistent with the appropriate global force shortening
                If Math.Abs(Rd_P(sortIndex(jp)).IncrementalResponse(ip).Δ) <= Math.Abs(CPai(sortIndex(jp), 1)) Then
                    'For the positive side in a reference curve
                    If Rd_P(sortIndex(jp)).IncrementalResponse(ip).d > 0 Then
                        'hasPosBegin flag...it is only set true once, it acts much as a bumper
                        If Not hasPosFirst Then hasPosFirst = True
                        'Update the pos_ubound value to be the maximum possible value prior to crossing zero displacement
                        pos_upbound = Rd_P(sortIndex(jp)).IncrementalResponse(ip).d
                        'Is the next value in the resistance series working towards the zero level state (0 shortening)
                        'or does it exceed the stoken maxpos X mark
                        If Rd_P(sortIndex(jp)).IncrementalResponse(ip).d >= previous_upperBound And Rd_P(sortIndex(jp)).IncrementalResponse(ip).d <= pos_upbound Or Rd_P(sortIndex(jp)).IncrementalResponse(ip).d > maxposx Then
                            RD_Hydraulic_Jack.IncrementalResponse.Add(Rd_P(sortIndex(jp)).IncrementalResponse(ip))
                        End If
                        If Rd_P(sortIndex(jp)).IncrementalResponse(ip).d > maxposx Then
                            maxposx = Rd_P(sortIndex(jp)).IncrementalResponse(ip).d
                        End If
                        'For the negative side in a reference curve
                    ElseIf Rd_P(sortIndex(jp)).IncrementalResponse(ip).d < 0 Then
                        'hasNegBegin flag...it is only set true once, it acts much as a bumper
                        If Not hasNegFirst Then
                            'Set the begginning shortening value
                            neg_bound = Rd_P(sortIndex(jp)).IncrementalResponse(ip).d
                            'hasNegBegin flag
                            hasNegFirst = True
                        End If
                        'Check if the next value in the resistnace series is working towards the zero level state (0 shortening)
                        If Rd_P(sortIndex(jp)).IncrementalResponse(ip).d >= neg_bound And Rd_P(sortIndex(jp)).IncrementalResponse(ip).d <= neg_upbound Then
                            RD_Hydraulic_Jack.IncrementalResponse.Add(Rd_P(sortIndex(jp)).IncrementalResponse(ip))
                        End If
                    End If
                End If
            Next
            ' If a curve contributed no positive point within its cap, pos_upbound is still 10000
            ' here. Later curves can then add positive points only through the maxposx test.
            previous_upperBound = pos_upbound
            pos_upbound = 10000
            hasPosFirst = False
            ' A curve with no rebound point within its cap leaves the rebound bound as it was.
            If hasNegFirst Then neg_upbound = neg_bound
            neg_bound = -10000
            hasNegFirst = False
        Next

        'Remove any of the unwanted duplicate or redundent zero values
        RD_Hydraulic_Jack.IncrementalResponse.RemoveAll(Function(item As ptLoadDeformation) item.d = 0 And item.R = 0)
        'Generate one zero point within the set
        Dim zerodeformationPoint As New ptLoadDeformation
        ' A zeroed 12×5 MemberResponse, the same shape clsSS produces, so readers of the zero
        ' point find the usual indices.
        Dim array_st(11, 4) As Double
        zerodeformationPoint.MemberResponse = array_st
        zerodeformationPoint.w = 0.0
        zerodeformationPoint.R = 0.0
        zerodeformationPoint.x = 0.0
        zerodeformationPoint.d = 0.0
        zerodeformationPoint.kLM = 0.0

        zerodeformationPoint.Δ = 0.0
        RD_Hydraulic_Jack.IncrementalResponse.Add(zerodeformationPoint)
        ' Sort() uses the default comparer of ptLoadDeformation, not IncrementalResponseComparer.
        RD_Hydraulic_Jack.IncrementalResponse.Sort()

        'Adjust all relevant k_LM values to be the average of the two surrounding points (mainly concerns points next to zero)
        For ip = 1 To RD_Hydraulic_Jack.IncrementalResponse.Count - 2
            ' Only the first interior zero-deformation point is averaged, e.g. neighbours 0.6 and
            ' 0.7 give 0.65. If the zero point sorts to either end, its kLM stays 0.
            If RD_Hydraulic_Jack.IncrementalResponse(ip).d = 0.0 Then
                RD_Hydraulic_Jack.IncrementalResponse(ip).kLM = 0.5 * (RD_Hydraulic_Jack.IncrementalResponse(ip - 1).kLM + RD_Hydraulic_Jack.IncrementalResponse(ip + 1).kLM)
                Exit For
            End If
        Next

        'Realign array values with specific resistance curve on output
        Dim RdArray_Composite(RD_Hydraulic_Jack.IncrementalResponse.Count, 3) As Double
        ip = 0
        For Each pt As ptLoadDeformation In RD_Hydraulic_Jack.IncrementalResponse
            ' Converts m to mm and N to kN as in the other curves. The extra row from the Count
            ' upper bound stays zero.
            RdArray_Composite(ip, 0) = pt.d * 1000
            RdArray_Composite(ip, 1) = pt.R * 0.001
            RdArray_Composite(ip, 2) = pt.kLM
            ip += 1
        Next

        'Output results into the resistance function
        RD_Hydraulic_Jack.ResistanceFunction = RdArray_Composite
        Return RD_Hydraulic_Jack
    End Function

    ''' <summary>
    ''' Orders row indices by column 0 of the array it holds, so sorting an index array leaves that
    ''' array untouched.
    ''' </summary>
    Private Class RectangularComparer
        Implements IComparer

        Private sortArray As Double(,)

        Public Sub New(ByVal theArray As Double(,))
            sortArray = theArray
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim i1 As Integer = DirectCast(x, Integer)
            Dim i2 As Integer = DirectCast(y, Integer)
            Dim j1 As Double = sortArray(i1, 0)
            Dim j2 As Double = sortArray(i2, 0)

            Return j1.CompareTo(j2)
        End Function
    End Class

    ''' <summary>
    ''' Orders points by ascending deformation d, and ties compare equal.
    ''' </summary>
    Protected Friend Class IncrementalResponseComparer
        Implements IComparer(Of ptLoadDeformation)

        Public Function Compare(ByVal x As ptLoadDeformation, ByVal y As ptLoadDeformation) As Integer Implements System.Collections.Generic.IComparer(Of ptLoadDeformation).Compare
            Dim j1 As Double = x.d
            Dim j2 As Double = y.d

            Return j1.CompareTo(j2)
        End Function
    End Class
End Class
