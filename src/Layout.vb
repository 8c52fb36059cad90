''' <summary>
''' Shares one set each of field, tab and tab-layout definitions program-wide.
''' </summary>
Friend Module Layout
    Friend TabFields As New FieldDefs
    Friend Tabs As New TabDefs
    Friend TabLayouts As New TabLayoutDefs
End Module
