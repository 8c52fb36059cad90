''' <summary>
''' Lists the mixes in MixMixes for one feed source in an editable grid bound to dbData, filtered by
''' feed type, client and mill drop-downs, and opens frmMix windows to add or edit a single mix.
''' Load fills the four filter lists and the CostUOM choices, then triggers mnuRefresh, which builds
''' a SELECT from the current selections and rebinds the grid. The same refresh runs again when a
''' filter changes, after copy or import, and when the open frmMix raises MixChanged. HasChanged and
''' _DelList carry unsaved work between handlers: edits and deletions set them, mnuSave writes the
''' queued deletes and then the bound rows, and a refresh or save clears them. Scan, copy, export
''' and print each build a MixInt for the current row's MixID.
''' </summary>
Friend Class frmMixes

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' FeedSource is stored before Load runs, because Load uses it for permissions, the title and
    ''' the initial feed source selection.
    ''' </summary>
    Friend Sub New(Optional ByVal FeedSource As String = "User")
        MyBase.New()
        On Error GoTo ErrorHandler

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SelFeedSource = FeedSource
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region " Event Handlers "

    Private Sub frmMixes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Authorization.EnableForm(Me, SelFeedSource)
        Translation.TranslateForm(Me)
        Me.Text = Translation.Translate("Title." & SelFeedSource & "Mixes", SelFeedSource & " Mixes")
        ' Selecting the matching source inside LoadFeedSources fires the SelectedIndexChanged
        ' handler, which can refresh before the other lists are filled. Those lists still report
        ' SelectedIndex -1, which applies no type filter and the full client and mill lists. The
        ' explicit refresh below then runs with every list loaded.
        LoadFeedSources()
        LoadClients()
        LoadMills()
        LoadFeedTypes()
        LoadFeedUOMs()
        mnuRefresh.PerformClick()
        ' Reset after the refresh so nothing counts as unsaved on opening, even when the refresh
        ' exited early.
        HasChanged = False
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixes.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmMixes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler

        Dim Ans As Integer
        ' Yes saves first. If HasChanged is still True afterwards, the save hit its error handler,
        ' which skips the reset, so closing is cancelled just as for Cancel. No closes and drops
        ' the edits.
        If HasChanged And mnuSave.Enabled Then
            Ans = MsgBox(Translation.Translate("Error.SaveChanges"), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges"))
            If Ans = MsgBoxResult.Yes Then mnuSave.PerformClick()
            If Ans = MsgBoxResult.Cancel Or (Ans = MsgBoxResult.Yes And HasChanged) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Teardown only runs once closing has not been cancelled above.
        If _MixInt IsNot Nothing Then
            _MixInt.Dispose()
            _MixInt = Nothing
        End If
        dbData.Dispose()
        dbData = Nothing

        FeedSourceList.Clear()
        FeedSourceList = Nothing
        FeedTypeList.Clear()
        FeedTypeList = Nothing
        ClientList.Clear()
        ClientList = Nothing
        MillList.Clear()
        MillList = Nothing
        _DelList.Clear()
        _DelList = Nothing
        dlgMix = Nothing

        Me.Dispose()
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Prompts when a filter list opens, before anything is picked, because the pick triggers a
    ''' refresh that discards unsaved grid edits and queued deletes. There is no Cancel: answering
    ''' No lets the refresh drop them.
    ''' </summary>
    Private Sub ddSelections_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClient.DropDown, ddMill.DropDown, ddFeedType.DropDown, ddFeedSource.DropDown
        On Error GoTo ErrorHandler
        Dim Ans As Integer
        If HasChanged Then
            Ans = MsgBox(Translation.Translate("Error.SaveChanges"), MsgBoxStyle.YesNo, Translation.Translate("Title.SaveChanges"))
            If Ans = MsgBoxResult.Yes Then mnuSave.PerformClick()
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.ddSelections.DropDown Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub ddSelections_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClient.SelectedIndexChanged, ddMill.SelectedIndexChanged, ddFeedType.SelectedIndexChanged, ddFeedSource.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' sender is late bound, so Name is resolved at run time. Only the feed source list
        ' re-applies permissions, using the source key at the selected index rather than the
        ' translated text shown.
        If sender.name = "ddFeedSource" Then
            Authorization.EnableForm(Me, FeedSourceList(ddFeedSource.SelectedIndex))
        End If
        mnuRefresh.PerformClick()
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.ddSelections.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' CellValidating reads the column and row from these fields, not from its own event arguments.
    ''' </summary>
    Private Sub gvAppData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvAppData.CellEnter
        ColIndex = e.ColumnIndex
        RowIndex = e.RowIndex
    End Sub

    ''' <summary>
    ''' Starting an edit marks the form dirty even if the value ends up unchanged.
    ''' </summary>
    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        HasChanged = True
        ColIndex = e.ColumnIndex
        RowIndex = e.RowIndex
    End Sub

    ''' <summary>
    ''' FeedRef must be unique across every mix, not just the shown feed source. The database query
    ''' sees saved values, and the grid loop sees pending ones. Example: changing the ref on MixID 7
    ''' to a ref that saved mix 12 already has gives a count of 1, so the message shows and e.Cancel
    ''' keeps focus in the cell.
    ''' </summary>
    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo ErrorHandler

        If gvAppData.Columns(ColIndex).DataPropertyName = "FeedRef" Then
            Dim CheckRef As Boolean
            Dim SelMixID As Integer = 0
            ' A new row's blank MixID gives an empty string, so SelMixID stays 0 and every
            ' database row with that ref counts.
            If gvAppData.Rows(RowIndex).Cells("MixID").Value.ToString.Length > 0 Then
                SelMixID = gvAppData.Rows(RowIndex).Cells("MixID").Value
            End If
            ' FormattedValue is the proposed text; the cell's Value still holds the old one.
            Dim SelFeedRef As String = e.FormattedValue

            CheckRef = False
            If Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes WHERE MixID<>" & SelMixID.ToString & " AND FeedRef='" & SelFeedRef.ToString.Replace("'", "''") & "'").Count > 0 Then
                CheckRef = True
            End If
            For Each dr As DataGridViewRow In gvAppData.Rows
                If Not IsDBNull(dr.Cells("MixID").Value) Then
                    If dr.Cells("MixID").Value <> SelMixID AndAlso Not IsDBNull(dr.Cells("FeedRef").Value) AndAlso dr.Cells("FeedRef").Value IsNot Nothing AndAlso dr.Cells("FeedRef").Value = SelFeedRef Then
                        CheckRef = True
                    End If
                End If
            Next

            If CheckRef = True Then
                MsgBox(Translation.Translate("Error.FeedRef.Unique"), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid"))
                e.Cancel = True
            End If
        End If

        ' LogUser is stamped only on an edited cell.
        If gvAppData.IsCurrentCellInEditMode Then gvAppData.Rows(RowIndex).Cells("LogUser").Value = Authorization.User.LoginUser

        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo ErrorHandler

        mnuRecordEdit.PerformClick()

        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' -1 is passed in place of a MixID for the add path, while edit passes the current row's
    ''' MixID. The window is a non-modal MDI child, so this list stays usable.
    ''' </summary>
    Private Sub mnuRecordAdd_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo ErrorHandler
        mdiMain.Cursor = Cursors.WaitCursor
        ' dlgMix is declared WithEvents, so reassigning it moves the MixChanged subscription to
        ' the newest window. An earlier window's MixChanged no longer refreshes this list.
        dlgMix = New frmMix(SelFeedSource, -1)
        dlgMix.MdiParent = mdiMain
        dlgMix.Show()
        mdiMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        Logging.LogError("frmMixes.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo ErrorHandler
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                mdiMain.Cursor = Cursors.WaitCursor
                dlgMix = New frmMix(SelFeedSource, gvAppData.CurrentRow.Cells("MixID").Value)
                dlgMix.MdiParent = mdiMain
                dlgMix.Show()
                mdiMain.Cursor = Cursors.Default
            End If
        End If
        Exit Sub

ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        Logging.LogError("frmMixes.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Acts on the current row only, after the user confirms.
    ''' </summary>
    Private Sub mnuRecordDelete_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo ErrorHandler
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If MsgBox(Translation.Translate("Error.Delete"), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete")) = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Delete only drops the row from the bound view, so the bound Save does not write
                ' it back, and queues its MixID. The database rows go at the next Save.
                _DelList.Add(gvAppData.CurrentRow.Cells("MixID").Value)
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                HasChanged = True
            End If
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        ' Pushes the cell still being edited into its bound row, so dbData.Save below includes it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Dim s As String
        ' For each queued MixID, the MixFeeds and MixTotals rows that reference it are deleted
        ' before its MixMixes row. An error stops the sequence, leaving _DelList and HasChanged
        ' set.
        Dim SQLList As New List(Of String)
        For Each s In _DelList
            ' The MixID is added unquoted, as a number. For example, "15" gives DELETE FROM
            ' MixFeeds WHERE MixID=15.
            SQLList.Add("DELETE FROM MixFeeds WHERE MixID=" & s.Replace("'", "''"))
        Next
        Repository.ActiveRep.Database.BatchUpdate("MixFeeds", SQLList)
        SQLList.Clear()

        For Each s In _DelList
            SQLList.Add("DELETE FROM MixTotals WHERE MixID=" & s.Replace("'", "''"))
        Next
        Repository.ActiveRep.Database.BatchUpdate("MixTotals", SQLList)
        SQLList.Clear()

        For Each s In _DelList
            SQLList.Add("DELETE FROM MixMixes WHERE MixID=" & s.Replace("'", "''"))
        Next
        Repository.ActiveRep.Database.BatchUpdate("MixMixes", SQLList)
        ' A freed MixID can go to the next new mix, so the queue is not run again.
        _DelList.Clear()

        dbData.Save()
        HasChanged = False

        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Exits before the form has a handle or while no feed source is selected, leaving the grid as
    ''' it was.
    ''' </summary>
    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click, dlgMix.MixChanged
        On Error GoTo ErrorHandler
        If Me.IsHandleCreated = False Then Exit Sub
        If ddFeedSource.SelectedIndex < 0 Then Exit Sub

        ' The source key comes from FeedSourceList, so switching sources also changes the title.
        SelFeedSource = FeedSourceList(ddFeedSource.SelectedIndex)
        Me.Text = Translation.Translate("Title." & SelFeedSource & "Mixes", SelFeedSource & " Mixes")

        Dim SelFeedType As String = ""
        ' Index 0 of the type list is "All", so only a later entry adds a type filter.
        If ddFeedType.SelectedIndex > 0 Then
            SelFeedType = FeedTypeList(ddFeedType.SelectedIndex)
        End If
        Dim SelClientRef As String = ""
        ' For clients and mills, index 0 and no selection (-1) both take the full list from
        ' List(True). Its text is placed inside IN ( ) as it stands, and an empty result adds no
        ' clause.
        If ddClient.SelectedIndex <= 0 Then
            SelClientRef = ClientObj.Clients.List(True)
        Else
            SelClientRef = "'" & ClientList(ddClient.SelectedIndex).ToString.Replace("'", "''") & "'"
        End If
        Dim SelMillRef As String = ""
        If ddMill.SelectedIndex <= 0 Then
            SelMillRef = MillObj.Mills.List(True)
        Else
            SelMillRef = "'" & MillList(ddMill.SelectedIndex).ToString.Replace("'", "''") & "'"
        End If

        Dim SelSQL As String = "SELECT * FROM MixMixes WHERE FeedSource='" & SelFeedSource.Replace("'", "''") & "'"
        ' A mix with no FeedType matches every type filter. For example, picking Grower appends
        ' AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('Grower')).
        If SelFeedType.Length > 0 Then SelSQL &= " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & SelFeedType.Replace("'", "''") & "'))"
        If SelClientRef.ToString.Length > 0 Then
            SelSQL &= " AND (ClientRef IN (" & SelClientRef & ")"
            ' Only the unfiltered case also includes mixes whose client is null, blank or 'All'.
            ' Picking client ABC gives just AND (ClientRef IN ('ABC')).
            If ddClient.SelectedIndex <= 0 Then SelSQL &= " OR ClientRef IS NULL OR ClientRef='' OR ClientRef='All'"
            SelSQL &= ")"
        End If
        If SelMillRef.ToString.Length > 0 Then
            SelSQL &= " AND (MillRef IN (" & SelMillRef & ")"
            If ddMill.SelectedIndex <= 0 Then SelSQL &= " OR MillRef IS NULL OR MillRef='' OR MillRef='All'"
            SelSQL &= ")"
        End If

        ' The old binding is disposed only after the grid points at the new view, so the grid is
        ' never bound to a disposed view.
        Dim OldData As intDataBind = dbData
        dbData = Repository.ActiveRep.Database.DataBind(SelSQL)
        ' Columns come from the designer and map by DataPropertyName. The grid code reads the
        ' MixID, FeedRef and LogUser cells by those names.
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbData.DataView
        If OldData IsNot Nothing Then OldData.Dispose()
        ' Every refresh replaces dbData, clears HasChanged and the queued deletes, so unsaved
        ' grid edits are dropped here. The prompt in the DropDown handler is what protects them.
        HasChanged = False
        _DelList.Clear()

        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler
        Assistance.LoadHelp("MixMixes")
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler
        Me.Close()
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Any MixInt still held from a print is disposed first. A fresh one is built for the current
    ''' MixID and released once the scan returns.
    ''' </summary>
    Private Sub mnuOptionsScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsScan.Click
        On Error GoTo ErrorHandler
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If _MixInt IsNot Nothing Then
                    _MixInt.Dispose()
                    _MixInt = Nothing
                End If
                _MixInt = New MixInt(gvAppData.CurrentRow.Cells("MixID").Value)
                _MixInt.Scan()
                _MixInt.Dispose()
                _MixInt = Nothing
            End If
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuOptionsScan.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsCopy_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsCopy.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If _MixInt IsNot Nothing Then
                    _MixInt.Dispose()
                    _MixInt = Nothing
                End If
                _MixInt = New MixInt(gvAppData.CurrentRow.Cells("MixID").Value)
                _MixInt.Copy()
                _MixInt.Dispose()
                _MixInt = Nothing

                ' Refreshes so the copy appears in the grid. This also drops unsaved grid edits
                ' and queued deletes.
                mnuRefresh.PerformClick()
            End If
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuOptionsCopy.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click
        On Error GoTo ErrorHandler
        ' Import needs no current row, and the refresh shows the imported mix.
        Mix.ImportMix()
        mnuRefresh.PerformClick()
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsExport.Click
        On Error GoTo ErrorHandler
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If _MixInt IsNot Nothing Then
                    _MixInt.Dispose()
                    _MixInt = Nothing
                End If
                _MixInt = New MixInt(gvAppData.CurrentRow.Cells("MixID").Value)
                _MixInt.Export()
                _MixInt.Dispose()
                _MixInt = Nothing
            End If
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuOptionsExport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsPrint.Click
        On Error GoTo ErrorHandler
        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If _MixInt IsNot Nothing Then
                    _MixInt.Dispose()
                    _MixInt = Nothing
                End If
                _MixInt = New MixInt(gvAppData.CurrentRow.Cells("MixID").Value)
                ' The CalcInt is built over _MixInt before Print. _MixInt stays assigned
                ' afterwards until the next option command or closing disposes it.
                Dim iCalcInt As CalcInt = New CalcInt(_MixInt, , , ePropertyName.DataValue, ePropertyName.DMConcentration)
                _MixInt.Print()
            End If
        End If
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

    ' user values
    Private SelFeedSource As String = "User"

    ''' <summary>
    ''' Each list holds the key for the drop-down item at the same index, so items must be added to
    ''' a list and its drop-down together.
    ''' </summary>
    Private FeedSourceList As New ArrayList
    Private FeedTypeList As New ArrayList
    Private ClientList As New ArrayList
    Private MillList As New ArrayList

    ' declare private data objects
    Private dbData As intDataBind
    ''' <summary>
    ''' Set by any cell edit or delete, and cleared by a successful save or any refresh. Closing and
    ''' opening a filter list check it before work is lost.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' Last cell entered or edited, which CellValidating uses to find the column and row.
    ''' </summary>
    Private ColIndex As Integer = 0
    Private RowIndex As Integer = 0
    Private _MixInt As MixInt = Nothing
    ''' <summary>
    ''' MixIDs of rows deleted from the grid but not yet from the database.
    ''' </summary>
    Private _DelList As New List(Of String)

    ''' <summary>
    ''' Its MixChanged event is handled by mnuRefresh_Click.
    ''' </summary>
    Private WithEvents dlgMix As frmMix


    ''' <summary>
    ''' Only sources whose "MixMixes." permission exists and is enabled are listed. If SelFeedSource
    ''' is not among them, nothing is selected and refresh leaves the grid empty.
    ''' </summary>
    Private Sub LoadFeedSources()
        On Error GoTo ErrorHandler
        FeedSourceList.Clear()
        ddFeedSource.Items.Clear()
        For Each iSource As iFeedSource In Feed.FeedSources
            If Authorization.Permissions("MixMixes." & iSource.SourceName) IsNot Nothing Then
                If Authorization.Permissions("MixMixes." & iSource.SourceName).IsEnabled Then
                    FeedSourceList.Add(iSource.SourceName)
                    Dim idx As Integer = ddFeedSource.Items.Add(iSource.SourceTrans)
                    If iSource.SourceName = SelFeedSource Then ddFeedSource.SelectedIndex = idx
                End If
            End If
        Next
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.LoadFeedSources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadClients()
        On Error GoTo ErrorHandler
        ClientList.Clear()
        ddClient.Items.Clear()
        For Each dr As DataRow In ClientObj.Clients.DataTable(True, True).Rows
            ClientList.Add(dr("ClientRef"))
            Dim idx As Integer = ddClient.Items.Add(dr("ClientName"))
        Next
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadMills()
        On Error GoTo ErrorHandler
        MillList.Clear()
        ddMill.Items.Clear()
        For Each dr As DataRow In MillObj.Mills.DataTable(True, True).Rows
            MillList.Add(dr("MillRef"))
            Dim idx As Integer = ddMill.Items.Add(dr("MillName"))
        Next
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedTypes()
        On Error GoTo ErrorHandler
        FeedTypeList.Clear()
        ddFeedType.Items.Clear()
        FeedTypeList.Add("All")
        ddFeedType.Items.Add(Translation.Translate("Title.All", "All"))
        ' ORDER BY groups equal types together, and Contains skips repeats. Each type is listed
        ' once after "All", with its translated name shown.
        For Each dr As DataRowView In Repository.ActiveRep.Database.DataView("SELECT FeedType FROM MixMixes ORDER BY FeedType")
            If Not FeedTypeList.Contains(dr("FeedType")) Then
                FeedTypeList.Add(dr("FeedType"))
                ddFeedType.Items.Add(Translation.Translate("Title." & dr("FeedType"), dr("FeedType")))
            End If
        Next
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedUOMs()
        On Error GoTo ErrorHandler
        Dim iList As New List(Of eUOMType)
        iList.Add(eUOMType.Amount)
        iList.Add(eUOMType.Bulk)
        ' Only Amount and Bulk units are offered. The cell stores UOMName and shows UOMTrans.
        CostUOM.DataSource = Conversion.UOMs.DataTable(iList, eUOMConv.All, True)
        CostUOM.ValueMember = "UOMName"
        CostUOM.DisplayMember = "UOMTrans"
        Exit Sub

ErrorHandler:
        Logging.LogError("frmMixes.LoadFeedUOMs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
