''' <summary>
''' Holds one resistance-curve point: load, deflection, node profile and two derived values.
''' </summary>
<Serializable()> _
Public Class ptLoadDeformation
    Implements IComparable(Of ptLoadDeformation)
    Public w As Double
    Public MemberResponse As Double(,)
    Public x As Double
    Public d As Double
    Public R As Double
    Public kLM As Double
    Public Δ As Double
    ''' <summary>
    ''' Points are ordered by deflection d alone.
    ''' </summary>
    Public Function CompareTo(ByVal other As ptLoadDeformation) As Integer Implements System.IComparable(Of ptLoadDeformation).CompareTo
        Return Me.d.CompareTo(other.d)
    End Function
End Class
