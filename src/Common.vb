' Two small holder types pair a key with a value and an old ID with a new ID, and IDMaps stores
' the ID pairs in a Collection keyed by the old ID's string form. Callers add mappings and then
' ask by old ID whether one exists or fetch it, with Nothing returned for an unknown ID.
Option Compare Binary
Option Explicit On
Option Strict On

Friend Class iKeyValue
    Friend Key As String = ""
    Friend Value As String = ""

    Friend Sub New(ByVal iKey As String, ByVal iValue As String)
        Key = iKey
        Value = iValue
    End Sub
End Class

Friend Class iIDMap
    Friend OldID As Integer
    Friend NewID As Integer

    Friend Sub New(ByVal iOldID As Object, ByVal iNewID As Object)
        ' CInt on Object raises a conversion error if either argument is Nothing-free but not
        ' numeric, such as the text "abc".
        OldID = CInt(iOldID)
        NewID = CInt(iNewID)
    End Sub
End Class

Friend Class IDMaps

    Private IDColl As New Collection

    Friend Sub New()
        Clear()
    End Sub

    Friend Sub Add(ByVal OldID As Integer, ByVal NewID As Integer)
        ' The old ID's text is the key, so adding the same old ID twice raises the Collection's
        ' duplicate-key error.
        IDColl.Add(New iIDMap(OldID, NewID), CStr(OldID))
    End Sub

    ''' <summary>
    ''' Being the default property, map(5) gives a Boolean existence test, not the mapping itself.
    ''' </summary>
    Default Friend ReadOnly Property Contains(ByVal OldID As Object) As Boolean
        Get
            Contains = IDColl.Contains(CStr(OldID))
        End Get
    End Property

    Friend ReadOnly Property Item(ByVal OldID As Object) As iIDMap
        Get
            If IDColl.Contains(CStr(OldID)) = True Then
                Return CType(IDColl.Item(CStr(OldID)), iIDMap)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Friend Sub Clear()
        IDColl.Clear()
    End Sub
End Class
