''' <summary>
''' MinAmt, TarAmt and MaxAmt are implicitly numbered 0, 1 and 2, in declared order.
''' </summary>
Enum eConstraintTarget
    MinAmt
    TarAmt
    MaxAmt
End Enum
