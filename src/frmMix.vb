''' <summary>
''' Edits one mix record. The header controls are data-bound to fields of _MixInt._MixRec, and the
''' feed and summary grids are managed by _TabInt. The constructor builds the helpers, and Load
''' fills the combo lists, binds the header, lays out the panels and runs a first Calculate. Edits
''' write through the bindings and set the HasChanged and HdrChanged flags. TabInt grid events call
''' Calculate with the changed row or field, and Calculate rebuilds CalcInt, refreshes every grid
''' and clears HdrChanged. On close, unsaved changes prompt a save, and a successful save raises
''' MixChanged.
''' </summary>
Friend Class frmMix
    Private _FormInt As FormInt      'Form level handler to the global FormObj structure

    Private _MixInt As MixInt              'Pointer to the mix internal structure
    ''' <summary>
    ''' WithEvents is what lets the Handles _TabInt.* clauses below receive the grid events; setting
    ''' it to Nothing on close detaches those handlers.
    ''' </summary>
    Private WithEvents _TabInt As TabInt    'Pointer to the tab internals

    ''' <summary>
    ''' Used twice: to build the authorization key in the constructor, and as the FeedSource written
    ''' into a mix record whose FeedSource is blank.
    ''' </summary>
    Private _FeedSource As String = "User"  'Current view
    ''' <summary>
    ''' Set by every edit handler, cleared at the end of LoadForm and after a save that raises no
    ''' error, and tested in UnloadForm to decide whether to prompt.
    ''' </summary>
    Private HasChanged As Boolean = False   'Is the form in an unsaved state
    ''' <summary>
    ''' Reset on Enter, set by TextChanged only for bound boxes, and consumed on Leave, so a box is
    ''' written back at most once per visit.
    ''' </summary>
    Private txtChanged As Boolean = False   'Has focused textbox been modified
    ''' <summary>
    ''' Lets Tab_Changed skip a recalculation when only grid cells changed; Calculate clears it.
    ''' </summary>
    Private HdrChanged As Boolean = False   'Has the recipe header been modified

    ''' <summary>
    ''' Raised only after a save completes without error, with Nothing as the event arguments.
    ''' </summary>
    Friend Event MixChanged(sender As Object, e As System.EventArgs)

    ''' <summary>
    ''' A failure anywhere here is logged and the form is still constructed, possibly with some
    ''' helper fields left Nothing.
    ''' </summary>
    Friend Sub New(Optional ByVal iFeedSource As String = "User", Optional ByVal iMixID As Integer = 0)

        On Error GoTo Err_Handler

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _FeedSource = iFeedSource

        _FormInt = New FormInt(Me)

        ' Must come before TabInt, because TabInt takes _MixInt._UOMInt.
        _MixInt = New MixInt(iMixID)

        ' Edit rights come from a key built from the feed source; for example, the default "User"
        ' checks "MixMixes.User.Edit".
        _TabInt = New TabInt(eFieldSource.Mix, _MixInt._UOMInt, tabNutrients, Nothing, Authorization.IsEnabled("MixMixes." & _FeedSource & ".Edit"))

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Order matters here: the combo lists are loaded before LoadMixData binds SelectedValue, so
    ''' the bound values can find matching items, and Calculate runs only after the record is bound.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo Err_Handler

        'Lock form during update
        _FormInt.WaitOn("")

        'Enable/disable the form
        Authorization.EnableForm(Me, _FeedSource)

        'Scan the form for objects to translate
        Translation.TranslateForm(Me)

        'Add values to various combo boxes
        LoadClients()
        ' Setting a combo's DataSource can raise SelectedIndexChanged. Because no bindings exist
        ' yet, Form_SelectionChanged writes nothing back at this point.
        LoadMills()
        LoadFeedTypes()
        LoadUOMs()

        'Load the selection into the form
        LoadMixData()

        'Resize Controls
        ResizeControls()

        'Calculate the ration 
        Calculate(_MixInt._MixRec)

        'Retranslate the form name to add mix code
        If txtFeedName.Text.Length > 0 Then
            ' Tag is passed as the translation key so the base title is rebuilt before the name is
            ' appended; a mix named "Layer 1" gives "<title> - Layer 1".
            Me.Text = Translation.Translate(CStr(Me.Tag), Me.Text, False) & " - " & txtFeedName.Text
        End If

        _FormInt.WaitOff("")

        ' Binding, and the default selections made in LoadMixData, fire the change handlers that
        ' set HasChanged, so the flag is reset after they have run.
        HasChanged = False

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadForm Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The prompt appears only when there are unsaved changes and saving is enabled. Answering No
    ''' falls through to disposal and discards the changes.
    ''' </summary>
    Private Sub UnloadForm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_Handler

        If HasChanged = True And mnuSave.Enabled = True Then
            'Do you want changes saved
            Dim Response As Integer = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))

            'Save
            If Response = MsgBoxResult.Yes Then
                ' PerformClick runs the save before the close continues. A failed save leaves
                ' HasChanged set, and the form stays open.
                mnuSave.PerformClick()
                If HasChanged = True Then GoTo Err_Exit
            End If

            'Cancel close
            If Response = MsgBoxResult.Cancel Then
                ' Cancel keeps the form open by setting e.Cancel at Err_Exit.
                GoTo Err_Exit
            End If
        End If

        'Remove reference
        _MixInt.Dispose()
        _MixInt = Nothing
        _TabInt = Nothing
        _FormInt = Nothing

        Me.Dispose()

        Exit Sub

