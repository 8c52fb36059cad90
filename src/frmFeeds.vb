''' <summary>
''' Shows and edits the feed records of one feed source at a time in a grid bound to dbBind,
''' filtered by the feed type, client and mill drop-downs, with the Lab source reading SetSamples
''' instead of SetFeeds. Load fills the drop-down lists and then triggers Refresh, which builds the
''' SELECT for the current selections and rebinds the grid. Rows are edited in the grid or through
''' the modal frmFeed dialog, and Save commits the grid edit, writes translation rows for the
''' Standard source and then saves dbBind. HasChanged records unsaved edits: cell edits, dialog
''' FeedChanged events and deletes set it, Save and Refresh clear it, and closing the form or
''' opening a drop-down offers to save while it is set. Copy, Import, lab sample import and sample
''' clearing work straight on the database and then refresh, while Export only writes a file.
''' </summary>
Friend Class frmFeeds

    ''' <summary>
    ''' Table searched by the duplicate FeedRef check in CellValidating; it is kept in step with the
    ''' selected source.
    ''' </summary>
    Private FeedTable As String = "SetFeeds"
    ''' <summary>
    ''' Key name of the current source, compared with "Lab" exactly and with "standard"
    ''' case-insensitively; Refresh rewrites it from the source drop-down.
    ''' </summary>
    Private SelFeedSource As String = "User"
    ''' <summary>
    ''' Each list runs parallel to its drop-down: item i holds the key value for the translated text
    ''' at index i, so a drop-down's SelectedIndex reads the matching key here.
    ''' </summary>
    Private FeedSourceList As New ArrayList
    Private FeedTypeList As New ArrayList
    Private ClientList As New ArrayList
    Private MillList As New ArrayList
    ''' <summary>
    ''' Binding behind the grid; each Refresh replaces it with a new one without saving the old, and
    ''' Save writes through it.
    ''' </summary>
    Private dbBind As intDataBind
    ''' <summary>
    ''' True while the grid holds edits not yet saved.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' Position of the last cell entered or put into edit mode; CellValidating reads these instead
    ''' of the indices in its own event arguments.
    ''' </summary>
    Private ColIndex As Integer = 0
    Private RowIndex As Integer = 0


#Region "Form Operations"

    'DEFAULT
    Friend Sub New(Optional ByVal FeedSource As String = "User")
        On Error GoTo ErrorHandler

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelFeedSource = FeedSource
        ' Lab sources read SetSamples; every other source reads SetFeeds. FeedTable drives the
        ' FeedRef uniqueness check and follows a later change of source.
        If FeedSource = "Lab" Then
            FeedTable = "SetSamples"
        Else
            FeedTable = "SetFeeds"
        End If
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    'FORM LOAD
    Private Sub frmFeeds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        ' EnableForm gets the source name, so the form's enabled state can differ per source.
        EnableForm(Me, SelFeedSource)
        TranslateForm(Me)
        Me.Text = Translate("Title." & SelFeedSource & "Feeds", SelFeedSource & " Feeds", False)

        ' The lists must be filled before the refresh below, since Refresh reads their selected
        ' indexes. Setting ddFeedSource.SelectedIndex inside LoadFeedSources raises
        ' SelectedIndexChanged, so a first refresh can already run while the client, mill and type
        ' lists are still empty; the refresh at the end then rebinds with every list filled.
        LoadFeedSources()
        LoadClients()
        LoadMills()
        LoadFeedTypes()
        LoadFeedUOMs()
        mnuRefresh.PerformClick()

        ' Loading and binding are not edits, so the form starts clean.
        HasChanged = False
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmFeeds.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub frmFeeds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' The prompt appears only when there are unsaved edits and Save is enabled; otherwise the
        ' form closes and discards them.
        If HasChanged And mnuSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()
                    ' Save clears HasChanged only when it reaches its end, so if it fails into its
                    ' error handler the flag stays set and closing is cancelled rather than losing
                    ' the edits.
                    If HasChanged Then e.Cancel = True : Exit Sub

                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' After the prompt the binding, the key lists and the dialog are released, and the form
        ' disposes itself.
        If dbBind IsNot Nothing Then
            dbBind.Dispose()
            dbBind = Nothing
        End If
        FeedSourceList.Clear()
        FeedSourceList = Nothing
        FeedTypeList.Clear()
        FeedTypeList = Nothing
        ClientList.Clear()
        ClientList = Nothing
        MillList.Clear()
        MillList = Nothing

        If dlgFeed IsNot Nothing Then
            dlgFeed.Dispose()
            dlgFeed = Nothing
        End If

        Me.Dispose()
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' An edit made in the frmFeed dialog counts as an unsaved change here as well.
    ''' </summary>
    Private Sub FeedChanged() Handles dlgFeed.FeedChanged
        HasChanged = True
    End Sub
