''' <summary>
''' Three named options with explicit values 0, 1 and 2, so their numbers stay fixed if members are
''' reordered.
''' </summary>
Enum BkgSaverType
    InBackground = 0
    InProcess = 1
    OnDispose = 2
End Enum
