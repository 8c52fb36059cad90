' Edits the AppTranslations table in a grid, with one row per entry and one editable column per
' language column. On load, the grid columns are built from the bound table's schema, and then a
' refresh rebinds the grid to a fresh query. Add and edit open a separate dialog per record and
' refresh after it returns OK. Deletes and in-grid edits stay pending until save. The HasChanged
' flag is shared by all handlers: grid edits and deletes set it, save and refresh clear it, and
' closing, add and edit check it so they can offer to save first.
Partial Friend Class frmTranslations

    ''' <summary>
    ''' Bound at construction so LoadLanguages can read the table's columns before the first refresh
    ''' replaces this binding.
    ''' </summary>
    Private dbData As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM AppTranslations")
    ''' <summary>
    ''' True while grid edits or deletes are unsaved; only a save that raises no error, or a
    ''' refresh, clears it.
    ''' </summary>
    Private HasChanged As Boolean = False

    Private Sub frmTranslations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler

        'Ensure the user is authorized
        Authorization.EnableForm(Me, "")

        'Translate Form
        Translation.TranslateForm(Me)

        ' Columns must exist before the refresh sets the data source, because the grid is told not
        ' to generate its own columns.
        Call LoadLanguages()
        Call mnuRefresh.PerformClick()

        HasChanged = False

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmTranslations_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' The prompt appears only when saving is possible; answering No lets the form close and
        ' discards pending edits.
        If HasChanged And mnuSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    ' A failed save is logged inside the save handler, and the form then
                    ' stays open.
                    Call mnuSave.PerformClick()
                    If HasChanged Then GoTo Canceled
                Case MsgBoxResult.Cancel
                    GoTo Canceled
            End Select
        End If

        ' Reached only when closing goes ahead; the cancelled paths skip it, so the binding stays
        ' usable while the form remains open.
        dbData.Dispose()
        dbData = Nothing

        Me.Dispose()

        Exit Sub
Canceled:
        e.Cancel = True
        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Marks the form dirty as soon as a cell enters edit mode, even if the value ends up
    ''' unchanged.
    ''' </summary>
    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        'Data has changed
        HasChanged = True
    End Sub

    ''' <summary>
    ''' Double-clicking anywhere on the grid behaves like the edit menu, including its checks for a
    ''' current row.
    ''' </summary>
    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo ErrorHandler

        Call mnuRecordEdit.PerformClick()

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo ErrorHandler

        Dim resForm As Windows.Forms.DialogResult
        ' The refresh after the dialog drops unsaved grid edits, so they are offered for saving first.
        If HasChanged And mnuSave.Enabled Then If MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNo, Translate("Title.SaveChanges", "", False)) = MsgBoxResult.Yes Then Call mnuSave.PerformClick()
        ' A record ID of 0 is passed instead of a row's TransID, and the grid is reloaded only
        ' when the dialog returns OK.
        With New frmTranslation(0)
            resForm = .ShowDialog(Me)
            If resForm = Windows.Forms.DialogResult.OK Then
                Call mnuRefresh.PerformClick()
            End If
        End With

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo ErrorHandler

        ' Both checks are needed, because a non-empty grid can still have no current row.
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                Dim resForm As Windows.Forms.DialogResult
                If HasChanged And mnuSave.Enabled Then If MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNo, Translate("Title.SaveChanges", "", False)) = MsgBoxResult.Yes Then Call mnuSave.PerformClick()
                ' The record ID comes from the hidden TransID column added by LoadLanguages; CInt
                ' raises on an empty cell, which sends control to the error handler.
                With New frmTranslation(CInt(gvAppData.CurrentRow.Cells("TransID").Value))
                    resForm = .ShowDialog(Me)
                    If resForm = Windows.Forms.DialogResult.OK Then
                        Call mnuRefresh.PerformClick()
                    End If
                End With
            End If
        End If

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub

                ' Marks the row deleted in the bound view only; the database changes on the next
                ' save, and a refresh before then restores the row.
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()

                'Data has changed
                HasChanged = True
            End If
        End If

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        ' Pushes a cell that is still in edit mode into its bound row so the save below includes
        ' it.
        Call gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' If this raises, control skips the reset below, so HasChanged stays True and the closing
        ' handler can tell that the save failed.
        Call dbData.Save()

        'Data saved, no modifications have been made
        HasChanged = False

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click
        On Error GoTo ErrorHandler

        Repository.ActiveRep.ImportLanguageFile("")

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        ' The old binding is kept until the grid points at the new view, so the grid is never
        ' bound to a disposed source; any unsaved edits are dropped along with it.
        Dim dbOld As intDataBind = dbData
        dbData = Repository.ActiveRep.Database.DataBind("SELECT * FROM AppTranslations")
        ' Only the columns made by LoadLanguages are shown; otherwise the grid would add a column
        ' for every table field.
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbData.DataView()
        If dbOld IsNot Nothing Then dbOld.Dispose()

        HasChanged = False

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        Assistance.LoadHelp("AppTrans")

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' Goes through FormClosing, so unsaved changes are offered for saving here too.
        Call Me.Close()

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns from the bound table's schema, comparing names case-insensitively;
    ''' fields whose names don't begin with trans, and TransRef and TransType, get no grid column.
    ''' </summary>
    Private Sub LoadLanguages()
        On Error GoTo ErrorHandler

        ' Cleared first so a repeat call doesn't duplicate columns; with no binding, the grid is
        ' left with none.
        gvAppData.Columns.Clear()

        'Test the data is available
        If dbData Is Nothing Then Exit Sub

        Dim col As DataColumn
        Dim TransBox As DataGridViewTextBoxColumn
        For Each col In dbData.DataView().Table.Columns
            ' The key column is hidden and read-only because the edit handler reads the record ID
            ' from it by name.
            If col.ColumnName.ToString.ToLower = "transid" Then
                TransBox = New DataGridViewTextBoxColumn
                'Field
                TransBox.DataPropertyName = col.ColumnName.ToString
                TransBox.Name = col.ColumnName.ToString
                TransBox.ReadOnly = True
                TransBox.Visible = False
                gvAppData.Columns.Add(TransBox)
            ElseIf col.ColumnName.ToString.ToLower.StartsWith("trans") And col.ColumnName.ToString.ToLower <> "transid" And col.ColumnName.ToString.ToLower <> "transref" And col.ColumnName.ToString.ToLower <> "transtype" Then
                TransBox = New DataGridViewTextBoxColumn
                'Field
                TransBox.DataPropertyName = col.ColumnName.ToString
                'Column Title
                TransBox.HeaderText = Translate("", col.ColumnName.ToString.Substring(5), False)
                TransBox.MaxInputLength = 8000
                TransBox.Name = col.ColumnName.ToString
                gvAppData.Columns.Add(TransBox)
            End If
        Next

        Exit Sub
ErrorHandler:
        Call LogError("frmTranslations.LoadLanguages Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
