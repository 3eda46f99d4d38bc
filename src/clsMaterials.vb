''' <summary>
''' Groups the material inputs for a section into five nested, serializable property holders:
''' tension steel, compression steel, unconfined concrete, confined concrete and FRP. The outer
''' class creates one instance of each at construction. It exposes each through a read/write
''' property that hands out the live object, so callers edit fields in place rather than copies.
''' Enums at the end give numbered names for the concrete and reinforcing steel model choices.
''' </summary>
<Serializable()> Public Class clsMaterials
    ''' <summary>
    ''' Each nested class is marked Serializable as well, because serializing clsMaterials with a
    ''' formatter needs every object it reaches to be serializable.
    ''' </summary>
    <Serializable()> Public Class clsTensionSteelProperties
        Public steel_type As Integer
        ''' <summary>
        ''' The table array stays Nothing until a caller assigns it, while the scalar fields start
        ''' at zero.
        ''' </summary>
        Public ssSteel(,) As Double
        Public YieldStrength As Double
        Public Modulus As Double
        Public UltimateStrain As Double
        Public HardeningStrain As Double
        Public HardeningStrength As Double
        Public UltimateStrength As Double
        Public DIFYield As Double
        Public DIFUltimate As Double
    End Class
    ''' <summary>
    ''' Matches the tension steel holder field for field, plus s and db.
    ''' </summary>
    <Serializable()> Public Class clsCompressionSteelProperties
        Public steel_type As Integer
        Public ssSteel(,) As Double
        Public s As Double
        Public db As Double
        Public YieldStrength As Double
        Public Modulus As Double
        Public UltimateStrain As Double
        Public HardeningStrain As Double
        Public HardeningStrength As Double
        Public UltimateStrength As Double
        Public DIFYield As Double
        Public DIFUltimate As Double
    End Class
    <Serializable()> Public Class clsUnconfinedConcreteProperties
        Public concrete_type As Integer
        Public ssConcrete(,) As Double
        Public ConcreteDensity As Double
        Public Fc As Double
        Public Ft As Double
        Public eo As Double
        Public e85 As Double
        Public et As Double
        Public Ec As Double
        Public unconfinedDIF_fc As Double
        Public unconfinedDIF_ft As Double
    End Class
    ''' <summary>
    ''' Uses Fco in place of Fc and adds k1, p, fle, k2 and fyt to the unconfined holder's fields.
    ''' </summary>
    <Serializable()> Public Class clsConfinedConcreteProperties
        Public concrete_type As Integer
        Public ssConcrete(,) As Double
        Public ConcreteDensity As Double
        Public Fco As Double
        Public Ft As Double
        Public eo As Double
        Public e85 As Double
        Public et As Double
        Public Ec As Double
        Public confinedDIF_Fc As Double
        Public confinedDIF_ft As Double
        Public k1 As Double
        Public p As Double
        Public fle As Double
        Public k2 As Double
        Public fyt As Double
    End Class

    <Serializable()> Public Class clsFRPProperties
        Public ssFRP(,) As Double
        Public ElasticModulus As Double
        Public DIF_ElasticModulus As Double
        Public RuptureStress As Double
        Public DIF_RuptureStress As Double
        Public DebondingStrain As Double
    End Class
    ''' <summary>
    ''' These are created eagerly, so each property below returns a usable object before any setter
    ''' runs.
    ''' </summary>
    Private TensionSteelProperties As New clsTensionSteelProperties
    Private CompressionSteelProperties As New clsCompressionSteelProperties
    Private UnconfinedConcreteProperties As New clsUnconfinedConcreteProperties
    Private ConfinedConcreteProperties As New clsConfinedConcreteProperties
    Private FRPProperties As New clsFRPProperties
    Public Property TensionSteel() As clsTensionSteelProperties
        Get
            Return TensionSteelProperties
        End Get
        Set(ByVal value As clsTensionSteelProperties)
            TensionSteelProperties = value
        End Set
    End Property
    Public Property CompressionSteel() As clsCompressionSteelProperties
        Get
            Return CompressionSteelProperties
        End Get
        Set(ByVal value As clsCompressionSteelProperties)
            CompressionSteelProperties = value
        End Set
    End Property
    Public Property UnconfinedConcrete() As clsUnconfinedConcreteProperties
        Get
            Return UnconfinedConcreteProperties
        End Get
        Set(ByVal value As clsUnconfinedConcreteProperties)
            UnconfinedConcreteProperties = value
        End Set
    End Property
    Public Property ConfinedConcrete() As clsConfinedConcreteProperties
        Get
            Return ConfinedConcreteProperties
        End Get
        Set(ByVal value As clsConfinedConcreteProperties)
            ConfinedConcreteProperties = value
        End Set
    End Property
    Public Property FRP() As clsFRPProperties
        Get
            Return FRPProperties
        End Get
        Set(ByVal value As clsFRPProperties)
            FRPProperties = value
        End Set
    End Property

    ''' <summary>
    ''' Numbering starts at 1, so an integer type field left at its default of 0 matches no member
    ''' of either enum.
    ''' </summary>
    Public Enum Concrete_type
        Hognestad = 1
        Popovics = 2
    End Enum
    Public Enum Reinforcing_steel_type
        strain_hardening = 1
        bar_buckling = 2
    End Enum
End Class
