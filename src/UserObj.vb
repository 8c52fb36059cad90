''' <summary>
''' The logged-in user. LoginUser is stamped into LogUser columns, LoginRole is the user's RoleID
''' (-1 for none) and LoginLevel filters the permissions by PermissionLimit.
''' </summary>
Friend Class UserObj
    Friend LoginUser As String = ""
    Friend LoginPassword As String = ""
    Friend LoginRole As Integer = -1
    Friend LoginLevel As eLoginLevel = eLoginLevel.User

    Friend Sub New()
        Me.LoginUser = Environment.UserName
    End Sub

    ''' <summary>
    ''' Checks the name and password against AppUsers. A match takes that user's role; no match
    ''' leaves the user without a role. The permissions and the catalog, client and mill lists
    ''' are then applied again.
    ''' </summary>
    Friend Function ResetUser(ByVal UserName As String, ByVal Password As String) As Boolean
        On Error GoTo ErrorHandler
        Dim iResults As DataView = ActiveRep.Database.DataView("SELECT * FROM AppUsers WHERE UserName='" & UserName.Replace("'", "''") & "'")
        Dim iFound As Boolean = False
        Me.LoginRole = -1
        Me.LoginLevel = eLoginLevel.User
        For Each drv As DataRowView In iResults
            If drv("Password").ToString = Password Then
                iFound = True
                Me.LoginUser = UserName
                Me.LoginPassword = Password
                If Not IsDBNull(drv("RoleID")) Then Me.LoginRole = CInt(drv("RoleID"))
                Dim iRoleName As String = ActiveRep.Database.DataValue("SELECT RoleName FROM AppRoles WHERE RoleID=" & Me.LoginRole.ToString, "").ToString
                If iRoleName.ToUpper = "ADMIN" Then Me.LoginLevel = eLoginLevel.Admin
                Exit For
            End If
        Next
        iResults.Dispose()
        Me.ResetLogin(Me, Nothing)
        'The catalog, client and mill lists follow the user who logs in
        CatalogObj.Catalogs.Update("", eLoginLevel.User)
        ClientObj.Clients.Update("", eLoginLevel.User)
        MillObj.Mills.Update("", eLoginLevel.User)
        Return iFound
ErrorHandler:
        LogError("UserObj.ResetUser Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Applies the permissions for a user and licence. Nothing means the current ones.
    ''' </summary>
    Friend Sub ResetLogin(ByVal iUser As UserObj, ByVal iLicense As LicenseObj)
        If iUser Is Nothing Then iUser = Me
        If iLicense Is Nothing Then iLicense = Authorization.License
        If iLicense IsNot Nothing Then
            iLicense.ResetLicense(iUser, iLicense)
        ElseIf Authorization.Permissions IsNot Nothing Then
            Authorization.Permissions.Update(Licenses.GetDefault.LicenseName, iUser.LoginRole, iUser.LoginLevel)
            UpdateStatus()
        End If
    End Sub
End Class
