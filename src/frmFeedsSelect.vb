''' <summary>
''' Lets the user pick feeds or mixes, filtered by source, type, client and mill, and returns their
''' IDs. Every filter change runs LoadData, which builds a SQL query from the checked lists and the
''' table-source dropdown and binds the result to gvSelect. Ticking a grid row adds it to dtReturn,
''' keyed by its ID with an "F" or "M" prefix, and lbReturn shows that table; unticking, or
''' double-clicking an entry in lbReturn, removes it. OK copies dtReturn's keys into the list behind
''' FeedIDList, and the Close button empties it. LoadData re-ticks grid rows whose keys are already
''' in dtReturn, so choices survive filter changes.
''' </summary>
Friend Class frmFeedsSelect
    ''' <summary>
    ''' When False, the table-source dropdown is disabled, so the caller's TableSource cannot be
    ''' changed.
    ''' </summary>
    Private ShowTableSource As Boolean = True
    Private SelTableSource As eFieldSource = eFieldSource.Feed
    ''' <summary>
    ''' Source name that LoadFeedSources preselects in clbFeedSource.
    ''' </summary>
    Private SelFeedSource As String = "Standard"
    ''' <summary>
    ''' Filled only by butOk_Click with prefixed IDs such as "F12"; stays empty if the form closes
    ''' any other way.
    ''' </summary>
    Private SelFeedIDList As New ArrayList
    Private dtFeedSource As New DataTable
    ''' <summary>
    ''' Chosen feeds shown in lbReturn, keyed by the prefixed FeedID, so the same item cannot be
    ''' added twice.
    ''' </summary>
    Private dtReturn As New DataTable

    ''' <summary>
    ''' The caller passes the starting table and feed source; PickTableSource False fixes the table
    ''' to TableSource.
    ''' </summary>
    Friend Sub New(ByVal TableSource As eFieldSource, ByVal FeedSource As String, Optional ByVal PickTableSource As Boolean = True)
        InitializeComponent()
        SelTableSource = TableSource
        SelFeedSource = FeedSource
        ShowTableSource = PickTableSource
    End Sub
    ''' <summary>
    ''' Read after the form closes; dtReturn is disposed by then, but this list holds copies of its
    ''' key values.
    ''' </summary>
    Friend ReadOnly Property FeedIDList As ArrayList
        Get
            Return SelFeedIDList
        End Get
    End Property
    Private Sub frmFeedsSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)
        ' LoadTableSources goes first because LoadData exits while the dropdown has no selection;
        ' the explicit LoadData at the end runs once every filter list is bound.
        LoadTableSources()
        LoadFeedSources()
        LoadClients()
        LoadMills()
        LoadFeedTypes()
        LoadData()

        ' dtReturn gets its columns only after LoadData has run. LoadData reads dtReturn rows only
        ' when lbReturn has items, and lbReturn stays empty until it is bound below.
        dtReturn.Columns.Add("FeedID")
        dtReturn.Columns.Add("FeedRef")
        dtReturn.Columns.Add("FeedName")

        ' The primary key lets Rows.Find in gvSelect_CellValueChanged locate an entry by its
        ' prefixed ID.
        Dim dcKeys(0) As DataColumn
        dcKeys(0) = dtReturn.Columns("FeedID")
        dtReturn.PrimaryKey = dcKeys

        lbReturn.DataSource = dtReturn
        lbReturn.DisplayMember = "FeedName"
        lbReturn.ValueMember = "FeedRef"

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub frmFeedsSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' The Close and OK buttons both end here; by then butOk_Click has already copied the keys
        ' out of dtReturn.
        dtFeedSource.Dispose()
        dtFeedSource = Nothing
        dtReturn.Dispose()
        dtReturn = Nothing

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Every filter change rebinds the grid from a new query, and LoadData restores the ticks from
    ''' dtReturn.
    ''' </summary>
    Private Sub CheckedListBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbMillRef.SelectedValueChanged, clbFeedType.SelectedValueChanged, clbFeedSource.SelectedValueChanged, clbClientRef.SelectedValueChanged, ddTableSource.SelectedIndexChanged
        On Error GoTo ErrorHandler

        LoadData()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.CheckedListBox.SelectedValueChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub gvSelect_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gvSelect.CellMouseDoubleClick
        ' A double-click on the column header gives RowIndex -1, which has no row to toggle.
        If e.RowIndex < 0 Then Exit Sub
        ' Only the cell value is flipped here; gvSelect_CellValueChanged then updates dtReturn.
        If CBool(gvSelect.Rows(e.RowIndex).Cells("Checked").Value) Then
            gvSelect.Rows(e.RowIndex).Cells("Checked").Value = False
        Else
            gvSelect.Rows(e.RowIndex).Cells("Checked").Value = True
        End If
    End Sub
    Private Sub gvSelect_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvSelect.CellValueChanged
        On Error GoTo ErrorHandler

        Dim drKey As DataRow

        ' Other cells also raise this event, such as the FeedTrans values LoadData writes, so only
        ' the Checked column changes the selection.
        If gvSelect.Columns(e.ColumnIndex).DataPropertyName = "Checked" Then
            Dim sPref As String = "F"
            ' The prefix keeps feeds and mixes apart in dtReturn: ID 12 becomes "F12" when Feeds
            ' is selected and "M12" when Mixes is selected.
            If CInt(ddTableSource.SelectedItem.Item("TableSource")) = eFieldSource.Mix Then sPref = "M"
            If CBool(gvSelect.Rows(e.RowIndex).Cells("Checked").Value) Then
                Dim dlFeedKey As New List(Of String)

                ' When LoadData re-ticks a restored row, its key is already in dtReturn, so the
                ' check below exits before adding it a second time.
                If lbReturn.Items.Count > 0 Then
                    For iRow As Integer = 0 To lbReturn.Items.Count - 1
                        dlFeedKey.Add(dtReturn.Rows(iRow).Item("FeedID").ToString)
                    Next
                End If
                If dlFeedKey.Contains(sPref & gvSelect.Rows(e.RowIndex).Cells("FeedID").Value.ToString) Then
                    Exit Sub
                Else
                    Dim sData(2) As String
                    sData(0) = sPref & gvSelect.Rows(e.RowIndex).Cells("FeedID").Value.ToString
                    sData(1) = gvSelect.Rows(e.RowIndex).Cells("FeedRef").Value.ToString
                    ' Stores the name as the grid shows it: the translation when FeedTrans is
                    ' visible, otherwise FeedName.
                    If gvSelect.Columns.Item("FeedTrans").Visible Then
                        sData(2) = gvSelect.Rows(e.RowIndex).Cells("FeedTrans").Value.ToString
                    Else
                        sData(2) = gvSelect.Rows(e.RowIndex).Cells("FeedName").Value.ToString
                    End If
                    dtReturn.Rows.Add(sData)
                End If
            Else
                ' Unticking looks the row up by its prefixed key. If lbReturn_DoubleClick has
                ' already deleted the entry, Find returns Nothing and the delete is skipped.
                drKey = dtReturn.Rows.Find(sPref & gvSelect.Rows(e.RowIndex).Cells("FeedID").Value)
                If Not drKey Is Nothing Then
                    drKey.Delete()
                End If
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.gvSelect.CellValueChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' A checkbox edit is not committed until the cell loses focus; committing on mouse-up makes
    ''' CellValueChanged fire on each click.
    ''' </summary>
    Private Sub gvSelect_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gvSelect.CellMouseUp
        On Error GoTo ErrorHandler

        gvSelect.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.gvSelect.CellMouseUp Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub gvSelect_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvSelect.KeyUp
        On Error GoTo ErrorHandler

        ' Space or Enter toggles the current row's tick, and the commit then passes the change to
        ' CellValueChanged.
        If e.KeyData = Keys.Space Or e.KeyData = Keys.Enter Then
            gvSelect.CurrentRow.Cells("Checked").Value = IIf(gvSelect.CurrentRow.Cells("Checked").Value = 1, 0, 1)
        End If
        gvSelect.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.gvSelect.KeyUp Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Removes the double-clicked entry from dtReturn. A grid row is unticked only if it is in the
    ''' current results and its prefixed ID matches the entry; an entry taken from the other table
    ''' source keeps the other prefix and matches no row.
    ''' </summary>
    Private Sub lbReturn_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReturn.DoubleClick
        On Error GoTo ErrorHandler

        ' The grid FeedID is given the current F/M prefix before it is compared with the stored ID. The row
        ' is deleted first, so the CellValueChanged raised by unticking finds nothing left to
        ' remove.
        Dim sFeedID As String = dtReturn.Rows(lbReturn.SelectedIndex).Item("FeedID").ToString
        Dim sPref As String = "F"
        If CInt(ddTableSource.SelectedItem.Item("TableSource")) = eFieldSource.Mix Then sPref = "M"
        dtReturn.Rows(lbReturn.SelectedIndex).Delete()
        For Each dgRow As DataGridViewRow In gvSelect.Rows
            If sPref & dgRow.Cells("FeedID").Value.ToString = sFeedID Then
                dgRow.Cells("Checked").Value = False
            End If
        Next

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.lbReturn.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub butSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSelect.Click
        On Error GoTo ErrorHandler

        ' Each box that changes raises CellValueChanged, which adds that row to dtReturn. Only
        ' rows in the current results are affected.
        For Each dgRowData As DataGridViewRow In gvSelect.Rows
            If Not CBool(dgRowData.Cells("Checked").Value) Then
                dgRowData.Cells("Checked").Value = True
            End If
        Next

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.butSelect.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub butUnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butUnSelect.Click
        On Error GoTo ErrorHandler

        ' Only rows in the current grid are unticked, so entries chosen under earlier filters stay
        ' in dtReturn.
        For Each dgRowData As DataGridViewRow In gvSelect.Rows
            If CBool(dgRowData.Cells("Checked").Value) Then
                dgRowData.Cells("Checked").Value = False
            End If
        Next

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.butUnSelect.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub butClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClear.Click
        On Error GoTo ErrorHandler

        ' The grid rows are unticked first, then every entry in dtReturn is removed, including
        ' ones not shown in the current results.
        For Each dgRowData As DataGridViewRow In gvSelect.Rows
            dgRowData.Cells("Checked").Value = False
        Next
        dtReturn.Rows.Clear()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.butClear.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo ErrorHandler

        ' Keys are copied in dtReturn row order, each with its "F" or "M" prefix.
        SelFeedIDList.Clear()
        For Each drRow As DataRow In dtReturn.Rows
            SelFeedIDList.Add(drRow.Item("FeedID"))
        Next
        Me.Close()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        ' Emptying the list tells the caller that nothing was chosen.
        SelFeedIDList.Clear()
        Me.Close()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadTableSources()
        On Error GoTo ErrorHandler

        ' Builds a two-row table, Feeds and Mixes, for the dropdown, with translated captions.
        Dim dt As New DataTable
        Dim sData(1) As String

        dt.Columns.Add("TableSource", GetType(eFieldSource))
        dt.Columns.Add("TableTrans", GetType(String))

        ' Rows.Add converts the string back for the typed TableSource column, which stores the
        ' enum's underlying Integer.
        sData(0) = eFieldSource.Feed
        sData(1) = Translation.Translate("Title.Feeds", "Feeds", False)
        dt.Rows.Add(sData)

        sData(0) = eFieldSource.Mix
        sData(1) = Translation.Translate("Title.Mixes", "Mixes", False)
        dt.Rows.Add(sData)

        ddTableSource.DataSource = dt
        ddTableSource.ValueMember = "TableSource"
        ddTableSource.DisplayMember = "TableTrans"
        ' Setting the value raises SelectedIndexChanged, which runs LoadData. The stored Integer
        ' only matches an Integer.
        ddTableSource.SelectedValue = CInt(SelTableSource)

        ' When disabled, the dropdown still shows the table chosen above.
        ddTableSource.Enabled = ShowTableSource

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadTableSources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadFeedSources()
        On Error GoTo ErrorHandler

        clbFeedSource.DataSource = Feed.FeedSources.DataTable
        clbFeedSource.ValueMember = "SourceName"
        clbFeedSource.DisplayMember = "SourceTrans"
        ' Clears any selection made while binding, so only SelFeedSource is selected at first;
        ' setting it raises SelectedValueChanged, which runs LoadData.
        clbFeedSource.SelectedItems.Clear()
        clbFeedSource.SelectedValue = SelFeedSource

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadFeedSources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadFeedTypes()
        On Error GoTo ErrorHandler

        clbFeedType.DataSource = Feed.FeedTypes.DataTable
        clbFeedType.ValueMember = "TypeName"
        clbFeedType.DisplayMember = "TypeTrans"

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadClients()
        On Error GoTo ErrorHandler

        clbClientRef.DataSource = ClientObj.Clients.DataTable(True, True)
        clbClientRef.ValueMember = "ClientRef"
        clbClientRef.DisplayMember = "ClientName"

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadMills()
        On Error GoTo ErrorHandler

        clbMillRef.DataSource = MillObj.Mills.DataTable(True, True)
        clbMillRef.ValueMember = "MillRef"
        clbMillRef.DisplayMember = "MillName"

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Builds the query text from the current filter selections, binds the grid, restores ticks and
    ''' switches between translated and plain name columns.
    ''' </summary>
    Private Sub LoadData()
        On Error GoTo ErrorHandler

        ' Exits while the dropdown is still unbound during form load.
        If ddTableSource.SelectedItem Is Nothing Then Exit Sub

        Dim sFeedSource As String = ""
        Dim sFeedType As String = ""
        Dim sClientRef As String = ""
        Dim bAllClients As Boolean = False
        Dim sMillRef As String = ""
        Dim bAllMills As Boolean = False
        Dim sSelect As String = ""

        ' Each selected source is quoted with its single quotes doubled and joined by commas, so
        ' "Own" and "Farm's" give 'Own','Farm''s' for the IN clause.
        For irow As Integer = 0 To clbFeedSource.SelectedItems.Count - 1
            Dim dr As DataRowView = CType(clbFeedSource.SelectedItems(irow), DataRowView)
            sFeedSource = sFeedSource & IIf(sFeedSource.Length > 0, ",", "") & _
                "'" & dr.Item("SourceName").ToString.Replace("'", "''") & "'"
        Next irow

        For irow As Integer = 0 To clbFeedType.SelectedItems.Count - 1
            Dim dr As DataRowView = CType(clbFeedType.SelectedItems(irow), DataRowView)
            sFeedType = sFeedType & IIf(sFeedType.Length > 0, ",", "") & _
                "'" & dr.Item("TypeName").ToString.Replace("'", "''") & "'"
        Next irow

        For irow As Integer = 0 To clbClientRef.SelectedItems.Count - 1
            Dim dr As DataRowView = CType(clbClientRef.SelectedItems(irow), DataRowView)
            ' Selecting the "All" entry sets a flag; in that case, or when no client is selected,
            ' the text from ClientObj.Clients.List(True) replaces the selected list.
            If dr.Item("ClientRef").ToString = "All" Then bAllClients = True
            sClientRef = sClientRef & IIf(sClientRef.Length > 0, ",", "") & _
                "'" & dr.Item("ClientRef").ToString.Replace("'", "''") & "'"
        Next irow
        If sClientRef.ToString.Length = 0 Or bAllClients Then sClientRef = ClientObj.Clients.List(True)

        For irow As Integer = 0 To clbMillRef.SelectedItems.Count - 1
            Dim dr As DataRowView = CType(clbMillRef.SelectedItems(irow), DataRowView)
            ' Mills follow the same rules as clients, with the same "All" handling.
            If dr.Item("MillRef").ToString = "All" Then bAllMills = True
            sMillRef = sMillRef & IIf(sMillRef.Length > 0, ",", "") & _
                "'" & dr.Item("MillRef").ToString.Replace("'", "''") & "'"
        Next irow
        If sMillRef.ToString.Length = 0 Or bAllMills Then sMillRef = MillObj.Mills.List(True)

        ' With no source or no type selected, no query runs and the grid keeps its previous rows.
        If sFeedSource.Length = 0 Or sFeedType.Length = 0 Then Exit Sub

        sSelect = ""
        Dim drvTable As DataRowView = ddTableSource.SelectedItem
        ' The mix query renames MixID to FeedID, so the grid columns and the prefix logic work for
        ' both tables. The feed query adds an empty FeedTrans column for translated names.
        If CInt(drvTable.Item("TableSource")) = eFieldSource.Mix Then
            sSelect = sSelect & "SELECT MixID AS FeedID,FeedRef,FeedName,FeedSource,FeedType,FeedClass,0 AS Checked" & _
                " FROM MixMixes" & _
                " WHERE MixID IS NOT NULL"
        Else
            sSelect = sSelect & "SELECT FeedID,FeedRef,FeedName,'' AS FeedTrans,FeedSource,FeedType,FeedClass,0 AS Checked" & _
                " FROM SetFeeds" & _
                " WHERE FeedID IS NOT NULL"
        End If
        If sFeedSource.Length > 0 Then sSelect = sSelect & " AND (FeedSource IN (" & sFeedSource & "))"
        If sFeedType.Length > 0 Then sSelect = sSelect & " AND (FeedType IN (" & sFeedType & "))"
        ' With "All", the IN test is joined by OR inside one pair of brackets, so rows with a
        ' null, empty or "All" ClientRef also match, for example " AND (ClientRef IN (...) OR
        ' ClientRef IS NULL OR ClientRef='' OR ClientRef='All')".
        If sClientRef.ToString.Length > 0 Then
            sSelect = sSelect & " AND (ClientRef IN (" & sClientRef & ")"
            If bAllClients Then
                sSelect = sSelect & " OR ClientRef IS NULL OR ClientRef='' OR ClientRef='All'"
            End If
            sSelect = sSelect & ")"
        End If
        If sMillRef.ToString.Length > 0 Then
            sSelect = sSelect & " AND (MillRef IN (" & sMillRef & ")"
            If bAllMills Then
                sSelect = sSelect & " OR MillRef IS NULL OR MillRef='' OR MillRef='All'"
            End If
            sSelect = sSelect & ")"
        End If

        sSelect = sSelect & " ORDER BY FeedName"
        ' The grid keeps its designer columns, matched to query fields by DataPropertyName, rather
        ' than generating new ones.
        gvSelect.AutoGenerateColumns = False
        gvSelect.DataSource = Repository.ActiveRep.Database.DataView(sSelect)

        ' Collects the keys already chosen so the matching rows in the new results can be ticked
        ' again.
        Dim dlFeedKey As New List(Of String)
        If lbReturn.Items.Count > 0 Then
            For iRow As Integer = 0 To lbReturn.Items.Count - 1
                dlFeedKey.Add(dtReturn.Rows(iRow).Item("FeedID").ToString)
            Next
        End If

        Dim sPref As String = "F"
        If CInt(ddTableSource.SelectedItem.Item("TableSource")) = 2 Then sPref = "M"

        ' The loop runs only when names need translating or some rows need re-ticking.
        If sFeedSource.ToLower.Contains("'standard'") And Repository.LanguageName.ToLower <> "English".ToLower Or dlFeedKey.Count > 0 Then
            For Each dgRowData As DataGridViewRow In gvSelect.Rows
                If sFeedSource.ToLower.Contains("'standard'") And Repository.LanguageName.ToLower <> "English".ToLower Then
                    ' The translation key is "Feed." plus FeedRef, with FeedName as the fallback
                    ' text.
                    Dim sTrans As String = Translation.Translate("Feed." & dgRowData.Cells("FeedRef").Value, dgRowData.Cells("FeedName").Value, True)
                    dgRowData.Cells("FeedTrans").Value = sTrans
                End If
                If dlFeedKey.Contains(sPref & dgRowData.Cells("FeedID").Value) Then
                    dgRowData.Cells("Checked").Value = True
                End If
            Next
        End If

        ' Column visibility decides which name gvSelect_CellValueChanged stores in dtReturn, so it
        ' must match the source and language tested here.
        If sFeedSource.ToLower.Contains("'standard'") And Repository.LanguageName.ToLower <> "English".ToLower Then
            gvSelect.Columns.Item("FeedName").Visible = False
            gvSelect.Columns.Item("FeedTrans").Visible = True
        Else
            gvSelect.Columns.Item("FeedName").Visible = True
            gvSelect.Columns.Item("FeedTrans").Visible = False
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmFeedsSelect.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
