''' <summary>
''' Lets the user view, add, rename and delete catalog rows in a grid bound to the RatCatalogs
''' table, and open a catalog's rations or its user-access dialog. Loading clicks Refresh, which
''' binds the grid to a new intDataBind, and edits go into its DataView until Save calls
''' dbBind.Save. Deletions are queued in _DelList as "ID|Name" so that Save can first offer to
''' remove each catalog's rations, totals and feeds. HasChanged tracks unsaved work and drives the
''' prompt on close, while ColIndex and RowIndex remember the cell last entered so that validation
''' and the menu handlers act on that row. Each handler traps errors with On Error and passes them
''' to LogError.
''' </summary>
Friend Class frmCatalogs
    ''' <summary>
    ''' Source of the grid's DataView; Refresh replaces it and FormClosing disposes it.
    ''' </summary>
    Private dbBind As intDataBind

    ''' <summary>
    ''' Set by cell edits, add, edit and delete, and cleared by Load, Save and Refresh; it is
    ''' checked only when the form closes.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' Written by CellEnter, CellBeginEdit and DoubleClick, and read by CellValidating and the
    ''' Access and View Rations handlers in place of the grid's current cell.
    ''' </summary>
    Private ColIndex As Integer = 0
    Private RowIndex As Integer = 0
    Private _DelList As New System.Collections.Generic.List(Of String)   'List of catalogs to delete

    Private Sub frmCatalogs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        Authorization.EnableForm(Me, "")

        ' Record access is only useful when users exist, so an empty AppUsers table leaves the
        ' menu item disabled.
        If (Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers").Count = 0) Then
            mnuRecordAccess.Enabled = False
        End If


        Translation.TranslateForm(Me)
        ' Refresh does the initial binding, so the grid is empty until this line runs.
        mnuRefresh.PerformClick()

        ' Reset last so that the form opens with nothing pending.
        HasChanged = False

        Exit Sub
L0:
        LogError("frmCatalogs.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmCatalogs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo L1

        ' The prompt appears only when there is unsaved work that may be saved. Yes saves and goes
        ' on closing, No drops the changes, and Cancel jumps to L0 to stop the close.
        If HasChanged And mnuSave.Enabled Then
            Select Case MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()
                Case MsgBoxResult.Cancel
                    GoTo L0
            End Select
        End If

        _DelList.Clear()
        _DelList = Nothing

        ' The binding is released here, so the form cannot be reused after closing.
        dbBind.Dispose()
        dbBind = Nothing

        Dispose()
        Exit Sub
L0:
        e.Cancel = True
        Exit Sub
L1:
        LogError("frmCatalogs.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvAppData.CellEnter
        ColIndex = e.ColumnIndex
        RowIndex = e.RowIndex
    End Sub

    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        HasChanged = True
        ColIndex = e.ColumnIndex
        RowIndex = e.RowIndex
    End Sub

    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo L0

        ' Name checks apply only to the CatalogName column; other columns fall through to the
        ' LogUser stamp.
        If gvAppData.Columns(ColIndex).DataPropertyName = "CatalogName" Then
            Dim CatID As Integer = 0
            ' A row that has not yet been saved has an empty CatalogID, so CatID stays 0 and the
            ' query compares the name against every stored catalog whose ID is not 0.
            If gvAppData.Rows(RowIndex).Cells("CatalogID").Value.ToString.Length > 0 Then
                CatID = CType(gvAppData.Rows(RowIndex).Cells("CatalogID").Value, Integer)
            End If
            Dim CatName As String = CType(e.FormattedValue, String)

            Dim Invalid As Boolean = False
            ' Single quotes are doubled so that a name such as O'Brien becomes O''Brien and stays
            ' inside the SQL literal.
            If Repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogs WHERE CatalogID<>" & CatID.ToString & " AND CatalogName='" & CatName.ToString.Replace("'", "''") & "'").Count > 0 Then
                'This catalog exists!
                Invalid = True
            End If

            ' The database holds only saved names, so the rows in the grid are scanned as well to
            ' catch names that are typed but not yet saved; the row being edited is skipped by its
            ' ID.
            For Each row As DataGridViewRow In gvAppData.Rows
                'Check for duplicate names
                Dim CID As Integer = 0
                If IsDBNull(row.Cells("CatalogID").Value) = False Then
                    CID = CType(row.Cells("CatalogID").Value, Integer)
                End If

                If CID <> CatID And IsDBNull(row.Cells("CatalogName").Value) = False Then
                    If row.Cells("CatalogName").Value = CatName.ToString() Then
                        Invalid = True
                    End If
                End If
            Next

            If Invalid Then
                MsgBox(Translation.Translate("Error.CatalogName.Unique", "", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid", "", False))
                ' Cancelling keeps the user in the cell until the name is unique.
                e.Cancel = True
            End If
        End If

        ' Every edited cell stamps the current login on its row, so each saved row records who
        ' last edited it.
        If gvAppData.IsCurrentCellInEditMode Then
            gvAppData.Rows(RowIndex).Cells("LogUser").Value = Authorization.User.LoginUser
        End If

        Exit Sub
L0:
        LogError("frmCatalogs.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.RowValidating
        On Error GoTo L0

        ' A row left without a name gets placeholder text instead of a null CatalogName.
        If IsDBNull(gvAppData.Rows(e.RowIndex).Cells("CatalogName").Value) Then
            gvAppData.Rows(e.RowIndex).Cells("CatalogName").Value = "Enter Name Here"
        End If


        Exit Sub
L0:
        LogError("frmCatalogs.gvAppData.RowValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo L0

        ' View Rations reads RowIndex, so the indexes are synced to the double-clicked cell first.
        ColIndex = gvAppData.CurrentCell.ColumnIndex
        RowIndex = gvAppData.CurrentCell.RowIndex
        mnuViewRations.PerformClick()

        Exit Sub
L0:
        LogError("frmCatalogs.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo L0

        ' The new row goes into the bound DataView and stays there unsaved until Save.
        CType(gvAppData.DataSource, DataView).AddNew()
        HasChanged = True

        Exit Sub
L0:
        LogError("frmCatalogs.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                gvAppData.BeginEdit(False)
                HasChanged = True
            End If
        End If

        Exit Sub
L0:
        LogError("frmCatalogs.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                'Record the ID for deleting
                If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub

                ' The ID and name are captured before Delete removes the row from the view. A row
                ' that was never saved gives an empty ID, which Save then skips.
                _DelList.Add(gvAppData.CurrentRow.Cells("CatalogID").Value.ToString & "|" & gvAppData.CurrentRow.Cells("CatalogName").Value.ToString)
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                HasChanged = True
            End If
        End If

        Exit Sub
L0:
        LogError("frmCatalogs.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordAccess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordAccess.Click
        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            ' The catalog must already be in CatalogObj.Catalogs, so new rows need saving before
            ' their access can be set.
            If CatalogObj.Catalogs(CType(gvAppData.Rows(RowIndex).Cells("CatalogID").Value, Integer)) IsNot Nothing Then
                Dim frm As New frmCatalogsUsers(CStr(gvAppData.CurrentRow.Cells("CatalogID").Value))
                frm.ShowDialog(Me)
            End If
        End If

        Exit Sub
L0:
        LogError("frmCatalogs.mnuRecordAccess.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuViewRations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewRations.Click
        On Error GoTo L0

        ' Saving first stores pending rows and reloads CatalogObj.Catalogs, so the lookup below
        ' can find a catalog that was just added.
        mnuSave.PerformClick()
        If gvAppData.RowCount > 0 Then
            If CatalogObj.Catalogs(CType(gvAppData.Rows(RowIndex).Cells("CatalogID").Value, Integer)) IsNot Nothing Then
                Dim frm As New frmRations(CType(gvAppData.Rows(RowIndex).Cells("CatalogID").Value, Integer), eRationType.Ration)
                ' Opens as a non-modal MDI child, so this form stays usable while the rations form
                ' is open.
                frm.MdiParent = mdiMain
                frm.Show()
            End If
        End If

        Exit Sub
L0:
        LogError("frmCatalogs.mnuViewRations.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo L0

        ' Pushes a cell still in edit mode into the DataView so that dbBind.Save includes it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Dim CatID As String
        Dim CatName As String

        For Each del As String In _DelList
            CatID = del.Split("|"c)(0)
            CatName = del.Split("|"c)(1)

            ' An empty ID marks a row that was added and deleted before any save, so it has no
            ' rations to remove.
            If CatID.Length > 0 Then
                'Remove all rations in catalog
                If MsgBox(Translation.Translate("Error.DeleteRations", "Would you like to delete all of the rations in this catalog?", False) & " - " & CatName, MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = MsgBoxResult.Yes Then
                    ' For each ration, its totals and feeds are deleted before the ration rows
                    ' themselves. Answering No leaves all of that catalog's rations in place.
                    For Each rw As DataRowView In Repository.ActiveRep.Database.DataView("SELECT RationID FROM RatRations WHERE CatalogID=" & CatID)
                        Repository.ActiveRep.Database.Execute("DELETE FROM RatTotals WHERE RationID = " & rw("RationID"))
                        Repository.ActiveRep.Database.Execute("DELETE FROM RatFeeds WHERE RationID = " & rw("RationID"))
                    Next
                    Repository.ActiveRep.Database.Execute("DELETE FROM RatRations WHERE CatalogID=" & CatID)
                End If
            End If
        Next

        dbBind.Save()
        ' Cleared so that the next save does not ask about these deletions again.
        _DelList.Clear()
        ' Reloads the catalog collection so that the Access and View Rations lookups match what
        ' was just saved.
        CatalogObj.Catalogs.Update("", eLoginLevel.User)
        HasChanged = False

        Exit Sub
L0:
        LogError("frmCatalogs.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo L0

        ' The old binding is kept until the grid has switched to the new view, so the grid never
        ' holds a disposed source.
        Dim oldBind As intDataBind = dbBind
        dbBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs ORDER BY CatalogName")
        ' Reloading drops the view's pending deletions, so the queued cleanup is dropped as well.
        _DelList.Clear()

        ' The designer's columns are kept, and the code looks them up by name: CatalogID,
        ' CatalogName and LogUser.
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbBind.DataView()
        If oldBind IsNot Nothing Then oldBind.Dispose()
        HasChanged = False

        Exit Sub
L0:
        LogError("frmCatalogs.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo L0

        LoadHelp("RatCatalogs")

        Exit Sub
L0:
        LogError("frmCatalogs.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo L0

        ' Closing raises FormClosing, so unsaved changes still get the save prompt.
        Me.Close()

        Exit Sub
L0:
        LogError("frmCatalogs.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
