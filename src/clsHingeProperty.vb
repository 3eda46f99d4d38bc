''' <summary>
''' Holds the data for one axial load P, keyed by keyP: the MPhi lists, positive and negative hinge
''' tables with point counts NPBH and NNBH, the stiffnesses EIPos and EINeg, the ϕ values, and
''' failure strings. checkHinge returns False when either stiffness or either point count is zero.
''' </summary>
<Serializable()> _
Public Class clsHingeProperty

    Public P As Double
    Public keyP As String
    Public Lpl As Double
    Public εa As Double
    Public MPhi_Global As New ArrayList()
    Public MPhi_Positive As New ArrayList()
    Public PositiveFailureString As New String("")
    Public PositiveHinge(,) As Double
    Public EIPos As Double
    Public NPBH As Integer
    Public ϕpos_ult As Double
    Public ϕpos_y As Double
    Public MPhi_Negative As New ArrayList()
    Public NegativeHinge(,) As Double
    Public NegativeFailureString As New String("")
    Public EINeg As Double
    Public NNBH As Integer
    Public ϕneg_ult As Double
    Public ϕneg_y As Double

    Public Function checkHinge() As Boolean
        Dim bCheckHinge As Boolean = True
        If EIPos = 0 Then bCheckHinge = False
        If EINeg = 0 Then bCheckHinge = False
        If NPBH = 0 Then bCheckHinge = False
        If NNBH = 0 Then bCheckHinge = False
        Return bCheckHinge
    End Function
End Class
