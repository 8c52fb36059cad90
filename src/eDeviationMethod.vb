''' <summary>
''' UseRequirement is implicitly 0, which makes it the default of an unassigned variable.
''' </summary>
Enum eDeviationMethod
    UseRequirement
    UseConstraintBounds
End Enum
