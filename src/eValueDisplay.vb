''' <summary>
''' UserValue is implicitly 0, which makes it the default of an unassigned variable.
''' </summary>
Enum eValueDisplay
    UserValue
    CalcValue
End Enum
