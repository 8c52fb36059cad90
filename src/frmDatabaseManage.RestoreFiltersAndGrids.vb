' Fills the restore-tab filter comboboxes from the backup repository and the user's permissions,
' then builds one SQL query per tab from those selections and binds the result to that tab's grid.
' For source and type filters, each combo is paired with a list (lstRestore…) that holds the
' untranslated key at the same index as the combo's translated caption, and index 0 is always
' "All". Client and mill combos are bound to tables whose first row is an "All" entry. The grid
' loaders read these combos and lists, so the Load…Sources/Types/Clients/Mills methods must run
' before any grid is loaded. Each loader re-ticks rows whose IDs are in the selRestore…
' collections, so selections survive a reload.
Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the source combos for the Mix and Feed tabs and the lab combo for the Sample tab; any
    ''' error is logged and the method returns with whatever was added so far.
    ''' </summary>
    Private Sub LoadRestoreSources()
        'Loads available Datasources into the different Restore-grid Comboboxes
        On Error GoTo ErrHandler
        Dim grw As DataRowView

        ' Each list and its combo are cleared and appended in step, so lstRestoreMixSource(i) is
        ' the source key for the caption at ddRestoreMixSource index i; the grid loaders rely on
        ' this pairing.
        lstRestoreMixSource.Clear()
        lstRestoreMixSource.Add("All")
        ddRestoreMixSource.Items.Clear()
        ddRestoreMixSource.Items.Add(Translation.Translate("Title.All", "All", False))
        lstRestoreFeedSource.Clear()
        lstRestoreFeedSource.Add("All")
        ddRestoreFeedSource.Items.Clear()
        ddRestoreFeedSource.Items.Add(Translation.Translate("Title.All", "All", False))
        For Each fso As iFeedSource In Feed.FeedSources
            ' A source is offered on a tab only when a permission entry named after the tab's
            ' table and that source exists and is enabled. The Mix and Feed tabs are checked
            ' independently, so one source can appear on one tab and not the other.
            If Not (Authorization.Permissions("MixMixes." & fso.SourceName) Is Nothing) Then
                If Authorization.Permissions("MixMixes." & fso.SourceName).IsEnabled Then
                    lstRestoreMixSource.Add(fso.SourceName)
                    ddRestoreMixSource.Items.Add(fso.SourceTrans)
                End If
            End If
            If Not (Authorization.Permissions("SetFeeds." & fso.SourceName) Is Nothing) Then
                If Authorization.Permissions("SetFeeds." & fso.SourceName).IsEnabled Then
                    lstRestoreFeedSource.Add(fso.SourceName)
                    ddRestoreFeedSource.Items.Add(fso.SourceTrans)
                End If
            End If
        Next

        ' Index 0 is the "All" item added above, so the grid loaders apply no source filter by
        ' default.
        ddRestoreMixSource.SelectedIndex = 0
        ddRestoreFeedSource.SelectedIndex = 0

        'Load Available Lab in the Sample grid
        ddRestoreSampleLab.Items.Clear()
        ddRestoreSampleLab.Items.Add(Translation.Translate("Title.All", "All", False))
        ' DISTINCT with ORDER BY gives one alphabetical entry per lab; the caption comes from a
        ' "Title." translation key with the raw lab name as the fallback.
        For Each grw In BackupRep.DataView("SELECT DISTINCT LabName FROM SetSamples ORDER BY LabName")
            If Not (ddRestoreSampleLab.Items.Contains(grw("LabName"))) Then
                ddRestoreSampleLab.Items.Add(Translation.Translate("Title." & grw("LabName"), CStr(grw("LabName")), False))
            End If
        Next
        ddRestoreSampleLab.SelectedIndex = 0

        Exit Sub
