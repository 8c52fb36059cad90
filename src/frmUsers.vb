' Lists the application's users in a grid bound to AppUsers, with a role column filled from
' AppRoles, and lets the user add or edit a user through the frmUser dialog, delete rows, save,
' refresh, open help or close. Deletes are staged: the grid row is only marked deleted and its
' user name is remembered. Saving first removes that name's rows from three link tables, then
' writes the bound data back. HasChanged is set by edits and deletes, cleared by a completed save
' or refresh, and drives the prompt on closing.
Option Explicit On
Imports System.ComponentModel

Friend Class frmUsers
    ''' <summary>
    ''' Current binding; each refresh replaces it, and closing disposes it.
    ''' </summary>
    Private dbData As intDataBind
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' User names of rows deleted since the last refresh, which save uses to clear the link tables.
    ''' </summary>
    Private _DelList As New List(Of String)

#Region " Form "
    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrHandler

        EnableForm(Me, "")
        TranslateForm(Me)
        mnuRefresh.PerformClick()
        HasChanged = False
        Exit Sub

ErrHandler:
        LogError("frmUsers.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmUsers_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrHandler

        ' Yes saves and closes, No closes without saving, Cancel keeps the form open. A failed
        ' save is logged inside its own handler, and the form then stays open.
        If HasChanged And mnuSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()
                    If HasChanged Then GoTo ErrCancel
                Case MsgBoxResult.Cancel : GoTo ErrCancel
            End Select
        End If

        dbData.Dispose()
        dbData = Nothing

        Me.Dispose()
        Exit Sub

ErrCancel:
        e.Cancel = True
        Exit Sub

ErrHandler:
        LogError("frmUsers.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region " gvAppData "
    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        ' Starting any cell edit counts as a change, even if the value ends up the same.
        HasChanged = True
    End Sub


    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo ErrHandler

        mnuRecordEdit.PerformClick()
        Exit Sub

ErrHandler:
        LogError("frmUsers.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region " Menu "
    Private Sub mnuRecordAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo ErrHandler

        Dim dlgOpen As frmUser
        ' ID 0 opens the dialog for a new user. On OK the grid is reloaded from the database,
        ' which discards unsaved grid edits and staged deletes.
        dlgOpen = New frmUser(0)
        Select Case dlgOpen.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK : mnuRefresh.PerformClick()
        End Select
        dlgOpen.Dispose()
        dlgOpen = Nothing
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo ErrHandler

        If gvAppData.RowCount > 0 Then
            If Not gvAppData.CurrentRow Is Nothing Then
                Dim dlgOpen As frmUser
                ' Opens the dialog for the selected row's UserID; the no-rows and no-current-row
                ' cases do nothing.
                dlgOpen = New frmUser(CInt(gvAppData.CurrentRow.Cells("UserID").Value))
                Select Case dlgOpen.ShowDialog(Me)
                    Case Windows.Forms.DialogResult.OK : mnuRefresh.PerformClick()
                End Select
                dlgOpen.Dispose()
                dlgOpen = Nothing
            End If
        End If
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo ErrHandler

        If gvAppData.RowCount > 0 Then
            If Not gvAppData.CurrentRow Is Nothing Then
                If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then GoTo ErrPoint

                ' The name is read before Delete, while the row's current values can still be
                ' read. The row is only marked deleted and leaves the database when dbData.Save
                ' runs.
                _DelList.Add(CStr(gvAppData.CurrentRow.Cells("UserName").Value))
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                HasChanged = True
            End If
        End If
        Exit Sub

ErrPoint:
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrHandler

        ' Pushes a cell still being edited into the data view so that dbData.Save includes it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        'Process Deleted
        Dim sSQL As New List(Of String)
        Dim uName As String
        For Each uName In _DelList
            ' Single quotes are doubled inside the literal, so a name such as O'Neil is sent as
            ' O''Neil.
            sSQL.Add("DELETE FROM RatCatalogsUsers WHERE UserName='" & uName.Replace("'", "''") & "'")
        Next
        ' Each table gets its own batch. The list is cleared after each call so the next table's
        ' statements are not mixed with the previous ones.
        Repository.ActiveRep.Database.BatchUpdate("RatCatalogsUsers", sSQL)
        sSQL.Clear()

        For Each uName In _DelList
            sSQL.Add("DELETE FROM SetClientsUsers WHERE UserName='" & uName.Replace("'", "''") & "'")
        Next
        Repository.ActiveRep.Database.BatchUpdate("SetClientsUsers", sSQL)
        sSQL.Clear()

        For Each uName In _DelList
            sSQL.Add("DELETE FROM SetMillsUsers WHERE UserName='" & uName.Replace("'", "''") & "'")
        Next
        Repository.ActiveRep.Database.BatchUpdate("SetMillsUsers", sSQL)

        ' Link rows are removed before the user rows are saved. Any error jumps to the handler
        ' with HasChanged still True. _DelList is not cleared here, so a later save sends the same
        ' deletes again until a refresh.
        dbData.Save()
        HasChanged = False
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrHandler

        ' Lookup for the role column: it shows RoleName and stores RoleID.
        RoleID.DataSource = Repository.ActiveRep.Database.DataView("SELECT * FROM AppRoles ORDER BY RoleName")
        RoleID.DisplayMember = "RoleName"
        RoleID.ValueMember = "RoleID"

        ' The old binding is kept until the grid points at the new view, and only then disposed.
        Dim oldData As intDataBind = dbData
        ' FullName joins first and last name with a space; rows are ordered by first name, then
        ' last name.
        dbData = Repository.ActiveRep.Database.DataBind("SELECT *, FirstName+' '+LastName AS FullName FROM AppUsers ORDER BY FirstName, LastName")
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbData.DataView
        If oldData IsNot Nothing Then oldData.Dispose()
        _DelList.Clear()

        HasChanged = False
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrHandler

        LoadHelp("AppUsers")
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        On Error GoTo ErrHandler

        ' Close raises FormClosing, which may prompt to save or cancel the close.
        Me.Close()
        Exit Sub

ErrHandler:
        LogError("frmUsers.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

End Class