Err_Exit:
        e.Cancel = True

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.UnloadForm Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Tab 0 rebinds the header controls. Any other tab first recalculates if the header was edited
    ''' since the last Calculate, then binds its grids.
    ''' </summary>
    Private Sub Tab_Changed(ByVal TabIndex As Integer, ByRef TabPage As TabPage) Handles _TabInt.TabChanged

        On Error GoTo Err_Handler

        'Show all form options for Mix tab
        If TabIndex = 0 Then
            LoadMixData()
        End If

        If TabIndex > 0 Then
            If HdrChanged Then Calculate()
            LoadFeedData()
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Tab.Changed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Called per edited cell. The row's bound object is passed as the trigger record, so Calculate
    ''' can work from that feed.
    ''' </summary>
    Private Sub Grid_ValueChanged(ByRef GridView As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal FldLayout As iTabLayout) Handles _TabInt.GridChanged

        On Error GoTo Err_Handler

        HasChanged = True

        Dim TriggerRecord As Object = GridView.Rows(RowIndex).DataBoundItem
        Dim TriggerField As Object = Nothing

        'Set the field and data item if possible
        If TypeOf (GridView.Rows(RowIndex).DataBoundItem) Is iFeedRec Then
            TriggerField = CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec.Item(GridView.Columns(ColIndex).DataPropertyName)
        End If

        'Calculate if possible
        Calculate(TriggerRecord, TriggerField)

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Grid.ValueChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The sort is applied to the data in MixInt, not to the grid, so the feed grid is rebound to
    ''' FeedRec afterwards to show the new order.
    ''' </summary>
    Private Sub Grid_Sort(ByRef GridView As DataGridView, ByVal SortField As String, ByVal SortOrder As ComponentModel.ListSortDirection) Handles _TabInt.GridSort

        On Error GoTo Err_Handler

        _MixInt._FeedInt.Sort(SortField, SortOrder)

        _TabInt.FeedGrid(-1).DataSource = _MixInt.FeedRec

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Grid.Sort Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the calculation after a request from TabInt. A Nothing or empty row list means the
    ''' whole mix.
    ''' </summary>
    Private Sub Grid_Recalculate(ByRef GridView As DataGridView, ByVal RowIndex As List(Of Integer)) Handles _TabInt.Recalculate

        On Error GoTo Err_Handler

        Dim Recalc As Boolean = False

        If RowIndex Is Nothing Then
            Recalc = True
        Else
            If RowIndex.Count = 0 Then Recalc = True
        End If

        If Recalc = True Then
            'Recalculate all rows in the grid
            Calculate()
        Else
            Dim SelRow As Integer

            'Recalculate the selected rows the grid
            For Each SelRow In RowIndex
                ' Each selected row gets its own Calculate call, with no trigger field; selecting
                ' rows 2 and 5 gives two calculations and two grid refreshes.
                Calculate(GridView.Rows(SelRow).DataBoundItem, Nothing)
            Next
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmRation.Grid.Recalculate Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Switches a numeric feed cell between the value the user entered and the calculated one, then
    ''' recalculates with that cell as the trigger.
    ''' </summary>
    Private Sub Grid_UseValue(ByRef GridView As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal FldLayout As iTabLayout, ByVal ValDisplay As eValueDisplay) Handles _TabInt.UseValue

        On Error GoTo Err_Handler

        ' Only numeric fields of the feed grid have an entered and a calculated value.
        If GridView.Name <> _TabInt.FeedGrid(-1).Name Then Exit Sub
        ' The field is found by the layout's FeedField name, not by the column property used in
        ' Grid_ValueChanged.
        Dim FeedField As Object = CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(FldLayout.FeedField.FieldName)
        ' Only iFieldNum fields hold both values; for other field types the request is ignored and
        ' HasChanged is left alone.
        If Not TypeOf FeedField Is iFieldNum Then Exit Sub

        ' Any display mode other than UserValue selects the calculated value.
        If ValDisplay = eValueDisplay.UserValue Then
            CType(FeedField, iFieldNum).UseUserValue()
        Else
            CType(FeedField, iFieldNum).UseCalcValue()
        End If

        HasChanged = True
        Calculate(GridView.Rows(RowIndex).DataBoundItem, FeedField)

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Grid.UseValue Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Form_TextEnter(sender As Object, e As System.EventArgs) Handles txtPreparedFor.Enter, txtPreparedBy.Enter, txtFeedSource.Enter, txtFeedRef.Enter, txtFeedName.Enter, txtCostAmt.Enter

        txtChanged = False

    End Sub

    ''' <summary>
    ''' Counts only bound boxes as changed, so text set while the bindings are cleared or absent is
    ''' not written back.
    ''' </summary>
    Private Sub Form_TextChanged(sender As Object, e As System.EventArgs) Handles txtPreparedFor.TextChanged, txtPreparedBy.TextChanged, txtFeedSource.TextChanged, txtFeedRef.TextChanged, txtFeedName.TextChanged, txtCostAmt.TextChanged

        If CType(sender, TextBox).DataBindings.Count > 0 Then
            txtChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Writes a box's text back once, when focus leaves. LoadPrepData also calls this directly
    ''' after setting text from code.
    ''' </summary>
    Private Sub Form_TextLeave(sender As Object, e As System.EventArgs) Handles txtPreparedFor.Leave, txtPreparedBy.Leave, txtFeedSource.Leave, txtFeedRef.Leave, txtFeedName.Leave, txtCostAmt.Leave

        On Error GoTo Err_Handler

        If txtChanged Then

            txtChanged = False
            HasChanged = True
            HdrChanged = True

            'Update the recipe record
            If CType(sender, TextBox).DataBindings.Count > 0 Then
                ' WriteValue pushes the control's current Text into the bound field's DataValue;
                ' without it, the record would keep the old value until the binding updated
                ' itself.
                CType(sender, TextBox).DataBindings(0).WriteValue()
            End If

        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Form.TextLeave Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Check boxes have no Leave-based tracking, so each toggle is written to the record at once.
    ''' </summary>
    Private Sub Form_CheckChanged(sender As System.Object, e As System.EventArgs) Handles chkStocked.CheckedChanged

        HasChanged = True
        HdrChanged = True

        If CType(sender, CheckBox).DataBindings.Count > 0 Then
            CType(sender, CheckBox).DataBindings(0).WriteValue()
        End If

    End Sub

    ''' <summary>
    ''' Also fires while the lists are being filled and bound, so the write-back only happens once a
    ''' binding exists.
    ''' </summary>
    Private Sub Form_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles ddEnergyUOM.SelectedIndexChanged, ddCostUOM.SelectedIndexChanged, ddAmountUOM.SelectedIndexChanged, ddClientRef.SelectedIndexChanged, ddFeedType.SelectedIndexChanged, ddMillRef.SelectedIndexChanged, ddFeedClass.SelectedIndexChanged

        On Error GoTo Err_Handler

        HasChanged = True
        HdrChanged = True

        If TypeOf sender Is ComboBox Then
            If CType(sender, ComboBox).SelectedIndex >= 0 Then

                'Get the value
                Dim FldValue As String = ""

                ' When DataSource is set before ValueMember, SelectedValue briefly returns the
                ' whole DataRowView. In that case the first column of the row is used as the
                ' value.
                If TypeOf CType(sender, ComboBox).SelectedValue Is DataRowView Then
                    FldValue = CType(CType(sender, ComboBox).SelectedValue, DataRowView).Item(0)
                Else
                    FldValue = CType(sender, ComboBox).SelectedValue.ToString
                End If

                'Update the ration record
                If CType(sender, ComboBox).DataBindings.Count > 0 Then
                    CType(sender, ComboBox).DataBindings(0).WriteValue()
                End If

                'Update data
                If sender.Name = "ddClientRef" Then
                    ' Choosing a client can fill the prepared-by and prepared-for boxes, but only
                    ' where they are blank.
                    LoadPrepData(FldValue)
                End If

                If sender.Name = "ddFeedType" Then
                    ' The class list depends on the type, so it is reloaded with classes for the
                    ' newly chosen type.
                    LoadFeedClasses(FldValue)
                End If

            End If
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Form.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Form_ValueChanged(sender As Object, e As System.EventArgs) Handles dtMixDate.ValueChanged
        On Error GoTo Err_Handler

        HasChanged = True
        HdrChanged = True

        'Update the recipe record
        If CType(sender, DateTimePicker).DataBindings.Count > 0 Then
            ' Only a value that reads as a date is written to the bound MixDate field.
            If IsDate(CType(sender, DateTimePicker).Value) Then
                CType(sender, DateTimePicker).DataBindings(0).WriteValue()
            End If
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.Form.ValueChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Row indexes are read from the feed grid held by _TabInt, not from the FeedGrid argument. One
    ''' confirmation covers all the selected rows.
    ''' </summary>
    Private Sub FeedGrid_Delete(ByRef FeedGrid As DataGridView, ByVal RowIndex As List(Of Integer)) Handles _TabInt.Delete

        On Error GoTo Err_Handler

        If RowIndex Is Nothing Then Exit Sub

        If RowIndex.Count = 0 Then Exit Sub

        'Delete Selected Rows
        If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = vbNo Then Exit Sub

        Dim SelRow As Integer

        For Each SelRow In RowIndex
            _MixInt.DeleteFeed(CType(_TabInt.FeedGrid(-1).Rows(SelRow).DataBoundItem, iFeedRec)._FeedRec)
        Next

        ' LoadFeedData rebinds the feed grid because its row count no longer matches FeedRec.
        ' Calculate then refreshes the totals.
        LoadFeedData()
        Calculate()

        HasChanged = True

        Exit Sub

Err_Handler:
        Logging.LogError("frmFeed.FeedGrid.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' On an error, the handler removes the wait state and logs the failure. HasChanged stays set
    ''' and MixChanged is not raised, which is what UnloadForm relies on.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        On Error GoTo Err_Handler

        'Save the changes
        _FormInt.WaitOn("")

        ' Moving focus raises Leave on the text box being edited, so its pending text is written
        ' to the record before Save reads it.
        dtMixDate.Focus()
        _MixInt.Save(-1)

        _FormInt.WaitOff("")

        HasChanged = False

        'Refresh parent forms
        RaiseEvent MixChanged(Me, Nothing)

        Exit Sub

