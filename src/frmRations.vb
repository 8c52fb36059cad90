' Lists the rations or formulations stored in RatRations in a grid, filtered by the catalog
' dropdown and by client and mill lists, and runs record actions on the current row. Refresh
' builds the query, binds the result to dbData and the grid, fills the CatalogName column from
' RatCatalogs, and drops any queued deletes. Deletes are held in _DelList and the view until Save,
' which removes rows from RatFeeds, RatTotals and RatRations and then saves the bound view. The
' option menus build a RatInt for the current row to scan, copy, export, print or send to Excel.
' Events from the child dialogs refresh the grid or reload the catalog list.
#Region " Imports "

Imports NittanyCow.CalcInt

#End Region

Friend Class frmRations

#Region " Event Handlers "

    ''' <summary>
    ''' WithEvents lets the Handles clause on mnuRefresh_Click catch RationChanged. Assigning a new
    ''' frmRation here unhooks the previous one, so only the most recently opened editor triggers a
    ''' refresh.
    ''' </summary>
    Private WithEvents dlgRation As frmRation
    ''' <summary>
    ''' Its CatalogChanged event is handled by LoadCatalogs, so catalog edits made in the dialog
    ''' rebuild the dropdown.
    ''' </summary>
    Private WithEvents dlgCatalogSelect As frmCatalogSelect
    ''' <summary>
    ''' Its CatalogChanged event is also handled by LoadCatalogs.
    ''' </summary>
    Private WithEvents dlgRationSelect As frmRationSelect

#End Region

#Region " Private "

    ''' <summary>
    ''' Decides between rations and formulations: it sets the form's Tag and caption, filters the
    ''' query on RationType, and is passed on to frmRation and RatInt.
    ''' </summary>
    Friend RationType As eRationType = eRationType.Ration
    ''' <summary>
    ''' Catalog ID currently shown; 0 means no single catalog, so refresh applies the broader
    ''' catalog filter instead. The constructor value is used by LoadCatalogs to preselect the
    ''' dropdown.
    ''' </summary>
    Private SelCatID As Integer = 0
    ''' <summary>
    ''' Parallel to ddCatalog.Items: dropdown index i maps to CatalogID CatIDList(i). Both lists are
    ''' rebuilt together in LoadCatalogs to keep them aligned.
    ''' </summary>
    Private CatIDList As ArrayList = New ArrayList
    ''' <summary>
    ''' Binding behind the grid; each refresh replaces it and disposes the previous one.
    ''' </summary>
    Private dbData As intDataBind
    ''' <summary>
    ''' Set by cell edits and deletes, cleared by a successful save or a refresh; FormClosing uses
    ''' it to decide whether to prompt.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' Column and row of the last cell entered or edited in the grid.
    ''' </summary>
    Private ColIndex As Integer = 0
    Private RowIndex As Integer = 0
    ''' <summary>
    ''' At most one RatInt is held at a time; every option handler disposes the old one before
    ''' creating another, and FormClosing disposes whatever is left.
    ''' </summary>
    Private _RatInt As RatInt = Nothing
    ''' <summary>
    ''' RationIDs, as strings, removed from the view but not yet deleted from the database; emptied
    ''' by Save and by Refresh.
    ''' </summary>
    Private _DelList As List(Of String) = New List(Of String)

#End Region

#Region " New "


    ''' <summary>
    ''' CatalogID preselects a catalog in the dropdown (0 for none), and RationType chooses between
    ''' rations and formulations; both are stored before Load runs.
    ''' </summary>
    Friend Sub New(Optional ByVal CatalogID As Integer = 0, Optional ByVal RationType As eRationType = eRationType.Ration)
        MyBase.New()

        On Error GoTo L0

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.SelCatID = CatalogID
        Me.RationType = RationType

        Exit Sub
L0:
        LogError("frmRations.New Line " & Err.Erl, Err.Number, Err.Description)

    End Sub


#End Region

