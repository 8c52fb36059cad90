' Turns mouse, keyboard, drag-and-drop and edit events from the tab's data grids into the class's
' own Grid events. MouseDown, RowHeaderMouseClick, RowEnter and KeyUp store the clicked or entered
' position in the shared fields _GridRowNum and _GridColNum. The combo-commit, begin-edit,
' editing-control and double-click handlers then read those fields instead of the grid's current
' cell, so they depend on an earlier handler having set them. A header click either relabels a
' custom column across all five grids or flips a per-column sort direction and raises GridSort.
' Dragging a row renumbers FeedOrder on the bound iFeedRec items and then asks for an ascending
' resort, while most handlers send any runtime error to LogError.
Partial Friend Class TabInt

    Public Event GridChanged As GridChangedEventHandler
    Public Event GridSort As GridSortEventHandler
    Public Event GridLabel As GridLabelEventHandler
    Public Event GridRowChange As GridRowChangeEventHandler
    Public Event GridRowDoubleClick As GridRowDoubleClickEventHandler
    ''' <summary>
    ''' A header click can do two things in order. If the column's Tag is an iTabLayout whose feed
    ''' field name starts with "Custom", the custom-field dialog runs first. Then, unless the layout
    ''' marks the column unsortable, the sort direction is toggled, so a sortable custom column is
    ''' relabelled and sorted on the same click.
    ''' </summary>
    Private Sub GridView_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        On Error GoTo errHandler
        Dim bSort As Boolean = True
        Dim bCustom As Boolean = False
        Dim iField As iTabLayout = Nothing

        If TypeOf (CType(sender, DataGridView).Columns(e.ColumnIndex).Tag) Is iTabLayout Then _
            iField = CType(CType(sender, DataGridView).Columns(e.ColumnIndex).Tag, iTabLayout)

        ' When the Tag is not an iTabLayout, iField stays Nothing, so the column counts as
        ' sortable and never as custom.
        If iField IsNot Nothing Then If Not iField.IsSortable Then bSort = False
        If iField IsNot Nothing Then If iField.FeedField.FieldName.StartsWith("Custom") Then bCustom = True

        If bCustom Then
            Dim CustDlg As New frmCustomDef("Custom Field", "pctdm", UOMs.Item(_UOMInt.AmountUOM).UOMConv)
            Dim rtn As DialogResult

            rtn = CustDlg.ShowDialog(mdiMain)
            If rtn = Windows.Forms.DialogResult.OK Then

                Dim CustLabel As String = CustDlg.CustomName
                Dim CustUOM As String = IIf(CustDlg.CustomUOM Is Nothing, "", CustDlg.CustomUOM)
                CustDlg.Dispose()
                CustDlg = Nothing

                ' _CustomHdrs is keyed by the feed field name. An existing entry is updated in
                ' place with the chosen UOM and the amount UOM; otherwise a new header is stored
                ' under that key.
                If _CustomHdrs.Contains(iField.FeedField.FieldName) Then
                    CType(_CustomHdrs.Item(iField.FeedField.FieldName), iCustomHeader).Update(CustUOM, _UOMInt.AmountUOM)
                Else
                    _CustomHdrs.Add(New iCustomHeader(CustLabel, CustUOM, _UOMInt.AmountUOM), iField.FeedField.FieldName)
                End If

                Dim incFeed, incCon As Integer
                Dim hdr As String

                incFeed = 0
                incCon = 0

                ' The feed grid and the other four grids are offset by three columns. A click on a
                ' grid whose name starts with "feed" keeps the index for FeedGrid and subtracts 3
                ' for the rest; a click on any other grid adds 3 for FeedGrid and keeps the index
                ' for the rest. Example: column 10 on the feed grid and column 7 on ConGrid both
                ' update feed column 10 and column 7 of the others.
                If sender.name.Tostring.StartsWith("feed") Then
                    incCon = 3
                Else
                    incFeed = 3
                End If

                hdr = ""
                hdr = CustLabel
                ' The header text is the label, plus a second line with the translated name of the
                ' UOM for this grid. That second line is added only when a UOM was chosen and UOMs
                ' has an entry for it.
                If CustUOM.Length > 0 Then If UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).FeedUOM) IsNot Nothing Then hdr &= vbCrLf & "(" & UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).FeedUOM).UOMTrans & ")"
                FeedGrid.Columns.Item(e.ColumnIndex + incFeed).HeaderText = hdr
                FeedGrid.Columns.Item(e.ColumnIndex + incFeed).ToolTipText = hdr

                hdr = CustLabel
                If CustUOM.Length > 0 Then If UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).ConUOM) IsNot Nothing Then hdr &= vbCrLf & "(" & UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).ConUOM).UOMTrans & ")"
                ConGrid.Columns.Item(e.ColumnIndex - incCon).HeaderText = hdr
                ConGrid.Columns.Item(e.ColumnIndex - incCon).ToolTipText = hdr

                ' The header text built from TotUOM here is reused unchanged for ReqGrid, TotGrid
                ' and DifGrid below.
                hdr = CustLabel
                If CustUOM.Length > 0 Then If UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).TotUOM) IsNot Nothing Then hdr &= vbCrLf & "(" & UOMs.Item(_CustomHdrs.Item(iField.FeedField.FieldName).TotUOM).UOMTrans & ")"
                ReqGrid.Columns.Item(e.ColumnIndex - incCon).HeaderText = hdr
                ReqGrid.Columns.Item(e.ColumnIndex - incCon).ToolTipText = hdr

                TotGrid.Columns.Item(e.ColumnIndex - incCon).HeaderText = hdr
                TotGrid.Columns.Item(e.ColumnIndex - incCon).ToolTipText = hdr
                DifGrid.Columns.Item(e.ColumnIndex - incCon).HeaderText = hdr
                DifGrid.Columns.Item(e.ColumnIndex - incCon).ToolTipText = hdr

                ' Any answer other than No saves the settings. The label and UOM go into AppSetup
                ' columns named after the field with _Name and _UOM suffixes, and single quotes
                ' are doubled so they fit the SQL literals. The statement has no WHERE clause, so
                ' it sets every AppSetup row.
                If MsgBox(Translation.Translate("Title.SaveSettings", "Would you like to save your settings?", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Save", "Save", False)) <> MsgBoxResult.No Then
                    Repository.LocalRep.Database.Execute("UPDATE AppSetup SET " & iField.FeedField.FieldName & "_Name='" & Replace(CustLabel, "'", "''") & "'," & iField.FeedField.FieldName & "_UOM='" & Replace(CustUOM, "'", "''") & "'")
                End If

                ' GridLabel is raised once the grids are relabelled, whether or not the settings
                ' were saved.
                RaiseEvent GridLabel(sender, iField, CustLabel, CustUOM)
            Else
                ' If the dialog is cancelled, nothing is relabelled, but the sort step below still
                ' runs for a sortable column.
                CustDlg.Dispose()
            End If
        End If
        If bSort Then
            ' The array grows to fit the column count of the grid that is clicked.
            ' Every entry starts Descending so the first click on a column sorts Ascending.
            If _GridSortOrder Is Nothing OrElse _GridSortOrder.Length < CType(sender, DataGridView).Columns.Count Then
                Dim iOld As Integer = 0
                If _GridSortOrder IsNot Nothing Then iOld = _GridSortOrder.Length
                ReDim Preserve _GridSortOrder(CType(sender, DataGridView).Columns.Count - 1)

                For i As Integer = iOld To _GridSortOrder.Length - 1
                    _GridSortOrder(i) = ComponentModel.ListSortDirection.Descending
                Next
            End If

            ' The Else branch treats any value other than the two directions as unsorted and makes
            ' it Ascending. _GridSortOrder is indexed only by column number, so column 4 of one
            ' grid and column 4 of another share a single direction.
            If _GridSortOrder(e.ColumnIndex) = ComponentModel.ListSortDirection.Ascending Then

                _GridSortOrder(e.ColumnIndex) = ComponentModel.ListSortDirection.Descending

            ElseIf _GridSortOrder(e.ColumnIndex) = ComponentModel.ListSortDirection.Descending Then

                _GridSortOrder(e.ColumnIndex) = ComponentModel.ListSortDirection.Ascending
            Else
                _GridSortOrder(e.ColumnIndex) = ComponentModel.ListSortDirection.Ascending
            End If

            ' One of the two branches below always overwrites the "FeedOrder" default. The sort
            ' key is the layout's field name, or else the column Tag read as a string.
            Dim fld As String = "FeedOrder"
            If TypeOf (CType(sender, DataGridView).Columns(e.ColumnIndex).Tag) Is iTabLayout Then
                fld = CType(CType(sender, DataGridView).Columns(e.ColumnIndex).Tag, iTabLayout).FeedField.FieldName
            Else
                fld = CType(sender, DataGridView).Columns(e.ColumnIndex).Tag
            End If
            RaiseEvent GridSort(sender, fld, _GridSortOrder(e.ColumnIndex))
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.ColumnHeaderMouseClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Records the row and selects it with multi-select on. Rows that were already selected stay
    ''' selected.
    ''' </summary>
    Private Sub GridView_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        On Error GoTo errHandler

        _GridRowNum = e.RowIndex
        CType(sender, DataGridView).MultiSelect = True

        CType(sender, DataGridView).Rows(e.RowIndex).Selected = True

        Exit Sub
errHandler:
        LogError("TabInt.GridView.RowHeaderMouseClick Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' The hit test gives -1 for the row or column when the point is not on a cell. Any left or
    ''' right click on a cell switches the grid to single cell selection. A row-header press with
    ''' any button switches it to full-row multi-select.
    ''' </summary>
    Private Sub GridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error GoTo errHandler
        Dim HitInfo As DataGridView.HitTestInfo

        HitInfo = sender.HitTest(e.X, e.Y)
        _GridColNum = HitInfo.ColumnIndex
        _GridRowNum = HitInfo.RowIndex
        ' Clearing the drag row on every left press means a left press on a column header or on
        ' empty space leaves nothing for MouseMove to drag.
        If e.Button = Windows.Forms.MouseButtons.Left Then _GridDragRow = -1

        ' Only a left press on a cell or a row header (below) sets a row to drag.
        If e.Button = Windows.Forms.MouseButtons.Left And HitInfo.Type = DataGridViewHitTestType.Cell Then
            _GridDragRow = _GridRowNum

            CType(sender, DataGridView).MultiSelect = False
            CType(sender, DataGridView).SelectionMode = DataGridViewSelectionMode.CellSelect

            CType(sender, DataGridView).Rows.Item(_GridRowNum).Cells(_GridColNum).Selected = True
        End If

        If e.Button = Windows.Forms.MouseButtons.Right And HitInfo.Type = DataGridViewHitTestType.Cell Then
            CType(sender, DataGridView).MultiSelect = False
            CType(sender, DataGridView).SelectionMode = DataGridViewSelectionMode.CellSelect

            CType(sender, DataGridView).Rows.Item(_GridRowNum).Cells(_GridColNum).Selected = True
        End If

        ' A right press on a row header also sets the drag row. A right press anywhere else leaves
        ' the previous drag row unchanged.
        If HitInfo.Type = DataGridViewHitTestType.RowHeader Then
            _GridDragRow = _GridRowNum

            CType(sender, DataGridView).MultiSelect = True
            CType(sender, DataGridView).SelectionMode = DataGridViewSelectionMode.FullRowSelect
            CType(sender, DataGridView).Rows.Item(_GridRowNum).Selected = True
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.MouseDown Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' The hand cursor shows whenever the left button is held and the drag row is below the row
    ''' count. A drag starts only when a row was actually recorded.
    ''' </summary>
    Private Sub GridView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error GoTo errHandler

        If e.Button = Windows.Forms.MouseButtons.Left And _GridDragRow < (CType(sender, DataGridView).RowCount) Then
            CType(sender, DataGridView).Cursor = Cursors.Hand
            If _GridDragRow >= 0 Then
                ' DoDragDrop blocks until the drop completes or is cancelled, so the cursor reset
                ' on the next line runs after the drop.
                CType(sender, DataGridView).DoDragDrop(CType(sender, DataGridView).Rows.Item(_GridDragRow), DragDropEffects.Move)
                CType(sender, DataGridView).Cursor = Cursors.Default
            End If
        Else
            CType(sender, DataGridView).Cursor = Cursors.Default
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.MouseMove Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Every drag is accepted as a Move whatever its data. DragDrop only reorders rows when the
    ''' effect is Move.
    ''' </summary>
    Private Sub GridView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        On Error GoTo errHandler
        e.Effect = DragDropEffects.Move
        Exit Sub
errHandler:
        LogError("TabInt.GridView.DragOver Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' The drop point comes in screen coordinates and is converted to client coordinates for the
    ''' hit test. The row index is -1 when the drop lands below the last row or off the rows.
    ''' </summary>
    Private Sub GridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        On Error GoTo errHandler
        Dim gv As DataGridView = CType(sender, DataGridView)
        Dim clickatpoint As New Point(e.X, e.Y)
        Dim clickat As Point = CType(sender, DataGridView).PointToClient(clickatpoint)
        Dim rownumclickat As Integer = gv.HitTest(clickat.X, clickat.Y).RowIndex
        Dim fromordernum, toordernum As Integer

        If e.Effect = DragDropEffects.Move And Not _GridDragRow = rownumclickat And _GridDragRow >= 0 Then
            fromordernum = CType(CType(sender, DataGridView).Rows(_GridDragRow).DataBoundItem, iFeedRec).FeedOrder
            ' The default target is one past the last row's FeedOrder, which means "move to the
            ' end". A drop on a row replaces it with that row's FeedOrder.
            toordernum = CType(CType(sender, DataGridView).Rows(CType(sender, DataGridView).RowCount - 1).DataBoundItem, iFeedRec).FeedOrder + 1
            If rownumclickat >= 0 Then toordernum = CType(CType(sender, DataGridView).Rows(rownumclickat).DataBoundItem, iFeedRec).FeedOrder
            ' Moving down. Items between the old and new positions shift up by one, then the
            ' dragged item takes the freed number.
            If fromordernum < toordernum Then
                ' Adjacency is checked by row index, not by order number.
                If rownumclickat = _GridDragRow + 1 Then
                    'Moved down and dropped direct on row below
                    'update order number of items between old order and new order
                    For Each dr As DataGridViewRow In CType(sender, DataGridView).Rows
                        ' Example: orders 1 to 5, order 2 dropped on order 3, which is the next
                        ' row. Order 3 becomes 2 and the dragged item becomes 3, so the two swap.
                        ' The > 0 test keeps orders of zero or less from being decremented.
                        If CType(dr.DataBoundItem, iFeedRec).FeedOrder > fromordernum And CType(dr.DataBoundItem, iFeedRec).FeedOrder <= toordernum AndAlso CType(dr.DataBoundItem, iFeedRec).FeedOrder > 0 Then
                            CType(dr.DataBoundItem, iFeedRec).FeedOrder -= 1
                        End If
                    Next
                    CType(CType(sender, DataGridView).Rows(_GridDragRow).DataBoundItem, iFeedRec).FeedOrder = toordernum
                Else
                    'Moved down and dropped on a row below but not the row below
                    'update order number of items between old order and new order
                    For Each dr As DataGridViewRow In CType(sender, DataGridView).Rows
                        ' Example: order 2 dropped on order 5. Orders 3 and 4 become 2 and 3, and
                        ' the dragged item becomes 4, just above the target. Dropped past the end
                        ' (target 6), orders 3 to 5 become 2 to 4 and the dragged item becomes 5.
                        If CType(dr.DataBoundItem, iFeedRec).FeedOrder > fromordernum And CType(dr.DataBoundItem, iFeedRec).FeedOrder < toordernum AndAlso CType(dr.DataBoundItem, iFeedRec).FeedOrder > 0 Then
                            CType(dr.DataBoundItem, iFeedRec).FeedOrder -= 1
                        End If
                    Next
                    ' IIf keeps the new order at 0 when the target order is 0, rather than setting
                    ' it to -1.
                    CType(CType(sender, DataGridView).Rows(_GridDragRow).DataBoundItem, iFeedRec).FeedOrder = toordernum - IIf(toordernum > 0, 1, 0)
                End If
            End If
            ' Example: order 4 dropped on order 2. Orders 2 and 3 become 3 and 4, and the dragged
            ' item becomes 2, so the target moves down a place. When both orders are equal, no
            ' numbers change and only the resort runs.
            If fromordernum > toordernum Then
                'Moved up and dropped on a row above
                'update order number of items from new order to old order
                For Each dr As DataGridViewRow In CType(sender, DataGridView).Rows
                    If CType(dr.DataBoundItem, iFeedRec).FeedOrder < fromordernum And CType(dr.DataBoundItem, iFeedRec).FeedOrder >= toordernum Then
                        CType(dr.DataBoundItem, iFeedRec).FeedOrder += 1
                    End If
                Next
                CType(CType(sender, DataGridView).Rows(_GridDragRow).DataBoundItem, iFeedRec).FeedOrder = toordernum
            End If
            'Resort
            RaiseEvent GridSort(sender, CType(CType(sender, DataGridView).Columns(CType(sender, DataGridView).Name & "_FeedOrder").Tag, String), ComponentModel.ListSortDirection.Ascending)
            'end reorder
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.DragDrop Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Acts only when the recorded cell is a combo-box cell. The grid reuses its editing control
    ''' between edits, so removing the handler before adding it keeps exactly one subscription.
    ''' RemoveHandler does nothing when the handler was never attached.
    ''' </summary>
    Private Sub GridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        On Error GoTo errHandler

        If TypeOf CType(sender, DataGridView).Rows(_GridRowNum).Cells(_GridColNum) Is DataGridViewComboBoxCell Then
            If e.Control IsNot Nothing Then
                Dim Cbo As ComboBox = CType(e.Control, ComboBox)
                If Cbo IsNot Nothing Then
                    RemoveHandler Cbo.SelectionChangeCommitted, AddressOf ComboBox_SelectedIndexChanged
                    AddHandler Cbo.SelectionChangeCommitted, AddressOf ComboBox_SelectedIndexChanged

                End If
            End If


        End If
        Exit Sub
errHandler:
        LogError("TabInt.GridView.EditingControlShowing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Runs on SelectionChangeCommitted, so only a choice the user commits reaches it, not a value
    ''' set in code. A DataRowView value gives its first column and any other value gives its
    ''' ToString text. The text is written to FeedGrid at the recorded cell, whichever grid hosted
    ''' the combo.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo errHandler
        If sender Is Nothing Then Exit Sub
        If TypeOf sender Is ComboBox Then
            Dim cbo As ComboBox = CType(sender, ComboBox)
            If cbo IsNot Nothing Then
                If CType(sender, ComboBox).SelectedValue IsNot Nothing Then
                    Dim s As String = ""
                    Dim layout As iTabLayout

                    If TypeOf (CType(sender, ComboBox).SelectedValue) Is DataRowView Then
                        s = DirectCast(CType(sender, ComboBox).SelectedValue, DataRowView)(0)
                    Else
                        s = CType(sender, ComboBox).SelectedValue.ToString
                    End If

                    FeedGrid.Rows.Item(_GridRowNum).Cells.Item(_GridColNum).Value = s
                    FeedGrid.EndEdit()
                    layout = Nothing
                    If TypeOf (FeedGrid.Columns.Item(_GridColNum).Tag) Is iTabLayout Then
                        layout = CType(FeedGrid.Columns.Item(_GridColNum).Tag, iTabLayout)
                    End If
                    ' EndEdit runs before the event, so listeners see the committed value. The
                    ' layout argument is Nothing when the column Tag is not an iTabLayout.
                    RaiseEvent GridChanged(FeedGrid, _GridRowNum, _GridColNum, layout)
                End If
            End If
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Records whether the current row was the last one before the key is processed. KeyUp reads
    ''' this flag after the grid may have moved. With no current row the check fails and the error
    ''' is logged.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error GoTo errHandler

        If CType(sender, DataGridView).CurrentRow.Index = CType(sender, DataGridView).RowCount - 1 Then
            _OnLastRow = True
        Else
            _OnLastRow = False
        End If
        Exit Sub
errHandler:
        LogError("TabInt.GridView.KeyDown Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Enter advances the grid one row, so RowEnter has already set _GridRowNum to the next row.
    ''' Stepping back one and resetting CurrentCell keeps the user on the row just edited. Example:
    ''' Enter on row 3 of 10 moves to row 4, and this puts it back on row 3 in the same column.
    ''' </summary>
    Private Sub GridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error GoTo errHandler

        If _GridRowNum < 0 Then Exit Sub

        If e.KeyData = Keys.Enter Then
            ' On the last row, or on row 0, nothing moved forward, so nothing is stepped back.
            If _GridRowNum > 0 And Not _OnLastRow Then
                _GridRowNum -= 1
            End If

            CType(sender, DataGridView).CurrentCell = CType(sender, DataGridView).Rows.Item(_GridRowNum).Cells.Item(CType(sender, DataGridView).CurrentCell.ColumnIndex)
        End If

        Exit Sub
errHandler:
        LogError("TabInt.GridView.KeyUp Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' While _GridChanging is set, row entries are ignored, so changes made during that time
    ''' neither move _GridRowNum nor raise GridRowChange.
    ''' </summary>
    Private Sub GridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If _GridChanging Then Exit Sub
        _GridRowNum = e.RowIndex
        RaiseEvent GridRowChange(sender, e.RowIndex)
    End Sub
    ''' <summary>
    ''' Reports the last recorded row. This can be -1 after a double-click on a column header,
    ''' because MouseDown sets the row from its hit test.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent GridRowDoubleClick(sender, _GridRowNum)
    End Sub
    ''' <summary>
    ''' For a mixed feed row, only the listed fields can be edited and every other column cancels
    ''' the edit. The mixed check reads the FeedGrid row at the recorded row number, whichever grid
    ''' raised the event.
    ''' </summary>
    Private Sub GridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        On Error GoTo errHandler

        If CType(sender, DataGridView).CurrentCell Is Nothing Then Exit Sub
        If CType(FeedGrid.Rows.Item(_GridRowNum).DataBoundItem, iFeedRec).FeedMixed Then
            Dim fld As String = ""
            If TypeOf (CType(sender, DataGridView).Columns(e.ColumnIndex).Tag) Is iTabLayout Then
                fld = CType(CType(sender, DataGridView).Columns(e.ColumnIndex).Tag, iTabLayout).FeedField.FieldName
            Else
                fld = CType(sender, DataGridView).Columns(e.ColumnIndex).Tag
            End If
            If Not fld = "FeedOrder" And Not fld = "FeedName" And Not fld = "AsFedAmt" And Not fld = "DMAmt" And Not fld = "DMPct" _
                And Not fld = "CostAmt" And Not fld = "CostUOM" And Not fld = "CostPurchase" And Not fld = "Purchase" Then
                e.Cancel = True
            End If

        End If
        Exit Sub
errHandler:
        LogError("TabInt.GridView.CellBeginEdit Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Checks only cells being edited. A column whose format starts with "N" must hold a numeric
    ''' entry, and one starting with "d" must hold a date. Cancelling keeps the user in the cell,
    ''' and columns with other or empty formats are not checked.
    ''' </summary>
    Private Sub GridView_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        On Error GoTo errHandler

        If Not CType(sender, DataGridView).IsCurrentCellInEditMode Then Exit Sub
        If CType(sender, DataGridView).Columns(e.ColumnIndex).DefaultCellStyle.Format.StartsWith("N") Then
            If Not IsNumeric(e.FormattedValue) Then
                e.Cancel = True
            End If
        ElseIf CType(sender, DataGridView).Columns(e.ColumnIndex).DefaultCellStyle.Format.StartsWith("d") Then
            If Not IsDate(e.FormattedValue) Then
                e.Cancel = True
            End If
        End If
        Exit Sub
errHandler:
        LogError("TabInt.GridView.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


End Class
