''' <summary>
''' Fixed import codes, with Unknown as -1, so the default value 0 names no member.
''' </summary>
Enum eRationImport
    Unknown = -1
    NittanyCow = 100
    AminoCowVs40 = 201
    CPMVs30 = 401
    XMLVs10 = 501
End Enum
