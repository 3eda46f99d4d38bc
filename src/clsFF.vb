''' <summary>
''' Fixed-fixed member with one positive (midspan) and one negative (support) bending hinge, set up
''' through properties like clsSS. The analysis itself is clsFF2's.
''' </summary>
<Serializable()> _
Public Class clsFF
    Public Property Length As Double
    Public Property HalfLength As Double
    Public Property RotationalSupportStiffness As Double
    Public Property PositiveBendingHinge As Double(,)
    Public Property NumberPositiveHingePts As Integer
    Public Property PositiveFlexuralRigidity As Double
    Public Property NegativeBendingHinge As Double(,)
    Public Property NumberNegativeHingePts As Integer
    Public Property NegativeFlexuralRigidity As Double
    Public ReadOnly Property AnalysisResults As New System.Collections.ArrayList

    ''' <summary>
    ''' Replaces AnalysisResults with the rebound and inbound points, d in m and R in N.
    ''' </summary>
    Public Sub GenerateResistanceFunciton()
        Dim Rd As New List(Of ptLoadDeformation)
        Dim buffer As New System.Text.StringBuilder
        Call New clsFF2().GenerateResistanceFunciton(Length, HalfLength, RotationalSupportStiffness, PositiveBendingHinge, NumberPositiveHingePts, PositiveFlexuralRigidity, _
                                                NegativeBendingHinge, NumberNegativeHingePts, NegativeFlexuralRigidity, Rd, buffer)
        AnalysisResults.Clear()
        AnalysisResults.AddRange(Rd)
    End Sub
End Class
