''' <summary>
''' One resistance function: the curve at one axial load with the nodal increments that made it.
''' ResistanceFunction rows hold δ (mm), R (kN) and kLM; its last row is spare.
''' </summary>
<Serializable()> _
Public Class arrLoadDeformation
    Public P As Double
    Public keyP As String
    Public IncrementalResponse As New List(Of ptLoadDeformation)
    Public ResistanceFunction(,) As Double
    Public δy_pos As Double
    Public δy_neg As Double
    Public Ry_pos As Double
    Public Ry_neg As Double
    Public unloadingstiffness As Double
    Public δpos_max As Double
    Public Rpos_max As Double
    Public δneg_max As Double
    Public Rneg_max As Double
    Public δ_residual As Double

    ''' <summary>
    ''' The increments as tab-separated rows of dmid (mm), R (kN), kLM, Δ (m) and θend (rad), the
    ''' columns the arching calculator pastes.
    ''' </summary>
    Public Function IncrementsAsText() As String
        Dim CopiedData As New System.Text.StringBuilder
        For Each rdObjLoadDefmid As ptLoadDeformation In IncrementalResponse
            CopiedData.AppendLine(rdObjLoadDefmid.d * 1000 & vbTab & rdObjLoadDefmid.R / 1000 & vbTab & rdObjLoadDefmid.kLM & vbTab & rdObjLoadDefmid.Δ & vbTab & rdObjLoadDefmid.MemberResponse(0, 2))
        Next
        Return CopiedData.ToString
    End Function
End Class