#Region " Form "

    ''' <summary>
    ''' Loads the form's initial state and sets the default values
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub frmRations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo L0

        ' Tag and caption are set from RationType before the form is passed to authorization and
        ' translation.
        If Me.RationType = eRationType.Formulation Then
            Me.Tag = "Form.RatFormulations"
            Me.Text = "Formulations"
        Else
            Me.Tag = "Form.RatRations"
            Me.Text = "Rations"
        End If
        Authorization.EnableForm(Me)
        Translation.TranslateForm(Me)
        ' LoadCatalogs sets SelectedIndex, which can already trigger a refresh through ddCatalog's
        ' change event; the explicit refresh after it makes sure the grid is loaded in every case.
        Me.LoadCatalogs()

        Me.mnuRefresh.PerformClick()
        ' Loading data is not a user change, so the close prompt starts disarmed.
        Me.HasChanged = False

        Exit Sub
L0:
        LogError("frmRations.Load Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Checks to see if any changes have been made and prompts the user accordingly
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub frmRations_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo L1

        ' The prompt appears only when there are unsaved changes and the save menu is enabled; in
        ' every other case the form closes without saving.
        If Me.HasChanged = True And Me.mnuSave.Enabled = True Then
            Select Case MsgBox(Translation.Translate("Error.SaveChanges"), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges"))
                Case MsgBoxResult.Yes
                    ' After a successful Yes save the close goes on, and a failed save keeps the
                    ' form open; No closes without saving.
                    Me.mnuSave.PerformClick()
                    If Me.HasChanged = True Then GoTo L0
                Case MsgBoxResult.Cancel
                    GoTo L0
            End Select
        End If

        ' Cleanup runs only when the close goes ahead; it releases the RatInt, the binding, the
        ' lists and the dialog references, then disposes the form.
        If _RatInt Is Nothing = False Then
            _RatInt.Dispose()
            _RatInt = Nothing
        End If
        dbData.Dispose()
        dbData = Nothing
        RationType = eRationType.Ration
        CatIDList.Clear()
        CatIDList = Nothing

        _RatInt = Nothing
        _DelList.Clear()
        _DelList = Nothing
        dlgRation = Nothing
        dlgCatalogSelect = Nothing
        dlgRationSelect = Nothing
        Me.Dispose()

        Exit Sub
L0:
        ' Cancelling the close event keeps the form open with its data and pending deletes intact.
        e.Cancel = True
        Exit Sub
L1:
        LogError("frmRations.FormClosing Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

#End Region

#Region " Controls "

    ''' <summary>
    ''' Called when the selected item in the dropdown changes
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub ddSelections_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddCatalog.SelectedIndexChanged

        On Error GoTo L0

        ' Refresh reads the new dropdown index into SelCatID and reloads the grid for that
        ' catalog.
        Me.mnuRefresh.PerformClick()

        Exit Sub
L0:
        LogError("frmRations.ddSelections.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Records the position of the cell the user enters.
    ''' </summary>
    Private Sub gvAppData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvAppData.CellEnter

        On Error GoTo L0

        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex

        Exit Sub
L0:
        LogError("frmRations.gvAppData.CellEnter Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit

        On Error GoTo L0

        ' Starting an edit marks the form as changed, even if the value is left as it was.
        Me.HasChanged = True
        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex

        Exit Sub
L0:
        LogError("frmRations.gvAppData.CellBeginEdit Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Double-clicking the grid opens the current row the same way as the Edit menu.
    ''' </summary>
    Private Sub gvAppData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppData.DoubleClick

        On Error GoTo L0

        Me.mnuRecordEdit.PerformClick()

        Exit Sub
L0:
        LogError("frmRations.gvAppData.DoubleClick Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog; the error is
    ''' cleared and not reported.
    ''' </summary>
    Private Sub gvAppData_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles gvAppData.DataError

        Err.Clear()

    End Sub

#End Region

#Region " Menus "

#Region " Form Actions "

    ''' <summary>
    ''' Adds a new ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuRecordAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click

        On Error GoTo L0

        ' The wait cursor is shown on the MDI parent while the editor is built and is reset on the
        ' error path as well.
        mdiMain.Cursor = Cursors.WaitCursor
        ' RationID -1 opens the editor for a new record in the current catalog and type.
        Me.dlgRation = New frmRation(Me.SelCatID, -1, Me.RationType)
        Me.dlgRation.MdiParent = mdiMain
        Me.dlgRation.Show()
        mdiMain.Cursor = Cursors.Default

        Exit Sub
L0:
        mdiMain.Cursor = Cursors.Default
        LogError("frmRations.mnuRecordAdd.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Edits the current ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuRecordEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click

        On Error GoTo L0

        ' Requires a current row; RationID is read from its named column, which must exist in the
        ' designer columns.
        If Me.gvAppData.RowCount > 0 Then
            If Me.gvAppData.CurrentRow Is Nothing = False Then
                mdiMain.Cursor = Cursors.WaitCursor
                Me.dlgRation = New frmRation(Me.SelCatID, CInt(Me.gvAppData.CurrentRow.Cells("RationID").Value), Me.RationType)
                Me.dlgRation.MdiParent = mdiMain
                Me.dlgRation.Show()
                mdiMain.Cursor = Cursors.Default
            End If
        End If

        Exit Sub
L0:
        mdiMain.Cursor = Cursors.Default
        LogError("frmRations.mnuRecordEdit.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Deletes the selected ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuRecordDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRecordDelete.Click

        On Error GoTo L0

        If Me.gvAppData.RowCount > 0 Then
            If Me.gvAppData.CurrentRow Is Nothing = False Then
                ' Answering No leaves both the grid and the queue untouched.
                If MsgBox(Translation.Translate("Error.Delete"), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete")) = MsgBoxResult.No Then Exit Sub

                ' The ID is read before Delete, because a deleted DataRow can no longer be read
                ' through its current version.
                Me._DelList.Add(CStr(Me.gvAppData.CurrentRow.Cells("RationID").Value))
                ' Deleting through the bound DataRowView removes the row from the view only; the
                ' database rows stay until Save.
                CType(Me.gvAppData.CurrentRow.DataBoundItem, DataRowView).Delete()
                Me.HasChanged = True
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuRecordDelete.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Saves the changes
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        On Error GoTo L0

        ' Commits any cell still in edit mode so that dbData.Save sees its value.
        Me.gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim sRows As New List(Of String)
        Dim sField As String
        sRows.Clear()

        ' Child rows in RatFeeds and RatTotals are deleted before the RatRations row. Val then
        ' CLng turns the stored ID back into a number, so "42" gives "DELETE FROM RatFeeds WHERE
        ' RationID=42", and a non-numeric entry becomes 0.
        For Each sField In Me._DelList
            sRows.Add("DELETE FROM RatFeeds WHERE RationID=" & CLng(Val(sField)).ToString)
        Next
        ' One batch call per table, made even when the list is empty.
        Repository.ActiveRep.Database.BatchUpdate("RatFeeds", sRows)
        sRows.Clear()
        For Each sField In Me._DelList
            sRows.Add("DELETE FROM RatTotals WHERE RationID=" & CLng(Val(sField)).ToString)
        Next
        Repository.ActiveRep.Database.BatchUpdate("RatTotals", sRows)
        sRows.Clear()
        For Each sField In Me._DelList
            sRows.Add("DELETE FROM RatRations WHERE RationID=" & CLng(Val(sField)).ToString)
        Next
        Repository.ActiveRep.Database.BatchUpdate("RatRations", sRows)
        sRows.Clear()
        ' The queue is cleared only after all three batches, so a second save does not repeat
        ' them.
        Me._DelList.Clear()

        Me.dbData.Save()
        ' Reached only when no error occurred; after a failure HasChanged stays True, which
        ' FormClosing uses to keep the form open.
        HasChanged = False

        Exit Sub
L0:
        LogError("frmRations.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Refreshes the data with anything recently entered
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click, dlgRation.RationChanged

        On Error GoTo L0

        ' A disabled dropdown or one with no selection means no single catalog (0); otherwise the
        ' index is mapped through CatIDList.
        If Me.ddCatalog.Enabled = True Then
            If Me.ddCatalog.SelectedIndex < 0 Then
                Me.SelCatID = 0
            Else
                Me.SelCatID = CInt(Me.CatIDList(Me.ddCatalog.SelectedIndex))
            End If
        Else
            Me.SelCatID = 0
        End If

        ' These lists are placed inside IN (...) clauses; an empty string means that filter is
        ' left out.
        Dim sCatalog As String = Catalogs.List(True)
        Dim sCat As String
        Dim sClient As String = Clients.List(True)
        Dim sCmd As String
        Dim sMill As String = Mills.List(True)
        Dim colCat As Collection = New Collection
        Dim sCatNames As String = ""
        ' colCat maps "CatID_" plus the ID to the catalog name, and sCatNames collects every
        ' catalog ID in RatCatalogs as a comma list.
        For Each rData As DataRowView In Repository.ActiveRep.Database.DataView("SELECT CatalogID,CatalogName FROM RatCatalogs")
            colCat.Add(rData.Item("CatalogName"), "CatID_" & rData.Item("CatalogID"))
            sCatNames &= IIf(sCatNames.Length > 0, ",", "") & rData.Item("CatalogID")
        Next
        ' The empty CatalogName column gives the grid a slot that the loop below fills from
        ' colCat.
        sCmd = "SELECT '' AS CatalogName, * FROM RatRations WHERE RationType = " & CInt(Me.RationType)
        If Me.SelCatID > 0 Then
            sCmd &= " AND CatalogID=" & Me.SelCatID.ToString
        Else
            ' With no catalog selected, rows pass if their catalog is not in RatCatalogs or is in
            ' the catalog list. For example, sCatNames "1,2,3" and sCatalog "2" give " AND
            ' (CatalogID NOT IN (1,2,3) OR  CatalogID IN (2))"; the closing parenthesis is added
            ' below whenever either part opened one.
            sCat = ""
            If sCatNames.Length > 0 Then sCat &= " AND (CatalogID NOT IN (" & sCatNames & ")"
            If sCatalog.Length > 0 Then
                If sCat.Length > 0 Then
                    sCat &= " OR "
                Else
                    sCat &= " AND ("
                End If
                sCat &= " CatalogID IN (" & sCatalog & ")"
            End If
            If (sCatNames.Length > 0 Or sCatalog.Length > 0) Then sCat &= ")"
            sCmd &= sCat
        End If
        ' Client and mill filters also keep rows with an empty, NULL or 'All' reference.
        If sClient.Length > 0 Then sCmd &= " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & sClient & "))"
        If sMill.Length > 0 Then sCmd &= " AND (MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & sMill & "))"
        sCmd &= " ORDER BY RationDate DESC"
        ' The old binding is kept until the grid points at the new view and is disposed only after
        ' that, so the grid never shows a disposed view.
        Dim oldData As intDataBind = Me.dbData
        Me.dbData = Repository.ActiveRep.Database.DataBind(sCmd)
        ' IDs with no entry in colCat keep the empty CatalogName.
        For Each rData As DataRowView In Me.dbData.DataView
            If colCat.Contains("CatID_" & rData.Item("CatalogID")) Then
                rData.Item("CatalogName") = colCat("CatID_" & rData.Item("CatalogID"))
            End If
        Next
        ' Only the designer's columns are shown; the handlers rely on the "RationID" and
        ' "CatalogID" columns by name.
        Me.gvAppData.AutoGenerateColumns = False
        Me.gvAppData.DataSource = Me.dbData.DataView
        If oldData Is Nothing = False Then oldData.Dispose()
        ' Deletes queued against the old view are dropped along with its other unsaved edits.
        Me._DelList.Clear()
        Me.HasChanged = False

        Exit Sub
L0:
        LogError("frmRations.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Calls help for this form
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        On Error GoTo L0

        ' Opens the help topic for this form.
        Assistance.LoadHelp("RatRations")

        Exit Sub
L0:
        LogError("frmRations.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Closes this form
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        On Error GoTo L0

        ' Closing goes through FormClosing, so the save prompt still applies.
        Me.Close()

        Exit Sub
L0:
        LogError("frmRations.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Scans the selected ration for problems
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsScan.Click

        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow Is Nothing = False Then
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                ' The ration is loaded from the current row's RationID with "-1" and the form's
                ' type, the same arguments used by every other option; it is scanned and then
                ' released at once.
                Me._RatInt = New RatInt(CInt(gvAppData.CurrentRow.Cells("RationID").Value), "-1", Me.RationType)
                Me._RatInt.Scan()
                Me._RatInt.Dispose()
                Me._RatInt = Nothing
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsScan.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Copies the mix from the current catalog to a new ration in a selected catalog
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsCopy.Click

        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow Is Nothing = False Then
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                Me._RatInt = New RatInt(CInt(gvAppData.CurrentRow.Cells("RationID").Value), "-1", Me.RationType)

                Dim iRationID As Integer = -1
                Dim sRationName As String
                Dim iRatCatalogID As Integer
                ' The current ration's name and catalog are used to propose the next free name in
                ' the selection dialog.
                sRationName = CStr(Me._RatInt._RatRec.Item("RationName").DataValue)
                iRatCatalogID = CInt(Me._RatInt._RatRec.Item("CatalogID").DataValue)

                dlgRationSelect = New frmRationSelect(iRatCatalogID, "", Ration.NextRationName(sRationName, iRatCatalogID))
                ' Cancelling the dialog abandons the copy; the RatInt stays loaded until the next
                ' action or close.
                If dlgRationSelect.ShowDialog(mdiMain) = Windows.Forms.DialogResult.Cancel Then
                    dlgRationSelect.Dispose()
                    dlgRationSelect = Nothing
                    Exit Sub
                End If
                Dim sCatID As Integer = dlgRationSelect.CatalogID
                ' A catalog ID of 0 also abandons the copy.
                If sCatID.ToString = 0 Then
                    dlgRationSelect.Dispose()
                    Exit Sub
                End If
                iRatCatalogID = dlgRationSelect.CatalogID
                sRationName = dlgRationSelect.RationName
                dlgRationSelect.Dispose()
                dlgRationSelect = Nothing

                ' The copy is made with RationID -1 under the chosen name and catalog, then the
                ' grid is refreshed to show it.
                Me._RatInt.Copy(iRationID, sRationName, iRatCatalogID)
                Me._RatInt.Dispose()
                Me._RatInt = Nothing
                Me.mnuRefresh.PerformClick()
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsCopy.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Imports a ration from a text file
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsImport.Click

        On Error GoTo L0

        Dim iCatalogID As Integer
        Dim ofdImport As OpenFileDialog
        Dim sFilePath As String = ""
        Dim sRation As String = ""
        Dim tFile As System.IO.FileInfo
        ofdImport = New OpenFileDialog
        ofdImport.InitialDirectory = Repository.LocalRep.DataFolder
        ofdImport.Filter = "Ration Files (*.ncr)|*.ncr|All Files (*.*)|*.*"
        ' The dialog result is not checked; an empty FileName or a missing file ends the import.
        ofdImport.ShowDialog(mdiMain)
        sFilePath = ofdImport.FileName.ToString
        ofdImport.Dispose()
        If sFilePath.ToString.Length = 0 Then Exit Sub
        If System.IO.File.Exists(sFilePath) = False Then Exit Sub
        tFile = New System.IO.FileInfo(sFilePath)
        ' The ration name is the file name with its extension removed, e.g. "Dairy.ncr" gives
        ' "Dairy".
        If tFile.Extension.Length > 0 Then sRation = tFile.Name.Replace(tFile.Extension, "") Else sRation = tFile.Name


        ' The catalog dialog opens on the current row's catalog, or on -1 when there is no current
        ' row.
        iCatalogID = -1
        If Me.gvAppData.CurrentRow Is Nothing = False Then
            iCatalogID = CInt(Me.gvAppData.CurrentRow.Cells("CatalogID").Value)
        End If
        dlgCatalogSelect = New frmCatalogSelect(iCatalogID, "")
        If dlgCatalogSelect.ShowDialog(mdiMain) = DialogResult.Cancel Then
            dlgCatalogSelect.Dispose()
            dlgCatalogSelect = Nothing
            Exit Sub
        End If
        ' A catalog ID of 0 ends the import without changes.
        If dlgCatalogSelect.CatalogID = 0 Then
            dlgCatalogSelect.Dispose()
            Exit Sub
        End If
        iCatalogID = dlgCatalogSelect.CatalogID
        dlgCatalogSelect.Dispose()
        dlgCatalogSelect = Nothing

        ' The file is imported into the chosen catalog under the derived name, and the grid is
        ' refreshed to show it.
        RationImport.ImportRation(iCatalogID, sRation, sFilePath)

        Me.mnuRefresh.PerformClick()

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsImport.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Calls export for the selected ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsExport.Click

        On Error GoTo L0

        If Me.gvAppData.RowCount > 0 Then
            If Me.gvAppData.CurrentRow Is Nothing = False Then
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                ' The RatInt is kept after Export and released by the next action or by closing
                ' the form.
                Me._RatInt = New RatInt(CInt(Me.gvAppData.CurrentRow.Cells("RationID").Value), "-1", Me.RationType)
                ' Passes empty text and True, the same flag that the catalog export passes only
                ' for the last row.
                Call Me._RatInt.Export("", True)
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsExport.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Calls print for the selected ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsPrint.Click

        On Error GoTo L0

        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow Is Nothing = False Then
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                ' A CalcInt is built over the loaded ration before Print is called; the RatInt is
                ' kept until the next action or close.
                Me._RatInt = New RatInt(CInt(gvAppData.CurrentRow.Cells("RationID").Value), "-1", Me.RationType)
                Dim tCalc As New CalcInt(Me._RatInt, Nothing, Nothing)
                Me._RatInt.Print()
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub


    ''' <summary>
    ''' Calls excel for the selected ration
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsExcel.Click

        On Error GoTo L0


        If gvAppData.RowCount > 0 Then
            If gvAppData.CurrentRow Is Nothing = False Then
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                ' The RatInt is kept after the Excel call until the next action or close.
                Me._RatInt = New RatInt(CInt(gvAppData.CurrentRow.Cells("RationID").Value), "-1", Me.RationType)
                Call Me._RatInt.Excel()
            End If
        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsExcel.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub


    ''' <summary>
    ''' Imports a catalog containing rations from a text file
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsImportC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsImportC.Click

        On Error GoTo L0

        Dim iCatalogID As Integer
        Dim ofdImport As OpenFileDialog
        Dim sFilePath As String = ""
        Dim sRation As String = ""
        Dim tFile As System.IO.FileInfo
        ofdImport = New OpenFileDialog
        ofdImport.InitialDirectory = Repository.LocalRep.DataFolder
        ofdImport.Filter = "Ration Files (*.ncr)|*.ncr|All Files (*.*)|*.*"
        ofdImport.ShowDialog(mdiMain)
        sFilePath = ofdImport.FileName.ToString
        ofdImport.Dispose()
        ' An empty FileName or a missing file ends the import without changes.
        If sFilePath.ToString.Length = 0 Then Exit Sub
        If System.IO.File.Exists(sFilePath) = False Then Exit Sub
        tFile = New System.IO.FileInfo(sFilePath)
        ' The name is taken from the file name without its extension, as in the single-ration
        ' import.
        If tFile.Extension.Length > 0 Then sRation = tFile.Name.Replace(tFile.Extension, "") Else sRation = tFile.Name


        iCatalogID = -1
        If Me.gvAppData.CurrentRow Is Nothing = False Then
            iCatalogID = CInt(Me.gvAppData.CurrentRow.Cells("CatalogID").Value)
        End If
        dlgCatalogSelect = New frmCatalogSelect(iCatalogID, "")
        If dlgCatalogSelect.ShowDialog(mdiMain) = DialogResult.Cancel Then
            dlgCatalogSelect.Dispose()
            dlgCatalogSelect = Nothing
            Exit Sub
        End If
        ' A catalog ID of 0 ends the import without changes.
        If dlgCatalogSelect.CatalogID = 0 Then
            dlgCatalogSelect.Dispose()
            Exit Sub
        End If
        iCatalogID = dlgCatalogSelect.CatalogID
        dlgCatalogSelect.Dispose()
        dlgCatalogSelect = Nothing

        ' Uses the same import call as the single-ration import, followed by a refresh.
        RationImport.ImportRation(iCatalogID, sRation, sFilePath)

        Me.mnuRefresh.PerformClick()

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsImportC.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Exports the catalogs' rations to a text file
    ''' </summary>
    ''' <param name="sender">Control that raised the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub mnuOptionsExportC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsExportC.Click

        On Error GoTo L0

        If Me.gvAppData.RowCount > 0 Then

            Dim i As Integer

            Dim sExport As String
            sExport = ""
            ' Every grid row gets its own RatInt, which is disposed after its export. The second
            ' argument is True only on the last row, so with three rows it is False, False, True.
            For i = 0 To Me.gvAppData.Rows.Count - 1
                If Me._RatInt Is Nothing = False Then
                    Me._RatInt.Dispose()
                    Me._RatInt = Nothing
                End If
                Me._RatInt = New RatInt(CInt(Me.gvAppData.Rows(i).Cells("RationID").Value), "-1", Me.RationType)
                Call Me._RatInt.Export(sExport, i = Me.gvAppData.Rows.Count - 1)
                Me._RatInt.Dispose()
                Me._RatInt = Nothing
                ' An empty sExport after a call ends the export loop.
                If sExport.Length = 0 Then Exit Sub
            Next

        End If

        Exit Sub
L0:
        LogError("frmRations.mnuOptionsExportC.Click Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

    ''' <summary>
    ''' Load the catalogs in the dropdown
    ''' </summary>
    Private Sub LoadCatalogs() Handles dlgCatalogSelect.CatalogChanged, dlgRationSelect.CatalogChanged

        On Error GoTo L0

        Dim iItem As Integer

        ' Both lists are cleared and refilled in the same order so that dropdown indices keep
        ' matching CatIDList.
        Me.CatIDList.Clear()
        Me.ddCatalog.Items.Clear()
        For Each rCatalog As DataRow In Catalogs.DataTable(True, True).Rows
            Me.CatIDList.Add(rCatalog("CatalogID"))
            iItem = Me.ddCatalog.Items.Add(rCatalog("CatalogName"))
            ' Setting SelectedIndex raises ddCatalog's change event, which refreshes the grid for
            ' the preselected catalog.
            If rCatalog("CatalogID") = Me.SelCatID Then Me.ddCatalog.SelectedIndex = iItem
        Next
        ' If SelCatID matches no catalog, the first entry is chosen; with no catalogs at all this
        ' assignment raises an error, which is logged.
        If Me.ddCatalog.SelectedIndex < 0 Then Me.ddCatalog.SelectedIndex = 0

        Exit Sub
L0:
        LogError("frmRations.LoadCatalogs Line " & Err.Erl, Err.Number, Err.Description)

    End Sub


#End Region

#End Region

End Class
