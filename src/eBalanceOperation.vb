''' <summary>
''' Add is 1 and Remove is -1, opposite signs of equal size.
''' </summary>
Enum eBalanceOperation
    Add = 1
    Remove = -1
End Enum
