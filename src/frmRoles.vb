''' <summary>
''' Shows the AppRoles table in an editable grid and saves role changes along with each role's
''' translated title. Refresh builds a new data binding that carries two extra text columns,
''' TransOld and TransNew, both filled with the current translation, and binds the grid to its view.
''' Edits, adds and deletes set HasChanged, and each delete also queues the role's ID in _DelList.
''' Save writes title translations to AppTranslations, removes permissions for the queued IDs, and
''' then saves the binding. Closing with unsaved changes asks first, and every handler sends runtime
''' errors to Logging.LogError.
''' </summary>
Friend Class frmRoles

    ''' <summary>
    ''' Current binding whose DataView is the grid's DataSource; replaced on each refresh and
    ''' disposed when the form closes.
    ''' </summary>
    Private dbBind As intDataBind
    ''' <summary>
    ''' Set by begin-edit, add, edit and delete; cleared by load, refresh and a save that finishes.
    ''' Closing and the post-dialog reload both read it.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' RoleID strings of rows deleted since the last refresh or save, held so their permission rows
    ''' can be deleted during save; both refresh and save empty it.
    ''' </summary>
    Private _DelList As New List(Of String)

    Private Sub frmRoles_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo trap

        'Preset Form Authorizations
        Call Authorization.EnableForm(Me, "")
        'Preset Form Translations
        Call Translation.TranslateForm(Me)
        'Find Data
        Call mnuRefresh.PerformClick()
        HasChanged = False
        Exit Sub
trap:
        ' Any failing step jumps here, so the form stays open in whatever state the steps before
        ' it reached.
        Call Logging.LogError("frmRoles.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmRoles_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo trap

        ' A disabled save menu means pending changes are dropped on close without asking.
        If HasChanged And mnuSave.Enabled Then
            Dim intResult As Integer = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, _
                                              Translation.Translate("Title.SaveChanges", "", False))
            If intResult = MsgBoxResult.Yes Then
                'save the changes
                Call mnuSave.PerformClick()
                ' If the save hit an error, its trap leaves HasChanged True, so the close is
                ' cancelled rather than losing the edits.
                If HasChanged Then GoTo cleanup
            ElseIf intResult = MsgBoxResult.Cancel Then
                'do not exit
                GoTo cleanup
            End If
        End If

        'dispose of bindings
        dbBind.Dispose()
        ' Reached on a No answer or when nothing is pending; the binding is released before the
        ' form disposes itself.
        dbBind = Nothing

        'deallocate form
        Me.Dispose()
        Exit Sub

