''' <summary>
''' DataValue, DispValue and BalnValue take 0 to 2, and the concentration members start at 100.
''' </summary>
Enum ePropertyName
    DataValue = 0
    DispValue = 1
    BalnValue = 2
    DMConcentration = 100
    AsFedConcentration = 101
End Enum
