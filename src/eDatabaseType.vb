''' <summary>
''' AnyAvailable is 0, so an unassigned eDatabaseType variable holds AnyAvailable.
''' </summary>
Enum eDatabaseType
    AnyAvailable = 0
    SQLServer = 1
    CustomZip = 2
End Enum