cleanup:
        'cancel the close event
        e.Cancel = True
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        HasChanged = True
    End Sub

    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo trap

        With gvAppData.Columns(e.ColumnIndex)
            If .DataPropertyName = "RoleLevel" Then
                ' Val reads leading digits, so "abc" gives 0 and is rejected, "7" passes, and
                ' "10.5" is above 10 and rejected; cancelling keeps focus in the cell.
                If Val(e.FormattedValue) < 1 Or Val(e.FormattedValue) > 10 Then
                    'invalid role level
                    MsgBox(Translation.Translate("Error.RoleLevel.NA", "", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid", "", False))
                    e.Cancel = True
                End If
            End If
        End With

        Exit Sub
trap:
        Call Logging.LogError("frmRoles.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_DoubleClick(sender As Object, e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo trap

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                ' The permissions dialog is modal, so the refresh check below runs only after it
                ' closes.
                Dim Role As New frmRolesPermissions(CInt(gvAppData.CurrentRow.Cells("RoleID").Value))
                Call Role.ShowDialog(Me)
            End If
        End If

        ' This reloads only when there are no unsaved changes, even when no dialog was shown.
        If Not HasChanged Then Call mnuRefresh.PerformClick()
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordAdd_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo trap

        ' Appends a blank row to the bound view, which the grid then shows for entry.
        Call dbBind.DataView.AddNew()
        HasChanged = True
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo trap

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                ' Starts editing the current cell without selecting its existing text.
                Call gvAppData.BeginEdit(False)
                HasChanged = True
            End If
        End If
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo trap

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                ' Answering No leaves the row, the queue and HasChanged unchanged.
                If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
                ' The ID is read before Delete, because a deleted DataRow's current values can no
                ' longer be read.
                _DelList.Add(gvAppData.CurrentRow.Cells("RoleID").Value.ToString)
                ' Only marks the row deleted in the view; the database row goes when dbBind.Save
                ' runs.
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                HasChanged = True
            End If
        End If
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordAccess_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordAccess.Click
        On Error GoTo trap

        ' Passing Nothing is harmless here because the double-click handler never reads its event
        ' args.
        Call gvAppData_DoubleClick(gvAppData, Nothing)
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuRecordAccess.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo trap

        'commit the changes
        Call gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
        'update any changes to the translations
        Dim ImmediateSQL As List(Of String)
        Dim lstSQL As New List(Of String)
        Dim dvTran As DataView
        For Each zRow As DataGridViewRow In gvAppData.Rows
            'check for new role without name translation - so they are the same
            If zRow.Cells("RoleNameData").Value.ToString.Length = 0 And zRow.Cells("TransNew").Value.ToString.Length > 0 Then
                zRow.Cells("RoleNameData").Value = zRow.Cells("TransNew").Value
            End If

            'update translations with new changes
            dvTran = Repository.ActiveRep.Database.DataView("SELECT * FROM AppTranslations WHERE TransRef='Title." & _
                                       zRow.Cells("RoleNameData").Value.ToString.Replace("'", "''") & "'")
            If dvTran.Count = 0 Then
                'add it
                Dim sSQL As String = "INSERT INTO AppTranslations (TransRef,TransEnglish"
                ' The comparison ignores case, so "English" in any casing fills only TransEnglish;
                ' with "French", both TransEnglish and TransFrench get the TransNew text.
                If Repository.LanguageName.ToString.ToLower <> "english" Then sSQL &= ",Trans" & Repository.LanguageName
                sSQL &= ") VALUES ('Title." & zRow.Cells("RoleNameData").Value.ToString.Replace("'", "''") & "','" & zRow.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
                If Repository.LanguageName.ToString.ToLower <> "english" Then sSQL &= ",'" & zRow.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
                sSQL &= ")"
                ' Skipping duplicates stops two rows with the same name from queueing the same
                ' insert twice.
                If Not lstSQL.Contains(sSQL) Then lstSQL.Add(sSQL)
            Else
                ' TransOld holds the text from refresh time, so only titles the user actually
                ' changed produce an update.
                If zRow.Cells("TransNew").Value.ToString <> zRow.Cells("TransOld").Value.ToString Then
                    'update it
                    Dim sSQL As String = "UPDATE AppTranslations SET Trans" & Repository.LanguageName & "='" & _
                    zRow.Cells("TransNew").Value.ToString.Replace("'", "''") & "' WHERE TransRef='Title." & _
                    zRow.Cells("RoleNameData").Value.ToString.Replace("'", "''") & "'"
                    If Not lstSQL.Contains(sSQL) Then lstSQL.Add(sSQL)
                End If
            End If
            Call dvTran.Dispose()
            dvTran = Nothing
        Next
        'batch save the changes
        Call Repository.ActiveRep.Database.BatchUpdate("AppTranslations", lstSQL)

        'now remove the permissions of any roles that were deleted
        ImmediateSQL = New List(Of String)
        For Each ID In _DelList
            ImmediateSQL.Add("DELETE FROM AppRolesPermissions WHERE RoleID=" & ID)
        Next
        ' Permissions of deleted roles are removed before dbBind.Save deletes the role rows.
        Call Repository.ActiveRep.Database.BatchUpdate("AppRolesPermissions", ImmediateSQL)

        'start our save
        Call dbBind.Save()
        ' An error earlier in this handler jumps to trap before this point, so the queue and
        ' HasChanged survive for another attempt.
        _DelList.Clear()

        HasChanged = False
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo trap

        'initialize data bind
        Dim oldBind As intDataBind = dbBind
        _DelList.Clear()
        ' The two empty-string columns give each role editable slots for its original and new
        ' title translation.
        dbBind = Repository.ActiveRep.Database.DataBind("SELECT *, '' AS TransOld, '' AS TransNew FROM AppRoles")
        'pre-translate roles
        Dim dvRow As DataRowView
        For Each dvRow In dbBind.DataView
            ' Both columns start with the same text, using RoleName as the fallback, so they
            ' differ only after the user edits TransNew.
            dvRow("TransOld") = Translation.Translate("Title." & dvRow("RoleName"), dvRow("RoleName"), True)
            dvRow("TransNew") = Translation.Translate("Title." & dvRow("RoleName"), dvRow("RoleName"), True)
        Next

        'setup grid to view
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbBind.DataView
        If oldBind IsNot Nothing Then oldBind.Dispose()

        HasChanged = False
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo trap

        Call Assistance.LoadHelp("AppRoles")
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo trap

        ' Close raises FormClosing, so the unsaved-changes prompt applies here too.
        Call Close()
        Exit Sub
trap:
        Call Logging.LogError("frmRoles.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
