' Runs the backup wizard of the database manager form, moving the user through a begin page, six
' selection pages and a final page. The user can back up the whole database file or back up only
' chosen items. Checkbox changes in the six grids keep six selection collections up to date. The
' shared Next and Prev handlers move between tab pages by index, and Finish writes the file,
' either by copying the database or by calling BackupTables and, if the user agrees, KillTables.
' LoadBackupSources fills the source and lab dropdowns, and for mixes and feeds it keeps parallel
' lists of untranslated source names. _Halt is set to True while Finish runs and is set to False
' just before the form closes, after a successful backup or a cancel.
Imports System.ComponentModel
Imports System.IO
Imports NittanyLibrary
Imports Ionic.Zip

Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One handler serves all six grids and picks the branch by sender.Name. Column and cell names
    ''' are built as the grid name plus a suffix, so a renamed grid or column silently stops
    ''' matching. Each collection holds iKeyValue items stored under their Key, and the Contains
    ''' checks keep a key from being added twice or removed when it is absent.
    ''' </summary>
    Private Sub BackupGrid_CheckChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvBackupRation.CellValueChanged, gvBackupMix.CellValueChanged, gvBackupFeed.CellValueChanged, gvBackupSample.CellValueChanged,
            gvBackupClient.CellValueChanged, gvBackupMill.CellValueChanged
        ' Any runtime error jumps to the handler, which logs it and ends the sub, so that grid
        ' change is not recorded in its collection.
        On Error GoTo ErrorHandler

        ' Ration grid
        If sender.Name = "gvBackupRation" Then
            ' Only edits in the grid's _Check column change the selection; edits in any other
            ' column are ignored.
            If gvBackupRation.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                ' A DBNull checkbox cell stays unselected, so an untouched row counts as
                ' unchecked.
                Dim selRation As Boolean = False
                Dim key As iKeyValue = New iKeyValue(gvBackupRation.Rows(e.RowIndex).Cells(sender.Name & "_RationID").Value, gvBackupRation.Rows(e.RowIndex).Cells(sender.Name & "_RationName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupRation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    ' Only a value equal to 1 counts as checked; any other value, including 0,
                    ' leads to removal below.
                    If gvBackupRation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selRation = True
                End If
                If selRation Then
                    ' Checking adds the row once, and unchecking removes it only if it is present,
                    ' so repeated events for the same row leave one entry at most.
                    If Not selBackupRation.Contains(key.Key) Then selBackupRation.Add(key, key.Key)
                Else
                    If selBackupRation.Contains(key.Key) Then
                        selBackupRation.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Mix grid
        If sender.Name = "gvBackupMix" Then
            If gvBackupMix.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim selMix As Boolean = False
                Dim key As iKeyValue = New iKeyValue(gvBackupMix.Rows(e.RowIndex).Cells(sender.Name & "_MixID").Value, gvBackupMix.Rows(e.RowIndex).Cells(sender.Name & "_MixName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupMix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvBackupMix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selMix = True
                End If
                If selMix Then
                    If Not selBackupMix.Contains(key.Key) Then selBackupMix.Add(key, key.Key)
                Else
                    If selBackupMix.Contains(key.Key) Then
                        selBackupMix.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Feed grid
        If sender.Name = "gvBackupFeed" Then
            If gvBackupFeed.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim selFeed As Boolean = False
                Dim key As iKeyValue = New iKeyValue(gvBackupFeed.Rows(e.RowIndex).Cells(sender.Name & "_FeedID").Value, gvBackupFeed.Rows(e.RowIndex).Cells(sender.Name & "_FeedName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupFeed.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvBackupFeed.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selFeed = True
                End If
                If selFeed Then
                    If Not selBackupFeed.Contains(key.Key) Then selBackupFeed.Add(key, key.Key)
                Else
                    If selBackupFeed.Contains(key.Key) Then
                        selBackupFeed.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Sample grid
        If sender.Name = "gvBackupSample" Then
            If gvBackupSample.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim selSample As Boolean = False
                ' The sample grid builds its key and name from its _FeedID and _FeedName columns,
                ' not from sample-named columns.
                Dim key As iKeyValue = New iKeyValue(gvBackupSample.Rows(e.RowIndex).Cells(sender.Name & "_FeedID").Value, gvBackupSample.Rows(e.RowIndex).Cells(sender.Name & "_FeedName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupSample.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvBackupSample.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selSample = True
                End If
                If selSample Then
                    If Not selBackupSample.Contains(key.Key) Then selBackupSample.Add(key, key.Key)
                Else
                    If selBackupSample.Contains(key.Key) Then
                        selBackupSample.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Client grid
        If sender.Name = "gvBackupClient" Then
            If gvBackupClient.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim selClient As Boolean = False
                Dim key As iKeyValue = New iKeyValue(gvBackupClient.Rows(e.RowIndex).Cells(sender.Name & "_ClientID").Value, gvBackupClient.Rows(e.RowIndex).Cells(sender.Name & "_ClientName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupClient.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvBackupClient.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selClient = True
                End If
                If selClient Then
                    If Not selBackupClient.Contains(key.Key) Then selBackupClient.Add(key, key.Key)
                Else
                    If selBackupClient.Contains(key.Key) Then
                        selBackupClient.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Mill grid
        If sender.Name = "gvBackupMill" Then
            If gvBackupMill.Columns(e.ColumnIndex).Name = sender.Name & "_Check" Then
                Dim selMill As Boolean = False
                Dim key As iKeyValue = New iKeyValue(gvBackupMill.Rows(e.RowIndex).Cells(sender.Name & "_MillID").Value, gvBackupMill.Rows(e.RowIndex).Cells(sender.Name & "_MillName").Value)
                'Check if this grid item is checked or not.
                If Not IsDBNull(gvBackupMill.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If gvBackupMill.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then selMill = True
                End If
                If selMill Then
                    If Not selBackupMill.Contains(key.Key) Then selBackupMill.Add(key, key.Key)
                Else
                    If selBackupMill.Contains(key.Key) Then
                        selBackupMill.Remove(key.Key)
                    End If
                End If
            End If
        End If

        ' Keeps normal completion from falling into the error handler.
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.BackupGrid.CheckChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Lets the user pick the target .ncdb path, starting in the backups\database folder under the
    ''' local data folder.
    ''' </summary>
    Private Sub butBackupFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butBackupFile.Click
        On Error GoTo ErrorHandler
        With New SaveFileDialog
            .InitialDirectory = Repository.LocalRep.DataFolder & "\backups\database"
            .Filter = "Backup Files (*.ncdb)|*.ncdb"
            .ShowDialog(mdiMain)

            Dim fileName As String = .FileName.ToString
            ' The dialog result is not checked; an empty FileName, as after cancelling, keeps the
            ' previous text box value.
            If fileName.Length = 0 Then Exit Sub
            txtBackupFile.Text = fileName
        End With
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.butBackupFile.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Handles both the Begin button and every page's Next button. From the begin page, choosing a
    ''' full backup disables the six selection containers and jumps straight to the final page;
    ''' otherwise it enables them and opens the ration page.
    ''' </summary>
    Private Sub butBackupNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butBackupBegin.Click, butBackupRationNext.Click, butBackupMixNext.Click, butBackupFeedNext.Click,
            butBackupSampleNext.Click, butBackupClientNext.Click, butBackupMillNext.Click
        On Error GoTo ErrorHandler
        If tabBackup.SelectedTab.Name Is tpBackupBegin.Name Then ' Beginning page
            If rbBackupAll.Checked Then
                ' Disabled so that selections on the skipped pages cannot be edited for a
                ' whole-file backup, which ignores them.
                scBackupClient.Enabled = False
                scBackupFeed.Enabled = False
                scBackupMill.Enabled = False
                scBackupMix.Enabled = False
                scBackupRation.Enabled = False
                scBackupSample.Enabled = False
                tabBackup.SelectedTab = tpBackupFinal
            Else
                scBackupClient.Enabled = True
                scBackupFeed.Enabled = True
                scBackupMill.Enabled = True
                scBackupMix.Enabled = True
                scBackupRation.Enabled = True
                scBackupSample.Enabled = True
                tabBackup.SelectedTab = tpBackupRation
            End If
        Else
            ' Any other page moves forward one tab index, so the tab order must match the wizard's
            ' step order.
            tabBackup.SelectedIndex += 1
        End If
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.butBackupNext.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butBackupPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butBackupRationPrev.Click, butBackupMixPrev.Click, butBackupFeedPrev.Click, butBackupSamplePrev.Click,
            butBackupClientPrev.Click, butBackupMillPrev.Click, butBackupFinalPrev.Click
        On Error GoTo ErrorHandler
        ' Steps back exactly one tab index, whichever way the current page was reached.
        tabBackup.SelectedIndex -= 1
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.butBackupPrev.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Finish only acts when a path is given and no file exists there. The session's changes are
    ''' saved first, then the file is either copied whole or built by BackupTables.
    ''' </summary>
    Private Sub butBackupFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butBackupFinish.Click
        On Error GoTo ErrorHandler
        _Halt = True
        Me.Cursor = Cursors.WaitCursor
        ' An empty path does nothing here; control reaches the end of the sub with no message and
        ' the form stays open.
        If txtBackupFile.Text.Length = 0 Then
        Else
            ' An existing file is never overwritten; the user is warned and the wizard stays open
            ' to choose another path.
            If File.Exists(txtBackupFile.Text) Then
                MsgBox(Translate("Error.FileExists", "This file already exists."), MsgBoxStyle.Exclamation, Translate("Title.Invalid", "Invalid"))
            Else
                ' The active store keeps this session's changes until it closes, and both kinds of
                ' backup read the file, so the changes are written first.
                Repository.ActiveRep.Database.SaveTables()
                If rbBackupAll.Checked Then
                    ' The full backup is a plain copy of the active database file, which is why
                    ' SaveTables must run before it.
                    File.Copy(Repository.ActiveRep.DatabaseFile, txtBackupFile.Text)
                Else
                    ' A False result from BackupTables goes to the same error message and log as a
                    ' thrown error.
                    If Not BackupTables() Then GoTo ErrorHandler
                    ' Removing archived data is offered only after the selective backup has
                    ' succeeded, and it runs only if the user answers Yes.
                    If MsgBox(Translate("Message.ZipKillArchive", "Would you like to remove archived data from your active database?"), MsgBoxStyle.YesNo, Translate("Title.ZipDBArchive", "Archive Data")) = MsgBoxResult.Yes Then
                        If Not KillTables() Then GoTo ErrorHandler
                    End If
                End If
                ' On success, the cursor is reset and _Halt is cleared before the form closes.
                MsgBox(Translate("Message.Database.Backup", "The backup process completed successfully."), MsgBoxStyle.OkOnly, Translate("Title.Complete", "Complete"))
                Me.Cursor = Cursors.Default
                _Halt = False
                Me.Close()
                Exit Sub
            End If
        End If
        ' Reached only for an empty path or an existing file; _Halt stays True and the form
        ' remains open.
        _Halt = True
        Me.Cursor = Cursors.Default
        Exit Sub
' Both thrown errors and a False result from BackupTables or KillTables end here: the cursor is
' restored, the user is told the backup failed, and the error is logged.
ErrorHandler:
        _Halt = True
        Me.Cursor = Cursors.Default
        MsgBox(Translate("Message.Database.Backup.Error", "An error occurred during the backup operation."), MsgBoxStyle.OkOnly, Translate("Title.Failed", "Failed"))
        Logging.LogError("frmDatabaseManager.Finish.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Every page's Cancel button closes the wizard at once, without a prompt, after setting _Halt
    ''' to False; nothing is saved or written.
    ''' </summary>
    Private Sub butBackupCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butBackupCancel.Click, butBackupRationCancel.Click, butBackupMixCancel.Click, butBackupFeedCancel.Click,
            butBackupSampleCancel.Click, butBackupClientCancel.Click, butBackupMillCancel.Click, butBackupFinalCancel.Click
        On Error GoTo ErrorHandler
        _Halt = False
        Me.Close()
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.Cancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Binds the catalog dropdown to the catalog table, showing CatalogName and using CatalogID as
    ''' the selected value.
    ''' </summary>
    Private Sub LoadBackupCatalogs()
        On Error GoTo ErrorHandler
        ' Load catalogs
        ddBackupRationCatalog.DataSource = CatalogObj.Catalogs.DataTable(True, True)
        ddBackupRationCatalog.DisplayMember = "CatalogName"
        ddBackupRationCatalog.ValueMember = "CatalogID"
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupCatalogs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Each source list and its dropdown are built in step, with "All" at index 0 in both, so a
    ''' dropdown's SelectedIndex finds the untranslated SourceName in its list. For example, if the
    ''' first permitted mix source is at index 1 of ddBackupMixSource, its name is
    ''' lstBackupMixSource(1).
    ''' </summary>
    Private Sub LoadBackupSources()
        On Error GoTo ErrorHandler
        ' Load mix sources
        lstBackupMixSource.Clear()
        lstBackupMixSource.Add("All")
        ddBackupMixSource.Items.Clear()
        ddBackupMixSource.Items.Add(Translate("Title.All", "All"))
        lstBackupFeedSource.Clear()
        lstBackupFeedSource.Add("All")
        ddBackupFeedSource.Items.Clear()
        ddBackupFeedSource.Items.Add(Translate("Title.All", "All"))
        ' Mixes and feeds use separate permission keys, so a source enabled under MixMixes but not
        ' under SetFeeds appears only in the mix lists.
        For Each source As iFeedSource In Feed.FeedSources
            ' A source without a permission entry is skipped; checking for Nothing first avoids
            ' reading IsEnabled from a missing entry.
            If Not Authorization.Permissions("MixMixes." & source.SourceName) Is Nothing Then
                If Authorization.Permissions("MixMixes." & source.SourceName).IsEnabled Then
                    lstBackupMixSource.Add(source.SourceName)
                    ddBackupMixSource.Items.Add(source.SourceTrans)
                End If
            End If
            If Not Authorization.Permissions("SetFeeds." & source.SourceName) Is Nothing Then
                If Authorization.Permissions("SetFeeds." & source.SourceName).IsEnabled Then
                    lstBackupFeedSource.Add(source.SourceName)
                    ddBackupFeedSource.Items.Add(source.SourceTrans)
                End If
            End If
        Next
        ' Both dropdowns start on "All", since index 0 always exists.
        ddBackupMixSource.SelectedIndex = 0
        ddBackupFeedSource.SelectedIndex = 0
        ' Load sample labs
        ddBackupSampleLab.Items.Clear()
        ddBackupSampleLab.Items.Add(Translate("Title.All", "All"))
        ' Lab names come from the distinct LabName values stored in SetSamples, sorted by name.
        For Each row As DataRowView In Repository.ActiveRep.Database.DataView("SELECT DISTINCT LabName FROM SetSamples ORDER BY LabName")
            ' Each lab name is shown through a "Title." translation key, with the raw name as the
            ' fallback; no list of untranslated lab names is kept.
            If Not ddBackupSampleLab.Items.Contains(row("LabName")) Then ddBackupSampleLab.Items.Add(Translate("Title." & row("LabName"), row("LabName")))
        Next
        ' The lab filter starts on "All".
        ddBackupSampleLab.SelectedIndex = 0
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupSources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