ErrHandler:
        ' The error is logged with the method name and error details; execution ends here instead
        ' of rethrowing.
        Logging.LogError("frmDatabaseManager.LoadRestoreSources Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub LoadRestoreTypes()
        'Loads available Feed & Sample Types into the different Restore-grid Comboboxes
        On Error GoTo ErrHandler
        Dim grw As DataRowView

        'Set fixed types for ration
        ddRestoreRationType.Items.Add(Translation.Translate("Title.Ration", "Ration", True))
        ddRestoreRationType.Items.Add(Translation.Translate("Title.Formulation", "Formulation", True))
        ' The grid query uses this index directly as RationType, so Ration selects 0 and
        ' Formulation selects 1; the item order must match those stored values.
        ddRestoreRationType.SelectedIndex = 0

        'Loads available Mix Types into the different Restore-grid Comboboxes
        lstRestoreMixType.Clear()
        lstRestoreMixType.Add("All")
        ddRestoreMixType.Items.Clear()
        ddRestoreMixType.Items.Add(Translation.Translate("Title.All", "All", False))
        ' Rows with a null FeedType are skipped, and the list's Contains check drops repeats. For
        ' example, types B, A, A, null give the list "All", A, B and matching translated captions.
        For Each grw In BackupRep.DataView("SELECT FeedType FROM MixMixes ORDER BY FeedType")

            If Not IsDBNull(grw("FeedType")) AndAlso Not (lstRestoreMixType.Contains(grw("FeedType"))) Then
                lstRestoreMixType.Add(grw("FeedType"))
                ddRestoreMixType.Items.Add(Translation.Translate("Title." & grw("FeedType"), CStr(grw("FeedType")), False))
            End If
        Next
        ddRestoreMixType.SelectedIndex = 0

        'Loads available Feed Types into the different Restore-grid Comboboxes
        lstRestoreFeedType.Clear()
        lstRestoreFeedType.Add("All")
        ddRestoreFeedType.Items.Clear()
        ddRestoreFeedType.Items.Add(Translation.Translate("Title.All", "All", False))
        ' Feed and sample types follow the same pattern, read from SetFeeds and SetSamples in the
        ' backup.
        For Each grw In BackupRep.DataView("SELECT FeedType FROM SetFeeds ORDER BY FeedType")
            If Not (lstRestoreFeedType.Contains(grw("FeedType"))) Then
                lstRestoreFeedType.Add(grw("FeedType"))
                ddRestoreFeedType.Items.Add(Translation.Translate("Title." & grw("FeedType"), CStr(grw("FeedType")), False))
            End If
        Next
        ddRestoreFeedType.SelectedIndex = 0

        'Loads available Sample Types into the different Restore-grid Comboboxes
        lstRestoreSampleType.Clear()
        lstRestoreSampleType.Add("All")
        ddRestoreSampleType.Items.Clear()
        ddRestoreSampleType.Items.Add(Translation.Translate("Title.All", "All", False))
        For Each grw In BackupRep.DataView("SELECT FeedType FROM SetSamples ORDER BY FeedType")
            If Not (lstRestoreSampleType.Contains(grw("FeedType"))) Then
                lstRestoreSampleType.Add(grw("FeedType"))
                ddRestoreSampleType.Items.Add(Translation.Translate("Title." & grw("FeedType"), CStr(grw("FeedType")), False))
            End If
        Next
        ddRestoreSampleType.SelectedIndex = 0

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreTypes Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub LoadRestoreClients()
        ' Load Available Clients for DBManage Comboboxes
        On Error GoTo ErrHandler
        Dim grw As DataRowView

        ' The first row is the "All" entry. Grid loaders ignore SelectedIndex 0, so its ClientRef
        ' value is never used as a filter.
        Dim dtClient As New DataTable
        dtClient.Columns.Add("ClientRef", GetType(String))
        dtClient.Columns.Add("ClientName", GetType(String))
        dtClient.Rows.Add()
        ' 0 goes into a String column and is stored as "0".
        dtClient.Rows(dtClient.Rows.Count - 1)("ClientRef") = 0
        dtClient.Rows(dtClient.Rows.Count - 1)("ClientName") = Translation.Translate("Title.All", "All", False)
        For Each grw In BackupRep.DataView("SELECT ClientRef,ClientName FROM SetClients ORDER BY ClientName")
            dtClient.Rows.Add()
            dtClient.Rows(dtClient.Rows.Count - 1)("ClientRef") = grw("ClientRef")
            dtClient.Rows(dtClient.Rows.Count - 1)("ClientName") = grw("ClientName")
        Next
        ' The Ration combo binds the table itself, while the other three combos get separate views
        ' of the same rows.
        ddRestoreRationClient.DataSource = dtClient
        ddRestoreRationClient.ValueMember = "ClientRef"
        ddRestoreRationClient.DisplayMember = "ClientName"

        ' All four combos show the same DataTable. Each of the other three binds its own DataView,
        ' so each combo keeps its own binding position.
        ddRestoreMixClient.DataSource = New DataView(dtClient)
        ddRestoreMixClient.ValueMember = "ClientRef"
        ddRestoreMixClient.DisplayMember = "ClientName"

        ddRestoreFeedClient.DataSource = New DataView(dtClient)
        ddRestoreFeedClient.ValueMember = "ClientRef"
        ddRestoreFeedClient.DisplayMember = "ClientName"

        ddRestoreSampleClient.DataSource = New DataView(dtClient)
        ddRestoreSampleClient.ValueMember = "ClientRef"
        ddRestoreSampleClient.DisplayMember = "ClientName"

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreClients Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub LoadRestoreMills()
        ' Load Available Mills for DBManage Comboboxes
        On Error GoTo ErrHandler
        Dim grw As DataRowView

        'Fill Mill combo in Rest Ration
        dtRestoreMill = New DataTable
        ' The mill table is held in a form field rather than a local variable. Otherwise it is
        ' built like the client table: an "All" row first, then mills sorted by name.
        dtRestoreMill.Columns.Add("MillRef", GetType(String))
        dtRestoreMill.Columns.Add("MillName", GetType(String))
        dtRestoreMill.Rows.Add()
        dtRestoreMill.Rows(dtRestoreMill.Rows.Count - 1)("MillRef") = 0
        dtRestoreMill.Rows(dtRestoreMill.Rows.Count - 1)("MillName") = Translation.Translate("Title.All", "All", False)
        For Each grw In BackupRep.DataView("SELECT MillRef,MillName FROM SetMills ORDER BY MillName")
            dtRestoreMill.Rows.Add()
            dtRestoreMill.Rows(dtRestoreMill.Rows.Count - 1)("MillRef") = grw("MillRef")
            dtRestoreMill.Rows(dtRestoreMill.Rows.Count - 1)("MillName") = grw("MillName")
        Next
        ddRestoreRationMill.DataSource = dtRestoreMill
        ddRestoreRationMill.ValueMember = "MillRef"
        ddRestoreRationMill.DisplayMember = "MillName"

        ddRestoreMixMill.DataSource = New DataView(dtRestoreMill)
        ddRestoreMixMill.ValueMember = "MillRef"
        ddRestoreMixMill.DisplayMember = "MillName"

        ddRestoreFeedMill.DataSource = New DataView(dtRestoreMill)
        ddRestoreFeedMill.ValueMember = "MillRef"
        ddRestoreFeedMill.DisplayMember = "MillName"

        ddRestoreSampleMill.DataSource = New DataView(dtRestoreMill)
        ddRestoreSampleMill.ValueMember = "MillRef"
        ddRestoreSampleMill.DisplayMember = "MillName"

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreMills Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Chooses the loader by comparing the selected tab's name with each tab page's name; a tab
    ''' that matches none leaves every grid unchanged.
    ''' </summary>
    Private Sub LoadRestoreGrid()
        'Populate the Datagrid for selected tab with data
        On Error GoTo ErrHandler

        'Determines which functions to call based on selected tab
        If tabRestore.SelectedTab.Name = tpRestoreRation.Name Then
            LoadRestoreRationGrid()
        ElseIf tabRestore.SelectedTab.Name = tpRestoreMix.Name Then
            LoadRestoreMixGrid()
        ElseIf tabRestore.SelectedTab.Name = tpRestoreFeed.Name Then
            LoadRestoreFeedGrid()
        ElseIf tabRestore.SelectedTab.Name = tpRestoreSample.Name Then
            LoadRestoreSampleGrid()
        ElseIf tabRestore.SelectedTab.Name = tpRestoreClient.Name Then
            LoadRestoreClientGrid()
        ElseIf tabRestore.SelectedTab.Name = tpRestoreMill.Name Then
            LoadRestoreMillGrid()
        End If

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreTabGrid Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds a RatRations query from the ration type, the catalog, the client and the mill combos,
    ''' then fills the catalog names and restores the ticks before binding.
    ''' </summary>
    Private Sub LoadRestoreRationGrid()
        'Loads items from Database Backup and populates the Ration Datagrid
        On Error GoTo ErrHandler
        Dim grw As DataRowView
        Dim strCatalogs As String
        Dim colCat As Collection
        Dim strSQL As String
        Dim strFilter As String
        Dim strRatCat, strRatCatClient, strRatCatMill As String
        Dim iCatID As Integer = 0
        ' A catalog filter applies only when the combo can be selected and something past index 0
        ' is chosen; otherwise iCatID stays 0 and the general catalog rule below is used.
        If ddRestoreRationCatalog.CanSelect AndAlso Not ddRestoreRationCatalog.SelectedIndex <= 0 Then
            iCatID = CInt(ddRestoreRationCatalog.SelectedValue)
        End If
        'Setup Client Filter
        Dim strUseClient = ""
        ' Index 0 is the "All" row, so only a real client produces a filter value.
        If ddRestoreRationClient.SelectedIndex > 0 And Not ddRestoreRationClient.SelectedValue Is Nothing Then
            ' SelectedValue can return the bound row itself rather than the ValueMember value;
            ' column 0 of that row is ClientRef, the first column of the client table.
            If TypeOf ddRestoreRationClient.SelectedValue Is System.Data.DataRowView Then
                strUseClient = CStr(CType(ddRestoreRationClient.SelectedValue, System.Data.DataRowView)(0))
            Else
                strUseClient = ddRestoreRationClient.SelectedValue.ToString()
            End If
        End If
        Dim strUseMill = ""
        If ddRestoreRationMill.SelectedIndex > 0 And Not ddRestoreRationMill.SelectedValue Is Nothing Then
            If TypeOf ddRestoreRationMill.SelectedValue Is System.Data.DataRowView Then
                strUseMill = CStr(CType(ddRestoreRationMill.SelectedValue, System.Data.DataRowView)(0))
            Else
                strUseMill = ddRestoreRationMill.SelectedValue.ToString()
            End If
        End If

        ' Load Available Catalog, Client and Mill lists
        strRatCat = CatalogObj.Catalogs.List(True)
        ' These lists are spliced into IN (...) unchanged, so each must already be a
        ' comma-separated SQL value list. An empty list adds no restriction.
        strRatCatClient = ClientObj.Clients.List(True)
        strRatCatMill = MillObj.Mills.List(True)

        colCat = New Collection
        strCatalogs = ""
        ' colCat maps "CatID_" plus the ID to the catalog name for filling the grid. strCatalogs
        ' collects every catalog ID present in the backup as a comma list, e.g. "3,7".
        For Each grw In BackupRep.DataView("SELECT CatalogID,CatalogName FROM RatCatalogs")
            colCat.Add(grw("CatalogName"), "CatID_" & grw("CatalogID"))
            strCatalogs = strCatalogs & IIf(strCatalogs.Length > 0, ",", "") & grw("CatalogID")
        Next
        ' Checked and CatalogName are placeholder columns that the loop after the query fills in.
        strSQL = "SELECT 0 AS Checked, '' AS CatalogName, * FROM RatRations WHERE RationType = " & CStr(ddRestoreRationType.SelectedIndex)

        ' A chosen catalog replaces the general catalog rule entirely.
        If iCatID > 0 Then
            'Filter on Catalog ID
            strSQL = strSQL & " AND CatalogID=" & iCatID.ToString()
        Else
            'Normal Catalog Filter
            strFilter = ""
            ' With strCatalogs "3,7" and strRatCat "1,3", this gives " AND (CatalogID NOT IN (3,7)
            ' OR CatalogID IN (1,3))": rations whose catalog is missing from the backup, or is in
            ' the allowed list. With only strRatCat set, it gives " AND ( CatalogID IN (1,3))".
            ' When both are empty, no catalog clause is added.
            If strCatalogs.Length > 0 Then strFilter = strFilter & " AND (CatalogID NOT IN (" & strCatalogs & ")"
            If strRatCat.Length > 0 Then
                If strFilter.Length > 0 Then strFilter = strFilter & " OR " Else strFilter = strFilter & " AND ("
                strFilter = strFilter & " CatalogID IN (" & strRatCat & ")"
            End If
            If strCatalogs.Length > 0 Or strRatCat.Length > 0 Then strFilter = strFilter & ")"

            strSQL = strSQL & strFilter
        End If

        ' A chosen client must match exactly, with quotes doubled. Otherwise rows with no client
        ' (NULL, empty or 'All') pass, along with rows whose client is in the allowed list.
        If strUseClient.Length > 0 Then
            strSQL = strSQL & " AND ClientRef='" & strUseClient.Replace("'", "''") & "'"
        Else
            If strRatCatClient.Length > 0 Then
                strSQL = strSQL & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strRatCatClient & "))"
            End If
        End If
        If strUseMill.Length > 0 Then
            strSQL = strSQL & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        Else
            If strRatCatMill.Length > 0 Then
                strSQL = strSQL & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strRatCatMill & "))"
            End If
        End If
        strSQL = strSQL & " ORDER BY RationDate DESC"
        dbRestoreRation = BackupRep.DataView(strSQL)
        ' Rows whose CatalogID is not in colCat keep an empty CatalogName. A row is ticked when
        ' its RationID, as a string, is in selRestoreRation.
        For Each grw In dbRestoreRation
            If colCat.Contains("CatID_" & grw("CatalogID")) Then
                grw("CatalogName") = colCat("CatID_" & grw("CatalogID"))
            End If
            If selRestoreRation.Contains(CStr(grw("RationID"))) Then
                grw("Checked") = 1
            End If
        Next
        ' Columns are not generated from the data, so only the grid's designed columns show, bound
        ' by their own property names.
        gvRestoreRation.AutoGenerateColumns = False
        gvRestoreRation.DataSource = dbRestoreRation

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreRationGrid Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Queries MixMixes using the source, type, client and mill combos, and restores the ticks from
    ''' selRestoreMix.
    ''' </summary>
    Private Sub LoadRestoreMixGrid()
        'Loads items from Database Backup and populates the Mix Datagrid
        On Error GoTo ErrHandler
        Dim grw As DataRowView
        Dim strSource As String = ""
        Dim strTyp As String = ""
        Dim strMixClientList, strMixClient, strMixMill, strFilter As String

        'Setup Source Filter
        If ddRestoreMixSource.SelectedIndex > 0 Then
            ' SelectedIndex indexes the paired list, so the untranslated source key is used rather
            ' than the translated caption.
            strSource = CStr(lstRestoreMixSource(ddRestoreMixSource.SelectedIndex))
        End If
        'Setup Type Filter
        If ddRestoreMixType.SelectedIndex > 0 Then
            strTyp = CStr(lstRestoreMixType(ddRestoreMixType.SelectedIndex))
        End If
        strMixClient = ""
        If ddRestoreMixClient.SelectedIndex > 0 And Not ddRestoreMixClient.SelectedValue Is Nothing Then
            If TypeOf ddRestoreMixClient.SelectedValue Is System.Data.DataRowView Then
                strMixClient = CStr(CType(ddRestoreMixClient.SelectedValue, System.Data.DataRowView)(0))
            Else
                strMixClient = ddRestoreMixClient.SelectedValue.ToString()
            End If
        End If
        Dim strUseMill = ""
        If ddRestoreMixMill.SelectedIndex > 0 And Not ddRestoreMixMill.SelectedValue Is Nothing Then
            If TypeOf ddRestoreMixMill.SelectedValue Is System.Data.DataRowView Then
                strUseMill = CStr(CType(ddRestoreMixMill.SelectedValue, System.Data.DataRowView)(0))
            Else
                strUseMill = ddRestoreMixMill.SelectedValue.ToString()
            End If
        End If

        ' Load Available Client and Mill lists
        strMixClientList = ClientObj.Clients.List(True)
        strMixMill = MillObj.Mills.List(True)

        strFilter = "SELECT 0 AS Checked, * FROM MixMixes"
        If strSource.Length > 0 Then
            strFilter = strFilter & " WHERE FeedSource='" & strSource.Replace("'", "''") & "'"
        Else
            ' MixID IS NOT NULL gives the query a WHERE clause when no source is chosen, so every
            ' later clause can begin with AND.
            strFilter = strFilter & " WHERE MixID IS NOT NULL"
        End If
        If strTyp.Length > 0 Then
            ' Mixes with no type stay visible under any chosen type. For example, choosing "X"
            ' keeps rows whose type is X, NULL or empty.
            strFilter = strFilter & " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strTyp.Replace("'", "''") & "'))"
        End If

        ' Client and mill use the same exact-match or allowed-list rule as the ration grid.
        If strMixClient.Length > 0 Then
            strFilter = strFilter & " AND ClientRef='" & strMixClient.Replace("'", "''") & "'"
        Else
            If strMixClientList.Length > 0 Then
                strFilter = strFilter & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strMixClientList & "))"
            End If
        End If
        If strUseMill.Length > 0 Then
            strFilter = strFilter & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        Else
            If strMixMill.Length > 0 Then
                strFilter = strFilter & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMixMill & "))"
            End If
        End If


        strFilter = strFilter & " ORDER BY MixDate DESC"
        dbRestoreMix = BackupRep.DataView(strFilter)
        ' A mix is ticked when its MixID, as a string, is in selRestoreMix.
        For Each grw In dbRestoreMix
            If selRestoreMix.Contains(CStr(grw("MixID"))) Then
                grw("Checked") = 1
            End If
        Next
        gvRestoreMix.AutoGenerateColumns = False
        gvRestoreMix.DataSource = dbRestoreMix

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreMixGrid Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds the SetFeeds query the same way as the Mix tab, anchored on FeedID, with extra source
    ''' exclusions and a name ordering.
    ''' </summary>
    Private Sub LoadRestoreFeedGrid()
        'Loads items from Database Backup and populates the Feed Datagrid
        On Error GoTo ErrHandler
        Dim grw As DataRowView
        Dim strSource, strTyp, strFilter As String
        Dim strFeedsClientList, strFeedsClient, strFeedsMill As String

        strSource = ""
        strTyp = ""
        'Setup Source Filter
        If ddRestoreFeedSource.SelectedIndex > 0 Then
            strSource = CStr(lstRestoreFeedSource(ddRestoreFeedSource.SelectedIndex))
        End If
        'Setup Type Filter
        If ddRestoreFeedType.SelectedIndex > 0 Then
            strTyp = CStr(lstRestoreFeedType(ddRestoreFeedType.SelectedIndex))
        End If
        strFeedsClient = ""
        If ddRestoreFeedClient.SelectedIndex > 0 And Not ddRestoreFeedClient.SelectedValue Is Nothing Then
            If TypeOf ddRestoreFeedClient.SelectedValue Is System.Data.DataRowView Then
                strFeedsClient = CStr(CType(ddRestoreFeedClient.SelectedValue, System.Data.DataRowView)(0))
            Else
                strFeedsClient = ddRestoreFeedClient.SelectedValue.ToString()
            End If
        End If
        Dim strUseMill = ""
        If ddRestoreFeedMill.SelectedIndex > 0 And Not ddRestoreFeedMill.SelectedValue Is Nothing Then
            If TypeOf ddRestoreFeedMill.SelectedValue Is System.Data.DataRowView Then
                strUseMill = CStr(CType(ddRestoreFeedMill.SelectedValue, System.Data.DataRowView)(0))
            Else
                strUseMill = ddRestoreFeedMill.SelectedValue.ToString()
            End If
        End If


        ' Load Available Client and Mill lists
        strFeedsClientList = ClientObj.Clients.List(True)
        strFeedsMill = MillObj.Mills.List(True)

        strFilter = "SELECT 0 AS Checked, * FROM SetFeeds"
        If strSource.Length > 0 Then
            strFilter = strFilter & " WHERE FeedSource='" & strSource.Replace("'", "''") & "'"
        Else
            strFilter = strFilter & " WHERE FeedID IS NOT NULL"
        End If
        If strTyp.Length > 0 Then
            strFilter = strFilter & " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strTyp.Replace("'", "''") & "'))"
        End If
        If strFeedsClient.Length > 0 Then
            strFilter = strFilter & " AND ClientRef='" & strFeedsClient.Replace("'", "''") & "'"
        Else
            If strFeedsClientList.Length > 0 Then
                strFilter = strFilter & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strFeedsClientList & "))"
            End If
        End If
        If strUseMill.Length > 0 Then
            strFilter = strFilter & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        Else
            If strFeedsMill.Length > 0 Then
                strFilter = strFilter & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strFeedsMill & "))"
            End If
        End If
        ' Feeds from the Standard and Commercial sources are always left out, even if that source
        ' is chosen in the combo; in that case the query returns nothing.
        strFilter = strFilter & " AND FeedSource NOT IN ('Standard','Commercial')"
        ' Sorted by feed name in descending order, Z before A.
        strFilter = strFilter & " ORDER BY FeedName DESC"
        dbRestoreFeed = BackupRep.DataView(strFilter)
        For Each grw In dbRestoreFeed
            ' A feed is ticked when its FeedID, as a string, is in selRestoreFeed.
            If selRestoreFeed.Contains(CStr(grw("FeedID"))) Then
                grw("Checked") = 1
            End If
        Next
        gvRestoreFeed.AutoGenerateColumns = False
        gvRestoreFeed.DataSource = (dbRestoreFeed)

        Exit Sub
ErrHandler:
        Logging.LogError("frmDatabaseManager.LoadRestoreFeedGrid Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub


End Class
