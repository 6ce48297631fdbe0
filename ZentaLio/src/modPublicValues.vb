''' <summary>
''' Holds a public enum separating form guidance from field guidance, with zero meaning undefined.
''' </summary>
Public Module modPublicValues
#Region "Menu selection"
Public Enum GuidanceType
    Undefined = 0
    gtForm = 1
    gtField = 2
End Enum
#End Region
End Module
