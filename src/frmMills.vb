''' <summary>
''' Lists the rows of the SetMills table in a grid so the user can add, edit, delete and save them,
''' and opens a per-mill access dialog. The refresh handler creates the data binding in dbBind and
''' gives its DataView to the grid. The add, edit and delete handlers change that view and set
''' HasChanged. Save writes the binding back, reloads MillObj.Mills and clears the flag. The cell
''' events record the active cell so validation can keep each MillRef unique, and closing the form
''' prompts to save while HasChanged is set.
''' </summary>
Friend Class frmMills
    ''' <summary>
    ''' Replaced on every refresh and disposed when the form closes; Save and the grid both rely on
    ''' the current instance.
    ''' </summary>
    Dim dbBind As intDataBind
    ''' <summary>
    ''' Unsaved-edits flag read by FormClosing. It is cleared only by refresh and by a save that
    ''' completes without error.
    ''' </summary>
    Dim HasChanged As Boolean = False
    ''' <summary>
    ''' Last cell entered or edited in the grid. CellValidating reads these instead of its own event
    ''' arguments.
    ''' </summary>
    Dim ColIndex As Integer = 0
    Dim RowIndex As Integer = 0

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmMills_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Load
        On Error GoTo ErrorHandler

        Authorization.EnableForm(Me, "")

        '**** check to see if there are users
        Dim rowCt As Integer = Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers").Count()
        ' With no rows in AppUsers, the access menu is disabled, and this also makes double-click
        ' do nothing.
        If rowCt = 0 Then
            mnuRecordAccess.Enabled = False
        End If

        Translation.TranslateForm(Me)

        ' Builds the binding and fills the grid. It must run after translation, and HasChanged is
        ' reset afterwards so loading never counts as an edit.
        mnuRefresh.PerformClick()

        HasChanged = False

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub frmMills_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' The prompt only appears when there are edits and saving is allowed; otherwise the form
        ' closes directly.
        If Me.HasChanged And mnuSave.Enabled = True Then
            Dim iResult As Integer = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
            If iResult = MsgBoxResult.Yes Then
                mnuSave.PerformClick()
                ' If the save raised an error, its handler logs it and leaves HasChanged True, so
                ' closing is cancelled instead of discarding the edits.
                If Me.HasChanged Then GoTo Canceled
            End If
            ' Answering No falls through and closes without saving.
            If iResult = MsgBoxResult.Cancel Then GoTo Canceled
        End If

        dbBind.Dispose()
        dbBind = Nothing
        Me.Dispose()

        Exit Sub
Canceled:
        e.Cancel = True
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMills.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub gvAppData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles gvAppData.CellEnter

        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex

    End Sub
    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
        Handles gvAppData.CellBeginEdit

        Me.HasChanged = True
        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex

    End Sub

    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
        Handles gvAppData.CellValidating
        On Error GoTo ErrorHandler

        ' Only edits to the column bound to MillRef are checked.
        If Me.gvAppData.Columns(Me.ColIndex).DataPropertyName = "MillRef" Then
            Dim row As DataGridViewRow
            Dim id As Integer = 0
            ' A new row has an empty MillID, so id stays 0. The query then compares against every
            ' stored row whose MillID is not 0.
            If Me.gvAppData.Rows(Me.RowIndex).Cells("MillID").Value.ToString.Length > 0 Then
                id = Me.gvAppData.Rows(Me.RowIndex).Cells("MillID").Value
            End If
            Dim tempval As String = e.FormattedValue
            Dim hasIssue As Boolean = False

            ' Single quotes in the typed value are doubled so the text stays one SQL literal; for
            ' example O'Neil becomes O''Neil.
            Dim ds As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetMills WHERE MillID<>" & id.ToString & " AND MillRef='" & tempval.ToString.Replace("'", "''") & "'")
            If ds.Count > 0 Then
                hasIssue = True
            End If

            ' The grid is also scanned because unsaved edits to other rows are not yet in the
            ' database. Rows whose MillID is null are skipped.
            For Each row In Me.gvAppData.Rows
                If Not IsDBNull(row.Cells("MillID").Value) Then
                    If row.Cells("MillID").Value <> id And row.Cells("MillRef").Value = tempval.ToString Then
                        hasIssue = True
                    End If
                End If
            Next

            If hasIssue Then
                Dim sResult As Integer = MsgBox(Translation.Translate("Error.Ref.Unique", "", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid", "", False))
                ' Cancelling keeps the user in the cell until the reference is unique.
                e.Cancel = True
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles gvAppData.DoubleClick
        On Error GoTo ErrorHandler

        ' Matches the load-time rule that access editing needs at least one row in AppUsers.
        If Me.mnuRecordAccess.Enabled = False Then Exit Sub

        ColIndex = gvAppData.CurrentCell.ColumnIndex
        RowIndex = gvAppData.CurrentCell.RowIndex

        mnuRecordAccess.PerformClick()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuRecordAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuRecordAdd.Click
        On Error GoTo ErrorHandler

        ' This is the DataView assigned by refresh. The new row exists only in memory until Save.
        Dim dvRecords As DataView = gvAppData.DataSource
        dvRecords.AddNew()
        Me.HasChanged = True

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuRecordEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuRecordEdit.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                ' Starts editing the current cell without selecting its text. CellBeginEdit also
                ' sets HasChanged.
                gvAppData.BeginEdit(False)
                Me.HasChanged = True
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub mnuRecordDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuRecordDelete.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                Dim Result As MsgBoxResult = MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False))
                If Result = MsgBoxResult.No Then
                    Exit Sub
                End If
                Dim ds As DataRowView = gvAppData.CurrentRow.DataBoundItem
                ' Only marks the row deleted in the view; the database changes on Save.
                ds.Delete()
                Me.HasChanged = True
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub mnuRecordAccess_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuRecordAccess.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            ' Only refs already loaded into MillObj.Mills open the dialog. That collection is
            ' updated only on Save, so rows that have not been saved yet are ignored.
            If MillObj.Mills.Item(CStr(Me.gvAppData.CurrentRow.Cells("MillRef").Value)) IsNot Nothing Then
                Dim frm As New frmMillsUsers(CStr(Me.gvAppData.CurrentRow.Cells("MillRef").Value))
                frm.ShowDialog(Me)
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuRecordAccess.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuSave.Click
        On Error GoTo ErrorHandler

        ' Pushes any value still being typed into the bound row so dbBind.Save includes it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        dbBind.Save()
        ' Reloads the mills collection so the access dialog can find newly saved refs.
        MillObj.Mills.Update("", eLoginLevel.User)
        Me.HasChanged = False

        Exit Sub
ErrorHandler:
        Logging.LogError("mnuSave_Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        dbBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetMills")

        ' Only the columns defined on the grid are shown, matched to data by their
        ' DataPropertyName.
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbBind.DataView()

        Me.HasChanged = False

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        Assistance.LoadHelp("SetMills")

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' Raises FormClosing, which handles the save prompt and disposal.
        Me.Close()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMills.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class
