''' <summary>
''' Lets the user pick a role and tick which enabled permissions it holds, storing each choice as a
''' row in AppRolesPermissions. LoadRoles fills the role combo and RoleList side by side, and
''' choosing a role runs Refresh, which rebuilds the grid from the stored flags. Save writes every
''' grid row back for the chosen role, updating rows that already exist and inserting the rest. The
''' shared HasChanged flag is set by any cell change and cleared after Refresh and after a completed
''' Save. It drives the save prompts shown when the role dropdown opens and when the form closes.
''' </summary>
Friend Class frmRolesPermissions

    ''' <summary>
    ''' Role to preselect in LoadRoles; when no loaded role has this ID, the first role in the list
    ''' is selected.
    ''' </summary>
    Private SelRoleID As Integer = 0
    ''' <summary>
    ''' Role IDs kept in the same order as the combo items, so combo index i maps to RoleList(i).
    ''' </summary>
    Private RoleList As New ArrayList
    Private HasChanged As Boolean = False

    ''' <summary>
    ''' RoleID defaults to 0, which picks the first role unless some role actually has ID 0.
    ''' </summary>
    Friend Sub New(Optional ByVal RoleID As Integer = 0)
        On Error GoTo ErrorHandler

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelRoleID = RoleID


        Exit Sub


