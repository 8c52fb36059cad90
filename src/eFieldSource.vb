''' <summary>
''' Explicit codes with gaps: All is 0, then 1 to 4, then 10, then 20 to 23.
''' </summary>
Enum eFieldSource
    All = 0
    Breed = 1
    Mix = 2
    Ration = 3
    Sample = 4
    Feed = 10
    Con = 20
    Req = 21
    Tot = 22
    Dif = 23
End Enum
