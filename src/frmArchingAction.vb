''' <summary>
''' Computes arching action for points pasted into a grid. Each point's inputs feed a secant search
''' for the support movement at which the internal arch force balances a lateral spring, and the
''' results go back into the same grid. Load fills a normalized concrete stress–strain table and
''' scales it by the strength in txtfc; every force calculation reads that shared ConcreteSS table.
''' Paste must come before Button1, because only paste fills ArchingArray. Button1 resets all
''' outputs, solves the points in order, and stops at the first point whose bearing depth reaches
''' half of t, which leaves the later points at zero.
''' </summary>
Public Class frmArchingAction

    ''' <summary>
    ''' This is a relative tolerance: the secant loop stops once the residual is below 0.0001 of the
    ''' spring force ksup·Δ.
    ''' </summary>
    Private Const TOLERANCE As Double = 0.0001
    ''' <summary>
    ''' Column 0 holds strain and column 1 holds stress; index 10 is the peak, which txtfc_leave
    ''' relies on.
    ''' </summary>
    Private ConcreteSS As Double(,)
    Private ArchingArray As New List(Of clsArchingPoint)
    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        modDGV_Tools.CopyFromDGV(grdArchingAnalysis)
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click
        ClearDGV(grdArchingAnalysis)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        PasteNumericDataToDGV(grdArchingAnalysis, False)
        ' The list is emptied first so that it mirrors only the rows just pasted.
        ArchingArray.Clear()
        ' The upper bound leaves out the grid's last row, and Val turns blank or non-numeric cells
        ' into 0.
        For i = 0 To grdArchingAnalysis.Rows.Count - 2
            Dim pt As clsArchingPoint = New clsArchingPoint
            With grdArchingAnalysis
                pt.dmid = Val(.Rows(i).Cells(0).Value)
                pt.Pflex = Val(.Rows(i).Cells(1).Value)
                pt.kLM = Val(.Rows(i).Cells(2).Value)
                pt.Δps = Val(.Rows(i).Cells(3).Value)
                pt.θend = Val(.Rows(i).Cells(4).Value)
            End With
            ArchingArray.Add(pt)
        Next
    End Sub

    Private Sub frmArchingAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With grdArchingAnalysis
            ' The template colours only rows added later; row 0 already exists, so its cells are
            ' coloured directly below.
            .Columns(0).CellTemplate.Style.BackColor = Color.Yellow
            .Columns(1).CellTemplate.Style.BackColor = Color.Yellow
            .Columns(2).CellTemplate.Style.BackColor = Color.Yellow
            .Columns(3).CellTemplate.Style.BackColor = Color.Yellow
            .Columns(4).CellTemplate.Style.BackColor = Color.Yellow

            .Rows(0).Cells(0).Style.BackColor = Color.Yellow
            .Rows(0).Cells(1).Style.BackColor = Color.Yellow
            .Rows(0).Cells(2).Style.BackColor = Color.Yellow
            .Rows(0).Cells(3).Style.BackColor = Color.Yellow
            .Rows(0).Cells(4).Style.BackColor = Color.Yellow
        End With


        'Load concrete material stress strain data
        ReDim ConcreteSS(13, 1)
        ' The stresses are fractions of the peak at strain 0.002; txtfc_leave turns them into
        ' stresses.
        ConcreteSS(0, 0) = 0.0
        ConcreteSS(1, 0) = 0.0002
        ConcreteSS(2, 0) = 0.0004
        ConcreteSS(3, 0) = 0.0006
        ConcreteSS(4, 0) = 0.0008
        ConcreteSS(5, 0) = 0.001
        ConcreteSS(6, 0) = 0.0012
        ConcreteSS(7, 0) = 0.0014
        ConcreteSS(8, 0) = 0.0016
        ConcreteSS(9, 0) = 0.0018
        ConcreteSS(10, 0) = 0.002
        ConcreteSS(11, 0) = 0.0035
        ConcreteSS(12, 0) = 0.01
        ConcreteSS(13, 0) = 0.82

        ConcreteSS(0, 1) = 0.0
        ConcreteSS(1, 1) = 0.19
        ConcreteSS(2, 1) = 0.36
        ConcreteSS(3, 1) = 0.51
        ConcreteSS(4, 1) = 0.64
        ConcreteSS(5, 1) = 0.75
        ConcreteSS(6, 1) = 0.84
        ConcreteSS(7, 1) = 0.91
        ConcreteSS(8, 1) = 0.96
        ConcreteSS(9, 1) = 0.99
        ConcreteSS(10, 1) = 1.0
        ConcreteSS(11, 1) = 0.85
        ConcreteSS(12, 1) = 0.2
        ConcreteSS(13, 1) = 0.2

        'load to grid
        grdConcreteSS.Rows.Clear()
        ' The bound of upper index minus one shows rows 0–12, so the point at strain 0.82 stays
        ' out of the grid, though the analysis still uses it.
        For i = 0 To ConcreteSS.GetUpperBound(0) - 1
            grdConcreteSS.Rows.Add(New String() {CStr(ConcreteSS(i, 0)), CStr(ConcreteSS(i, 1))})
        Next
        ' This applies the entered strength once when the form loads.
        txtfc_leave(Nothing, Nothing)

    End Sub

    Private Sub txtfc_leave(sender As Object, e As EventArgs) Handles txtfc.Leave

        'scale stress in stress strain relationship
        Dim normalize_fc As Double = ConcreteSS(10, 1)

        For i = 0 To ConcreteSS.GetUpperBound(0)
            ' Dividing by the current peak at index 10 and multiplying by the entered strength
            ' sets the peak to that strength however often the event fires. For example, fc 40
            ' turns 0.19 into 7.6, and a later 30 turns 7.6 into 5.7.
            ConcreteSS(i, 1) = ConcreteSS(i, 1) / normalize_fc * Val(txtfc.Text)
        Next

        'load to grid
        grdConcreteSS.Rows.Clear()
        For i = 0 To ConcreteSS.GetUpperBound(0) - 1
            grdConcreteSS.Rows.Add(New String() {CStr(ConcreteSS(i, 0)), CStr(ConcreteSS(i, 1))})
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        grdArchingAnalysis.Rows.Clear()

        ' Each run starts from the pasted inputs alone: points past the bearing limit keep no results.
        For Each pt In ArchingArray
            pt.Δld = 0 : pt.x1 = 0 : pt.Δl = 0 : pt.εb = 0 : pt.Farch = 0 : pt.Fsup = 0
            pt.xarch = 0 : pt.ld = 0 : pt.March = 0 : pt.Parch = 0 : pt.Ptotal = 0
        Next

        For i = 0 To ArchingArray.Count - 1
            ' Points with θend of zero or less are skipped, because the bearing depth divides by
            ' sin(θend).
            If ArchingArray(i).θend > 0 Then
                ' The value 0.1 seeds the secant. True means the bearing depth reached t/2, and
                ' Exit For then leaves the remaining points at zero.
                If FindLateralSupportMovement(0.1, ConcreteSS, Val(txtksup.Text), Val(txtMomentCoefficient.Text), Val(txtL.Text), _
                                              Val(txtT.Text), Val(txtb.Text), ArchingArray(i)) Then
                    Exit For
                End If
            End If
        Next

        For i = 0 To ArchingArray.Count - 1
            ' Every point is rewritten, solved or not, as 16 columns: the five inputs followed by
            ' eleven results.
            grdArchingAnalysis.Rows.Add(New String() {CStr(ArchingArray(i).dmid), CStr(ArchingArray(i).Pflex), CStr(ArchingArray(i).kLM), _
                                        CStr(ArchingArray(i).Δps), CStr(ArchingArray(i).θend), ArchingArray(i).Δld.ToString, _
                                        CStr(ArchingArray(i).x1), CStr(ArchingArray(i).Δl), CStr(ArchingArray(i).εb), _
                                        CStr(ArchingArray(i).Farch), CStr(ArchingArray(i).Fsup), CStr(ArchingArray(i).xarch), CStr(ArchingArray(i).ld), _
                                        CStr(ArchingArray(i).March), CStr(ArchingArray(i).Parch), CStr(ArchingArray(i).Ptotal)})
        Next

    End Sub

    Private Function FindLateralSupportMovement(ByVal previous_Δld As Double, _
                                                ByRef ConcreteSS As Double(,), _
                                                ByVal ksup#, _
                                                ByVal moment_coefficient#, _
                                                ByVal L#, _
                                                ByVal t#, _
                                                ByVal b#, _
                                                ByRef pt As clsArchingPoint) As Boolean

        Dim reached As Boolean = False
        Dim ArchingForceArray(1) As Double
        Dim Δ2 As Double
        Dim Δ1 As Double
        Dim Δnew As Double
        Dim Δ3 As Double
        Dim csi_Δ2 As Double
        Dim csi_Δnew As Double
        Dim csi_Δ3 As Double
        Dim i As Integer

        'Find residue at Δ1
        Dim Δ1init As Double = 0.9 * Math.Abs(previous_Δld)
        ArchingForceArray = CalculateInternalArchForce(Δ1init, ConcreteSS, L, t, b, pt.Δps, pt.θend)
        Δ1 = ArchingForceArray(0) - Δ1init * ksup

        'Find residue at Δ2
        Δ2 = 1.0 * Math.Abs(previous_Δld)
        ArchingForceArray = CalculateInternalArchForce(Δ2, ConcreteSS, L, t, b, pt.Δps, pt.θend)
        ' The residual is arch force minus spring force ksup·Δ, so its root is equilibrium. The
        ' two seeds are 1.0 and 1.1 times |previous_Δld|, for example 0.1 and 0.11.
        csi_Δ2 = ArchingForceArray(0) - Δ2 * ksup
        Δnew = 1.1 * Math.Abs(previous_Δld)
        ArchingForceArray = CalculateInternalArchForce(Δnew, ConcreteSS, L, t, b, pt.Δps, pt.θend)
        csi_Δnew = ArchingForceArray(0) - Δnew * ksup

        'secant method
        i = 0
        ' Each pass draws a line through the last two (Δ, residual) pairs, takes its zero as Δ3,
        ' and then shifts the pair forward. The loop ends when the relative residual is below
        ' TOLERANCE or after 51 passes.
        Do
            Δ3 = Δnew - csi_Δnew * (Δnew - Δ2) / (csi_Δnew - csi_Δ2)
            ArchingForceArray = CalculateInternalArchForce(Δ3, ConcreteSS, L, t, b, pt.Δps, pt.θend)
            csi_Δ3 = ArchingForceArray(0) - Δ3 * ksup
            Δ2 = Δnew
            csi_Δ2 = csi_Δnew
            Δnew = Δ3
            csi_Δnew = csi_Δ3
            i += 1
        Loop While Not (i > 50 Or Math.Abs(csi_Δ3 / (ksup * Δ3)) < TOLERANCE)

        ' After 51 passes the code only warns, and the last Δ3 is still used below.
        If i > 50 Then MsgBox("too many iterations in arching analysis!")

        'IF BEARING LENGTH x1 EXCEEDS 50% of the height, then we have a plastic hinge!
        If ArchingForceArray(2) >= t / 2 Then
            ' Index 2 is the bearing depth Δ from CalculateInternalArchForce. At t/2 or more, no
            ' results are stored and the caller stops.
            reached = True
        End If

        If Not reached Then 'We are still in the elastic regime
            pt.Δld = Δ3
            pt.x1 = ArchingForceArray(2)
            pt.Δl = ArchingForceArray(3)
            pt.εb = ArchingForceArray(4)
            pt.Farch = ArchingForceArray(0)
            pt.xarch = ArchingForceArray(1)
            pt.Fsup = ksup * Δ3

            ' The lever arm is twice the compression centroid less |dmid|; for example, xarch 60
            ' and dmid 20 give ld 100. March then divides Farch·ld by 1000.
            pt.ld = 2 * pt.xarch - Math.Abs(pt.dmid)
            pt.March = pt.Farch * pt.ld / 1000.0
            ' Parch takes the sign of Pflex. A zero Pflex leaves Parch at the zero set in
            ' Button1_Click.
            If pt.Pflex < 0.0 Then
                pt.Parch = -moment_coefficient * pt.March / L
            ElseIf pt.Pflex > 0.0 Then
                pt.Parch = moment_coefficient * pt.March / L
            End If
            pt.Ptotal = pt.Pflex + pt.Parch

        End If

        Return reached
    End Function


    ''' <summary>
    ''' The function returns five values: total compressive force, centroid measured from the face
    ''' including Δ, bearing depth Δ, shortening ΔL and peak strain εb. FindLateralSupportMovement
    ''' reads indices 0–4.
    ''' </summary>
    Public Function CalculateInternalArchForce(ByVal Δld As Double, _
                                               ByRef ConcreteSS As Double(,), _
                                               ByVal L As Double, _
                                               ByVal t As Double, _
                                               ByVal b As Double, _
                                               ByVal Δps As Double, _
                                               ByVal θend As Double) As Double()

        Dim count(4) As Double
        Dim Results(11, 5) As Double

        ' The bearing depth is the movement plus half of Δps·1000, divided by sin(θend). For
        ' example, Δld 0.2, Δps 0 and θend 0.01 give Δ of about 20.
        Dim Δ As Double = (Δld + 0.5 * (Δps * 1000.0)) / Math.Sin(θend)
        Dim ΔL As Double = (0.5 * t - Δ) * Math.Tan(θend)
        ' ΔL is the shortening at mid-depth, t/2−Δ from the bearing zone. L is in metres. Example:
        ' t=250, Δ=25, θend=0.01 gives ΔL≈1.0 mm, and L=5.5 gives εb≈2·1.0/5500≈0.00036.
        Dim εb As Double = 2.0 * ΔL / (L * 1000.0)

        ' The depth t/2−Δ is split into 11 equal slices over 12 rows, and strain rises linearly
        ' from 0 at row 0 to εb at row 11. With t/2−Δ of 100, each slice is about 9.09 deep.
        For i = 0 To Results.GetUpperBound(0)
            Results(i, 0) = (t / 2.0 - Δ) / Results.GetUpperBound(0) * i
            Results(i, 1) = εb * i / Results.GetUpperBound(0)
            ' The stress is read from ConcreteSS (strain column 0, stress column 1) for this row's
            ' strain.
            Results(i, 2) = Linterp_Standard_Binary_Search(ConcreteSS, 0, 1, Results(i, 1), ConcreteSS.GetUpperBound(0))
            Results(i, 3) = b
            If i > 0 Then
                ' The slice force is the trapezoid of adjacent stresses times width, over 1000.
                ' The next line takes its moment at the slice's mid-depth, and row 0 keeps zero
                ' for both.
                Results(i, 4) = (Results(i, 0) - Results(i - 1, 0)) * (Results(i, 2) + Results(i - 1, 2)) / 2.0 * Results(i, 3) / 1000.0
                Results(i, 5) = (Results(i, 0) + Results(i - 1, 0)) / 2.0 * Results(i, 4)
            End If
            count(0) += Results(i, 4)
            count(1) += Results(i, 5)
        Next
        ' Moment over force gives the centroid within the compression zone, and adding Δ measures
        ' it from the face past the bearing depth.
        count(1) = count(1) / count(0) + Δ
        count(2) = Δ
        count(3) = ΔL
        count(4) = εb

        Return count
    End Function
End Class
