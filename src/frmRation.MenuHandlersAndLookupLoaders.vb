' Runs the ration window's menu commands and fills its drop-down lists. Menu handlers pass the
' real work to the ration object in _RatInt, such as saving, copying, adding or deleting feeds,
' resetting, balancing, exporting and printing. They then redraw the form through LoadRatData and
' LoadFeedData and set HasChanged so unsaved edits stay tracked. Long steps are wrapped in
' _FormInt.WaitOn and WaitOff. Each handler traps errors with On Error GoTo and logs them through
' LogError with Err.Erl instead of raising them. The Load routines bind lookup tables to combo
' boxes by setting DataSource, then the value and display columns.
Imports System.IO

Partial Class frmRation
    Inherits System.Windows.Forms.Form

#Region " Root Menu Events "

    ''' <summary>
    ''' Saves the ration under its current record. If the name was edited, the user must confirm
    ''' overwriting the ration stored as NameOriginal, and Cancel leaves everything untouched. It
    ''' then stamps today's date, moves control edits into the record with ApplyChanges,
    ''' recalculates only when header fields changed, saves, retitles the window and raises
    ''' RationChanged.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        'Ask if the user wants to overwrite the ration
        If NameChanged = True Then
            If MsgBox(Translate("Error.OverwriteRation", "Are you sure you want to overwrite ration", False) & " """ & NameOriginal & """", MsgBoxStyle.OkCancel, Translate("Title.Warning", "Warning", False)) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        _FormInt.WaitOn("")

        'Set values prior to saving
        dtRationDate.Value = Today
        ' Today's date is also written into the iFieldDate that the picker is bound to, so the
        ' record itself holds the date that Save stores.
        CType(dtRationDate.DataBindings(0).DataSource, iFieldDate).DataValue = Today
        ' ApplyChanges must run before Calculate and Save so both work from the values currently
        ' shown in the controls.
        ApplyChanges()

        'Calculate values
        If HdrChanged = True Then Calculate(_RatInt._RatRec, Nothing)

        'New procedure to save Ration Information
        _RatInt.Save()

        'Set title text
        If txtRationName.Text.Length > 0 Then Text = Translate(IIf(_RationType = eRationType.Formulation, "Form.RatFormulation", "Form.RatRation"), IIf(_RationType = eRationType.Formulation, "Formulation Information", "Ration Information"), False) & " - " & txtRationName.Text
        _FormInt.WaitOff("")
        ' HasChanged is cleared only on this success path, so after an error the form still counts
        ' as unsaved.
        HasChanged = False

        'Raise a Ration Updated event
        RaiseEvent RationChanged(Me, Nothing)
        Exit Sub

ErrorHandler:
        ' The wait indicator is switched off before logging so a failure does not leave the form
        ' in its busy state.
        _FormInt.WaitOff("")
        LogError("frmRation.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Saves a copy of the ration under a name and catalog chosen in frmRationSelect, then switches
    ''' the form to editing that copy. The original record keeps its last saved state.
    ''' </summary>
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        On Error GoTo ErrorHandler

        _FormInt.WaitOn("")

        Dim CatalogID As Integer
        ' RatID starts at -1. After Copy succeeds, this variable opens the new ration, so Copy
        ' must supply the new record's ID through it.
        Dim RatID As Integer = -1
        Dim RationName As String

        'Set defaults values thru prompt
        RationName = _RatInt._RatRec("RationName").DataValue
        CatalogID = _RatInt._RatRec("CatalogID").DataValue
        ' The dialog starts on the current catalog and offers the name NextRationName suggests for
        ' that catalog.
        dlgRationSelect = New frmRationSelect(CatalogID, "", NextRationName(RationName, CatalogID))

        'Show the dialog and wait
        If dlgRationSelect.ShowDialog(mdiMain) = Windows.Forms.DialogResult.Cancel Then
            ' Every early exit disposes the dialog, clears the field and calls WaitOff to balance
            ' the WaitOn above.
            dlgRationSelect.Dispose()
            dlgRationSelect = Nothing
            _FormInt.WaitOff("")
            Exit Sub
        End If

        'Check for invalid catalogid and rationname
        If dlgRationSelect.CatalogID.ToString = 0 Then
            ' A catalog ID of 0 from the dialog is handled like Cancel, and nothing is copied.
            dlgRationSelect.Dispose()
            dlgRationSelect = Nothing
            _FormInt.WaitOff("")
            Exit Sub
        End If

        'Get info needed to save ration info
        CatalogID = dlgRationSelect.CatalogID
        RationName = dlgRationSelect.RationName
        ' The chosen catalog and name are read before Dispose, because the dialog is not used
        ' after that point.
        dlgRationSelect.Dispose()
        dlgRationSelect = Nothing

        'Insert Ration record; set variables
        If _RatInt.Copy(RatID, RationName, CatalogID) = False Then
            ' When Copy returns False, the form keeps showing the original ration unchanged.
            _FormInt.WaitOff("")
            Exit Sub
        End If

        'Create the new ration object
        _RatInt.Dispose()
        _RatInt = Nothing

        ' From here _RatInt refers to the copy, so every later save writes to the new record and
        ' not to the original.
        _RatInt = New RatInt(RatID, "-1", _RationType)
        ' The grids are bound to the copy before anything repaints them, since the disposed
        ' ration's records can no longer be read.
        LoadFeedData(True)
        ' The copy gets today's date, is recalculated and is saved right away, so it exists in
        ' storage with computed values.
        _RatInt._RatRec("RationDate").DataValue = Today
        Calculate(_RatInt._RatRec, Nothing)
        _RatInt.Save()

        ' The header and grids are refilled from the saved copy. LoadFeedData runs again here so
        ' the grids show the values computed after Calculate.
        LoadRatData()
        LoadFeedData(True)
        _FormInt.WaitOff("")
        HasChanged = False
        ' Both flags are cleared because the form now shows a saved record under its own name, so
        ' the next Save asks no overwrite question.
        NameChanged = False

        'Set title text
        If txtRationName.Text.Length > 0 Then Text = Translate(IIf(_RationType = eRationType.Formulation, "Form.RatFormulation", "Form.RatRation"), IIf(_RationType = eRationType.Formulation, "Formulation Information", "Ration Information"), False) & " - " & txtRationName.Text

        'Raise a Ration Updated event
        RaiseEvent RationChanged(Me, Nothing)
        Exit Sub

ErrorHandler:
        ' The dialog may still be open if the failure happened before its disposal, so it is
        ' disposed here only when it still exists.
        If dlgRationSelect IsNot Nothing Then dlgRationSelect.Dispose()
        dlgRationSelect = Nothing
        _FormInt.WaitOff("")
        LogError("frmRation.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Recalculates with no specific record or argument and redraws the header and feed grids.
    ''' HasChanged is left as it was.
    ''' </summary>
    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        _FormInt.WaitOn("")
        Calculate(Nothing, Nothing)

        LoadRatData()
        LoadFeedData(True)
        _FormInt.WaitOff("")
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        LoadHelp("frmRation")
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        Me.Close()
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region " Feeds Menu Events "

    ''' <summary>
    ''' Adds a new feed line of source Feed with "Standard" and rebinds the grid. The addition
    ''' exists only in _RatInt until the ration is saved, which is why HasChanged is set.
    ''' </summary>
    Private Sub mnuFeedsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedsAdd.Click
        On Error GoTo ErrorHandler

        'Add a new Feed/Mix object
        _RatInt.AddFeed(eFieldSource.Feed, "Standard")

        LoadFeedData(True)
        HasChanged = True

        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuFeedsAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Same as adding a feed, but the new line has source Mix and "User".
    ''' </summary>
    Private Sub mnuMixesAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMixesAdd.Click
        On Error GoTo ErrorHandler

        'Add a new Feed/Mix object
        _RatInt.AddFeed(eFieldSource.Mix, "User")

        LoadFeedData(True)
        HasChanged = True

        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuMixesAdd.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Opens the feed row selected in the grid in a modal frmFeed dialog, then reloads the grid.
    ''' </summary>
    Private Sub mnuFeedsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedsEdit.Click
        On Error GoTo ErrorHandler

        Dim frmFeedInput As Object

        ' With no grid or no selected row there is nothing to edit. These exits happen before the
        ' cursor changes, so no cleanup is needed.
        If _TabInt.FeedGrid(-1) Is Nothing Then Exit Sub
        If _TabInt.FeedGrid(-1).CurrentRow Is Nothing Then Exit Sub

        mdiMain.Cursor = Cursors.WaitCursor
        ' Passes the row's bound iFeedRec together with the ration's unit settings in _UOMInt.
        frmFeedInput = New frmFeed("Ration", CType(_TabInt.FeedGrid(-1).CurrentRow.DataBoundItem, iFeedRec), _RatInt._UOMInt)
        frmFeedInput.Showdialog(Me)
        frmFeedInput.Dispose()
        LoadFeedData(True)
        mdiMain.Cursor = Cursors.Default
        ' The dialog's result is not checked, so HasChanged is set even if the user closed it
        ' without editing.
        HasChanged = True
        Exit Sub

ErrorHandler:
        ' Restores the cursor and releases the dialog if the failure happened after it was
        ' created.
        If frmFeedInput IsNot Nothing Then frmFeedInput.Dispose()
        mdiMain.Cursor = Cursors.Default
        LogError("frmRation.mnuFeedsEdit.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Deletes the selected feed row after a Yes/No confirmation. Answering No returns before
    ''' anything is removed.
    ''' </summary>
    Private Sub mnuFeedsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedsDelete.Click
        On Error GoTo ErrorHandler

        If _TabInt.FeedGrid(-1) Is Nothing Then Exit Sub
        If _TabInt.FeedGrid(-1).CurrentRow Is Nothing Then Exit Sub

        If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
        ' The removal goes through the _FeedRec that the bound iFeedRec wraps. The grid is rebuilt
        ' afterwards so it no longer shows the row.
        _RatInt.DeleteFeed(CType(_TabInt.FeedGrid(-1).CurrentRow.DataBoundItem, iFeedRec)._FeedRec)
        LoadFeedData(True)
        HasChanged = True
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuFeedsDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region " Options Menu Events "

    Private Sub mnuOptionsScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsScan.Click
        On Error GoTo ErrorHandler

        _RatInt.Scan()
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsScan.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Runs the grid's recalculation handler as if the feed grid had raised it.
    ''' </summary>
    Private Sub mnuOptionsRecalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsRecalc.Click
        On Error GoTo ErrorHandler

        Grid_Recalculate(_TabInt.FeedGrid(-1), Nothing)
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsRecalc.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuOptionsReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsReset.Click
        On Error GoTo ErrorHandler

        If MsgBox(Translate("Message.ResetAll", "This command will reset all calculated fields using NittanyCow values. Changes to the rations are not permanent until the ration is Saved. Are you sure you want to use NittanyCow values?", False), MsgBoxStyle.YesNo, Translate("Title.Continue", "Continue", False)) = MsgBoxResult.No Then Exit Sub

        ' ResetCalc restores the calculated fields. PerformClick then reruns the Recalc menu
        ' handler so the grids show the reset values. HasChanged is set because, as the prompt
        ' says, nothing is permanent until Save.
        _RatInt.ResetCalc()
        mnuOptionsRecalc.PerformClick()
        HasChanged = True
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsReset.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' BalanceRation is called with False here and with True by the Finish command. The wait
    ''' indicator covers only the grid reload that follows, not the balancing.
    ''' </summary>
    Private Sub mnuOptionsBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsBalance.Click
        On Error GoTo ErrorHandler

        'BalanceRation is a function that allows for custom implementation outside of the Ration Object
        Call BalanceRation(_RatInt, False)
        _FormInt.WaitOn("")
        LoadFeedData(True)
        _FormInt.WaitOff("")

        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsBalance.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuOptionsFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsFinish.Click
        On Error GoTo ErrorHandler

        Call BalanceRation(_RatInt, True)
        _FormInt.WaitOn("")
        LoadFeedData(True)
        _FormInt.WaitOff("")

        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsFinish.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuOptionsAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsAnalysis.Click
        On Error GoTo ErrorHandler

        Dim frmRatAnalysisInput As frmRationAnalysis
        ' The analysis window gets this form's _RatInt object itself, so it works on the in-memory
        ' ration, including unsaved edits. It opens as a non-modal MDI child.
        frmRatAnalysisInput = New frmRationAnalysis(_RatInt)
        frmRatAnalysisInput.MdiParent = mdiMain
        frmRatAnalysisInput.Show()
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsAnalysis.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Works like Save As but keeps the current _RatInt object instead of reopening it on the new
    ''' ID. The form is then marked changed rather than saved, and NameChanged is left alone.
    ''' </summary>
    Private Sub mnuOptionsCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsCopy.Click
        On Error GoTo ErrorHandler

        _FormInt.WaitOn("")

        Dim CatalogID As Integer
        Dim RatID As Integer = -1
        Dim RationName As String

        'Set defaults values thru prompt
        RationName = _RatInt._RatRec("RationName").DataValue
        CatalogID = _RatInt._RatRec("CatalogID").DataValue
        dlgRationSelect = New frmRationSelect(CatalogID, "", NextRationName(RationName, CatalogID))

        'Show the dialog and wait
        If dlgRationSelect.ShowDialog(mdiMain) = Windows.Forms.DialogResult.Cancel Then
            dlgRationSelect.Dispose()
            dlgRationSelect = Nothing
            _FormInt.WaitOff("")
            Exit Sub
        End If

        'Check for invalid catalogid and rationname
        If dlgRationSelect.CatalogID.ToString = 0 Then
            dlgRationSelect.Dispose()
            dlgRationSelect = Nothing
            _FormInt.WaitOff("")
            Exit Sub
        End If

        'Get info needed to save ration info
        CatalogID = dlgRationSelect.CatalogID
        RationName = dlgRationSelect.RationName
        dlgRationSelect.Dispose()
        dlgRationSelect = Nothing

        If _RatInt.Copy(RatID, RationName, CatalogID) = False Then
            _FormInt.WaitOff("")
            Exit Sub
        End If
        ' The header and grids are reloaded so the new name and catalog from the copy appear on
        ' the form.
        LoadRatData()
        LoadFeedData(True)
        _FormInt.WaitOff("")
        HasChanged = True

        'Set title text
        If txtRationName.Text.Length > 0 Then Text = Translate(IIf(_RationType = eRationType.Formulation, "Form.RatFormulation", "Form.RatRation"), IIf(_RationType = eRationType.Formulation, "Formulation Information", "Ration Information"), False) & " - " & txtRationName.Text

        'Raise a Ration Updated event
        RaiseEvent RationChanged(Me, Nothing)
        Exit Sub

ErrorHandler:
        If dlgRationSelect IsNot Nothing Then dlgRationSelect.Dispose()
        dlgRationSelect = Nothing
        _FormInt.WaitOff("")
        LogError("frmRation.mnuOptionsCopy.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Imports a ration file into a chosen catalog. The user picks a file, then a catalog, and
    ''' ImportRation does the loading.
    ''' </summary>
    Private Sub mnuOptionsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click
        On Error GoTo ErrorHandler

        Dim CatalogID As Integer
        Dim FileName As String = ""
        Dim RationName As String = ""
        Dim dlgOpenFile As System.Windows.Forms.OpenFileDialog
        Dim fiCheck As System.IO.FileInfo

        dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        ' The file dialog starts in the local data folder and filters on ration files by default.
        dlgOpenFile.InitialDirectory = LocalRep.DataFolder
        dlgOpenFile.Filter = "Ration Files (*.ncr)|*.ncr|All Files (*.*)|*.*"
        dlgOpenFile.ShowDialog(mdiMain)
        FileName = dlgOpenFile.FileName.ToString
        dlgOpenFile.Dispose()
        ' A cancelled file dialog leaves FileName empty, so the command ends here. A path that no
        ' longer exists also ends it.
        If FileName.ToString.Length = 0 Then Exit Sub
        If File.Exists(FileName) = False Then Exit Sub
        fiCheck = New FileInfo(FileName)
        ' The file name without its extension becomes the ration name, for example "Herd1.ncr"
        ' gives "Herd1". A file with no extension keeps its full name.
        If fiCheck.Extension.Length > 0 Then RationName = fiCheck.Name.Replace(fiCheck.Extension, "") Else RationName = fiCheck.Name

        CatalogID = _RatInt._RatRec("CatalogID").DataValue
        ' The catalog dialog starts on the current ration's catalog. Cancel or a catalog ID of 0
        ' both end the command without importing.
        dlgCatalogSelect = New frmCatalogSelect(CatalogID, "")

        'Check the dialogresults and value
        If dlgCatalogSelect.ShowDialog(mdiMain) = Windows.Forms.DialogResult.Cancel Then
            dlgCatalogSelect.Dispose()
            dlgCatalogSelect = Nothing
            Exit Sub
        End If

        If dlgCatalogSelect.CatalogID = 0 Then
            dlgCatalogSelect.Dispose()
            dlgCatalogSelect = Nothing
            Exit Sub
        End If

        'Retrieve needed value. Cleanup
        CatalogID = dlgCatalogSelect.CatalogID
        dlgCatalogSelect.Dispose()
        dlgCatalogSelect = Nothing

        'Do the file load; new routine for Ration and Mix.
        ImportRation(CatalogID, RationName, FileName)
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Passes an empty string and True to Export. Printing and the Excel command below likewise
    ''' hand the whole job to _RatInt.
    ''' </summary>
    Private Sub mnuOptionsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsExport.Click
        On Error GoTo ErrorHandler

        'Do the file save; new code for Mix and Feed
        _RatInt.Export("", True)
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsExport.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuOptionsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPrint.Click
        On Error GoTo ErrorHandler

        _RatInt.Print()
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuOptionsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsExcel.Click
        On Error GoTo ErrorHandler

        _RatInt.Excel()
        Exit Sub

ErrorHandler:
        LogError("frmRation.mnuOptionsExcel.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region " Root Form Routines "

    Private Sub LoadLabels()
        On Error GoTo ErrorHandler

        ' Builds a label like "(price per " followed by the translated name of the ration's
        ' current amount unit and ")". It looks the unit up in UOMs by _UOMInt.AmountUOM.
        lblPricePer.Text = "(" & Translate("Label.PricePer", "price per", False) & " " & UOMs.Item(_RatInt._UOMInt.AmountUOM).UOMTrans & ")"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadLabels Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Also handles dlgRationSelect's CatalogChanged event, so the catalog list is rebuilt whenever
    ''' that dialog reports a change.
    ''' </summary>
    Private Sub LoadCatalogs() Handles dlgRationSelect.CatalogChanged
        On Error GoTo ErrorHandler

        ddCatalogID.DataSource = CatalogObj.Catalogs.DataTable(True, False, False)
        ddCatalogID.DisplayMember = "CatalogName"
        ddCatalogID.ValueMember = "CatalogID"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadCatalogs Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadClients()
        On Error GoTo ErrorHandler

        ' The list shows client names but stores ClientRef, the key LoadPrepData takes. Mills are
        ' bound the same way below through MillRef.
        ddClientRef.DataSource = ClientObj.Clients.DataTable(True, True)
        ddClientRef.ValueMember = "ClientRef"
        ddClientRef.DisplayMember = "ClientName"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadMills()
        On Error GoTo ErrorHandler

        ddMillRef.DataSource = MillObj.Mills.DataTable(True, True)
        ddMillRef.ValueMember = "MillRef"
        ddMillRef.DisplayMember = "MillName"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadCurrencies()
        On Error GoTo ErrorHandler

        ' The currency symbol serves as both the stored value and the displayed text.
        ddCurrencySymbol.DataSource = Locations.Countries.Currencies
        ddCurrencySymbol.ValueMember = "CurrencySymbol"
        ddCurrencySymbol.DisplayMember = "CurrencySymbol"

        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadCurrencies Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadRequirements()
        On Error GoTo ErrorHandler

        ' Stores the requirement's ReqName and displays its translated ReqTrans.
        ddRequirement.DataSource = Requirements.DataTable
        ddRequirement.ValueMember = "ReqName"
        ddRequirement.DisplayMember = "ReqTrans"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadRequirements Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadUOMs()
        On Error GoTo ErrorHandler

        ' The amount and energy lists are both filled from UOMs by unit type. Each stores UOMName
        ' and shows the translated UOMTrans.
        ddAmountUOM.DataSource = UOMs.DataTable(eUOMType.Amount, eUOMConv.All, True)
        ddAmountUOM.ValueMember = "UOMName"
        ddAmountUOM.DisplayMember = "UOMTrans"

        ddEnergyUOM.DataSource = UOMs.DataTable(eUOMType.Energy, eUOMConv.All, True)
        ddEnergyUOM.ValueMember = "UOMName"
        ddEnergyUOM.DisplayMember = "UOMTrans"
        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadUOMs Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Fills the prepared-by and prepared-for boxes from the given client's record, but only for
    ''' boxes that are still empty, so text the user typed is never overwritten.
    ''' </summary>
    Private Sub LoadPrepData(ByVal ClientRef As String)
        On Error GoTo ErrorHandler

        ' An empty client reference means no client is chosen, so there is nothing to look up.
        If ClientRef.Length = 0 Then Exit Sub

        'Only retrieve Client Info if prepared for is empty
        If ClientObj.Clients.Item(ClientRef) IsNot Nothing Then

            If txtPreparedBy.Text.Length = 0 Then
                txtPreparedBy.Text = ClientObj.Clients.Item(ClientRef).PreparedBy
                ' Form_TextLeave is called as if the user had left the box, so the filled-in text
                ' goes through the same handling as a typed entry.
                Form_TextLeave(txtPreparedBy, Nothing)
            End If

            If txtPreparedFor.Text.Length = 0 Then
                txtPreparedFor.Text = ClientObj.Clients.Item(ClientRef).PreparedFor
                Form_TextLeave(txtPreparedFor, Nothing)
            End If

        End If

        Exit Sub

ErrorHandler:
        LogError("frmRation.LoadPrepData Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

End Class
