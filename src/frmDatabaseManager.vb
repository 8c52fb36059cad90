' Drives a window for backing up and restoring the database, split into a backup tab and a restore
' tab. Each tab's drop-down lists are filled the first time it is shown, while its grid is
' reloaded on every visit and whenever a backup filter drop-down gets a selection. The restore tab
' opens the chosen restore file as a zip-type database held in BackupRep, which closing the form
' disposes along with the grid data tables. Each handler sends any runtime error to LogError,
' tagged with its own name.
Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    Private Sub frmDatabaseManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo EH

        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)

        ' Runs the tab handler once by hand so that whichever tab shows first gets its lists and
        ' grid loaded, since SelectedIndexChanged is not raised for the initial selection.
        Tab_SelectionChanged(tabMain, New EventArgs)
        ' Only proposes a default path and writes nothing; the name carries today's date as eight
        ' digits, year then month then day, under DataFolder\backups\database.
        txtBackupFile.Text = Repository.LocalRep.DataFolder & "\backups\database\backup_" & Format(Now, "yyyyMMdd") & ".ncdb"
        Exit Sub

EH:     LogError("frmDatabaseManager.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmDatabaseManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo EH

        ' While _Halt is True, closing is cancelled and the Return skips all disposal below, so
        ' the open database and tables stay usable.
        If _Halt = True Then e.Cancel = True : Return

        ' BackupRep and each grid's data are made only when their tab is first shown, so any may be
        ' Nothing here.
        If BackupRep IsNot Nothing Then BackupRep.Dispose() : BackupRep = Nothing
        dbBackupRation?.Dispose() : dbBackupRation = Nothing
        dbBackupMix?.Dispose() : dbBackupMix = Nothing
        dbBackupFeed?.Dispose() : dbBackupFeed = Nothing
        dbBackupSample?.Dispose() : dbBackupSample = Nothing
        dtBackupClient?.Dispose() : dtBackupClient = Nothing
        dtBackupMill?.Dispose() : dtBackupMill = Nothing
        dbRestoreRation?.Dispose() : dbRestoreRation = Nothing
        dbRestoreMix?.Dispose() : dbRestoreMix = Nothing
        dbRestoreFeed?.Dispose() : dbRestoreFeed = Nothing
        dbRestoreSample?.Dispose() : dbRestoreSample = Nothing
        dtRestoreCatalog?.Dispose() : dtRestoreCatalog = Nothing
        dtRestoreClient?.Dispose() : dtRestoreClient = Nothing
        dtRestoreMill?.Dispose() : dtRestoreMill = Nothing
        Me.Dispose()

        Exit Sub
EH:     LogError("frmDatabaseManager.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Also wired to the backup and restore sub-tabs, but it tests only tabMain, so a sub-tab
    ''' change reruns the branch for the current main tab and reloads its grid.
    ''' </summary>
    Private Sub Tab_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged, tabBackup.SelectedIndexChanged, tabRestore.SelectedIndexChanged
        On Error GoTo EH

        If tabMain.SelectedTab.Name = tpBackup.Name Then
            If isBackupLoaded = False Then
                LoadBackupCatalogs()
                LoadBackupSources()
                LoadBackupTypes()
                LoadBackupClients()
                LoadBackupMills()
            End If
            ' Set after the load calls so the lists are filled once per form; LoadBackupGrid below
            ' still runs on every visit.
            isBackupLoaded = True

            LoadBackupGrid()
        ElseIf tabMain.SelectedTab.Name = tpRestore.Name Then
            ' With no path or a path to a missing file, the flag is cleared and nothing loads, so
            ' the lists are refilled once a valid file is chosen and the tab is shown again.
            If txtRestoreFile.Text.Length = 0 Then
                isRestoreLoaded = False : Return
            ElseIf System.IO.File.Exists(txtRestoreFile.Text) = False Then
                isRestoreLoaded = False : Return
            End If

            ' Built only while BackupRep is Nothing, so later visits reuse this object rather than
            ' reopening the file.
            If BackupRep Is Nothing Then BackupRep = New Database(eDatabaseType.CustomZip, "", txtRestoreFile.Text, "", BkgSaverType.OnDispose)

            If isRestoreLoaded = False Then
                LoadRestoreCatalogs()
                LoadRestoreSources()
                LoadRestoreTypes()
                LoadRestoreClients()
                LoadRestoreMills()
            End If
            isRestoreLoaded = True

            LoadRestoreGrid()
        End If
        Exit Sub

EH:     LogError("frmDatabaseManager.Tab.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub BackupOption_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddBackupRationCatalog.SelectedIndexChanged, ddBackupRationType.SelectedIndexChanged, ddBackupRationClient.SelectedIndexChanged, ddBackupRationMill.SelectedIndexChanged,
            ddBackupMixSource.SelectedIndexChanged, ddBackupMixType.SelectedIndexChanged, ddBackupMixClient.SelectedIndexChanged, ddBackupMixMill.SelectedIndexChanged,
            ddBackupFeedSource.SelectedIndexChanged, ddBackupFeedType.SelectedIndexChanged, ddBackupFeedClient.SelectedIndexChanged, ddBackupFeedMill.SelectedIndexChanged,
            ddBackupSampleLab.SelectedIndexChanged, ddBackupSampleType.SelectedIndexChanged, ddBackupSampleClient.SelectedIndexChanged, ddBackupSampleMill.SelectedIndexChanged
        On Error GoTo EH

        ' SelectedIndex drops to -1 when a list is cleared or has nothing picked; skipping that
        ' case keeps the grid from being reloaded without a filter value.
        If CType(sender, ComboBox).SelectedIndex >= 0 Then LoadBackupGrid()
        Exit Sub

EH:     LogError("frmDatabaseManager.BackupOption.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub BackupOption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBackupRationAll.CheckedChanged, rbBackupRationSelect.CheckedChanged, rbBackupMixAll.CheckedChanged, rbBackupMixSelect.CheckedChanged,
            rbBackupFeedAll.CheckedChanged, rbBackupFeedSelect.CheckedChanged, rbBackupSampleAll.CheckedChanged, rbBackupSampleSelect.CheckedChanged,
            rbBackupClientAll.CheckedChanged, rbBackupClientSelect.CheckedChanged, rbBackupMillAll.CheckedChanged, rbBackupMillSelect.CheckedChanged
        On Error GoTo EH

        ' Each All/Select pair drives one grid: All greys it out and disables it, while Select
        ' enables it so rows can be picked. The outcome depends only on which button raised the
        ' event, not on its new Checked value, and sender.Name is resolved late-bound because
        ' sender is typed as Object.
        If sender.Name = "rbBackupRationAll" Then gvBackupRation.Enabled = False : gvBackupRation.ForeColor = Color.Gray
        If sender.Name = "rbBackupRationSelect" Then gvBackupRation.Enabled = True : gvBackupRation.ForeColor = Color.Black
        If sender.Name = "rbBackupMixAll" Then gvBackupMix.Enabled = False : gvBackupMix.ForeColor = Color.Gray
        If sender.Name = "rbBackupMixSelect" Then gvBackupMix.Enabled = True : gvBackupMix.ForeColor = Color.Black
        If sender.Name = "rbBackupFeedAll" Then gvBackupFeed.Enabled = False : gvBackupFeed.ForeColor = Color.Gray
        If sender.Name = "rbBackupFeedSelect" Then gvBackupFeed.Enabled = True : gvBackupFeed.ForeColor = Color.Black
        If sender.Name = "rbBackupSampleAll" Then gvBackupSample.Enabled = False : gvBackupSample.ForeColor = Color.Gray
        If sender.Name = "rbBackupSampleSelect" Then gvBackupSample.Enabled = True : gvBackupSample.ForeColor = Color.Black
        If sender.Name = "rbBackupClientAll" Then gvBackupClient.Enabled = False : gvBackupClient.ForeColor = Color.Gray
        If sender.Name = "rbBackupClientSelect" Then gvBackupClient.Enabled = True : gvBackupClient.ForeColor = Color.Black
        If sender.Name = "rbBackupMillAll" Then gvBackupMill.Enabled = False : gvBackupMill.ForeColor = Color.Gray
        If sender.Name = "rbBackupMillSelect" Then gvBackupMill.Enabled = True : gvBackupMill.ForeColor = Color.Black
        Exit Sub

EH:     LogError("frmDatabaseManager.BackupOption.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
