''' <summary>
''' Holds steel bar input as plain properties: a bar list, an extension flag, a bar diameter kept as
''' text and a length exposed as PulloutConeLength. Setters store values as given with no checks.
''' Rebar hands out the list object itself, so changes made through it are kept here.
''' </summary>
<Serializable()> Public Class clsReinforcingSteel
    Private ReinforcingSteel As ArrayList = New ArrayList
    Private steelExtension As Boolean
    Private steelDiameter As String
    Private Lpc As Double
    Public Property Rebar() As ArrayList
        Get
            Return ReinforcingSteel
        End Get
        Set(ByVal value As ArrayList)
            ReinforcingSteel = value
        End Set
    End Property
    Public Property RebarExension() As Boolean
        Get
            Return steelExtension
        End Get
        Set(ByVal value As Boolean)
            steelExtension = value
        End Set
    End Property
    Public Property BarDiameter() As String
        Get
            Return steelDiameter
        End Get
        Set(ByVal value As String)
            steelDiameter = value
        End Set
    End Property
    Public Property PulloutConeLength() As Double
        Get
            Return Lpc
        End Get
        Set(ByVal value As Double)
            Lpc = value
        End Set
    End Property
End Class
