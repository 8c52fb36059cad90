''' <summary>
''' Ration is 0, so an unassigned eRationType variable holds Ration.
''' </summary>
Enum eRationType
    Ration = 0
    Formulation = 1
End Enum
