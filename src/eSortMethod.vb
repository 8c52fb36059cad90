''' <summary>
''' byAsFedCost is implicitly 0, which makes it the default of an unassigned variable.
''' </summary>
Enum eSortMethod
    byAsFedCost
    byDeviation
End Enum
