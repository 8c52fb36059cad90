''' <summary>
''' Holds the fixed catalogue of named program permissions, each with a description and a minimum
''' login level, and works out which ones are enabled for the current session. Update narrows the
''' flags in three passes. The license type first sets a baseline for every entry. The login level
''' and the role's stored rows can then only keep or clear that flag. Last, the database type clears
''' a few utility permissions. Item finds an entry by name with a linear search and is used by
''' callers as well as by the later passes, while GetEnumerator and DataTable expose the same
''' entries for iteration and display. All passes work on the IsEnabled state held on the catalogue
''' entries, so the flags reflect only the latest Update call.
''' </summary>
Friend Class PermissionDefs
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' The catalogue array, filled once by the constructor. Names use dots to group an action (Add,
    ''' Delete, Edit, Cost, Class, Access, Import) under a view permission, but nothing in this
    ''' class links a child to its parent, so each name is enabled or cleared on its own. The
    ''' declaration order here is also the row order of DataTable and the order GetEnumerator
    ''' yields.
    ''' </summary>
    Private ePermissionDefs() As iPermissionDef
    Sub New()
        With Me
            ' Each entry gives its name, a description and the lowest login level allowed to hold
            ' it. Entries limited to Author, such as "SetFeeds.Standard.Edit", are cleared in
            ' EnableByUser for any level that compares below Author. Names should stay unique,
            ' because Item returns only the first match.
            .ePermissionDefs = New iPermissionDef() _
                    {New iPermissionDef("AdmTableData", "View/edit the data in a selected table (author only)", eLoginLevel.Author), _
                     New iPermissionDef("AdmTableData.Edit", "Edit an existing record in the selected table (author only)", eLoginLevel.Author), _
                    New iPermissionDef("AppConn", "Ability to change the database connection", eLoginLevel.User), _
                    New iPermissionDef("AppLic", "View the license settings", eLoginLevel.User), _
                    New iPermissionDef("AppLic.Add", "Add a new program license", eLoginLevel.User), _
                    New iPermissionDef("AppLic.Delete", "Delete an existing program license", eLoginLevel.User), _
                    New iPermissionDef("AppLic.Edit", "Edit an existing program license", eLoginLevel.User), _
                    New iPermissionDef("AppLogin", "Enables the login option", eLoginLevel.User), _
                    New iPermissionDef("AppRes", "View the list of resources available through the Help menu", eLoginLevel.User), _
                    New iPermissionDef("AppRes.Add", "Add items to the list of additional resources", eLoginLevel.User), _
                    New iPermissionDef("AppRes.Delete", "Delete items from the list of available resources", eLoginLevel.User), _
                    New iPermissionDef("AppRes.Edit", "Edit existing items in the list of available resources", eLoginLevel.User), _
                    New iPermissionDef("AppRoles", "View the list of available user roles", eLoginLevel.User), _
                    New iPermissionDef("AppRoles.Add", "Add a new role to the list of available user roles", eLoginLevel.User), _
                    New iPermissionDef("AppRoles.Delete", "Delete an existing role from the list of available user roles", eLoginLevel.User), _
                    New iPermissionDef("AppRoles.Edit", "Edit an existing role in the list of available user roles", eLoginLevel.User), _
                    New iPermissionDef("AppSet", "View the application settings", eLoginLevel.User), _
                    New iPermissionDef("AppSet.Edit", "Edit the application settings", eLoginLevel.User), _
                    New iPermissionDef("AppUsers", "View the list of user accounts", eLoginLevel.User), _
                    New iPermissionDef("AppUsers.Add", "Add a new user to the list of user accounts", eLoginLevel.User), _
                    New iPermissionDef("AppUsers.Delete", "Delete an existing user account", eLoginLevel.User), _
                    New iPermissionDef("AppUsers.Edit", "Edit an existing user account", eLoginLevel.User), _
                    New iPermissionDef("AppTrans", "View the list of translations", eLoginLevel.User), _
                    New iPermissionDef("AppTrans.Add", "Add an item into the list of translations", eLoginLevel.User), _
                    New iPermissionDef("AppTrans.Delete", "Delete an existing item from the list of translations", eLoginLevel.User), _
                    New iPermissionDef("AppTrans.Edit", "Edit an existing item in the list of translations", eLoginLevel.User), _
                    New iPermissionDef("AppTrans.Import", "Import a new language pack", eLoginLevel.User), _
                    New iPermissionDef("LabSamples", "Import lab samples files", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill", "View the list of mill mixes", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill.Add", "Add a new mill mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill.Delete", "Delete an existing mill mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill.Edit", "Edit an existing mill mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill.Cost", "Edit the price of a mill mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.Mill.Class", "Edit the type/class of a mill mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User", "View the list of user mixs", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User.Add", "Add a new user mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User.Delete", "Delete an existing user mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User.Edit", "Edit an existing user mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User.Cost", "Edit the price of a user mix", eLoginLevel.User), _
                    New iPermissionDef("MixMixes.User.Class", "Edit the type/class of a user mix", eLoginLevel.User), _
                    New iPermissionDef("NetSet", "View the network settings", eLoginLevel.User), _
                    New iPermissionDef("NetSet.Edit", "Edit the network settings", eLoginLevel.User), _
                    New iPermissionDef("RatCatalogs", "View the list of ration catalogs", eLoginLevel.User), _
                    New iPermissionDef("RatCatalogs.Add", "Add a new ration catalog", eLoginLevel.User), _
                    New iPermissionDef("RatCatalogs.Delete", "Delete an existing ration catalog", eLoginLevel.User), _
                    New iPermissionDef("RatCatalogs.Edit", "Edit an existing ration catalog", eLoginLevel.User), _
                    New iPermissionDef("RatCatalogs.Access", "Grant access to an existing ration catalog", eLoginLevel.User), _
                    New iPermissionDef("RatRations", "View the list of available rations", eLoginLevel.User), _
                    New iPermissionDef("RatRations.Add", "Add a new ration", eLoginLevel.User), _
                    New iPermissionDef("RatRations.Delete", "Delete an existing ration", eLoginLevel.User), _
                    New iPermissionDef("RatRations.Edit", "Edit an existing ration", eLoginLevel.User), _
                    New iPermissionDef("RatRations.Balance", "Run the Auto-Balancer and Vitamin/Mineral Balancer", eLoginLevel.User), _
                    New iPermissionDef("SetBalnFeeds", "Edit the list of balancer feeds", eLoginLevel.User), _
                    New iPermissionDef("SetBreeds", "View the list of breeds", eLoginLevel.User), _
                    New iPermissionDef("SetBreeds.Add", "Add a new breed", eLoginLevel.User), _
                    New iPermissionDef("SetBreeds.Delete", "Delete an existing breed", eLoginLevel.User), _
                    New iPermissionDef("SetBreeds.Edit", "Edit an existing breed", eLoginLevel.User), _
                    New iPermissionDef("SetClients", "View the list of clients", eLoginLevel.User), _
                    New iPermissionDef("SetClients.Add", "Add a new client to the list of clients", eLoginLevel.User), _
                    New iPermissionDef("SetClients.Delete", "Delete an existing client", eLoginLevel.User), _
                    New iPermissionDef("SetClients.Edit", "Edit an existing client", eLoginLevel.User), _
                    New iPermissionDef("SetClients.Access", "Grant access to an existing client", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Commercial", "View the list of commercial feeds", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Commercial.Add", "Add a new commercial feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Commercial.Delete", "Delete an existing commercial feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Commercial.Edit", "Edit an existing commercial feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Commercial.Cost", "Edit the price of a commercial feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Commercial.Class", "Edit the type/class of a commercial feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill", "View the list of mill feeds", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill.Add", "Add a new mill feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill.Delete", "Delete an existing mill feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill.Edit", "Edit an existing mill feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill.Cost", "Edit the price of a mill feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Mill.Class", "Edit the type/class of a mill feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Standard", "View the list of standard feeds", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Standard.Add", "Add a new standard feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Standard.Delete", "Delete an existing standard feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Standard.Edit", "Edit an existing standard feed", eLoginLevel.Author), _
                    New iPermissionDef("SetFeeds.Standard.Cost", "Edit the price of a standard feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.Standard.Class", "Edit the type/class of a standard feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User", "View the list of user feeds", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User.Add", "Add a new user feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User.Delete", "Delete an existing user feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User.Edit", "Edit an existing user feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User.Cost", "Edit the price of a user feed", eLoginLevel.User), _
                    New iPermissionDef("SetFeeds.User.Class", "Edit the type/class of a user feed", eLoginLevel.User), _
                    New iPermissionDef("SetMills", "View the list of available mills", eLoginLevel.User), _
                    New iPermissionDef("SetMills.Add", "Add a new mill to the list of mills", eLoginLevel.User), _
                    New iPermissionDef("SetMills.Delete", "Delete an existing mill", eLoginLevel.User), _
                    New iPermissionDef("SetMills.Edit", "Edit an existing mill", eLoginLevel.User), _
                    New iPermissionDef("SetMills.Access", "Grant access to an existing mill", eLoginLevel.User), _
                    New iPermissionDef("UtilsDBManager", "Manage the NCDB database", eLoginLevel.User), _
                    New iPermissionDef("UtilsCleanup", "Clean-up and compact the application database", eLoginLevel.User), _
                    New iPermissionDef("UtilsZipDB", "Export data to NCDB database file", eLoginLevel.User), _
                    New iPermissionDef("UtilsBackup", "Backup and compact the application database", eLoginLevel.User), _
                    New iPermissionDef("UtilsExport", "Export the database data to text files", eLoginLevel.User), _
                    New iPermissionDef("UtilsImport", "Import the database from export files", eLoginLevel.User), _
                    New iPermissionDef("UtilsUpdate", "Import data file updates", eLoginLevel.User)}
        End With
    End Sub

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' Enumerates the catalogue array directly, in declaration order, yielding iPermissionDef
        ' items.
        Return ePermissionDefs.GetEnumerator
    End Function

    ''' <summary>
    ''' Exact-name lookup used by callers and by EnableByUser and EnableByDatabase. It returns
    ''' Nothing when no entry matches, so code that reads a member of the result must be sure the
    ''' name exists. A Nothing PermissionName fails at StartsWith before any search.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal PermissionName As String) As iPermissionDef
        Get
            'for legacy reasons
            If PermissionName.StartsWith("SetFeeds.Lab") = True Then
                ' Old names are mapped onto the user-feed entries, so "SetFeeds.Lab.Edit" becomes
                ' "SetFeeds.User.Edit". Stored role rows that still use the old prefix therefore
                ' resolve to an existing entry instead of Nothing.
                PermissionName = PermissionName.Replace("SetFeeds.Lab", "SetFeeds.User")
            End If

            ' Result returned when the scan below finds no entry with this name.
            Item = Nothing
            ' Linear scan over the whole catalogue. EnableByUser calls this several times for each
            ' role row, so the cost grows with both the catalogue size and the role row count.
            For Each def As iPermissionDef In ePermissionDefs
                If def.PermissionName = PermissionName Then
                    Return def
                End If
            Next
        End Get
    End Property
    ''' <summary>
    ''' Builds a new table on every read, so edits to its rows do not flow back into the catalogue,
    ''' and a later Update does not change a table that was already read.
    ''' </summary>
    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim dt As New DataTable
            With dt
                .Columns.Add("PermName", GetType(String))
                .Columns.Add("PermTrans", GetType(String))
                .Columns.Add("Description", GetType(String))
                .Columns.Add("IsEnabled", GetType(Boolean))
            End With

            For Each dfPermission As iPermissionDef In ePermissionDefs
                ' Adds an empty row, then fills the last row by index, so each catalogue entry
                ' maps to exactly one row in catalogue order.
                dt.Rows.Add()
                dt.Rows(dt.Rows.Count - 1)("PermName") = dfPermission.PermissionName
                dt.Rows(dt.Rows.Count - 1)("PermTrans") = dfPermission.PermissionTrans
                dt.Rows(dt.Rows.Count - 1)("Description") = dfPermission.PermissionTrans
                ' Copies the flag as it stands at the time of the read, which is the result of the
                ' most recent Update.
                dt.Rows(dt.Rows.Count - 1)("IsEnabled") = dfPermission.IsEnabled
            Next

            Return dt
        End Get
    End Property
    ''' <summary>
    ''' The order of the passes matters. EnableByLicense assigns every flag, so it must run first to
    ''' wipe out the results of any earlier call. The two later passes only keep or clear flags and
    ''' never set one that is already cleared. LoginLevel arrives as an Integer and is handed to a
    ''' parameter typed eLoginLevel.
    ''' </summary>
    Friend Sub Update(ByVal LicenseType As String, ByVal RoleID As Integer, ByVal LoginLevel As Integer)
        EnableByLicense(LicenseType)
        EnableByUser(RoleID, LoginLevel)
        EnableByDatabase()
    End Sub

    ''' <summary>
    ''' Each branch writes every entry, so the outcome does not depend on flags left by a previous
    ''' Update. If an error occurs, the handler logs it and the sub ends, leaving any entries after
    ''' the failing one with their older values.
    ''' </summary>
    Private Sub EnableByLicense(ByVal LicenseType As String)
        On Error GoTo HandleError

        Select Case LicenseType
            ' Matching uses exact names only. "AppUsers" is cleared, yet "AppUsers.Add" falls to
            ' Case Else and stays enabled at this stage.
            Case "Evaluation", "Standard"
                For Each Perm As iPermissionDef In ePermissionDefs
                    Select Case Perm.PermissionName
                        Case "AppLogin", "AppRoles", "AppUsers", "AppConn", "NetSet", "RatCatalogs.Access", "SetClients.Access", "SetMills.Access"
                            Perm.IsEnabled = False
                        Case Else
                            Perm.IsEnabled = True
                    End Select
                Next
            ' Same list as Evaluation and Standard, with "RatRations.Balance" also cleared.
            Case "Academic"
                For Each Perm As iPermissionDef In ePermissionDefs
                    Select Case Perm.PermissionName
                        ' Nine names are cleared here; every other entry, including the
                        ' Add/Edit/Delete children of these names, is set enabled.
                        Case "AppLogin", "AppRoles", "AppUsers", "AppConn", "NetSet", "RatCatalogs.Access", "SetClients.Access", "SetMills.Access", "RatRations.Balance"
                            Perm.IsEnabled = False
                        Case Else
                            Perm.IsEnabled = True
                    End Select
                Next
            ' Any other license type enables every entry and leaves all narrowing to the later
            ' passes.
            Case Else
                For Each Perm As iPermissionDef In ePermissionDefs
                    Perm.IsEnabled = True
                Next
        End Select

        Exit Sub

