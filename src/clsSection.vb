''' <summary>
''' Stores section geometry together with an integer shape code: clsDraw's routines read SectionType
''' 1 as circular and 2 as rectangular. Both geometry objects are created up front, so either is
''' available whatever the code. Each is a set of public fields, a Confined flag plus outer and
''' confined sizes, that clsDraw reads directly. Because this class inherits clsDraw, every section
''' object also carries the drawing methods. The two enums name the same codes, but SectionType is
''' typed Integer, so any value can be stored.
''' </summary>
<Serializable()> Public Class clsSection
    Inherits clsDraw
    'This object defines the crossection area with the confined and unconfined concrete width and depth

    Private type As integer 'type = 1 is circular section; type = 2 is rectangular section 
    Private circularsection As New clsCircularXS
    Private rectangularsection As New clsRectangularXS

    Public Property CircularXS() As clsCircularXS
        Get
            Return circularsection
        End Get
        Set(ByVal value As clsCircularXS)
            circularsection = value
        End Set
    End Property
    Public Property RectangularXS() As clsRectangularXS
        Get
            Return rectangularsection
        End Get
        Set(ByVal value As clsRectangularXS)
            rectangularsection = value
        End Set
    End Property
    Public Property SectionType() As Integer
        Get
            Return type
        End Get
        Set(ByVal value As Integer)
            type = value
        End Set
    End Property

    <Serializable()> Public Class clsCircularXS
        Public Confined As Boolean
        Public UnconfinedDiameter As Double
        Public ConfinedDiameter As Double
    End Class

    <Serializable()> Public Class clsRectangularXS
        Public Confined As Boolean
        Public UnconfinedWidth As Double
        Public UnconfinedDepth As Double
        Public ConfinedWidth As Double
        Public ConfinedDepth As Double
    End Class

    Public Enum enumSectionType
        None = 0
        Circular = 1
        Rectangular = 2
    End Enum
    Public Enum SectionTypes
        CircularXS = 1
        RectangularXS = 2
    End Enum
End Class
