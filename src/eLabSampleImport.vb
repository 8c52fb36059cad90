''' <summary>
''' Fixed import codes, with Unknown as -1, so the default value 0 names no member.
''' </summary>
Enum eLabSampleImport
    Unknown = -1
    AminoCowvs40 = 201
    CVASvs40 = 301
    XMLvs10 = 401
End Enum
