''' <summary>
''' SQL statement kinds are numbered 1 to 4, and the TBL kinds start at 100.
''' </summary>
Enum eCommandType
    SQLSelect = 1
    SQLInsert = 2
    SQLUpdate = 3
    SQLDelete = 4
    TBLPost = 100
    TBLSave = 101
End Enum