Err_Handler:
        _FormInt.WaitOff("")
        Logging.LogError("frmMix.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Rebinds the header and any empty or stale grids without recalculating, and leaves HasChanged
    ''' as it was.
    ''' </summary>
    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click

        On Error GoTo Err_Handler

        _FormInt.WaitOn("")

        'Reload the recipe grid
        LoadMixData()

        'Refresh the data grids
        LoadFeedData()

        _FormInt.WaitOff("")

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        On Error GoTo Err_Handler

        'Load the help assistance tool
        Assistance.LoadHelp("frmMix")

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        On Error GoTo Err_Handler

        ' Closing goes through UnloadForm, so the save prompt still applies.
        Me.Close()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Adds a standard feed row and rebinds the grid so the row appears. No calculation runs until
    ''' a value is entered.
    ''' </summary>
    Private Sub mnuFeedsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedsAdd.Click

        On Error GoTo Err_Handler

        'Add a new Feed
        _MixInt.AddFeed(eFieldSource.Feed, "Standard")

        If _TabInt.FeedGrid(-1) IsNot Nothing Then _TabInt.FeedGrid(-1).DataSource = _MixInt.FeedRec

        HasChanged = True

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuFeedsAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Adds another mix as an ingredient row, with source "User", and rebinds the grid the same way
    ''' as adding a feed.
    ''' </summary>
    Private Sub mnuMixesAdd_Click(sender As System.Object, e As System.EventArgs) Handles mnuMixesAdd.Click

        On Error GoTo Err_Handler

        'Add a new Mix
        _MixInt.AddFeed(eFieldSource.Mix, "User")

        If _TabInt.FeedGrid(-1) IsNot Nothing Then _TabInt.FeedGrid(-1).DataSource = _MixInt.FeedRec

        HasChanged = True

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuMixesAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Works on the grid's current row only. The grid-level Delete event handles multiple selected
    ''' rows.
    ''' </summary>
    Private Sub mnuFeedsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedsDelete.Click
        On Error GoTo Err_Handler

        'Delete the selected feed
        If _TabInt.FeedGrid(-1) Is Nothing Then Exit Sub

        If _TabInt.FeedGrid(-1).CurrentRow Is Nothing Then Exit Sub

        If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = vbNo Then Exit Sub

        _MixInt.DeleteFeed(CType(_TabInt.FeedGrid(-1).CurrentRow.DataBoundItem, iFeedRec)._FeedRec)

        ' Rebinds so that the deleted row disappears from the feed grid.
        _TabInt.FeedGrid(-1).DataSource = _MixInt.FeedRec
        ' Repaints the summary grids with the totals recalculated without the deleted feed.
        Calculate()

        HasChanged = True

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuFeedsDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsScan_Click(sender As System.Object, e As System.EventArgs) Handles mnuOptionsScan.Click

        On Error GoTo Err_Handler

        'Scan for obvious legacy mix problems
        _MixInt.Scan()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuOptionsScan.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsCopy.Click

        On Error GoTo Err_Handler

        'Copy feed to User
        _MixInt.Copy()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuOptionsCopy.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click

        On Error GoTo Err_Handler

        'Import selected feeds
        Mix.ImportMix()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsExport.Click

        On Error GoTo Err_Handler

        'Export selected feeds
        _MixInt.Export()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuOptionsExport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuOptionsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPrint.Click

        On Error GoTo Err_Handler

        'Print the recipe
        _MixInt.Print()

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The lists are filled before LoadMixData binds ddClientRef, so the bound ClientRef can select
    ''' its item.
    ''' </summary>
    Private Sub LoadClients()

        On Error GoTo Err_Handler

        ddClientRef.DataSource = ClientObj.Clients.DataTable(True, True)
        ddClientRef.ValueMember = "ClientRef"
        ddClientRef.DisplayMember = "ClientName"

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadMills()

        On Error GoTo Err_Handler

        ddMillRef.DataSource = MillObj.Mills.DataTable(True, True)
        ddMillRef.ValueMember = "MillRef"
        ddMillRef.DisplayMember = "MillName"

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The type combo is disabled when there are no types, so an empty list cannot be opened.
    ''' </summary>
    Private Sub LoadFeedTypes()

        On Error GoTo Err_Handler

        ddFeedType.DataSource = Feed.FeedTypes.DataTable
        ddFeedType.ValueMember = "TypeName"
        ddFeedType.DisplayMember = "TypeTrans"

        If ddFeedType.Items.Count > 0 Then
            ddFeedType.Enabled = True
        Else
            ddFeedType.Enabled = False
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Called with the selected type from Form_SelectionChanged. The default empty string asks for
    ''' classes without naming a type, and an empty result disables the combo.
    ''' </summary>
    Private Sub LoadFeedClasses(Optional ByVal FeedType As String = "")

        On Error GoTo Err_Handler

        ddFeedClass.DataSource = Feed.FeedClasses.DataTable(FeedType)
        ddFeedClass.ValueMember = "ClassName"
        ddFeedClass.DisplayMember = "ClassTrans"

        If ddFeedClass.Items.Count > 0 Then
            ddFeedClass.Enabled = True
        Else
            ddFeedClass.Enabled = False
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadFeedClasses Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' The cost unit list merges the amount and bulk unit types, so a price can be given per weight
    ''' or per bulk measure.
    ''' </summary>
    Private Sub LoadUOMs()

        On Error GoTo Err_Handler

        'Data Grid UOMs
        ddAmountUOM.DataSource = Conversion.UOMs.DataTable(eUOMType.Amount, eUOMConv.All, True)
        ddAmountUOM.ValueMember = "UOMName"
        ddAmountUOM.DisplayMember = "UOMTrans"

        ddEnergyUOM.DataSource = Conversion.UOMs.DataTable(eUOMType.Energy, eUOMConv.All, True)
        ddEnergyUOM.ValueMember = "UOMName"
        ddEnergyUOM.DisplayMember = "UOMTrans"

        Dim Types As New List(Of eUOMType)
        Types.Add(eUOMType.Amount)
        Types.Add(eUOMType.Bulk)

        ddCostUOM.DataSource = Conversion.UOMs.DataTable(Types, eUOMConv.All, True)
        ddCostUOM.ValueMember = "UOMName"
        ddCostUOM.DisplayMember = "UOMTrans"

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadUOMs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' An empty client reference does nothing, and a reference with no client record leaves the
    ''' boxes unchanged.
    ''' </summary>
    Friend Sub LoadPrepData(ByVal ClientRef As String)

        On Error GoTo Err_Handler

        If ClientRef.Length = 0 Then Exit Sub

        If ClientObj.Clients.Item(ClientRef) IsNot Nothing Then
            'Apply client data only when fields are empty
            If txtPreparedBy.Text.Length = 0 Then
                ' Setting Text raises TextChanged on this bound box, which sets txtChanged, so the
                ' Form_TextLeave call that follows writes the value into the record and marks the
                ' header changed.
                txtPreparedBy.Text = ClientObj.Clients.Item(ClientRef).PreparedBy
                Form_TextLeave(txtPreparedBy, Nothing)
            End If

            If txtPreparedFor.Text.Length = 0 Then
                txtPreparedFor.Text = ClientObj.Clients.Item(ClientRef).PreparedFor
                Form_TextLeave(txtPreparedFor, Nothing)
            End If
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmRation.LoadPrepData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Every control is unbound and then bound again, because WinForms rejects a second binding to
    ''' the same property. This lets Tab_Changed and mnuRefresh call the method repeatedly.
    ''' </summary>
    Private Sub LoadMixData()

        On Error GoTo Err_Handler

        ' A record with a blank FeedSource takes the form's current source, so a new mix is stored
        ' under the view it was created from.
        If _MixInt._MixRec.Item("FeedSource").DataValue.Length = 0 Then _MixInt._MixRec.Item("FeedSource").DataValue = _FeedSource

        'Unbind controls and bind again
        dtMixDate.DataBindings.Clear()
        ' The date binds DispValue, while every other control binds DataValue.
        dtMixDate.DataBindings.Add("Value", _MixInt._MixRec.Item("MixDate"), "DispValue")

        txtFeedSource.DataBindings.Clear()
        txtFeedSource.DataBindings.Add("Text", _MixInt._MixRec.Item("FeedSource"), "DataValue")

        txtFeedRef.DataBindings.Clear()
        txtFeedRef.DataBindings.Add("Text", _MixInt._MixRec.Item("FeedRef"), "DataValue")

        txtFeedName.DataBindings.Clear()
        txtFeedName.DataBindings.Add("Text", _MixInt._MixRec.Item("FeedName"), "DataValue")

        ddFeedType.DataBindings.Clear()
        ddFeedType.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("FeedType"), "DataValue")

        ddFeedClass.DataBindings.Clear()
        ddFeedClass.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("FeedClass"), "DataValue")

        ddClientRef.DataBindings.Clear()
        ddClientRef.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("ClientRef"), "DataValue")

        ddMillRef.DataBindings.Clear()
        ddMillRef.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("MillRef"), "DataValue")

        txtPreparedFor.DataBindings.Clear()
        txtPreparedFor.DataBindings.Add("Text", _MixInt._MixRec.Item("PreparedFor"), "DataValue")

        txtPreparedBy.DataBindings.Clear()
        txtPreparedBy.DataBindings.Add("Text", _MixInt._MixRec.Item("PreparedBy"), "DataValue")

        ddAmountUOM.DataBindings.Clear()
        ddAmountUOM.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("AmountUOM"), "DataValue")

        ddEnergyUOM.DataBindings.Clear()
        ddEnergyUOM.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("EnergyUOM"), "DataValue")

        chkStocked.DataBindings.Clear()
        chkStocked.DataBindings.Add("Checked", _MixInt._MixRec.Item("Stocked"), "DataValue")

        ddCostUOM.DataBindings.Clear()
        ddCostUOM.DataBindings.Add("SelectedValue", _MixInt._MixRec.Item("CostUOM"), "DataValue")

        txtCostAmt.DataBindings.Clear()
        txtCostAmt.DataBindings.Add("Text", _MixInt._MixRec.Item("CostAmt"), "DataValue")


        ' A bound value with no matching item leaves SelectedIndex at -1, so the first unit,
        ' client and mill are chosen instead. Each of these selections fires Form_SelectionChanged
        ' and writes the choice into the record, but feed type and class get no default.
        If ddAmountUOM.Items.Count > 0 And ddAmountUOM.SelectedIndex < 0 Then ddAmountUOM.SelectedIndex = 0

        If ddEnergyUOM.Items.Count > 0 And ddEnergyUOM.SelectedIndex < 0 Then ddEnergyUOM.SelectedIndex = 0

        If ddCostUOM.Items.Count > 0 And ddCostUOM.SelectedIndex < 0 Then ddCostUOM.SelectedIndex = 0

        If ddClientRef.Items.Count > 0 And ddClientRef.SelectedIndex < 0 Then ddClientRef.SelectedIndex = 0

        If ddMillRef.Items.Count > 0 And ddMillRef.SelectedIndex < 0 Then ddMillRef.SelectedIndex = 0

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadMixData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Feed rows are rebound only when the grid's row count differs from FeedRec.Count; for
    ''' example, after a deletion 5 rows against 4 records forces a rebind. The composition and
    ''' total grids are bound only while they are empty.
    ''' </summary>
    Private Sub LoadFeedData()

        On Error GoTo Err_Handler

        'Load the feed and summary data
        Dim GridView As DataGridView

        GridView = _TabInt.FeedGrid(-1)

        If GridView IsNot Nothing Then
            If GridView.RowCount <> _MixInt.FeedRec.Count Then
                GridView.DataSource = _MixInt.FeedRec
            End If
        End If

        GridView = _TabInt.ConGrid(-1)

        If GridView IsNot Nothing Then
            If GridView.RowCount = 0 Then
                GridView.DataSource = _MixInt.ConRec
            End If
        End If

        GridView = _TabInt.TotGrid(-1)

        If GridView IsNot Nothing Then
            If GridView.RowCount = 0 Then
                GridView.DataSource = _MixInt.TotRec
            End If
        End If

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.LoadFeedData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lays out three panels so that labels line up in a column and fields fill the remaining
    ''' width. It uses 10 pixels of border at each side and a 25 pixel gap before a check box or a
    ''' unit column.
    ''' </summary>
    Private Sub ResizeControls()

        On Error GoTo Err_Handler

        Dim BorderSpace As Integer = 10
        Dim BoxSpace As Integer = 25

        Dim FldWidth As Integer = 0
        Dim LblWidth As Integer = 0
        Dim Unit1Width As Integer = 0
        Dim Unit2Width As Integer = 0

        FldWidth = 0
        LblWidth = 0

        If lblMixDate.Width > LblWidth Then LblWidth = lblMixDate.Width
        If lblFeedName.Width > LblWidth Then LblWidth = lblFeedName.Width
        If lblFeedRef.Width > LblWidth Then LblWidth = lblFeedRef.Width

        ' For example, with panName 400 wide and the widest label 80, fields start at 90 and are
        ' 300 wide.
        FldWidth = panName.Width - (BorderSpace * 2) - LblWidth

        dtMixDate.Left = BorderSpace + LblWidth

        txtFeedName.Left = BorderSpace + LblWidth
        txtFeedName.Width = FldWidth

        txtFeedRef.Left = BorderSpace + LblWidth
        ' With a 60-pixel check box, the reference box shrinks to 300 - 60 - 25 = 215, and the
        ' check box sits at 400 - 10 - 60 = 330.
        txtFeedRef.Width = FldWidth - chkStocked.Width - BoxSpace

        chkStocked.Left = panName.Width - BorderSpace - chkStocked.Width

        LblWidth = 0
        FldWidth = 0

        If lblClientRef.Width > LblWidth Then LblWidth = lblClientRef.Width
        If lblMillRef.Width > LblWidth Then LblWidth = lblMillRef.Width
        If lblPreparedBy.Width > LblWidth Then LblWidth = lblPreparedBy.Width
        If lblPreparedFor.Width > LblWidth Then LblWidth = lblPreparedFor.Width

        FldWidth = panName.Width - (BorderSpace * 2) - LblWidth

        ddClientRef.Left = BorderSpace + LblWidth
        ddClientRef.Width = FldWidth

        ddMillRef.Left = BorderSpace + LblWidth
        ddMillRef.Width = FldWidth

        txtPreparedBy.Left = BorderSpace + LblWidth
        txtPreparedBy.Width = FldWidth

        txtPreparedFor.Left = BorderSpace + LblWidth
        txtPreparedFor.Width = FldWidth

        ' The class combo takes whatever width is left after the label, the type combo and a
        ' 1-pixel gap.
        ddFeedClass.Width = panClass.Width - (BorderSpace * 2) - lblTypeClass.Width - ddFeedType.Width - 1
        ddFeedType.Left = BorderSpace + lblTypeClass.Width
        ddFeedClass.Left = ddFeedType.Left + ddFeedType.Width + 1

        LblWidth = 0
        FldWidth = 0
        Unit1Width = 0
        Unit2Width = 0

        If lblCostAmt.Width > LblWidth Then LblWidth = lblCostAmt.Width
        If lblAmountUOM.Width > LblWidth Then LblWidth = lblAmountUOM.Width
        If lblCostUOM.Width > Unit1Width Then Unit1Width = lblCostUOM.Width
        If lblEnergyUOM.Width > Unit1Width Then Unit1Width = lblEnergyUOM.Width

        ' With panPrice 400 wide, labels 70 and units 50, the space left is 235. Math.Round rounds
        ' half to even, so the first column is 118 and the second column takes the remaining 117.
        FldWidth = CInt(Math.Round((panPrice.Width - (BorderSpace * 2) - BoxSpace - LblWidth - Unit1Width) / 2, 0))
        Unit2Width = panPrice.Width - (BorderSpace * 2) - BoxSpace - LblWidth - Unit1Width - FldWidth

        txtCostAmt.Left = BorderSpace + LblWidth
        txtCostAmt.Width = FldWidth

        ddAmountUOM.Left = BorderSpace + LblWidth
        ddAmountUOM.Width = FldWidth

        lblCostUOM.Left = BorderSpace + LblWidth + FldWidth + BoxSpace
        lblEnergyUOM.Left = BorderSpace + LblWidth + FldWidth + BoxSpace

        ddCostUOM.Left = BorderSpace + LblWidth + FldWidth + BoxSpace + Unit1Width
        ddCostUOM.Width = Unit2Width

        ddEnergyUOM.Left = BorderSpace + LblWidth + FldWidth + BoxSpace + Unit1Width
        ddEnergyUOM.Width = Unit2Width

        Exit Sub

Err_Handler:
        Logging.LogError("frmMix.ResizeControls Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' With no arguments, both triggers are Nothing. Callers use that form after header edits,
    ''' deletions and whole-grid recalculation, and pass a row or a field when a single cell
    ''' changed.
    ''' </summary>
    Friend Sub Calculate(Optional ByRef iTriggerRecord As Object = Nothing, Optional ByRef iTriggerField As Object = Nothing)

        On Error GoTo Err_Handler

        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = Translation.Translate("Processing... Please wait...", "Processing... Please wait...", True)

        'Auto calculate fields
        Dim CalcObj As New CalcInt(_MixInt, iTriggerRecord, iTriggerField, ePropertyName.DataValue, ePropertyName.DMConcentration)

        ' Cleared here so that Tab_Changed does not recalculate again until another header edit.
        HdrChanged = False

        ' Each grid is refreshed only if its tab has created it.
        If _TabInt.FeedGrid(-1) IsNot Nothing Then _TabInt.FeedGrid(-1).Refresh()
        If _TabInt.ConGrid(-1) IsNot Nothing Then _TabInt.ConGrid(-1).Refresh()
        If _TabInt.ReqGrid(-1) IsNot Nothing Then _TabInt.ReqGrid(-1).Refresh()
        If _TabInt.TotGrid(-1) IsNot Nothing Then _TabInt.TotGrid(-1).Refresh()
        If _TabInt.DifGrid(-1) IsNot Nothing Then _TabInt.DifGrid(-1).Refresh()

        lblStatus.Text = ""
        Me.Cursor = Cursors.Default

        Exit Sub

Err_Handler:
        ' The error path also restores the cursor and clears the status text, so a failed
        ' calculation does not leave the form looking busy.
        lblStatus.Text = ""
        Me.Cursor = Cursors.Default

        Logging.LogError("frmMix.Calculate Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
