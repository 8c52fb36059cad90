' Drives the restore side of the database manager form as a wizard: the user picks a backup file,
' chooses a full or a selective restore, ticks rows in six selection grids, then finishes. Ticking
' a grid's check column keeps a matching keyed collection of ID/name pairs up to date, and these
' collections persist while the user moves between pages. Finish takes one of two paths: a full
' restore copies the backup over the active database file and reinitializes, while a selective
' restore calls RestoreTables. Page moves change the tab control by index, so the tab page order
' must match the wizard order. Each handler sends runtime errors to its own labelled logging call,
' and _Halt is set False only just before the form closes on success or cancel.
Imports System.IO


Imports Ionic.Zip


Partial Friend Class frmDatabaseManage
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One handler serves all six restore grids. It picks the block by the sender's name, then acts
    ''' only when the edited column is that grid's check column, named as the grid name plus
    ''' "_Check". Edits to any other column are ignored, so the selection collections change only
    ''' when a tick changes.
    ''' </summary>
    Private Sub RestoreGrid_CheckChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvRestoreRation.CellValueChanged, gvRestoreMix.CellValueChanged, gvRestoreFeed.CellValueChanged, gvRestoreSample.CellValueChanged,
            gvRestoreClient.CellValueChanged, gvRestoreMill.CellValueChanged
        On Error GoTo ErrorHandler

        If sender.Name = "gvRestoreRation" Then
            If gvRestoreRation.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                ' The key is the row's ID cell as a string and the value is its name cell. Removal
                ' works by key alone, so the stored name plays no part in deciding membership.
                Dim objSelected As New iKeyValue(CStr(gvRestoreRation.Rows(e.RowIndex).Cells(sender.Name & "_RationID").Value), CStr(gvRestoreRation.Rows(e.RowIndex).Cells(sender.Name & "_RationName").Value))
                ' Only a check cell value equal to 1 counts as ticked. A DBNull cell, or any other
                ' value, counts as unticked and drops the row's key from the selection.
                If Not IsDBNull(gvRestoreRation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreRation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    ' The Contains guards keep each key in the collection at most once. Repeated
                    ' ticks do not add it twice, and unticking a row that was never added does
                    ' nothing.
                    If Not selRestoreRation.Contains(objSelected.Key) Then
                        selRestoreRation.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreRation.Contains(objSelected.Key) Then
                        selRestoreRation.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        If sender.Name = "gvRestoreMix" Then
            If gvRestoreMix.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                Dim objSelected As New iKeyValue(CStr(gvRestoreMix.Rows(e.RowIndex).Cells(sender.Name & "_MixID").Value), CStr(gvRestoreMix.Rows(e.RowIndex).Cells(sender.Name & "_MixName").Value))
                If Not IsDBNull(gvRestoreMix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreMix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    If Not selRestoreMix.Contains(objSelected.Key) Then
                        selRestoreMix.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreMix.Contains(objSelected.Key) Then
                        selRestoreMix.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        If sender.Name = "gvRestoreFeed" Then
            If gvRestoreFeed.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                Dim objSelected As New iKeyValue(CStr(gvRestoreFeed.Rows(e.RowIndex).Cells(sender.Name & "_FeedID").Value), CStr(gvRestoreFeed.Rows(e.RowIndex).Cells(sender.Name & "_FeedName").Value))
                If Not IsDBNull(gvRestoreFeed.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreFeed.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    If Not selRestoreFeed.Contains(objSelected.Key) Then
                        selRestoreFeed.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreFeed.Contains(objSelected.Key) Then
                        selRestoreFeed.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        If sender.Name = "gvRestoreSample" Then
            If gvRestoreSample.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                ' The sample grid reads its ID and name from columns ending in "_FeedID" and
                ' "_FeedName". Its columns must be named gvRestoreSample_FeedID and
                ' gvRestoreSample_FeedName, or the cell lookup fails and the error handler logs
                ' it.
                Dim objSelected As New iKeyValue(CStr(gvRestoreSample.Rows(e.RowIndex).Cells(sender.Name & "_FeedID").Value), CStr(gvRestoreSample.Rows(e.RowIndex).Cells(sender.Name & "_FeedName").Value))
                If Not IsDBNull(gvRestoreSample.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreSample.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    If Not selRestoreSample.Contains(objSelected.Key) Then
                        selRestoreSample.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreSample.Contains(objSelected.Key) Then
                        selRestoreSample.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        If sender.Name = "gvRestoreClient" Then
            If gvRestoreClient.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                Dim objSelected As New iKeyValue(CStr(gvRestoreClient.Rows(e.RowIndex).Cells(sender.Name & "_ClientID").Value), CStr(gvRestoreClient.Rows(e.RowIndex).Cells(sender.Name & "_ClientName").Value))
                If Not IsDBNull(gvRestoreClient.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreClient.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    If Not selRestoreClient.Contains(objSelected.Key) Then
                        selRestoreClient.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreClient.Contains(objSelected.Key) Then
                        selRestoreClient.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        If sender.Name = "gvRestoreMill" Then
            If gvRestoreMill.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim bCheck As Boolean = False
                Dim objSelected As New iKeyValue(CStr(gvRestoreMill.Rows(e.RowIndex).Cells(sender.Name & "_MillID").Value), CStr(gvRestoreMill.Rows(e.RowIndex).Cells(sender.Name & "_MillName").Value))
                If Not IsDBNull(gvRestoreMill.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvRestoreMill.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                        bCheck = True
                    End If
                End If
                If bCheck Then
                    If Not selRestoreMill.Contains(objSelected.Key) Then
                        selRestoreMill.Add(objSelected, objSelected.Key)
                    End If
                Else
                    If selRestoreMill.Contains(objSelected.Key) Then
                        selRestoreMill.Remove(objSelected.Key)
                    End If
                End If
            End If
        End If

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.RestoreGrid.CheckChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Fills the restore file box from a dialog that starts in the backups\database folder under
    ''' the local data folder and shows only .ncdb files.
    ''' </summary>
    Private Sub butRestoreFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRestoreFile.Click
        On Error GoTo ErrorHandler

        Dim oDialog As New OpenFileDialog
        oDialog.InitialDirectory = Repository.LocalRep.DataFolder & "\backups\database"
        oDialog.Filter = "Backup Files (*.ncdb)|*.ncdb"
        oDialog.ShowDialog(mdiMain)
        Dim sFile As String = oDialog.FileName.ToString
        ' The dialog's result is not checked. An empty file name stands for a cancelled dialog and
        ' leaves any earlier choice in the text box untouched.
        If sFile.Length = 0 Then
            Return
        End If
        txtRestoreFile.Text = sFile

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.butRestoreFile.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Every Next button and the Begin button share this handler. Only the begin page branches;
    ''' every other page simply steps to the next tab.
    ''' </summary>
    Private Sub butRestoreNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRestoreBegin.Click, butRestoreRationNext.Click, butRestoreMixNext.Click, butRestoreFeedNext.Click,
            butRestoreSampleNext.Click, butRestoreClientNext.Click, butRestoreMillNext.Click
        On Error GoTo ErrorHandler

        If tabRestore.SelectedTab.Name Is tpRestoreBegin.Name Then
            ' For a full restore, the six selection containers are disabled and the wizard jumps
            ' straight to the final page, skipping every grid. Choosing selective re-enables them
            ' and starts at the ration page. The containers' state therefore always reflects the
            ' last choice made on the begin page.
            If rbRestoreAll.Checked Then
                scRestoreClient.Enabled = False
                scRestoreFeed.Enabled = False
                scRestoreMill.Enabled = False
                scRestoreMix.Enabled = False
                scRestoreRation.Enabled = False
                scRestoreSample.Enabled = False
                tabRestore.SelectedTab = tpRestoreFinal
            Else
                scRestoreClient.Enabled = True
                scRestoreFeed.Enabled = True
                scRestoreMill.Enabled = True
                scRestoreMix.Enabled = True
                scRestoreRation.Enabled = True
                scRestoreSample.Enabled = True
                tabRestore.SelectedTab = tpRestoreRation
            End If
        Else
            ' This relies on the tab pages being ordered ration, then the remaining grid pages,
            ' then final. Reordering the tabs changes which page Next leads to.
            tabRestore.SelectedIndex = tabRestore.SelectedIndex + 1
        End If

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.butRestoreNext.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butRestorePrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRestoreRationPrev.Click, butRestoreMixPrev.Click, butRestoreFeedPrev.Click, butRestoreSamplePrev.Click,
            butRestoreClientPrev.Click, butRestoreMillPrev.Click, butRestoreFinalPrev.Click
        On Error GoTo ErrorHandler

        ' Back steps one tab index, not to the page the user came from. After the full-restore
        ' jump to the final page, Back lands on whichever page precedes final in tab order.
        tabRestore.SelectedIndex = tabRestore.SelectedIndex - 1

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.butRestorePrev.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butRestoreFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRestoreFinish.Click
        On Error GoTo ErrorHandler

        ' _Halt starts True and stays True on every path that leaves the form open: an empty file
        ' box, a failed restore, or a raised error. It becomes False only on success, right before
        ' Close.
        _Halt = True
        Cursor = Cursors.WaitCursor

        ' With no backup file chosen, Finish quietly does nothing and shows no message.
        If txtRestoreFile.Text.Length = 0 Then
            _Halt = True
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim bReturn As Boolean = False
        If rbRestoreAll.Checked Then
            ' The full restore overwrites the active database file with a byte-for-byte copy of
            ' the backup. The backup file must therefore already be a database in the active
            ' format.
            ' Queued changes are written first, so closing cannot write them over the restored file,
            ' and the program then opens it again, as after a conversion.
            Repository.ActiveRep.Database.SaveTables()
            File.Copy(txtRestoreFile.Text, Repository.ActiveRep.DatabaseFile, True)
            Initialize()
            bReturn = True
        Else
            ' The selective path hands the work to RestoreTables. Its Boolean result is the only
            ' signal of success checked here.
            bReturn = RestoreTables()
        End If

        ' A False result is routed through the same handler as a raised error. The user then sees
        ' the failure message and a log entry is written even when no runtime error occurred.
        If bReturn = False Then
            GoTo ErrorHandler
        Else
            ' The success message is shown before the cursor is reset and the form is closed, so
            ' the wait cursor stays until the user dismisses it.
            MsgBox(Translation.Translate("Message.Database.Restore", "The restore process completed successfully.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete", False))
            Cursor = Cursors.Default
            _Halt = False
            Me.Close()
        End If

        Return
ErrorHandler:
        _Halt = True
        Cursor = Cursors.Default
        MsgBox(Translation.Translate("Message.Database.Restore.Error", "An error occurred during the restore operation.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Failed", "Failed", False))
        Call Logging.LogError("frmDatabaseManager.Finish.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butRestoreCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRestoreCancel.Click, butRestoreRationCancel.Click, butRestoreMixCancel.Click, butRestoreFeedCancel.Click,
            butRestoreSampleCancel.Click, butRestoreClientCancel.Click, butRestoreMillCancel.Click, butRestoreFinalCancel.Click
        On Error GoTo ErrorHandler

        ' Cancel on any page clears _Halt before closing, the same as a successful finish. No
        ' restore work is undone or started here.
        _Halt = False
        Me.Close()

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.Cancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds the catalog filter list for the ration page from the backup repository and binds it
    ''' to the ration catalog dropdown. Each call replaces the previous table.
    ''' </summary>
    Private Sub LoadRestoreCatalogs()
        On Error GoTo ErrorHandler

        dtRestoreCatalog = New DataTable
        dtRestoreCatalog.Columns.Add("CatalogID", GetType(Integer))
        dtRestoreCatalog.Columns.Add("CatalogName", GetType(String))
        ' The first row is a synthetic "All" entry whose value is 0. The dropdown's selected value
        ' is then 0 for all catalogs, or a real CatalogID otherwise.
        dtRestoreCatalog.Rows.Add()
        dtRestoreCatalog.Rows(dtRestoreCatalog.Rows.Count - 1).Item("CatalogID") = 0
        dtRestoreCatalog.Rows(dtRestoreCatalog.Rows.Count - 1).Item("CatalogName") = Translation.Translate("Title.All", "All", False)
        ' Catalogs come from the backup, not the active database, sorted by name after the "All"
        ' row. For example, with Dairy (ID 1) and Beef (ID 3), the rows are 0 All, 3 Beef, 1
        ' Dairy.
        For Each dr As DataRowView In BackupRep.DataView("SELECT CatalogID,CatalogName FROM RatCatalogs ORDER BY CatalogName")
            dtRestoreCatalog.Rows.Add()
            dtRestoreCatalog.Rows(dtRestoreCatalog.Rows.Count - 1).Item("CatalogID") = dr("CatalogID")
            dtRestoreCatalog.Rows(dtRestoreCatalog.Rows.Count - 1).Item("CatalogName") = dr("CatalogName")
        Next

        ' DisplayMember and ValueMember are set after DataSource. Until they are set, the dropdown
        ' briefly binds to the whole row objects.
        ddRestoreRationCatalog.DataSource = dtRestoreCatalog
        ddRestoreRationCatalog.DisplayMember = "CatalogName"
        ddRestoreRationCatalog.ValueMember = "CatalogID"

        Return
ErrorHandler:
        Call Logging.LogError("frmDatabaseManager.LoadRestoreCatalogs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
