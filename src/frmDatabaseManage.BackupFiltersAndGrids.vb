' Fills the backup page's filter dropdowns and loads one selectable grid for each kind of record:
' rations, mixes, feeds, samples, clients and mills. LoadBackupTypes, LoadBackupClients and
' LoadBackupMills fill the filter controls first. LoadBackupGrid then sends control to the loader
' for the visible tab. Each loader reads its filters, builds a SQL string, runs it through
' Repository.ActiveRep.Database.DataView, ticks rows whose ID is in the matching selBackup*
' collection, and binds the view to its grid. The lstBackup*Type lists must stay parallel to their
' dropdowns, because the loaders index them by SelectedIndex; every method logs errors through its
' handler instead of raising them.
Partial Friend Class frmDatabaseManage
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The ration type dropdown gets two fixed entries, and LoadBackupRationGrid uses the selected
    ''' index itself as the RationType value: Ration gives 0 and Formulation gives 1.
    ''' </summary>
    Private Sub LoadBackupTypes()
        On Error GoTo ErrorHandler
        ddBackupRationType.Items.Add(Translation.Translate("Title.Ration", "Ration", True))
        ddBackupRationType.Items.Add(Translation.Translate("Title.Formulation", "Formulation", True))
        ddBackupRationType.SelectedIndex = 0


        ' lstBackupMixType is kept index-for-index with ddBackupMixType. Slot 0 is "All" in both,
        ' and each later slot holds the raw FeedType while the dropdown shows its translation,
        ' keyed "Title." plus the type with the raw value as fallback. LoadBackupMixGrid reads
        ' lstBackupMixType(SelectedIndex) to get the untranslated value back.
        lstBackupMixType.Clear()
        lstBackupMixType.Add("All")
        ddBackupMixType.Items.Clear()
        ddBackupMixType.Items.Add(Translation.Translate("Title.All", "All", False))
        Dim txRead As DataRowView
        For Each txRead In Repository.ActiveRep.Database.DataView("SELECT FeedType FROM MixMixes ORDER BY FeedType")
            ' Null types are skipped and repeats are dropped with Contains, so rows Null, A, A, B
            ' give the list All, A, B, sorted by the query's ORDER BY.
            If Not IsDBNull(txRead.Item("FeedType")) AndAlso lstBackupMixType.Contains(txRead.Item("FeedType")) = False Then
                lstBackupMixType.Add(txRead.Item("FeedType"))
                ddBackupMixType.Items.Add(Translation.Translate("Title." & txRead("FeedType"), txRead("FeedType"), False))
            End If
        Next
        ' Index 0 ("All") is the default, which the mix loader treats as no type filter.
        ddBackupMixType.SelectedIndex = 0


        ' Same parallel list scheme for feeds, read from SetFeeds. Only the Contains check removes
        ' repeats here.
        lstBackupFeedType.Clear()
        lstBackupFeedType.Add("All")
        ddBackupFeedType.Items.Clear()
        ddBackupFeedType.Items.Add(Translation.Translate("Title.All", "All", False))
        For Each txRead In Repository.ActiveRep.Database.DataView("SELECT FeedType FROM SetFeeds ORDER BY FeedType")
            If lstBackupFeedType.Contains(txRead.Item("FeedType")) = False Then
                lstBackupFeedType.Add(txRead.Item("FeedType"))
                ddBackupFeedType.Items.Add(Translation.Translate("Title." & txRead("FeedType"), txRead("FeedType"), False))
            End If
        Next
        ddBackupFeedType.SelectedIndex = 0

        ' Same parallel list scheme for samples, read from SetSamples. LoadBackupSampleGrid
        ' indexes lstBackupSampleType with the dropdown's SelectedIndex.
        lstBackupSampleType.Clear()
        lstBackupSampleType.Add("All")
        ddBackupSampleType.Items.Clear()
        ddBackupSampleType.Items.Add(Translation.Translate("Title.All", "All", False))
        For Each txRead In Repository.ActiveRep.Database.DataView("SELECT FeedType FROM SetSamples ORDER BY FeedType")
            If lstBackupSampleType.Contains(txRead.Item("FeedType")) = False Then
                lstBackupSampleType.Add(txRead.Item("FeedType"))
                ddBackupSampleType.Items.Add(Translation.Translate("Title." & txRead("FeedType"), txRead("FeedType"), False))
            End If
        Next
        ddBackupSampleType.SelectedIndex = 0

        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadBackupClients()
        On Error GoTo ErrorHandler
        ' One client DataTable is bound to all four client combos. WinForms gives controls that
        ' bind the same object on one BindingContext a single CurrencyManager, so their positions
        ' move together. Each grid loader skips index 0 and treats the first row as no client
        ' filter.
        dtBackupClient = ClientObj.Clients.DataTable(True, True)
        ddBackupRationClient.DataSource = dtBackupClient
        ddBackupRationClient.ValueMember = "ClientRef"
        ddBackupRationClient.DisplayMember = "ClientName"
        ddBackupMixClient.DataSource = dtBackupClient
        ddBackupMixClient.ValueMember = "ClientRef"
        ddBackupMixClient.DisplayMember = "ClientName"
        ddBackupFeedClient.DataSource = dtBackupClient
        ddBackupFeedClient.ValueMember = "ClientRef"
        ddBackupFeedClient.DisplayMember = "ClientName"
        ddBackupSampleClient.DataSource = dtBackupClient
        ddBackupSampleClient.ValueMember = "ClientRef"
        ddBackupSampleClient.DisplayMember = "ClientName"
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Binds one mill DataTable to the four mill combos, the same way LoadBackupClients binds
    ''' clients. The loaders again treat index 0 as no mill filter.
    ''' </summary>
    Private Sub LoadBackupMills()
        On Error GoTo ErrorHandler
        dtBackupMill = MillObj.Mills.DataTable(True, True)
        ddBackupRationMill.DataSource = dtBackupMill
        ddBackupRationMill.ValueMember = "MillRef"
        ddBackupRationMill.DisplayMember = "MillName"
        ddBackupMixMill.DataSource = dtBackupMill
        ddBackupMixMill.ValueMember = "MillRef"
        ddBackupMixMill.DisplayMember = "MillName"
        ddBackupFeedMill.DataSource = dtBackupMill
        ddBackupFeedMill.ValueMember = "MillRef"
        ddBackupFeedMill.DisplayMember = "MillName"
        ddBackupSampleMill.DataSource = dtBackupMill
        ddBackupSampleMill.ValueMember = "MillRef"
        ddBackupSampleMill.DisplayMember = "MillName"

        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub



    ''' <summary>
    ''' Chooses the loader by comparing the selected tab's Name with each tab page's Name. If no
    ''' name matches, no grid is reloaded. If SelectedTab is Nothing, the error is caught and
    ''' logged.
    ''' </summary>
    Private Sub LoadBackupGrid()
        On Error GoTo ErrorHandler
        If tabBackup.SelectedTab.Name = tpBackupRation.Name Then
            LoadBackupRationGrid()
        ElseIf tabBackup.SelectedTab.Name = tpBackupMix.Name Then
            LoadBackupMixGrid()
        ElseIf tabBackup.SelectedTab.Name = tpBackupFeed.Name Then
            LoadBackupFeedGrid()
        ElseIf tabBackup.SelectedTab.Name = tpBackupSample.Name Then
            LoadBackupSampleGrid()
        ElseIf tabBackup.SelectedTab.Name = tpBackupClient.Name Then
            LoadBackupClientGrid()
        ElseIf tabBackup.SelectedTab.Name = tpBackupMill.Name Then
            LoadBackupMillGrid()
        End If
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupTabGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds the ration query from the type, catalog, client and mill filters plus the readable
    ''' catalog, client and mill lists. It fills each row's catalog name in memory and restores
    ''' ticks from selBackupRation.
    ''' </summary>
    Private Sub LoadBackupRationGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strCatalogs As String
        Dim strFilter As String
        Dim strCatalogRead As String
        Dim strClientRead As String
        Dim strMillRead As String
        Dim lngCatalog As Integer
        Dim txRead As DataRowView
        Dim lstCatalogs As Collection
        Dim strUseClient As String
        Dim strUseMill As String

        'set filters.
        lngCatalog = 0
        ' The catalog filter applies only when the combo can take focus and an item past the first
        ' is chosen. SelectedValue is converted implicitly to Integer.
        If ddBackupRationCatalog.CanSelect AndAlso ddBackupRationCatalog.SelectedIndex > 0 Then lngCatalog = ddBackupRationCatalog.SelectedValue
        strUseClient = ""
        ' If SelectedValue comes back as a whole DataRowView instead of the ValueMember value, the
        ' row's first column is used. Because And is used rather than AndAlso, both conditions are
        ' always evaluated.
        If ddBackupRationClient.SelectedIndex > 0 And ddBackupRationClient.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupRationClient.SelectedValue) Is DataRowView Then
                strUseClient = ddBackupRationClient.SelectedValue(0)
            Else
                strUseClient = ddBackupRationClient.SelectedValue.ToString
            End If
        End If
        strUseMill = ""
        If ddBackupRationMill.SelectedIndex > 0 And ddBackupRationMill.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupRationMill.SelectedValue) Is DataRowView Then
                strUseMill = ddBackupRationMill.SelectedValue(0)
            Else
                strUseMill = ddBackupRationMill.SelectedValue.ToString
            End If
        End If

        ' The List(True) results go verbatim inside IN (...), so they must already be
        ' comma-separated SQL lists. An empty string means that dimension adds no restriction.
        strCatalogRead = CatalogObj.Catalogs.List(True)
        strClientRead = ClientObj.Clients.List(True)
        strMillRead = MillObj.Mills.List(True)
        lstCatalogs = New Collection
        strCatalogs = ""
        ' lstCatalogs maps "CatID_" plus the ID to the catalog name for the fill-in loop below.
        ' strCatalogs collects every catalog ID, so IDs 3 and 7 give "3,7". A repeated CatalogID
        ' would break the unique Collection key and jump to the error handler.
        For Each txRead In Repository.ActiveRep.Database.DataView("SELECT CatalogID,CatalogName FROM RatCatalogs")
            lstCatalogs.Add(txRead("CatalogName"), "CatID_" & txRead("CatalogID"))
            strCatalogs = strCatalogs & IIf(strCatalogs.Length > 0, ",", "") & txRead("CatalogID")
        Next


        'create SQL
        strSQL = "SELECT 0 AS Checked, '' AS CatalogName, * FROM RatRations WHERE RationType = " & ddBackupRationType.SelectedIndex
        ' A chosen catalog restricts rows exactly. This comes after the RationType clause, which
        ' uses the ration type dropdown index.
        If lngCatalog > 0 Then
            strSQL = strSQL & " AND CatalogID=" & lngCatalog.ToString
        Else
            ' With no catalog chosen, a row is kept if its CatalogID matches no known catalog or
            ' is in the readable list. With strCatalogs "3,7" and strCatalogRead "7", the clause
            ' is " AND (CatalogID NOT IN (3,7) OR  CatalogID IN (7))".
            strFilter = ""
            If strCatalogs.Length > 0 Then strFilter = strFilter & " AND (CatalogID NOT IN (" & strCatalogs & ")"
            If strCatalogRead.Length > 0 Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                Else
                    ' When there are no known catalogs, the readable list opens the bracket
                    ' itself, giving " AND ( CatalogID IN (7))".
                    strFilter = strFilter & " AND ("
                End If
                strFilter = strFilter & " CatalogID IN (" & strCatalogRead & ")"
            End If
            ' Closes the single bracket opened by whichever branch ran. When both lists are empty,
            ' no catalog clause is added at all.
            If strCatalogs.Length > 0 Or strCatalogRead.Length > 0 Then strFilter = strFilter & ")"
            strSQL = strSQL & strFilter
        End If
        ' A chosen client matches exactly, with quotes doubled for the SQL literal. Otherwise rows
        ' with no client, a blank client or 'All' are kept, plus those in the readable client
        ' list.
        If strUseClient.Length > 0 Then
            strSQL = strSQL & " AND ClientRef='" & strUseClient.Replace("'", "''") & "'"
        ElseIf strClientRead.Length > 0 Then
            strSQL = strSQL & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientRead & "))"
        End If
        ' The mill filter follows the client rule: an exact match when chosen, otherwise
        ' unassigned rows or rows in the readable mill list.
        If strUseMill.Length > 0 Then
            strSQL = strSQL & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        ElseIf strMillRead.Length > 0 Then
            strSQL = strSQL & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillRead & "))"
        End If
        ' Newest rations come first.
        strSQL = strSQL & " ORDER BY RationDate DESC"

        'execute
        dbBackupRation = Repository.ActiveRep.Database.DataView(strSQL)

        'check in catalog names.
        For Each txRead In dbBackupRation
            ' The query returns '' as CatalogName, so the name is filled in here from lstCatalogs;
            ' rows with an unknown CatalogID stay blank. Setting Checked from selBackupRation
            ' keeps earlier ticks across reloads and filter changes.
            If lstCatalogs.Contains("CatID_" & txRead("CatalogID")) Then txRead("CatalogName") = lstCatalogs("CatID_" & txRead("CatalogID"))
            If selBackupRation.Contains(txRead("RationID")) Then txRead("Checked") = 1
        Next


        ' Turning off column generation keeps the grid to its designer-defined columns even though
        ' the query returns every table column.
        gvBackupRation.AutoGenerateColumns = False
        gvBackupRation.DataSource = dbBackupRation
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupRationGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Loads mixes filtered by source, type, client and mill, then restores ticks from selBackupMix
    ''' by MixID.
    ''' </summary>
    Private Sub LoadBackupMixGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strClientRead As String
        Dim strMillRead As String

        Dim txRead As DataRowView
        Dim strUseSource As String
        Dim strUseType As String
        Dim strUseClient As String
        Dim strUseMill As String


        strUseSource = ""
        ' The source comes from lstBackupMixSource at the dropdown's index, so that list must be
        ' parallel to ddBackupMixSource. Index 0 means no source filter.
        If ddBackupMixSource.SelectedIndex > 0 Then strUseSource = lstBackupMixSource(ddBackupMixSource.SelectedIndex)
        strUseType = ""
        If ddBackupMixType.SelectedIndex > 0 Then strUseType = lstBackupMixType(ddBackupMixType.SelectedIndex)
        strUseClient = ""
        If ddBackupMixClient.SelectedIndex > 0 And ddBackupMixClient.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupMixClient.SelectedValue) Is DataRowView Then
                strUseClient = ddBackupMixClient.SelectedValue(0)
            Else
                strUseClient = ddBackupMixClient.SelectedValue.ToString
            End If
        End If
        strUseMill = ""
        If ddBackupMixMill.SelectedIndex > 0 And ddBackupMixMill.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupMixMill.SelectedValue) Is DataRowView Then
                strUseMill = ddBackupMixMill.SelectedValue(0)
            Else
                strUseMill = ddBackupMixMill.SelectedValue.ToString
            End If
        End If

        strClientRead = ClientObj.Clients.List(True)
        strMillRead = MillObj.Mills.List(True)

        ' When no source is chosen, "MixID IS NOT NULL" is there only so that every later clause
        ' can begin with AND.
        strSQL = "SELECT 0 AS Checked, * FROM MixMixes"
        If strUseSource.Length > 0 Then
            strSQL = strSQL & " WHERE FeedSource='" & strUseSource.Replace("'", "''") & "'"
        Else
            strSQL = strSQL & " WHERE MixID IS NOT NULL"
        End If
        ' The type filter also keeps mixes whose FeedType is null or blank, so untyped mixes show
        ' under every type.
        If strUseType.Length > 0 Then strSQL = strSQL & " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strUseType.Replace("'", "''") & "'))"
        ' Client and mill clauses follow the same rules as in the ration grid.
        If strUseClient.Length > 0 Then
            strSQL = strSQL & " AND ClientRef='" & strUseClient.Replace("'", "''") & "'"
        ElseIf strClientRead.Length > 0 Then
            strSQL = strSQL & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientRead & "))"
        End If
        If strUseMill.Length > 0 Then
            strSQL = strSQL & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        ElseIf strMillRead.Length > 0 Then
            strSQL = strSQL & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillRead & "))"
        End If

        ' Newest mixes come first.
        strSQL = strSQL & " ORDER BY MixDate DESC"


        dbBackupMix = Repository.ActiveRep.Database.DataView(strSQL)

        ' Rows whose MixID is in selBackupMix are ticked again after the reload.
        For Each txRead In dbBackupMix
            If selBackupMix.Contains(txRead("MixID")) Then txRead("Checked") = 1
        Next

        ' Only the designer-defined columns are shown, and the fresh view replaces the previous
        ' binding.
        gvBackupMix.AutoGenerateColumns = False
        gvBackupMix.DataSource = dbBackupMix
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupMixGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Loads feeds with the same source, type, client and mill rules as the mix grid. The source
    ''' value comes from the parallel list lstBackupFeedSource, and rows are keyed by FeedID.
    ''' </summary>
    Private Sub LoadBackupFeedGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strClientRead As String
        Dim strMillRead As String

        Dim txRead As DataRowView
        Dim strUseSource As String
        Dim strUseType As String
        Dim strUseClient As String
        Dim strUseMill As String


        strUseSource = ""
        ' lstBackupFeedSource must line up with ddBackupFeedSource item for item; index 0 adds no
        ' source filter.
        If ddBackupFeedSource.SelectedIndex > 0 Then strUseSource = lstBackupFeedSource(ddBackupFeedSource.SelectedIndex)
        strUseType = ""
        If ddBackupFeedType.SelectedIndex > 0 Then strUseType = lstBackupFeedType(ddBackupFeedType.SelectedIndex)
        strUseClient = ""
        If ddBackupFeedClient.SelectedIndex > 0 And ddBackupFeedClient.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupFeedClient.SelectedValue) Is DataRowView Then
                strUseClient = ddBackupFeedClient.SelectedValue(0)
            Else
                strUseClient = ddBackupFeedClient.SelectedValue.ToString
            End If
        End If
        strUseMill = ""
        If ddBackupFeedMill.SelectedIndex > 0 And ddBackupFeedMill.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupFeedMill.SelectedValue) Is DataRowView Then
                strUseMill = ddBackupFeedMill.SelectedValue(0)
            Else
                strUseMill = ddBackupFeedMill.SelectedValue.ToString
            End If
        End If

        strClientRead = ClientObj.Clients.List(True)
        strMillRead = MillObj.Mills.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetFeeds"
        If strUseSource.Length > 0 Then
            strSQL = strSQL & " WHERE FeedSource='" & strUseSource.Replace("'", "''") & "'"
        Else
            strSQL = strSQL & " WHERE FeedID IS NOT NULL"
        End If
        ' Feeds with a null or blank type stay visible under any chosen type.
        If strUseType.Length > 0 Then strSQL = strSQL & " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strUseType.Replace("'", "''") & "'))"
        ' The client filter follows the same rules as in the ration grid.
        If strUseClient.Length > 0 Then
            strSQL = strSQL & " AND ClientRef='" & strUseClient.Replace("'", "''") & "'"
        ElseIf strClientRead.Length > 0 Then
            strSQL = strSQL & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientRead & "))"
        End If
        ' The mill filter follows the same rules as in the ration grid.
        If strUseMill.Length > 0 Then
            strSQL = strSQL & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        ElseIf strMillRead.Length > 0 Then
            strSQL = strSQL & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillRead & "))"
        End If
        ' 'Standard' and 'Commercial' feeds are always excluded. If one of those is chosen as the
        ' source, the result is empty: FeedSource='Standard' AND FeedSource NOT IN
        ' ('Standard','Commercial') matches no row.
        strSQL = strSQL & " AND FeedSource NOT IN ('Standard','Commercial')"

        ' Feeds are sorted by name in descending order.
        strSQL = strSQL & " ORDER BY FeedName DESC"


        dbBackupFeed = Repository.ActiveRep.Database.DataView(strSQL)

        ' Ticks from selBackupFeed are applied again by FeedID.
        For Each txRead In dbBackupFeed
            If selBackupFeed.Contains(txRead("FeedID")) Then txRead("Checked") = 1
        Next

        gvBackupFeed.AutoGenerateColumns = False
        gvBackupFeed.DataSource = dbBackupFeed
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupFeedGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Loads samples filtered by lab, type, client and mill. Selection is keyed by FeedID, not by a
    ''' sample ID column.
    ''' </summary>
    Private Sub LoadBackupSampleGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strClientRead As String
        Dim strMillRead As String

        Dim txRead As DataRowView
        Dim strUseSource As String
        Dim strUseType As String
        Dim strUseClient As String
        Dim strUseMill As String


        strUseSource = ""
        ' Unlike the mix and feed loaders, the lab filter takes the combo's SelectedValue
        ' directly, assigned implicitly to String. No parallel list is used.
        If ddBackupSampleLab.SelectedIndex > 0 Then strUseSource = ddBackupSampleLab.SelectedValue
        strUseType = ""
        If ddBackupSampleType.SelectedIndex > 0 Then strUseType = lstBackupSampleType(ddBackupSampleType.SelectedIndex)
        strUseClient = ""
        If ddBackupSampleClient.SelectedIndex > 0 And ddBackupSampleClient.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupSampleClient.SelectedValue) Is DataRowView Then
                strUseClient = ddBackupSampleClient.SelectedValue(0)
            Else
                strUseClient = ddBackupSampleClient.SelectedValue.ToString
            End If
        End If
        strUseMill = ""
        If ddBackupSampleMill.SelectedIndex > 0 And ddBackupSampleMill.SelectedValue IsNot Nothing Then
            If TypeOf (ddBackupSampleMill.SelectedValue) Is DataRowView Then
                strUseMill = ddBackupSampleMill.SelectedValue(0)
            Else
                strUseMill = ddBackupSampleMill.SelectedValue.ToString
            End If
        End If

        strClientRead = ClientObj.Clients.List(True)
        strMillRead = MillObj.Mills.List(True)

        ' Without a lab filter, "FeedID IS NOT NULL" opens the WHERE clause, so the later AND
        ' clauses stay valid.
        strSQL = "SELECT 0 AS Checked, * FROM SetSamples"
        If strUseSource.Length > 0 Then
            strSQL = strSQL & " WHERE LabName='" & strUseSource.Replace("'", "''") & "'"
        Else
            strSQL = strSQL & " WHERE FeedID IS NOT NULL"
        End If
        ' Samples with a null or blank FeedType match any chosen type.
        If strUseType.Length > 0 Then strSQL = strSQL & " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & strUseType.Replace("'", "''") & "'))"
        ' The client filter follows the same rules as in the ration grid.
        If strUseClient.Length > 0 Then
            strSQL = strSQL & " AND ClientRef='" & strUseClient.Replace("'", "''") & "'"
        ElseIf strClientRead.Length > 0 Then
            strSQL = strSQL & " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientRead & "))"
        End If
        ' The mill filter follows the same rules as in the ration grid.
        If strUseMill.Length > 0 Then
            strSQL = strSQL & " AND MillRef='" & strUseMill.Replace("'", "''") & "'"
        ElseIf strMillRead.Length > 0 Then
            strSQL = strSQL & " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillRead & "))"
        End If
        ' Samples are sorted by FeedName in descending order.
        strSQL = strSQL & " ORDER BY FeedName DESC"


        dbBackupSample = Repository.ActiveRep.Database.DataView(strSQL)

        ' selBackupSample holds FeedID values, so rows are ticked by FeedID.
        For Each txRead In dbBackupSample
            If selBackupSample.Contains(txRead("FeedID")) Then txRead("Checked") = 1
        Next

        ' Only the designer-defined columns are shown.
        gvBackupSample.AutoGenerateColumns = False
        gvBackupSample.DataSource = dbBackupSample
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupSampleGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lists clients for backup with no dropdown filter. Only the readable client list restricts
    ''' rows, and unassigned or 'All' rows are always kept.
    ''' </summary>
    Private Sub LoadBackupClientGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strClientRead As String

        Dim txRead As DataRowView

        strClientRead = ClientObj.Clients.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetClients"
        ' If the readable list is empty, every client row is returned.
        If strClientRead.Length > 0 Then strSQL = strSQL & " WHERE (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & strClientRead & "))"

        ' Clients are sorted by name in descending order.
        strSQL = strSQL & " ORDER BY ClientName DESC"


        dbBackupClient = Repository.ActiveRep.Database.DataView(strSQL)

        For Each txRead In dbBackupClient
            ' Client ticks are matched by ClientID, while the filters elsewhere use ClientRef.
            If selBackupClient.Contains(txRead("ClientID")) Then txRead("Checked") = 1
        Next

        ' Only the designer-defined columns are shown.
        gvBackupClient.AutoGenerateColumns = False
        gvBackupClient.DataSource = dbBackupClient
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupClientGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lists mills for backup, limited only by the readable mill list. Rows with no mill reference,
    ''' a blank one or 'All' are always kept.
    ''' </summary>
    Private Sub LoadBackupMillGrid()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strMillRead As String

        Dim txRead As DataRowView

        strMillRead = MillObj.Mills.List(True)

        strSQL = "SELECT 0 AS Checked, * FROM SetMills"
        ' If the readable list is empty, every mill row is returned.
        If strMillRead.Length > 0 Then strSQL = strSQL & " WHERE (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & strMillRead & "))"

        ' Mills are sorted by name in descending order.
        strSQL = strSQL & " ORDER BY MillName DESC"


        dbBackupMill = Repository.ActiveRep.Database.DataView(strSQL)

        For Each txRead In dbBackupMill
            ' Mill ticks are matched by MillID, while the filters use MillRef.
            If selBackupMill.Contains(txRead("MillID")) Then txRead("Checked") = 1
        Next

        ' Only the designer-defined columns are shown, bound to the new view.
        gvBackupMill.AutoGenerateColumns = False
        gvBackupMill.DataSource = dbBackupMill
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseManager.LoadBackupMillGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
