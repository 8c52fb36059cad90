''' <summary>
''' Six types are implicitly numbered 0 to 5, so eIdentity is the default.
''' </summary>
Enum eFieldType
    eIdentity
    eString
    eInteger
    eDecimal
    eBoolean
    eDateTime
End Enum
