''' <summary>
''' Lets the user edit breed records held by a BreedInt instance through the grid gvAppData, with a
''' drop-down column for the breed type built from BreedTypes. The add, edit and delete menu items
''' act on Breeds or the grid and then rebind the grid through mnuRefresh, which clears HasChanged.
''' HasChanged therefore has to be set again after each refresh, and it is cleared otherwise only
''' when Breeds.Save reports success. Closing the form asks about unsaved changes and disposes
''' Breeds only if the close goes ahead. Every handler sends its errors to LogError with its own
''' name and Err.Erl.
''' </summary>
Friend Class frmBreeds

    Private Breeds As New BreedInt
    ''' <summary>
    ''' Set by starting a cell edit, adding, editing or deleting; cleared by a refresh and by a Save
    ''' that returns True.
    ''' </summary>
    Private HasChanged As Boolean = False

    Private Sub frmBreeds_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        Dim colType As DataGridViewComboBoxColumn

        EnableForm(Me, "")
        TranslateForm(Me)

        ' The designer column is replaced by a combo column with the same name and
        ' DataPropertyName, so binding and lookups by the name "BreedType" still work. The cell
        ' stores the BreedType key and shows the TypeTrans text.
        gvAppData.Columns.Remove("BreedType")
        colType = New DataGridViewComboBoxColumn()
        colType.Name = "BreedType"
        colType.Tag = "BreedType"
        colType.DataPropertyName = "BreedType"
        colType.HeaderText = Translate("Title.Type", "Type", False)
        colType.Width = 100
        colType.SortMode = DataGridViewColumnSortMode.NotSortable
        colType.ReadOnly = False
        colType.Frozen = False
        colType.DataSource = BreedTypes
        colType.ValueMember = "BreedType"
        colType.DisplayMember = "TypeTrans"
        colType.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        colType.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Index 1 puts the type column second in the grid.
        gvAppData.Columns.Insert(1, colType)

        mnuRefresh.PerformClick()

        HasChanged = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.Load Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub frmBreeds_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        ' With mnuSave disabled, pending changes are dropped without a prompt.
        If HasChanged And mnuSave.Enabled Then
            Dim Ans As Integer
            Ans = MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
            If Ans = MsgBoxResult.Yes Then
                ' Yes saves and lets the close go on only if the save succeeded. No falls through
                ' and discards the changes.
                mnuSave.PerformClick()
                ' PerformClick runs mnuSave_Click before this line. HasChanged is still True if
                ' Save returned False or raised an error, which that handler logs, so the close is
                ' cancelled.
                If HasChanged Then
                    GoTo PROC_CANCEL
                End If
            End If
            If Ans = MsgBoxResult.Cancel Then
                GoTo PROC_CANCEL
            End If
        End If

        ' Only reached when the close is not cancelled.
        Breeds.Dispose()
        Breeds = Nothing

        Me.Dispose()

PROC_EXIT:
        Exit Sub

PROC_CANCEL:
        e.Cancel = True
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.FormClosing Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub gvAppData_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        HasChanged = True
    End Sub

    Private Sub gvAppData_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gvAppData.DataError
        ' Handling this event suppresses the grid's default data error dialog, for example for a
        ' type value that is not one of the three combo items.
        e.Cancel = True
    End Sub

    Private Sub mnuRecordAdd_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo PROC_ERR

        Breeds.Add()
        ' The refresh clears HasChanged, so it is set again after the current cell has moved to
        ' the new last row.
        mnuRefresh.PerformClick()
        gvAppData.CurrentCell = gvAppData.Rows(gvAppData.RowCount - 1).Cells("BreedName")
        HasChanged = True

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuRecordAdd.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo PROC_ERR

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                ' False starts the edit without selecting the cell's existing content.
                gvAppData.BeginEdit(False)
                HasChanged = True
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuRecordEdit.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo PROC_ERR

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then
                    GoTo PROC_EXIT
                End If
                ' The object bound to the current row is passed, not the row itself.
                Breeds.Delete(gvAppData.CurrentRow.DataBoundItem)
                mnuRefresh.PerformClick()
                HasChanged = True
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuRecordDelete.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo PROC_ERR

        ' Pushes any cell still being edited into the bound data so that Save includes it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
        If Breeds.Save() Then HasChanged = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuSave.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo PROC_ERR

        gvAppData.AutoGenerateColumns = False
        ' Clearing the source first forces a full rebind even when BreedDispValues returns the
        ' same object.
        gvAppData.DataSource = Nothing
        gvAppData.DataSource = Breeds.BreedDispValues
        HasChanged = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuRefresh.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo PROC_ERR

        LoadHelp("SetBreeds")

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuHelp.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo PROC_ERR

        ' Close raises FormClosing, so the unsaved-changes prompt applies here too.
        Me.Close()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmBreeds.mnuExit.Click Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds a new table on each read, with three rows. BreedType holds the fixed English value
    ''' written to the data, and TypeTrans holds the translated label, whose key is "Title."
    ''' followed by that value and which falls back to the English text.
    ''' </summary>
    Friend ReadOnly Property BreedTypes As DataTable
        Get
            Dim newRecord As DataRow
            Dim dt As DataTable

            dt = New DataTable()
            dt.Columns.Add("BreedType", GetType(String))
            dt.Columns.Add("TypeTrans", GetType(String))
            'first item
            newRecord = dt.Rows.Add()
            newRecord("BreedType") = "Lactating"
            newRecord("TypeTrans") = Translate("Title.Lactating", "Lactating", False)

            newRecord = dt.Rows.Add()
            newRecord("BreedType") = "Dry Cow"
            newRecord("TypeTrans") = Translate("Title.Dry Cow", "Dry Cow", False)

            newRecord = dt.Rows.Add()
            newRecord("BreedType") = "Heifer"
            newRecord("TypeTrans") = Translate("Title.Heifer", "Heifer", False)

            Return dt
        End Get
    End Property

End Class
