''' <summary>
''' ReplaceForageWithGrain is implicitly 0, which makes it the default of an unassigned variable.
''' </summary>
Enum eSolveMethod
    ReplaceForageWithGrain
    ReplaceGrainWithForage
End Enum