ErrorHandler:
        LogError("frmRole.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


    Private Sub frmRolesPermissions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo ErrorHandler

        EnableForm(Me, "")

        TranslateForm(Me)

        LoadRoles()

        ' Setting SelectedIndex in LoadRoles already raises SelectedIndexChanged and refreshes
        ' once; this call then builds the grid a second time.
        mnuRefresh.PerformClick()

        HasChanged = False

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmRolesPermissions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo ErrorHandler

        ' Commits a pending checkbox edit so CellValueChanged marks the form as changed.
        If gvAppData.IsCurrentCellInEditMode Then gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' Yes saves and then closes unless the save fails, No closes without saving, Cancel keeps the form open.
        If HasChanged And mnuSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()
                    ' Save clears HasChanged only when every row is written, so a save that
                    ' reaches its error handler leaves the flag set and keeps the form open.
                    If HasChanged Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        Me.Dispose()

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub ddRoleID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddRoleID.DropDown

        On Error GoTo ErrorHandler

        ' Prompt to save data if changes have been made
        If HasChanged Then
            ' On No, the edits stay in the grid until choosing a different role runs Refresh,
            ' which discards them.
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNo, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()
            End Select
        End If

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.ddRoleID.DropDown Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub ddRoleID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddRoleID.SelectedIndexChanged

        On Error GoTo ErrorHandler

        ' Load items
        mnuRefresh.PerformClick()

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.ddRoleID.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' This handles CellValueChanged, so it also runs when Refresh fills cells in
    ''' code, not only on user edits.
    ''' </summary>
    Private Sub gvAppData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvAppData.CellValueChanged
        HasChanged = True
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        On Error GoTo ErrorHandler

        ' Commits a checkbox still in edit mode so its new value is included in the rows read
        ' below.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Dim boolIsEnabled As Boolean
        Dim dvAppRP As DataView
        Dim RoleID As String
        Dim StrPermRef As String

        For Each AppRPRow As DataGridViewRow In gvAppData.Rows
            boolIsEnabled = AppRPRow.Cells("IsEnabled").Value
            StrPermRef = AppRPRow.Cells("PermRef").Value.ToString
            ' The same role ID is looked up for every row, taken from the current combo index.
            RoleID = RoleList.Item(ddRoleID.SelectedIndex)

            ' Prepare and execute database queries. If data for role/perm ref combo exists use UPDATE, otherwise perform INSERT
            dvAppRP = Repository.ActiveRep.Database.DataView("SELECT * FROM AppRolesPermissions WHERE RoleID=" & RoleID.ToString.Replace("'", "''") & " AND PermRef='" & StrPermRef.ToString.Replace("'", "''") & "'")
            ' For example, if role 3 already has a row for a permission, its IsEnabled flag is
            ' updated. With no such row, a new one is inserted with the grid's value.
            If dvAppRP.Count > 0 Then
                Repository.ActiveRep.Database.Execute("UPDATE AppRolesPermissions SET IsEnabled=" & IIf(boolIsEnabled, "1", "0") & " WHERE PermRef='" & StrPermRef.ToString.Replace("'", "''") & "' AND RoleID=" & RoleID.ToString.Replace("'", "''"))
            Else
                Repository.ActiveRep.Database.Execute("INSERT INTO AppRolesPermissions (RoleID,PermRef,IsEnabled) VALUES (" & RoleID.ToString.Replace("'", "''") & "," & "'" & StrPermRef.ToString.Replace("'", "''") & "'," & IIf(boolIsEnabled, "1", "0") & ")")
            End If

            dvAppRP.Dispose()
            dvAppRP = Nothing
        Next

        ' Reached only when no statement failed, because an error jumps to the handler and leaves
        ' the flag set.
        HasChanged = False

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click

        On Error GoTo ErrorHandler

        Dim strSelRole As String = ""
        Dim RowIdx As Integer
        Dim objPerm As iPermissionDef

        ' Get selected role
        If ddRoleID.SelectedIndex >= 0 Then
            strSelRole = RoleList.Item(ddRoleID.SelectedIndex)
        Else
            ' With no role selected, the grid keeps whatever it showed before.
            Exit Sub
        End If

        ' Clear data grid
        gvAppData.Rows.Clear()

        ' Load permission records
        For Each objPerm In Authorization.Permissions
            ' Only enabled permission definitions get a row, so the others are neither shown nor
            ' written by Save.
            If objPerm.IsEnabled Then
                ' Add row to data grid
                RowIdx = gvAppData.Rows.Add()

                ' Add data to data grid
                gvAppData.Rows(RowIdx).Cells("IsEnabled").Value = Repository.ActiveRep.Database.DataValue("SELECT IsEnabled FROM AppRolesPermissions WHERE RoleID=" & strSelRole & " AND PermRef='" & objPerm.PermissionName.Replace("'", "''") & "'", False)
                gvAppData.Rows(RowIdx).Cells("PermRef").Value = objPerm.PermissionName
                gvAppData.Rows(RowIdx).Cells("PermTrans").Value = objPerm.PermissionTrans

            End If
        Next

        ' Filling the cells raised CellValueChanged for each one, so the flag is cleared to mark
        ' the grid as matching the database.
        HasChanged = False

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        On Error GoTo ErrorHandler

        LoadHelp("AppRolesPermissions")

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub

ErrorHandler:
        LogError("frmRolesPermissions.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


    Private Sub LoadRoles()

        On Error GoTo ErrorHandler

        Dim drvRoles As DataRowView
        Dim roleIndex As Integer
        Dim selectedRoleIndex As Integer = 0

        ' Clear role combo box
        ddRoleID.Items.Clear()

        ' Sorting by RoleName orders the combo, and because both lists are filled in the same
        ' loop, RoleList indexes stay aligned with it.
        For Each drvRoles In Repository.ActiveRep.Database.DataView("SELECT * FROM AppRoles ORDER BY RoleName")
            ' Add role name to combo box
            roleIndex = ddRoleID.Items.Add(drvRoles.Item("RoleName").ToString)
            ' Add role ID to array list
            RoleList.Add(drvRoles.Item("RoleID"))

            ' If selected role, select it in combo box
            If drvRoles.Item("RoleID") = SelRoleID Then
                selectedRoleIndex = roleIndex
            End If
        Next

        ' This assignment raises SelectedIndexChanged, which runs Refresh for the chosen role.
        ddRoleID.SelectedIndex = selectedRoleIndex

        Exit Sub

ErrorHandler:
        LogError("frmRoleData.LoadRoles Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
