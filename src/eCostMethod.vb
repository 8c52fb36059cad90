''' <summary>
''' DMCost is implicitly 0 and AsFedCost is 1, so DMCost is the default.
''' </summary>
Enum eCostMethod
    DMCost
    AsFedCost
End Enum
