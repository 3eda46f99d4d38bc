''' <summary>
''' Gathers everything one analysis needs into a single serializable object. It holds descriptive
''' text, the material, section, steel and strip objects, several further component objects,
''' resistance function and hinge lists, the beam length, two stiffness values and integer option
''' codes. Every member is a property over a private field with no logic in its getter or setter, so
''' keeping inputs and results consistent is left to callers. Three dirty flags let callers mark
''' stale results. All component objects and lists are created with the analysis, so their
''' properties are never Nothing unless a caller assigns Nothing.
''' </summary>
<Serializable()> Public Class clsStructuralAnalysis
    'This class is for handling the total output of the Structural Analysis process like: beam dimensions and properties
    'end conditions, reference information, ...

    Private bolMPhiIsDirty As Boolean = True
    ''' <summary>
    ''' The dirty flags all start True; nothing in this class resets them, and only their setters
    ''' change them.
    ''' </summary>
    Private bolMRotIsDirty As Boolean = True
    Private bolRdIsDirty As Boolean = True
    Private _Title As String 'Title of analysis
    ''' <summary>
    ''' Set to the time the object is created; AnalysisDate can replace it.
    ''' </summary>
    Private _Date As Date = DateTime.Now 'Current date and time
    Private _Analyst As String 'the person(s) or organization responsible for the structure and SDOF
    Private _Comments As String
    ''' <summary>
    ''' Components are created eagerly with the analysis, so each property returns a live instance
    ''' that callers modify in place.
    ''' </summary>
    Private objMaterials As New clsMaterials
    Private objSection As New clsSection
    Private objRebar As New clsReinforcingSteel
    Private objEBFRP As New clsEBFRP
    Private objMPhi As New clsMomentCurvature
    Private objSDOF As New clsSDOF
    Private objPI As New clsPi
    ''' <summary>
    ''' Both lists start empty, not Nothing.
    ''' </summary>
    Private objHingeArray As New List(Of clsHingeProperty)
    Private objBuiltInResistanceFunctions As New List(Of arrLoadDeformation)
    Private objCustomResistanceFunction As New clsResistanceCurve
    ''' <summary>
    ''' Numeric inputs default to 0 until set; this class applies no units or range checks.
    ''' </summary>
    Private L As Double
    Private krot As Double
    Private karching As Double
    Private _FileName As String
    Private _lstRdSelectedIndex As Integer
    ''' <summary>
    ''' Option codes are stored as Integer; the enums at the end of the class name their values.
    ''' </summary>
    Private _AnalysisType As Integer
    Private _SupportType As Integer
    Private _LoadType As Integer

    Public Property LoadType As Integer
        Get
            Return _LoadType
        End Get
        Set(value As Integer)
            _LoadType = value
        End Set
    End Property

    ''' <summary>
    ''' The default of 0 matches no enumSupportType member, since its values start at 1; the same
    ''' holds for LoadType and enumLoadType.
    ''' </summary>
    Public Property SupportType As Integer
        Get
            Return _SupportType
        End Get
        Set(value As Integer)
            _SupportType = value
        End Set
    End Property

    ''' <summary>
    ''' The default of 0 equals enumAnalysisType.CircularSection.
    ''' </summary>
    Public Property AnalysisType As Integer
        Get
            Return _AnalysisType
        End Get
        Set(value As Integer)
            _AnalysisType = value
        End Set
    End Property


    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    Public Property AnalysisDate() As Date
        Get
            Return _Date
        End Get
        Set(ByVal value As Date)
            _Date = value
        End Set
    End Property
    Public Property Analyst() As String
        Get
            Return _Analyst
        End Get
        Set(ByVal value As String)
            _Analyst = value
        End Set
    End Property
    Public Property Comments() As String
        Get
            Return _Comments
        End Get
        Set(ByVal value As String)
            _Comments = value
        End Set
    End Property
    ''' <summary>
    ''' Setting a flag only stores it; no recomputation is triggered here.
    ''' </summary>
    Public Property MPhiIsDirty() As Boolean
        Get
            Return bolMPhiIsDirty
        End Get
        Set(ByVal value As Boolean)
            bolMPhiIsDirty = value
        End Set
    End Property
    Public Property MRotIsDirty() As Boolean
        Get
            Return bolMRotIsDirty
        End Get
        Set(ByVal value As Boolean)
            bolMRotIsDirty = value
        End Set
    End Property
    Public Property RdIsDirty() As Boolean
        Get
            Return bolRdIsDirty
        End Get
        Set(ByVal value As Boolean)
            bolRdIsDirty = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes objPI; assigning replaces the whole object.
    ''' </summary>
    Public Property PI() As clsPi
        Get
            Return objPI
        End Get
        Set(ByVal value As clsPi)
            objPI = value
        End Set
    End Property
    Public Property lstRdSelectedIndex() As Integer
        Get
            Return _lstRdSelectedIndex
        End Get
        Set(ByVal value As Integer)
            _lstRdSelectedIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored object itself, so edits made through it change this analysis.
    ''' </summary>
    Public Property CustomResistancefunction() As clsResistanceCurve
        Get
            Return objCustomResistanceFunction
        End Get
        Set(ByVal value As clsResistanceCurve)
            objCustomResistanceFunction = value
        End Set
    End Property
    Public Property SDOF() As clsSDOF
        Get
            Return objSDOF
        End Get
        Set(ByVal value As clsSDOF)
            objSDOF = value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
    Public Property Length() As Double
        Get
            Return L
        End Get
        Set(ByVal value As Double)
            L = value
        End Set
    End Property

    Public Property RotationalSpringStiffness() As Double
        Get
            Return krot
        End Get
        Set(ByVal value As Double)
            krot = value
        End Set
    End Property

    Public Property AxialSupportStiffness() As Double
        Get
            Return karching
        End Get
        Set(ByVal value As Double)
            karching = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list; Set replaces it and will also store Nothing.
    ''' </summary>
    Public Property BuiltInResistanceFunctions() As List(Of arrLoadDeformation)
        Get
            Return objBuiltInResistanceFunctions
        End Get
        Set(ByVal value As List(Of arrLoadDeformation))
            objBuiltInResistanceFunctions = value
        End Set
    End Property


    Public Property HingeArray() As List(Of clsHingeProperty)
        Get
            Return objHingeArray
        End Get
        Set(ByVal value As List(Of clsHingeProperty))
            objHingeArray = value
        End Set
    End Property
    Public Property MPhi() As clsMomentCurvature
        Get
            Return objMPhi
        End Get
        Set(ByVal value As clsMomentCurvature)
            objMPhi = value
        End Set
    End Property
    Public Property Materials() As clsMaterials
        Get
            Return objMaterials
        End Get
        Set(ByVal value As clsMaterials)
            objMaterials = value
        End Set
    End Property

    ''' <summary>
    ''' The stored clsSection inherits clsDraw, so the section object also carries the drawing
    ''' routines.
    ''' </summary>
    Public Property CrossSection() As clsSection
        Get
            Return objSection
        End Get
        Set(ByVal value As clsSection)
            objSection = value
        End Set
    End Property

    Public Property Rebar() As clsReinforcingSteel
        Get
            Return objRebar
        End Get
        Set(ByVal value As clsReinforcingSteel)
            objRebar = value
        End Set
    End Property

    Public Property EBFRP() As clsEBFRP
        Get
            Return objEBFRP
        End Get
        Set(ByVal value As clsEBFRP)
            objEBFRP = value
        End Set
    End Property

    Public Enum enumAnalysisType
        CircularSection = 0
        MultipleAxialLoads = 1
        VariableAxialLoad = 2
        FRP_Debonding = 3
        ConcentricallyBraced = 4
    End Enum
    Public Enum enumSupportType
        PinnedPinned = 1
        PartialRotationalFixity = 2
    End Enum
    Public Enum enumLoadType
        P_delta = 1
        P_small_delta = 2
    End Enum
End Class
