' Backs up, deletes and filters groups of records (rations, mixes, feeds, samples, clients and
' mills) for the database management form. BackupTables and KillTables walk the six groups in the
' same order and build each group's filter the same way: with the group's Select button and a
' non-empty selection list they use a WHERE ... IN clause of the selected keys; with its All
' button they use no filter; otherwise they skip the group. BackupTables writes each filtered
' table and the matching RatFeeds_ and MixFeeds_ archive entries into the local data folder,
' compresses them into the file named in txtBackupFile, then deletes the temporary copies.
' KillTables runs DELETE statements with those same filters and removes the matching entries from
' the active database archive. The restore handlers reload the restore grid when a filter
' drop-down gets a selection, and enable or gray out each group's grid as its All or Select button
' changes.
Imports Ionic.Zip

Partial Friend Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

#Region "Data Tables Objects"
#End Region

#Region "Backup"

    ''' <summary>
    ''' Returns True only after CompressFiles succeeds and the temporary files are deleted. Any
    ''' other path, including a compression that reports failure, ends in the PROC_ERR block, which
    ''' logs and returns False.
    ''' </summary>
    Private Function BackupTables() As Boolean
        On Error GoTo PROC_ERR
        Dim strDatabaseFile As String = ActiveRep.DatabaseFile
        ' Every exported table file and copied archive entry lands in this folder, and its full
        ' path goes into sFileList so the files can be zipped together and removed afterwards.
        Dim strDataFolder As String = LocalRep.DataFolder & "\database\data\"

#Region "Variables"
        Dim tData As DataView
        ' A path is added only when its export returns True, so a table that fails to export is
        ' left out of the backup and the other groups still run.
        Dim sFileList As List(Of String) = New List(Of String)
        Dim strList As String = ""
        Dim strWhere As String = ""
#End Region

#Region "Build Ration Database"
        ' tData is reassigned for each query and disposed right after its export.
        tData = New DataView
        strWhere = ""

        ' When Select is checked but nothing is selected, strWhere stays empty and All is not
        ' checked, so the whole ration section is skipped. An empty filter means every row only
        ' when All is checked.
        If Me.rbBackupRationSelect.Checked Then
            If Me.selBackupRation.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupRation
                    ' Keys are joined with a comma placed before every key but the first: keys 3,
                    ' 7 and 12 give "3,7,12" and then " WHERE RationID IN (3,7,12)".
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE RationID IN (" & strList & ")"
            End If
        End If

        ' Either All with no filter, which exports every ration, or Select with a built filter,
        ' which exports only the chosen rations.
        If Me.rbBackupRationAll.Checked Or strWhere.Length > 0 Then
            Dim tCatalog As List(Of String) = New List(Of String)
            Dim strCatalogData As String = ""
            Dim strCatalogQuery As String = ""

            ' Collects the catalog IDs used by the exported rations, so the backup includes those
            ' catalog rows. The Contains check keeps each ID once.
            For Each tR As Data.DataRowView In ActiveRep.Database.DataView("SELECT DISTINCT CatalogID FROM RatRations" & strWhere)
                If Not tCatalog.Contains(tR("CatalogID")) Then tCatalog.Add(tR("CatalogID"))
            Next

            For Each strItem As String In tCatalog
                strCatalogData &= IIf(strCatalogData.Length > 0, ",", "") & strItem
            Next
            ' The catalog IDs are joined the same way as the ration keys, so catalogs 1 and 4 give
            ' " WHERE CatalogID IN (1,4)". With no rations there is no list, and every catalog is taken.
            If strCatalogData.Length > 0 Then strCatalogQuery = " WHERE CatalogID IN (" & strCatalogData & ")"

            tData = ActiveRep.Database.DataView("SELECT * FROM RatCatalogs" & strCatalogQuery)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "RatCatalogs") Then
                sFileList.Add(strDataFolder & "RatCatalogs")
            End If
            tData.Dispose()

            ' RatRations and RatTotals share the RationID filter, so totals are exported for
            ' exactly the rations exported.
            tData = ActiveRep.Database.DataView("SELECT * FROM RatRations" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "RatRations") Then
                sFileList.Add(strDataFolder & "RatRations")
            End If
            tData.Dispose()

            tData = ActiveRep.Database.DataView("SELECT * FROM RatTotals" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "RatTotals") Then
                sFileList.Add(strDataFolder & "RatTotals")
            End If
            tData.Dispose()

            ' The active database file is read as a zip archive, opened with the password and
            ' encryption settings held in DB_CustomZip, so its feed entries can be copied out.
            Using z As ZipFile = New ZipFile(strDatabaseFile)
                z.Password = DB_CustomZip._ZipPwd
                z.Encryption = DB_CustomZip._ZipEnc
                For Each ze As ZipEntry In z.Entries
                    ' And binds tighter than Or here. An entry is copied when All is checked and
                    ' its name starts with RatFeeds_, or when its name with that prefix removed is
                    ' found in the ration selection. Each copy overwrites any older file in the
                    ' data folder.
                    If Me.rbBackupRationAll.Checked And ze.FileName.StartsWith("RatFeeds_") Or selBackupRation.Contains(ze.FileName.Replace("RatFeeds_", "")) Then
                        ze.Extract(strDataFolder, ExtractExistingFileAction.OverwriteSilently)
                        sFileList.Add(strDataFolder & ze.FileName)
                    End If
                Next
            End Using
        End If
#End Region

#Region "Build Mix Database"
        ' strWhere is cleared at the start of each section so one group's filter never carries
        ' into the next. strList is rebuilt only inside the Select branch.
        strWhere = ""

        If Me.rbBackupMixSelect.Checked Then
            If Me.selBackupMix.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupMix
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE MixID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupMixAll.Checked Or strWhere.Length > 0 Then
            ' Mixes follow the ration pattern without a catalog step: MixMixes and MixTotals use
            ' the same MixID filter.
            tData = ActiveRep.Database.DataView("SELECT * FROM MixMixes" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "MixMixes") Then
                sFileList.Add(strDataFolder & "MixMixes")
            End If
            tData.Dispose()

            tData = ActiveRep.Database.DataView("SELECT * FROM MixTotals" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "MixTotals") Then
                sFileList.Add(strDataFolder & "MixTotals")
            End If
            tData.Dispose()

            Using z As ZipFile = New ZipFile(strDatabaseFile)
                z.Password = DB_CustomZip._ZipPwd
                z.Encryption = DB_CustomZip._ZipEnc
                For Each ze As ZipEntry In z.Entries
                    ' Same matching rule as for rations, applied to MixFeeds_ entries and the mix
                    ' selection.
                    If Me.rbBackupMixAll.Checked And ze.FileName.StartsWith("MixFeeds_") Or Me.selBackupMix.Contains(ze.FileName.Replace("MixFeeds_", "")) Then
                        ze.Extract(strDataFolder, ExtractExistingFileAction.OverwriteSilently)
                        sFileList.Add(strDataFolder & ze.FileName)
                    End If
                Next
            End Using
        End If
#End Region

#Region "Build Feed Database"
        strWhere = ""

        If Me.rbBackupFeedSelect.Checked Then
            If Me.selBackupFeed.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupFeed
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE FeedID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupFeedAll.Checked Or strWhere.Length > 0 Then
            ' Feeds are a single table, so only one file is added for this group.
            tData = ActiveRep.Database.DataView("SELECT * FROM SetFeeds" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "SetFeeds") Then
                sFileList.Add(strDataFolder & "SetFeeds")
            End If
            tData.Dispose()
        End If
#End Region

#Region "Build Sample Database"
        strWhere = ""

        If Me.rbBackupSampleSelect.Checked Then
            If Me.selBackupSample.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupSample
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                ' SetSamples is filtered on its FeedID column, using the keys from the sample
                ' selection.
                strWhere = " WHERE FeedID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupSampleAll.Checked Or strWhere.Length > 0 Then
            tData = ActiveRep.Database.DataView("SELECT * FROM SetSamples" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "SetSamples") Then
                sFileList.Add(strDataFolder & "SetSamples")
            End If
            tData.Dispose()
        End If
#End Region

#Region "Build Client Database"
        strWhere = ""

        If Me.rbBackupClientSelect.Checked Then
            If Me.selBackupClient.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupClient
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                ' Client rows are filtered on ClientID with the keys from the client selection.
                strWhere = " WHERE ClientID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupClientAll.Checked Or strWhere.Length > 0 Then
            tData = ActiveRep.Database.DataView("SELECT * FROM SetClients" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "SetClients") Then
                sFileList.Add(strDataFolder & "SetClients")
            End If
            tData.Dispose()
        End If
#End Region

#Region "Build Mill Database"
        strWhere = ""

        If Me.rbBackupMillSelect.Checked Then
            If Me.selBackupMill.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupMill
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                ' Mill rows are filtered on MillID with the keys from the mill selection.
                strWhere = " WHERE MillID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupMillAll.Checked Or strWhere.Length > 0 Then
            tData = ActiveRep.Database.DataView("SELECT * FROM SetMills" & strWhere)
            If ActiveRep.Database.ExtactToFile(tData, strDataFolder & "SetMills") Then
                sFileList.Add(strDataFolder & "SetMills")
            End If
            tData.Dispose()
        End If
#End Region

        ' Every collected path is passed to CompressFiles in one call. The temporary files are
        ' deleted only when compression succeeds, so after a failure they stay in the data folder.
        If ActiveRep.Database.CompressFiles(Me.txtBackupFile.Text, sFileList, False, True) Then
            ActiveRep.Database.DeleteFiles(sFileList)
            Return True
        End If

PROC_ERR:
        ' Writes the method label, error number and description to the log. The final True
        ' argument is passed to LogError unchanged.
        Logging.LogError("frmDatabaseManager.BackupTables Line " & Err.Erl, CType(Err.Number, String), Err.Description, True)
        Return False
    End Function

#End Region

#Region "Restore"

    ''' <summary>
    ''' Deletes the same groups that BackupTables exports, building identical filters from the same
    ''' backup buttons and selection lists, but leaves RatCatalogs untouched. Returns True when
    ''' every statement runs without error. On an error it logs and returns False, and any deletions
    ''' already made stay in place.
    ''' </summary>
    Private Function KillTables() As Boolean
        On Error GoTo PROC_ERR
        Dim strList As String = ""
        Dim strWhere As String = ""
        Dim strDatabaseFile As String = ActiveRep.DatabaseFile

#Region "Build Ration Database"
        strWhere = ""

        If Me.rbBackupRationSelect.Checked Then
            If Me.selBackupRation.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupRation
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE RationID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupRationAll.Checked Or strWhere.Length > 0 Then
            ' Rations and their totals are deleted with the same RationID filter, matching the
            ' rows the backup exports.
            ActiveRep.Database.Execute("DELETE FROM RatRations" & strWhere)
            ActiveRep.Database.Execute("DELETE FROM RatTotals" & strWhere)

            Using z As ZipFile = New ZipFile(strDatabaseFile)
                z.Password = DB_CustomZip._ZipPwd
                z.Encryption = DB_CustomZip._ZipEnc

                ' A copy of the entries is walked, since RemoveEntry changes the archive's own list.
                For Each ze As ZipEntry In z.Entries.ToList
                    ' Entries are chosen by the same rule as in BackupTables, so the ones removed
                    ' here are the ones a backup with the same settings would copy.
                    If Me.rbBackupRationAll.Checked And ze.FileName.StartsWith("RatFeeds_") Or selBackupRation.Contains(ze.FileName.Replace("RatFeeds_", "")) Then
                        z.RemoveEntry(ze.FileName)
                    End If
                Next
                ' Save writes the archive back without the removed entries. Without it, the
                ' removals made in memory are lost when the ZipFile is disposed.
                z.Save()
            End Using
        End If
#End Region

#Region "Build Mix Database"
        strWhere = ""

        If Me.rbBackupMixSelect.Checked Then
            If Me.selBackupMix.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupMix
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE MixID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupMixAll.Checked Or strWhere.Length > 0 Then
            ' MixMixes and MixTotals are cleared with the same MixID filter. The mix feed entries
            ' are then removed from the archive as for rations.
            ActiveRep.Database.Execute("DELETE FROM MixMixes" & strWhere)
            ActiveRep.Database.Execute("DELETE FROM MixTotals" & strWhere)

            Using z As ZipFile = New ZipFile(strDatabaseFile)
                z.Password = DB_CustomZip._ZipPwd
                z.Encryption = DB_CustomZip._ZipEnc
                For Each ze As ZipEntry In z.Entries.ToList
                    If Me.rbBackupMixAll.Checked And ze.FileName.StartsWith("MixFeeds_") Or selBackupMix.Contains(ze.FileName.Replace("MixFeeds_", "")) Then
                        z.RemoveEntry(ze.FileName)
                    End If
                Next
                z.Save()
            End Using
        End If
#End Region

#Region "Build Feed Database"
        strWhere = ""

        If Me.rbBackupFeedSelect.Checked Then
            If Me.selBackupFeed.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupFeed
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE FeedID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupFeedAll.Checked Or strWhere.Length > 0 Then
            ' With All checked there is no filter, so this empties SetFeeds.
            ActiveRep.Database.Execute("DELETE FROM SetFeeds" & strWhere)
        End If
#End Region

#Region "Build Sample Database"
        strWhere = ""

        If Me.rbBackupSampleSelect.Checked Then
            If Me.selBackupSample.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupSample
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE FeedID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupSampleAll.Checked Or strWhere.Length > 0 Then
            ' Uses the FeedID filter built from the sample selection, matching the sample export.
            ActiveRep.Database.Execute("DELETE FROM SetSamples" & strWhere)
        End If
#End Region

#Region "Build Client Database"
        strWhere = ""

        If Me.rbBackupClientSelect.Checked Then
            If Me.selBackupClient.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupClient
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE ClientID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupClientAll.Checked Or strWhere.Length > 0 Then
            ActiveRep.Database.Execute("DELETE FROM SetClients" & strWhere)
        End If
#End Region

#Region "Build Mill Database"
        strWhere = ""

        If Me.rbBackupMillSelect.Checked Then
            If Me.selBackupMill.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In Me.selBackupMill
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strWhere = " WHERE MillID IN (" & strList & ")"
            End If
        End If

        If Me.rbBackupMillAll.Checked Or strWhere.Length > 0 Then
            ' With All checked this empties SetMills. With Select and an empty list the statement
            ' is not run.
            ActiveRep.Database.Execute("DELETE FROM SetMills" & strWhere)
        End If
#End Region

        ' Reached only if no statement or archive step raised an error.
        Return True

PROC_ERR:
        Logging.LogError("frmDatabaseManager.KillTables Line " & Err.Erl, CType(Err.Number, String), Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Shared by all sixteen restore filter drop-downs. The grid is reloaded only when the sender
    ''' has an item selected, which skips the -1 index a combo box reports when nothing is selected.
    ''' Every sender is cast to ComboBox, which holds because only combo box events are handled
    ''' here.
    ''' </summary>
    Private Sub RestoreOption_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddRestoreRationCatalog.SelectedIndexChanged, ddRestoreRationType.SelectedIndexChanged, ddRestoreRationClient.SelectedIndexChanged, ddRestoreRationMill.SelectedIndexChanged,
            ddRestoreMixSource.SelectedIndexChanged, ddRestoreMixType.SelectedIndexChanged, ddRestoreMixClient.SelectedIndexChanged, ddRestoreMixMill.SelectedIndexChanged,
            ddRestoreFeedSource.SelectedIndexChanged, ddRestoreFeedType.SelectedIndexChanged, ddRestoreFeedClient.SelectedIndexChanged, ddRestoreFeedMill.SelectedIndexChanged,
            ddRestoreSampleLab.SelectedIndexChanged, ddRestoreSampleType.SelectedIndexChanged, ddRestoreSampleClient.SelectedIndexChanged, ddRestoreSampleMill.SelectedIndexChanged
        On Error GoTo PROC_ERR
        If CType(sender, ComboBox).SelectedIndex >= 0 Then
            LoadRestoreGrid()
        End If
        Exit Sub

PROC_ERR:
        Logging.LogError("frmDatabaseManager.RestoreOption.SelectionChanged Line " & Err.Erl, CType(Err.Number, String), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Shared by the twelve restore All/Select radio buttons. sender is typed Object, so Name is
    ''' resolved at run time, and the handler matches on that name. A renamed button would stop
    ''' toggling its grid without any error.
    ''' </summary>
    Private Sub RestoreOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRestoreRationAll.CheckedChanged, rbRestoreRationSelect.CheckedChanged, rbRestoreMixAll.CheckedChanged, rbRestoreMixSelect.CheckedChanged,
            rbRestoreFeedAll.CheckedChanged, rbRestoreFeedSelect.CheckedChanged, rbRestoreSampleAll.CheckedChanged, rbRestoreSampleSelect.CheckedChanged,
            rbRestoreClientAll.CheckedChanged, rbRestoreClientSelect.CheckedChanged, rbRestoreMillAll.CheckedChanged, rbRestoreMillSelect.CheckedChanged
        On Error GoTo PROC_ERR

        ' For each group, All disables that group's grid and grays its text, and Select enables it
        ' and restores black text. The other groups' grids are left as they are.
        If sender.Name = "rbRestoreRationAll" Then
            Me.gvRestoreRation.Enabled = False
            Me.gvRestoreRation.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreRationSelect" Then
            Me.gvRestoreRation.Enabled = True
            Me.gvRestoreRation.ForeColor = Color.Black
        End If

        If sender.Name = "rbRestoreMixAll" Then
            Me.gvRestoreMix.Enabled = False
            Me.gvRestoreMix.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreMixSelect" Then
            Me.gvRestoreMix.Enabled = True
            Me.gvRestoreMix.ForeColor = Color.Black
        End If

        If sender.Name = "rbRestoreFeedAll" Then
            Me.gvRestoreFeed.Enabled = False
            Me.gvRestoreFeed.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreFeedSelect" Then
            Me.gvRestoreFeed.Enabled = True
            Me.gvRestoreFeed.ForeColor = Color.Black
        End If

        If sender.Name = "rbRestoreSampleAll" Then
            Me.gvRestoreSample.Enabled = False
            Me.gvRestoreSample.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreSampleSelect" Then
            Me.gvRestoreSample.Enabled = True
            Me.gvRestoreSample.ForeColor = Color.Black
        End If

        If sender.Name = "rbRestoreClientAll" Then
            Me.gvRestoreClient.Enabled = False
            Me.gvRestoreClient.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreClientSelect" Then
            Me.gvRestoreClient.Enabled = True
            Me.gvRestoreClient.ForeColor = Color.Black
        End If

        If sender.Name = "rbRestoreMillAll" Then
            Me.gvRestoreMill.Enabled = False
            Me.gvRestoreMill.ForeColor = Color.Gray
        End If
        If sender.Name = "rbRestoreMillSelect" Then
            Me.gvRestoreMill.Enabled = True
            Me.gvRestoreMill.ForeColor = Color.Black
        End If

        Exit Sub

PROC_ERR:
        ' Logged with the same label as the drop-down handler, so entries from both handlers read
        ' alike in the log.
        Logging.LogError("frmDatabaseManager.RestoreOption.SelectionChanged Line " & Err.Erl, CType(Err.Number, String), Err.Description, True)
    End Sub

#End Region

End Class
