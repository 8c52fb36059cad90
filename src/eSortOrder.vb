''' <summary>
''' LowestToHighest is -1 and HighestToLowest is 1, so the default value 0 names no member.
''' </summary>
Enum eSortOrder
    LowestToHighest = -1
    HighestToLowest = 1
End Enum
