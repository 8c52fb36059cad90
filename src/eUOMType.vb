''' <summary>
''' All is 0, the simple kinds are 1 to 3, and the measured kinds are 10 to 15.
''' </summary>
Enum eUOMType
    All = 0
    Number = 1
    Bit = 2
    Text = 3
    Amount = 10
    Bulk = 11
    Ratio = 12
    Energy = 13
    eME = 14
    Liquid = 15
End Enum
