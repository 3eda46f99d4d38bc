''' <summary>
''' Declares section shapes, numbered circular as 1 and rectangular as 2.
''' </summary>
Public Module modEnums
    Public Enum SectionType
        Circular = 1
        Rectangular = 2
    End Enum
End Module