HandleError:
        ' Logs the failure with the method name and the error details; no flag is reset after the
        ' error.
        Call LogError("PermissionDefs.EnableByLicense Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Both branches first clear every entry whose PermissionLimit is above the login level. Only
    ''' levels other than Author then go on to apply the role's stored choices, so an Author login
    ''' ignores RoleId entirely.
    ''' </summary>
    Private Sub EnableByUser(ByVal RoleId As Integer, ByVal LoginLevel As eLoginLevel)
        On Error GoTo HandleError

        Dim dvPermissions As DataView

        'disable permission that are not visible in the configuration file of the login level is to low
        If LoginLevel = eLoginLevel.Author Then
            For Each Perm As iPermissionDef In ePermissionDefs
                ' Keeps an entry only if the license pass left it enabled and its limit does not
                ' exceed the level. For example, "AdmTableData" with limit Author survives here
                ' when licensed, while a lower level would clear it.
                If Perm.IsEnabled = True And Perm.PermissionLimit <= LoginLevel Then
                    Perm.IsEnabled = True
                Else
                    Perm.IsEnabled = False
                End If
            Next
        Else
            ' The same license-and-limit test as the Author branch, run before the role rows are
            ' applied.
            For Each Perm As iPermissionDef In ePermissionDefs
                If Perm.IsEnabled = True And Perm.PermissionLimit <= LoginLevel Then
                    Perm.IsEnabled = True
                Else
                    Perm.IsEnabled = False
                End If
            Next

            'disable permissions that are not approved by the role
            If RoleId < 0 Then Exit Sub

            ' Loads this role's rows from AppRolesPermissions. A negative RoleId has already
            ' returned, so only the license and level results apply in that case.
            dvPermissions = ActiveRep.Database.DataView("SELECT * FROM AppRolesPermissions WHERE RoleID = " & RoleId.ToString.Replace("'", "''"))
            For Each drPermission As DataRowView In dvPermissions
                ' A PermRef with no matching catalogue entry makes Item return Nothing, and
                ' reading IsEnabled on it raises an error. The handler then logs the error and
                ' leaves the sub, so the remaining role rows are not applied. A null PermRef fails
                ' the same way in CStr.
                If Item(CStr(drPermission("PermRef"))).IsEnabled = True Then
                    ' Only entries still enabled are touched, so a role can keep or clear a
                    ' permission but never restore one that the license or level removed. Entries
                    ' with no row for this role keep their current flag.
                    If Item(CStr(drPermission("PermRef"))).PermissionLimit <= LoginLevel Then
                        ' A null IsEnabled in the role row counts as False. For example, a row for
                        ' "AppSet.Edit" with a null value clears that permission.
                        Item(CStr(drPermission("PermRef"))).IsEnabled = CBool(IIf(IsDBNull(drPermission("IsEnabled")), 0, drPermission("IsEnabled")))
                    Else
                        Item(CStr(drPermission("PermRef"))).IsEnabled = False
                    End If
                End If
            Next
            ' Releases the view after all role rows have been applied.
            dvPermissions.Dispose()
            dvPermissions = Nothing
        End If

        Exit Sub

HandleError:
        Call LogError("PermissionDefs.EnableByUser Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Runs last and only clears flags, so a permission already disabled by the license or the role
    ''' stays disabled whatever the database type.
    ''' </summary>
    Private Sub EnableByDatabase()
        On Error GoTo HandleError

        ' Zip export, cleanup and backup are kept only when the active database type is SQLServer;
        ' each one is checked separately with the same test.
        If ActiveRep.DatabaseType <> eDatabaseType.SQLServer Then
            Item("UtilsZipDB").IsEnabled = False
        End If

        If ActiveRep.DatabaseType <> eDatabaseType.SQLServer Then
            Item("UtilsCleanup").IsEnabled = False
        End If

        If ActiveRep.DatabaseType <> eDatabaseType.SQLServer Then
            Item("UtilsBackup").IsEnabled = False
        End If

        ' The database manager is kept only for CustomZip. As a result, the SQLServer-only
        ' utilities and this one never remain enabled together under the same database type.
        If ActiveRep.DatabaseType <> eDatabaseType.CustomZip Then
            Item("UtilsDBManager").IsEnabled = False
        End If

        Exit Sub

HandleError:
        ' Logs the failure; any Item call not yet reached leaves its flag as the earlier passes
        ' set it.
        Call LogError("PermissionDefs.EnableByDatabase Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
