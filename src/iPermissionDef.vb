''' <summary>
''' Describes one permission by its name, the text Translation returns for "Perm." plus that name, a
''' description and an eLoginLevel limit that defaults to User. IsEnabled starts False and the
''' constructor does not set it.
''' </summary>
Friend Class iPermissionDef
    Friend PermissionName As String = ""
    Friend PermissionTrans As String = ""
    Friend Description As String = ""
    Friend PermissionLimit As eLoginLevel
    Friend IsEnabled As Boolean = False

    Friend Sub New(ByVal iPermissionName As String, ByVal iDescription As String, Optional ByVal iPermissionLimit As eLoginLevel = eLoginLevel.User)
        Me.PermissionName = iPermissionName
        Me.PermissionTrans = Translation.Translate("Perm." & Me.PermissionName, Me.PermissionName)
        Me.Description = iDescription
        Me.PermissionLimit = iPermissionLimit
    End Sub

End Class