#End Region

#Region "Selection Control Operations"

    ''' <summary>
    ''' Picking a new item in any filter refreshes and rebinds the grid, which drops pending edits,
    ''' so the user is offered a save first. There is no Cancel here: answering No and then choosing
    ''' an item loses the edits.
    ''' </summary>
    Private Sub ddSelections_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddFeedSource.DropDown, ddFeedType.DropDown, ddClient.DropDown, ddMill.DropDown
        On Error GoTo ErrorHandler

        If HasChanged Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNo, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    mnuSave.PerformClick()

                Case MsgBoxResult.No

            End Select
        End If
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.ddSelections.DropDown Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub ddSelections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddFeedSource.SelectedIndexChanged, ddFeedType.SelectedIndexChanged, ddClient.SelectedIndexChanged, ddMill.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' The name is read late-bound from sender; only the source drop-down changes the source
        ' state, while all four drop-downs reach the refresh below.
        If sender.name = "ddFeedSource" Then
            SelFeedSource = FeedSourceList.Item(ddFeedSource.SelectedIndex)
            EnableForm(Me, FeedSourceList.Item(ddFeedSource.SelectedIndex))
            ' Lab rows cannot be copied, exported or imported, and lab sample import is switched
            ' off for every other source; each branch only disables items.
            If SelFeedSource = "Lab" Then
                mnuOptionsCopy.Enabled = False
                mnuOptionsExport.Enabled = False
                mnuOptionsImport.Enabled = False
            Else
                mnuOptionsLabSamples.Enabled = False
            End If

            ' Lab samples have no feed type or mill filter, so those drop-downs are disabled. The
            ' client list is reloaded because LoadClients reads sample clients for Lab and the
            ' client table otherwise.
            If FeedSourceList.Item(ddFeedSource.SelectedIndex) = "Lab" Then
                FeedTable = "SetSamples"
                ddFeedType.Enabled = False
                ddMill.Enabled = False

                LoadClients()
            Else
                FeedTable = "SetFeeds"
                ddFeedType.Enabled = True
                ddMill.Enabled = True
                mnuRecordClearSamples.Enabled = False

                LoadClients()
            End If
        End If


        ' Every filter change rebinds the grid, so the new selection takes effect at once.
        mnuRefresh.PerformClick()
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.ddSelections.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region "Grid View Operations"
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
        On Error GoTo ErrorHandler

        ' The FeedRef check runs when the column last entered binds to FeedRef. A value is in use
        ' if a stored row in FeedTable with another FeedID has it, or another grid row, including
        ' ones not yet saved, has it. For example, typing "Corn" in the row with FeedID 12 while
        ' the row with FeedID 15 shows "Corn" sets blnInUse, and e.Cancel keeps the cell in edit.
        If gvAppData.Columns(ColIndex).DataPropertyName = "FeedRef" Then
            Dim FeedID As Integer = 0
            ' An empty FeedID counts as 0, the value Add gives new rows.
            If gvAppData.Rows(RowIndex).Cells("FeedID").Value.ToString.Length > 0 Then
                FeedID = gvAppData.Rows(RowIndex).Cells("FeedID").Value
            End If
            ' FormattedValue is the text typed, not yet written to the bound row.
            Dim NewRef As String = e.FormattedValue
            Dim blnInUse As Boolean = False

            Dim tblBind As Data.DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM " & FeedTable & " WHERE FeedID<>" & FeedID.ToString & " AND FeedRef='" & NewRef.Replace("'", "''") & "'")
            If tblBind.Count > 0 Then blnInUse = True

            For Each dr As DataGridViewRow In gvAppData.Rows
                ' Rows whose FeedID is DBNull are skipped, and rows sharing the edited row's
                ' FeedID, including itself, are never compared.
                If IsDBNull(dr.Cells("FeedID").Value) = False Then
                    If dr.Cells("FeedID").Value <> FeedID And dr.Cells("FeedRef").Value = NewRef Then
                        blnInUse = True
                    End If
                End If
            Next

            If blnInUse Then
                MsgBox(Translate("Error.FeedRef.Unique", "", False), MsgBoxStyle.OkOnly, Translate("Title.Invalid", "", False))
                e.Cancel = True
            End If
        End If

        ' This runs for every edited cell, not only FeedRef, so any edited row records the
        ' current login user.
        If gvAppData.IsCurrentCellInEditMode Then gvAppData.Rows(RowIndex).Cells("LogUser").Value = User.LoginUser
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick
        On Error GoTo ErrorHandler

        mnuRecordEdit.PerformClick()
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Toolbar Operations"

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        ' Pushes any value still in an edited cell into its bound row, so the translation pass and
        ' dbBind.Save see it.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' Only the Standard source shows translated names (TransNew) in place of FeedName, so only
        ' it writes to AppTranslations.
        If SelFeedSource.ToLower = "standard" Then
            Dim SQLList As New List(Of String)
            Dim SQLText As String

            For Each dr As DataGridViewRow In gvAppData.Rows
                ' A Standard row with a blank FeedName takes its translated text, so the stored
                ' row gets a name.
                If dr.Cells("FeedName").Value.ToString.Length = 0 And dr.Cells("TransNew").Value.ToString.Length > 0 Then
                    dr.Cells("FeedName").Value = dr.Cells("TransNew").Value
                End If

                ' Each translation key is "Feed." plus FeedRef, the key every reader looks up. If no
                ' row exists, one is inserted with TransEnglish and, when the current language is
                ' not English, the Trans<language> column as well, both set to TransNew. For
                ' example, with language German and FeedRef "Corn" this gives INSERT INTO
                ' AppTranslations (TransRef,TransEnglish,TransGerman) VALUES ('Feed.Corn',<TransNew>,<TransNew>).
                If Repository.ActiveRep.Database.DataView("SELECT * FROM AppTranslations WHERE TransRef='Feed." & dr.Cells("FeedRef").Value.ToString.Replace("'", "''") & "'").Count = 0 Then
                    SQLText = "INSERT INTO AppTranslations (TransRef,TransEnglish"
                    If Repository.LanguageName.ToString.ToLower <> "english" Then
                        SQLText &= ",Trans" & Repository.LanguageName
                    End If
                    SQLText &= ") VALUES ('Feed." & dr.Cells("FeedRef").Value.ToString.Replace("'", "''") & "','" & dr.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
                    If Repository.LanguageName.ToString.ToLower <> "english" Then
                        SQLText &= ",'" & dr.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
                    End If
                    SQLText &= ")"

                    ' Identical statements are kept once, so two rows with the same FeedRef and
                    ' the same text give a single INSERT.
                    If SQLList.Contains(SQLText) = False Then
                        SQLList.Add(SQLText)
                    End If
                Else
                    ' An existing translation is rewritten only when TransNew differs from
                    ' TransOld, which Refresh set to the same loaded text; only the current
                    ' language's column is updated.
                    If dr.Cells("TransNew").Value.ToString <> dr.Cells("TransOld").Value.ToString Then
                        SQLText = "UPDATE AppTranslations SET Trans" & Repository.LanguageName & "='" & dr.Cells("TransNew").Value.ToString.Replace("'", "''") & "' WHERE TransRef='Feed." & dr.Cells("FeedRef").Value.ToString.Replace("'", "''") & "'"
                        If SQLList.Contains(SQLText) = False Then
                            SQLList.Add(SQLText)
                        End If
                    End If
                End If
            Next
            ' The translation statements run before dbBind.Save, so if that save then fails they
            ' are already written and HasChanged stays set.
            Repository.ActiveRep.Database.BatchUpdate("AppTranslations", SQLList)
        End If

        dbBind.Save()
        HasChanged = False
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        ' With no source selected the current binding and grid are left as they are.
        If ddFeedSource.SelectedIndex < 0 Then Exit Sub
        SelFeedSource = FeedSourceList.Item(ddFeedSource.SelectedIndex)
        Me.Text = Translate("Title." & SelFeedSource & "Feeds", SelFeedSource & " Feeds", False)
        Dim SelFeedType As String = ""
        Dim SelClients As String = ""
        Dim SelMills As String = ""
        Dim sqlText As String

        ' The blank TransOld and TransNew columns let the grid's translation columns bind for Lab
        ' too. The client filter is added only when a client other than the first entry, "All"
        ' with an empty key, is chosen; for example client "C1" gives " AND (ClientRef IN
        ' ('C1'))".
        If SelFeedSource = "Lab" Then
            sqlText = "SELECT *, '' AS TransOld, '' AS TransNew FROM SetSamples WHERE FeedSource='" & SelFeedSource.Replace("'", "''") & "'"
            If ddClient.SelectedIndex > 0 Then SelClients = "'" & ClientList.Item(ddClient.SelectedIndex).Replace("'", "''") & "'"
            If SelClients.ToString.Length > 0 Then
                sqlText &= " AND (ClientRef IN (" & SelClients & ")"
                If Not (ddClient.SelectedIndex > 0) Then
                    sqlText &= " OR " & "ClientRef IS NULL OR ClientRef='' OR ClientRef='All'"
                End If
                sqlText &= ")"
            End If
            dbBind = Repository.ActiveRep.Database.DataBind(sqlText)
        Else
            ' The blank LabName column lets the grid's lab column bind even though SetFeeds rows
            ' have no lab.
            sqlText = "SELECT *, '' AS TransOld, '' AS TransNew,'' As LabName FROM SetFeeds WHERE FeedSource='" & SelFeedSource.Replace("'", "''") & "'"

            ' Index 0 means no filter for each drop-down. With type "Grain" the query gains " AND
            ' (FeedType IS NULL OR FeedType='' OR FeedType IN ('Grain'))", so rows without a type
            ' still appear.
            If ddFeedType.SelectedIndex > 0 Then SelFeedType = FeedTypeList.Item(ddFeedType.SelectedIndex).Replace("'", "''")
            If ddClient.SelectedIndex > 0 Then
                SelClients = "'" & ClientList.Item(ddClient.SelectedIndex).Replace("'", "''") & "'"
            Else
                ' With no single client chosen, the list from ClientObj.Clients.List is used
                ' inside IN, and rows with no client, an empty one or 'All' are also let through;
                ' if that list is empty no client filter is added. Mills follow the same rule
                ' below.
                SelClients = ClientObj.Clients.List(True)
            End If
            If ddMill.SelectedIndex > 0 Then
                SelMills = "'" & MillList.Item(ddMill.SelectedIndex).Replace("'", "''") & "'"
            Else
                SelMills = MillObj.Mills.List(True)
            End If

            If SelFeedType.Length > 0 Then
                sqlText &= " AND (FeedType IS NULL OR FeedType='' OR FeedType IN ('" & SelFeedType & "'))"
            End If
            If SelClients.ToString.Length > 0 Then
                sqlText &= " AND (ClientRef IN (" & SelClients & ")"
                If Not (ddClient.SelectedIndex > 0) Then
                    sqlText &= " OR " & "ClientRef IS NULL OR ClientRef='' OR ClientRef='All'"
                End If
                sqlText &= ")"
            End If
            If SelMills.ToString.Length > 0 Then
                sqlText &= " AND (MillRef IN (" & SelMills & ")"
                If Not (ddMill.SelectedIndex > 0) Then
                    sqlText &= " OR " & "MillRef IS NULL OR MillRef='' OR MillRef='All'"
                End If
                sqlText &= ")"
            End If

            ' The new binding replaces dbBind without saving the previous one, which is why the
            ' drop-downs offer a save first.
            dbBind = Repository.ActiveRep.Database.DataBind(sqlText)
        End If

        ' Both columns get the translation of "Feed." plus FeedRef, falling back to FeedName; Save
        ' compares them to find which rows had their translation edited.
        If SelFeedSource.ToLower = "standard" Then
            For Each dr As Data.DataRowView In dbBind.DataView
                dr("TransOld") = Translate("Feed." & dr("FeedRef"), dr("FeedName"), True)
                dr("TransNew") = Translate("Feed." & dr("FeedRef"), dr("FeedName"), True)
            Next
        End If

        ' Only the columns defined on the grid are shown, so the extra query columns stay hidden
        ' unless made visible here.
        gvAppData.AutoGenerateColumns = False
        gvAppData.DataSource = dbBind.DataView()
        ' Standard rows are edited through their translated name, so TransNew takes the place of
        ' FeedName.
        If SelFeedSource.ToLower = "standard" Then
            gvAppData.Columns.Item("TransNew").Visible = True
            gvAppData.Columns.Item("FeedName").Visible = False
        Else
            gvAppData.Columns.Item("TransNew").Visible = False
            gvAppData.Columns.Item("FeedName").Visible = True
        End If

        ' Lab samples carry no cost, so the cost columns are hidden and LabName shown.
        If SelFeedSource.ToLower = "lab" Then
            gvAppData.Columns.Item("CostUOM").Visible = False
            gvAppData.Columns.Item("CostAmt").Visible = False
            gvAppData.Columns.Item("LabName").Visible = True
        Else
            gvAppData.Columns.Item("CostUOM").Visible = True
            gvAppData.Columns.Item("CostAmt").Visible = True
            gvAppData.Columns.Item("LabName").Visible = False
        End If

        ' The grid now matches the stored data.
        HasChanged = False
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        LoadHelp("SetFeeds")
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Record Operations"

    Private WithEvents dlgFeed As frmFeed
    Private Sub mnuRecordAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
        On Error GoTo ErrorHandler

        Dim FeedRow As DataRowView
        Me.Cursor = Cursors.WaitCursor

        ' The new row gets FeedID 0 so CellValidating treats it as a new record.
        FeedRow = dbBind.DataView.AddNew()
        FeedRow("FeedID") = 0
        Dim FeedUOM As New UOMInt(Nothing, Nothing, Nothing)
        ' FeedUOM is shared with the dialog below, and the FeedRec wraps the new row itself, so
        ' values set in the dialog reach that row.
        Dim iFeed As New iFeedRec(New FeedRec(FeedRow, FeedUOM, -1, -1, "-1"), ePropertyName.DispValue)

        dlgFeed = New frmFeed(SelFeedSource, iFeed, FeedUOM)
        ' The dialog is modal; the row is kept or dropped only after it closes.
        dlgFeed.ShowDialog(Me)
        ' Save always leaves a FeedRef, so a new row without one was never saved and is dropped.
        If iFeed.FeedRef.Length = 0 Then
            FeedRow.Delete()
        Else
            ' Add does not set HasChanged itself; that comes from the dialog's FeedChanged event,
            ' and the row is stored only on the next Save.
            iFeed._FeedRec.Update(-1, -1)
        End If

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmFeeds.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                Dim iFeed As iFeedRec
                Dim FeedUOM As New UOMInt(Nothing, Nothing, Nothing)

                Dim FeedRow As DataRowView
                ' The grid is bound to a DataView, so the current row's bound item is the
                ' DataRowView the dialog edits.
                FeedRow = gvAppData.CurrentRow.DataBoundItem

                iFeed = New iFeedRec(New FeedRec(FeedRow, FeedUOM, -1, -1, "-1"), ePropertyName.DispValue)

                dlgFeed = New frmFeed(SelFeedSource, iFeed, FeedUOM)
                dlgFeed.ShowDialog(Me)
                ' Update runs however the dialog was closed.
                iFeed._FeedRec.Update(-1, -1)
                ' Reassigning the data source rebinds the grid so the dialog's changes show.
                gvAppData.DataSource = dbBind.DataView()
            End If
        End If

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmFeeds.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRecordDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow IsNot Nothing Then
                If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
                ' The row is only marked deleted in the bound data; it stays pending until Save,
                ' and HasChanged makes the prompts cover it.
                CType(gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                HasChanged = True
            End If
        End If

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub mnuRecordClearSamples_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordClearSamples.Click
        On Error GoTo ErrorHandler

        If gvAppData.RowCount > 0 Then
            If MsgBox(Translate("Error.DeleteAll", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub

            Dim SelClients As String = ""
            Dim sqlText As String

            ' Samples are deleted straight in the database, not through dbBind. Without a specific
            ' client, every sample row of the current source is removed.
            sqlText = "DELETE FROM SetSamples WHERE FeedSource='" & SelFeedSource.Replace("'", "''") & "'"
            If ddClient.SelectedIndex > 0 Then SelClients = "'" & ClientList.Item(ddClient.SelectedIndex).Replace("'", "''") & "'"
            If SelClients.ToString.Length > 0 Then
                sqlText &= " AND ClientRef IN (" & SelClients & ")"
            End If
            Repository.ActiveRep.Database.Execute(sqlText)
            HasChanged = True
        End If

        ' The refresh runs even when the grid was empty, and it rebinds to the table after the
        ' delete.
        mnuRefresh.PerformClick()
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuRecordClearSamples.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Option Operations"

    Private Sub mnuOptionsCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsCopy.Click
        On Error GoTo ErrorHandler

        Dim dvList As DataView
        Dim SelList As String = ""

        'GET THE LIST OF FEEDS
        Dim dlgSelect As New frmFeedsSelect(eFieldSource.Feed, SelFeedSource, False)
        dlgSelect.ShowDialog(Me)
        ' Only entries starting with "F" are feeds; the prefix is stripped to leave the FeedID, so
        ' "F12" and "F15" give "12,15".
        For Iterator As Integer = 0 To dlgSelect.FeedIDList.Count - 1
            If dlgSelect.FeedIDList.Item(Iterator).ToString.StartsWith("F") Then
                SelList &= IIf(SelList.Length > 0, ",", "") & dlgSelect.FeedIDList.Item(Iterator).ToString.Substring(1)
            End If
        Next
        dlgSelect.Dispose()
        dlgSelect = Nothing
        ' Nothing chosen in the selection dialog means nothing to copy.
        If SelList.ToString.Length = 0 Then Exit Sub

        dvList = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds" & IIf(SelList.ToString.Length > 0, " WHERE FeedID IN (" & SelList & ")", ""))
        For Each dr2 As Data.DataRowView In dvList
            ' An empty reference from NextFeedRef skips that feed, so no copy is made for it.
            Dim NewRef As String = Feed.NextFeedRef(dr2("FeedRef").ToString, eFieldSource.Feed, 0)
            If NewRef.ToString.Length > 0 Then
                ' Selecting by the new reference gives a binding with SetFeeds' columns to insert
                ' the copy into.
                Dim tblBind As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetFeeds WHERE FeedRef='" & NewRef.ToString.Replace("'", "''") & "'")
                Dim dr1 As Data.DataRow = tblBind.Insert()
                With tblBind
                    ' Every column present in both tables is copied, except that LogUser takes the
                    ' login user, FeedSource becomes "User" and FeedRef takes the new reference,
                    ' so copies always land in the User source.
                    For Each dc1 As DataColumn In dvList.Table.Columns
                        If tblBind.DataView.Table.Columns.Contains(dc1.ColumnName) Then
                            Dim Field1 As String = dc1.ColumnName
                            If dc1.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                dr1(Field1) = User.LoginUser
                            ElseIf dc1.ColumnName.ToString.ToUpper = "FEEDSOURCE" Then
                                dr1(Field1) = "User"
                            ElseIf dc1.ColumnName.ToString.ToUpper = "FEEDREF" Then
                                dr1(Field1) = NewRef
                            Else
                                dr1(Field1) = dr2.Item(dc1.ColumnName)
                            End If
                        End If
                    Next
                    ' Set after the column loop, so it replaces the FeedID copied from the source
                    ' row.
                    dr1("FeedID") = -1
                    ' Each copy is saved on its own binding, apart from the grid's dbBind.
                    tblBind.Save()
                    tblBind.Dispose()
                    tblBind = Nothing
                End With
            End If
        Next
        dvList.Dispose()
        dvList = Nothing
        ' The list is reloaded, as after an import, so a later Save does not write back the rows
        ' it held before the copy.
        mnuRefresh.PerformClick()

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuOptionsCopy.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub mnuOptionsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click
        On Error GoTo ErrorHandler

        ImportFeed()
        mnuRefresh.PerformClick()

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsExport.Click
        On Error GoTo ErrorHandler
        Dim Ofn1 As System.Windows.Forms.SaveFileDialog
        Dim dvList As DataView
        Dim SelList As String = ""

        'GET THE LIST OF FEEDS
        Dim dlgSelect As New frmFeedsSelect(eFieldSource.Feed, SelFeedSource, False)
        dlgSelect.ShowDialog(Me)
        For Iterator As Integer = 0 To dlgSelect.FeedIDList.Count - 1
            If dlgSelect.FeedIDList.Item(Iterator).ToString.StartsWith("F") Then
                SelList &= IIf(SelList.Length > 0, ",", "") & dlgSelect.FeedIDList.Item(Iterator).ToString.Substring(1)
            End If
        Next
        dlgSelect.Dispose()
        dlgSelect = Nothing
        If SelList.ToString.Length = 0 Then Exit Sub

        Dim SelFile As String = ""
        ' The dialog opens in the local data folder; a cancelled dialog leaves FileName empty and
        ' the export stops.
        Ofn1 = New System.Windows.Forms.SaveFileDialog()
        Ofn1.InitialDirectory = Repository.LocalRep.DataFolder
        Ofn1.Filter = "Feed Files (*.ncf)|*.ncf"
        Ofn1.ShowDialog(My.Forms.mdiMain)
        SelFile = Ofn1.FileName.ToString
        If SelFile.ToString.Length = 0 Then Exit Sub

        Dim strLine As String
        ' The file is overwritten, not appended to, and written in the system's default encoding.
        Dim SW1 As System.IO.StreamWriter = New System.IO.StreamWriter(SelFile, False, System.Text.Encoding.Default)
        ' The file is a "Feeds File" header, then for each feed a line holding a single space,
        ' "Begin Feed", one name-tab-value line per column except LogTS, and "End Feed".
        SW1.WriteLine("Feeds File")

        dvList = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds" & IIf(SelList.ToString.Length > 0, " WHERE FeedID IN (" & SelList & ")", ""))
        For Each dr1 As Data.DataRowView In dvList
            SW1.WriteLine(" ")
            SW1.WriteLine("Begin Feed")
            For Each dc1 As DataColumn In dvList.Table.Columns
                If dc1.ColumnName.ToString.ToUpper <> "LOGTS" Then
                    ' CR LF pairs inside a value become "$vbCrLf$" so each value stays on one
                    ' line; a note "a" CR LF "b" is written as Notes, a tab, then "a$vbCrLf$b".
                    strLine = dc1.ColumnName.ToString & vbTab & dr1.Item(dc1.ColumnName).ToString.Replace(vbNewLine, "$vbCrLf$")
                    SW1.WriteLine(strLine)
                End If
            Next
            SW1.WriteLine("End Feed")
        Next
        SW1.Close()
        SW1.Dispose()
        SW1 = Nothing
        dvList.Dispose()
        dvList = Nothing

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuOptionsExport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        ' On an error the writer is closed so the file is not left open.
        If SW1 IsNot Nothing Then SW1.Close()
    End Sub

    Private Sub mnuOptionsLabSamples_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsLabSamples.Click
        On Error GoTo ErrorHandler

        ' The grid is refreshed only while the Lab source is shown, since only that view lists
        ' samples.
        ImportLabSample()
        If FeedSourceList.Item(ddFeedSource.SelectedIndex) = "Lab" Then
            mnuRefresh.PerformClick()
        End If
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuOptionsLabSamples.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPrint.Click
        On Error GoTo ErrorHandler

        MsgBox(Translate("Message.FunctionNotAvailable", "This functionality is not yet available", False), MsgBoxStyle.OkOnly, Translate("Error.NotAvailable", "Not Available", False))
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Load Drop Down Lists"

    Private Sub LoadFeedSources()
        On Error GoTo ErrorHandler

        Dim I As Integer = -1

        FeedSourceList.Clear()
        ddFeedSource.Items.Clear()

        ' A source is offered only when the "SetFeeds." plus source name permission is enabled;
        ' its key name goes into FeedSourceList and its translated text into the drop-down at the
        ' same index.
        For Each iSource As iFeedSource In Feed.FeedSources
            If Authorization.Permissions.Item("SetFeeds." & iSource.SourceName).IsEnabled Then
                FeedSourceList.Add(iSource.SourceName)
                I = ddFeedSource.Items.Add(iSource.SourceTrans)
                ' Setting SelectedIndex raises SelectedIndexChanged, so selecting the starting
                ' source already switches the form's state and refreshes.
                If iSource.SourceName = SelFeedSource Then
                    ddFeedSource.SelectedIndex = I
                End If
            End If
        Next

        ' Lab is always appended last, with no permission check.
        FeedSourceList.Add("Lab")
        I = ddFeedSource.Items.Add(Translate("Title.Lab", "Lab", False))
        If SelFeedSource = "Lab" Then ddFeedSource.SelectedIndex = I

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.LoadFeedSources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadClients()
        On Error GoTo ErrorHandler

        Dim dr As Data.DataRowView
        Dim I As Integer

        ClientList.Clear()
        ddClient.Items.Clear()
        ' For Lab the first entry is "All" with an empty key, so index 0 means no client filter,
        ' followed by each distinct ClientRef found in SetSamples.
        If SelFeedSource = "Lab" Then
            ClientList.Add("")
            ddClient.Items.Add(Translate("Title.All", "All", False))
            For Each dr In Repository.ActiveRep.Database.DataView("SELECT ClientRef FROM SetSamples WHERE ClientRef IS NOT NULL AND ClientRef<>'' ORDER BY ClientRef")
                If ClientList.Contains(dr.Item("ClientRef")) = False Then
                    ClientList.Add(dr.Item("ClientRef"))
                    I = ddClient.Items.Add(Translate("Client." & dr("ClientRef"), dr("ClientRef"), False))
                End If
            Next
        Else
            ' No "All" entry is added here, yet Refresh treats index 0 as no specific client, so
            ' whatever row comes first takes that role.
            For Each drClient As DataRow In Clients.DataTable(False, True).Rows
                ClientList.Add(drClient.Item("ClientRef"))
                I = ddClient.Items.Add(Translate("Client." & drClient.Item("ClientRef"), drClient.Item("ClientName"), False))
            Next
        End If
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadMills()
        On Error GoTo ErrorHandler

        Dim I As Integer

        MillList.Clear()
        ddMill.Items.Clear()

        ' Refresh likewise treats index 0 of this list as no specific mill.
        For Each dr As DataRow In Mills.DataTable(False, True).Rows
            MillList.Add(dr.Item("MillRef"))
            I = ddMill.Items.Add(Translate("Mill." & dr.Item("MillRef"), dr.Item("MillName"), False))
        Next
        Exit Sub

ErrorHandler:
        LogError("frmFeeds.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadFeedTypes()
        On Error GoTo ErrorHandler

        Dim dr As Data.DataRowView

        FeedTypeList.Clear()
        ddFeedType.Items.Clear()

        ' "All" sits at index 0, which Refresh treats as no type filter.
        FeedTypeList.Add("All")
        ddFeedType.Items.Add(Translate("Title.All", "All", False))
        ' Null types are excluded and repeats are skipped with Contains, so each type appears once
        ' in sorted order.
        For Each dr In Repository.ActiveRep.Database.DataView("SELECT FeedType FROM SetFeeds WHERE FeedType IS NOT NULL ORDER BY FeedType")
            If FeedTypeList.Contains(dr.Item("FeedType")) = False Then
                FeedTypeList.Add(dr.Item("FeedType"))
                ddFeedType.Items.Add(Translate("Title." & dr.Item("FeedType"), dr.Item("FeedType"), False))
            End If
        Next

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadFeedUOMs()
        On Error GoTo ErrorHandler

        Dim colUOMs As New List(Of eUOMType)
        colUOMs.Add(eUOMType.Amount)
        colUOMs.Add(eUOMType.Bulk)
        ' The grid's CostUOM column offers Amount and Bulk units, storing UOMName and showing
        ' UOMTrans.
        CostUOM.DataSource = UOMs.DataTable(colUOMs, eUOMConv.All, True)
        CostUOM.ValueMember = "UOMName"
        CostUOM.DisplayMember = "UOMTrans"

        Exit Sub

ErrorHandler:
        LogError("frmFeeds.LoadFeedUOMs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region
End Class
