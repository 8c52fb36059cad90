''' <summary>
''' Two modes, Local implicitly 0 and Network 1, so Local is the default.
''' </summary>
Enum eConnectMode
    Local
    Network
End Enum
