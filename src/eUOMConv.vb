''' <summary>
''' All is 0, Metric is 1 and Standard is 2, so All is the default.
''' </summary>
Enum eUOMConv
    All = 0
    Metric = 1
    Standard = 2
End Enum
