' Fills the restore grids for samples, clients and mills from the backup repository, and copies
' the chosen records from that backup into the active database. Each grid loader builds a SQL
' query narrowed by filter dropdowns and by the client and mill lists, binds the resulting view,
' and re-ticks rows whose IDs are in the matching selection collection. RestoreTables handles
' rations, mixes, feeds, samples, clients and mills in turn. For each it builds a WHERE clause
' from the selection, or none for "all", and hands it to RestoreData. For rations and mixes it
' also extracts matching zip entries into the data folder. The extracted paths are collected and
' passed to RestoreFile at the end, which writes them into the active database archive and deletes
' them.
Imports Ionic.Zip

Partial Friend Class frmDatabaseManage
    Inherits System.Windows.Forms.Form


#Region " Forms & Swapping "

    ''' <summary>
    ''' Rebuilds the sample grid from the backup's SetSamples table, narrowed by the lab, feed type,
    ''' client and mill dropdowns; in each dropdown, index 0 means no filter.
    ''' </summary>
    Private Sub LoadRestoreSampleGrid()
        On Error GoTo PROC_ERR
        Dim strMillList As String
        Dim strClientList As String
        Dim strSQL As String

        Dim strFilterLabName As String = ""
        Dim strFilterFeedType As String = ""
        Dim strFilterClientRef As String = ""
        Dim strFilterMillRef As String = ""

        If ddRestoreSampleLab.SelectedIndex > 0 Then
            strFilterLabName = ddRestoreSampleLab.SelectedValue
        End If

        If ddRestoreSampleType.SelectedIndex > 0 Then
            ' The feed type text comes from lstRestoreFeedType at the dropdown's index, not from
            ' SelectedValue.
            strFilterFeedType = lstRestoreFeedType(ddRestoreSampleType.SelectedIndex)
        End If

        strFilterClientRef = ""
        ' A bound combo returns a DataRowView whose first column holds the reference; otherwise
        ' the value's string form is used.
        If ddRestoreSampleClient.SelectedIndex > 0 And Not ddRestoreSampleClient.SelectedValue Is Nothing Then
            If TypeOf ddRestoreSampleClient.SelectedValue Is DataRowView Then
                strFilterClientRef = CType(ddRestoreSampleClient.SelectedValue, DataRowView).Item(0)
            Else
                strFilterClientRef = ddRestoreSampleClient.SelectedValue.ToString
            End If
        End If

        strFilterMillRef = ""
        If ddRestoreSampleMill.SelectedIndex > 0 And Not ddRestoreSampleMill.SelectedValue Is Nothing Then
            If TypeOf ddRestoreSampleMill.SelectedValue Is DataRowView Then
                strFilterMillRef = CType(ddRestoreSampleMill.SelectedValue, DataRowView).Item(0)
            Else
                strFilterMillRef = ddRestoreSampleMill.SelectedValue.ToString
            End If
        End If


        ' Each list is placed inside an IN (...) clause below; an empty list drops that condition
        ' entirely rather than matching nothing.
        strClientList = ClientObj.Clients.List(True)
        strMillList = MillObj.Mills.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetSamples"

        ' WHERE must appear exactly once so every later condition can start with AND; without a
        ' lab filter, "FeedID IS NOT NULL" serves as the opening condition.
        If strFilterLabName.Length > 0 Then
            strSQL &= " WHERE LabName='" & strFilterLabName.Replace("'", "''") & "'"
        Else
            strSQL &= " WHERE FeedID IS NOT NULL"
        End If

        If strFilterFeedType.Length > 0 Then
            ' Rows with a NULL or empty feed type pass any feed type filter.
            strSQL &= " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strFilterFeedType & "'))"
        End If

        ' An explicit client choice replaces the list condition; otherwise rows with a NULL, empty
        ' or 'All' client ref are shown as well.
        If strFilterClientRef.Length > 0 Then
            strSQL &= " AND ClientRef='" & strFilterClientRef.Replace("'", "''") & "'"
        Else
            If strClientList.Length > 0 Then strSQL &= " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientList & "))"
        End If

        If strFilterMillRef.Length > 0 Then
            strSQL &= " AND MillRef='" & strFilterMillRef.Replace("'", "''") & "'"
        Else
            If strMillList.Length > 0 Then strSQL &= " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillList & "))"
        End If

        strSQL &= " ORDER BY FeedName DESC"


        ' The SELECT sets Checked to 0 on every row; the loop then re-ticks FeedIDs already in
        ' selRestoreSample, so earlier choices stay visible after a filter change reloads the
        ' grid.
        dbRestoreSample = BackupRep.DataView(strSQL)

        For Each rowSamples As DataRowView In dbRestoreSample
            If selRestoreSample.Contains(rowSamples.Item("FeedID")) Then
                rowSamples.Item("Checked") = 1
            End If
        Next

        ' With AutoGenerateColumns off, only the grid's predefined columns display.
        gvRestoreSample.AutoGenerateColumns = False
        gvRestoreSample.DataSource = dbRestoreSample

        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.LoadRestoreSampleGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Same pattern as the sample grid for SetClients, keyed on ClientID, with no dropdown filters;
    ''' only the client list limits the rows.
    ''' </summary>
    Private Sub LoadRestoreClientGrid()
        On Error GoTo PROC_ERR
        Dim strClientList As String
        Dim strSQL As String

        strClientList = ClientObj.Clients.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetClients"

        If strClientList.Length > 0 Then strSQL &= " WHERE (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientList & "))"

        strSQL &= " ORDER BY ClientName DESC"


        dbRestoreClient = BackupRep.DataView(strSQL)

        For Each rowClients As DataRowView In dbRestoreClient
            If selRestoreClient.Contains(rowClients.Item("ClientID")) Then
                rowClients.Item("Checked") = 1
            End If
        Next

        gvRestoreClient.AutoGenerateColumns = False
        gvRestoreClient.DataSource = dbRestoreClient

        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.LoadRestoreClientGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Same pattern for SetMills, keyed on MillID and limited only by the mill list.
    ''' </summary>
    Private Sub LoadRestoreMillGrid()
        On Error GoTo PROC_ERR
        Dim strMillList As String
        Dim strSQL As String

        strMillList = MillObj.Mills.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetMills"

        If strMillList.Length > 0 Then strSQL &= " WHERE (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillList & "))"

        strSQL &= " ORDER BY MillName DESC"


        dbRestoreMill = BackupRep.DataView(strSQL)

        For Each rowMills As DataRowView In dbRestoreMill
            If selRestoreMill.Contains(rowMills.Item("MillID")) Then
                rowMills.Item("Checked") = 1
            End If
        Next

        gvRestoreMill.AutoGenerateColumns = False
        gvRestoreMill.DataSource = dbRestoreMill

        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.LoadRestoreMillGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


    ''' <summary>
    ''' Returns True when all sections run, and False when an error raised in this routine reaches
    ''' PROC_ERR.
    ''' </summary>
    Private Function RestoreTables() As Boolean
        On Error GoTo PROC_ERR
        Dim strFile As String = txtRestoreFile.Text
        ' Zip entries are extracted to strFolder before RestoreFile adds them to the active
        ' archive.
        Dim strFolder As String = LocalRep.DataFolder & "\database\data\" : Dim sFileList As New List(Of String) : Dim strList As String = "" : Dim strSQL As String = ""
        Dim dvData As New DataView

        strSQL = ""

        'Process Rations
        If rbRestoreRationSelect.Checked Then
            ' In select mode with an empty selection, strSQL stays empty and the section is
            ' skipped, because the test below needs either the All button or a non-empty clause.
            If selRestoreRation.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreRation
                    ' Keys are comma-joined without quotes, e.g. keys 3 and 7 give " WHERE
                    ' RationID IN (3,7)".
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strSQL = " WHERE RationID IN (" & strList & ")"
            End If
        End If
        If rbRestoreRationAll.Checked Or strSQL.Length > 0 Then
            Dim CatalogList As New List(Of String)
            Dim strCatalogList As String = "" : Dim strCatalog As String = ""

            ' The catalogs used by the chosen rations are gathered first, so RatCatalogs is
            ' restored before the rations and their totals.
            For Each row As DataRowView In BackupRep.DataView("SELECT DISTINCT CatalogID FROM RatRations" & strSQL)
                If Not CatalogList.Contains(row.Item("CatalogID")) Then CatalogList.Add(row.Item("CatalogID"))
            Next

            For Each strItem As String In CatalogList
                strCatalogList &= IIf(strCatalogList.Length > 0, ",", "") & strItem
            Next

            ' With no rations there is no list, and every catalog in the backup is restored.
            If strCatalogList.Length > 0 Then strCatalog = " WHERE CatalogID IN (" & strCatalogList & ")"
            RestoreData("SELECT * FROM RatCatalogs", strCatalog, "CatalogID")
            RestoreData("SELECT * FROM RatRations", strSQL, "RationID")
            RestoreData("SELECT * FROM RatTotals", strSQL, "RationID")

            Using objZip As New ZipFile(strFile)
                objZip.Password = DB_CustomZip._ZipPwd
                objZip.Encryption = DB_CustomZip._ZipEnc
                For Each objEntry In objZip.Entries
                    ' An entry is taken when All is chosen and its name starts with "RatFeeds_",
                    ' or when the selection contains the name with that prefix removed;
                    ' IsInsideFolder then rejects any entry whose path would resolve outside
                    ' strFolder.
                    If ((rbRestoreRationAll.Checked And objEntry.FileName.StartsWith("RatFeeds_")) Or selRestoreRation.Contains(objEntry.FileName.Replace("RatFeeds_", ""))) AndAlso IsInsideFolder(strFolder, objEntry.FileName) Then
                        objEntry.Extract(strFolder, ExtractExistingFileAction.OverwriteSilently)
                        ' Full paths are kept so that RestoreFile can add these files to the
                        ' archive and delete them afterwards.
                        sFileList.Add(strFolder & objEntry.FileName)
                    End If
                Next
            End Using
        End If


        'Process Mixes
        strSQL = ""
        ' Mixes follow the same steps as rations, without the catalog lookup, using "MixFeeds_"
        ' entries.
        If rbRestoreMixSelect.Checked Then
            If selRestoreMix.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreMix
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strSQL = " WHERE MixID IN (" & strList & ")"
            End If
        End If
        If rbRestoreMixAll.Checked Or strSQL.Length > 0 Then
            RestoreData("SELECT * FROM MixMixes", strSQL, "MixID")
            RestoreData("SELECT * FROM MixTotals", strSQL, "MixID")

            Using objZip As New ZipFile(strFile)
                objZip.Password = DB_CustomZip._ZipPwd
                objZip.Encryption = DB_CustomZip._ZipEnc
                For Each objEntry In objZip.Entries
                    If ((rbRestoreMixAll.Checked And objEntry.FileName.StartsWith("MixFeeds_")) Or selRestoreMix.Contains(objEntry.FileName.Replace("MixFeeds_", ""))) AndAlso IsInsideFolder(strFolder, objEntry.FileName) Then
                        objEntry.Extract(strFolder, ExtractExistingFileAction.OverwriteSilently)
                        sFileList.Add(strFolder & objEntry.FileName)
                    End If
                Next
            End Using
        End If


        'Process Feeds
        strSQL = ""
        ' Feeds, samples, clients and mills restore table rows only; no files are extracted for
        ' them.
        If rbRestoreFeedSelect.Checked Then
            If selRestoreFeed.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreFeed
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strSQL = " WHERE FeedID IN (" & strList & ")"
            End If
        End If
        If rbRestoreFeedAll.Checked Or strSQL.Length > 0 Then
            RestoreData("SELECT * FROM SetFeeds", strSQL, "FeedID")
        End If


        'Process Samples
        strSQL = ""
        If rbRestoreSampleSelect.Checked Then
            If selRestoreSample.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreSample
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                ' Samples are keyed on FeedID, as in the sample grid.
                strSQL = " WHERE FeedID IN (" & strList & ")"
            End If
        End If
        If rbRestoreSampleAll.Checked Or strSQL.Length > 0 Then
            RestoreData("SELECT * FROM SetSamples", strSQL, "FeedID")
        End If


        'Process Clients
        strSQL = ""
        If rbRestoreClientSelect.Checked Then
            If selRestoreClient.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreClient
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strSQL = " WHERE ClientID IN (" & strList & ")"
            End If
        End If
        If rbRestoreClientAll.Checked Or strSQL.Length > 0 Then
            RestoreData("SELECT * FROM SetClients", strSQL, "ClientID")
        End If


        'Process Mills
        strSQL = ""
        If rbRestoreMillSelect.Checked Then
            If selRestoreMill.Count > 0 Then
                strList = ""
                For Each kvp As iKeyValue In selRestoreMill
                    strList &= IIf(strList.Length > 0, ",", "") & kvp.Key
                Next
                strSQL = " WHERE MillID IN (" & strList & ")"
            End If
        End If
        If rbRestoreMillAll.Checked Or strSQL.Length > 0 Then
            RestoreData("SELECT * FROM SetMills", strSQL, "MillID")
        End If

        ' Called once after all sections, so every extracted file goes into the archive in a
        ' single save.
        RestoreFile(sFileList)
        sFileList.Clear()
        Return True

PROC_ERR:
        LogError("frmDatabaseManager.RestoreTables Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Copies the rows of one table from the backup into the active database, skipping any whose
    ''' primary key already exists there, so existing records are never overwritten. strQuery must
    ''' be a bare SELECT, because the filter is appended for the backup and a WHERE key test for the
    ''' active database.
    ''' </summary>
    Private Sub RestoreData(ByVal strQuery As String, ByVal strFilter As String, ByVal strPrimaryKey As String)
        On Error GoTo PROC_ERR
        Dim dbBind As intDataBind = ActiveRep.Database.DataBind(strQuery)
        Dim dvData As DataView = dbBind.DataView
        Dim rowNew As DataRowView

        For Each rowBackup As DataRowView In BackupRep.DataView(strQuery & strFilter)
            ' For example, with strPrimaryKey "MixID" and a backup row whose MixID is 12, this
            ' queries "SELECT * FROM MixMixes WHERE MixID=12"; a count of 0 means the row is
            ' missing and is added.
            If ActiveRep.Database.DataView(strQuery & " WHERE " & strPrimaryKey & "=" & rowBackup.Item(strPrimaryKey)).Count = 0 Then
                rowNew = dvData.AddNew
                ' Only columns present in both tables are copied, so a schema difference does not
                ' stop the copy; the other columns keep their defaults.
                For Each objCol As DataColumn In rowBackup.DataView.Table.Columns
                    If rowNew.DataView.Table.Columns.Contains(objCol.ColumnName) Then rowNew.Item(objCol.ColumnName) = rowBackup.Item(objCol.ColumnName)
                Next
            End If
        Next

        ' New rows are written by one Save after the loop; an error inside the loop jumps past it,
        ' so none of this call's rows are saved.
        dbBind.Save()

        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.RestoreData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Adds each listed file that exists to the root of the active database's zip archive,
    ''' replacing any entry with the same name. It then deletes the local copies and empties the
    ''' caller's list.
    ''' </summary>
    Private Sub RestoreFile(ByVal FileList As List(Of String))
        On Error GoTo PROC_ERR

        Dim zipRestore As New ZipFile(ActiveRep.DatabaseFile)
        zipRestore.Password = DB_CustomZip._ZipPwd
        zipRestore.Encryption = DB_CustomZip._ZipEnc
        zipRestore.CompressionLevel = DB_CustomZip._ZipCmpr

        For Each strFileName As String In FileList
            ' Files that no longer exist are skipped.
            If System.IO.File.Exists(strFileName) Then zipRestore.UpdateFile(strFileName, "")
        Next
        zipRestore.Save()
        zipRestore.Dispose()
        zipRestore = Nothing

        ' Deletion comes after Save, so if the save raises an error the jump to PROC_ERR leaves
        ' the extracted files on disk.
        For Each strFileName As String In FileList
            If System.IO.File.Exists(strFileName) Then System.IO.File.Delete(strFileName)
        Next


        FileList.Clear()

        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.RestoreFile Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Resolves both paths fully and checks that the combined path starts with the folder plus a
    ''' trailing separator, ignoring case. The separator stops a sibling such as "data2" from
    ''' matching "data". For example, an entry "..\x.dat" resolves into the parent folder and gives
    ''' False. Any exception during resolution also gives False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal strFolder As String, ByVal strFileName As String) As Boolean
        Try
            Dim strBase As String = System.IO.Path.GetFullPath(strFolder)
            If Not strBase.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strBase &= System.IO.Path.DirectorySeparatorChar
            Dim strFull As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(strFolder, strFileName))
            Return strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Converts the zipped database, then the config, and re-runs Initialize under a wait cursor
    ''' only when both succeed.
    ''' </summary>
    Private Sub butConvertSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConvertSQL.Click
        On Error GoTo PROC_ERR
        If ZipDatabase.ZipToDatabase() Then
            If ZipDatabase.ZipToConfig() Then
                Me.Cursor = Cursors.WaitCursor
                Initialize()
                Me.Cursor = Cursors.Default
            End If
        End If
        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.butConvertSQL.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butCleanUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCleanUp.Click
        On Error GoTo PROC_ERR
        ActiveRep.Database.CleanupDatabase()
        Exit Sub

PROC_ERR:
        LogError("frmDatabaseManager.butCleanUp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class
