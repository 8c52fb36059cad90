' Turns clicks and edits on the feed grid and the summary grids into public events, so the host
' does the real work. The two Opening handlers decide which context-menu items show. They look at
' the tab source (_tbSource), the selection count, the bound iFeedRec of the row under the menu,
' and the iTabLayout kept in the column Tag. Each click routine reads the target cell from the
' shared _GridRowNum and _GridColNum fields, gathers row indexes or mix details, and raises the
' matching event. The _shwUnMixed flag is set by the show-mixed routines and read by the feed
' menu's Opening. Every routine logs run-time errors through Logging.LogError and does not rethrow
' them.
#Region " Imports "

Imports System
Imports System.Drawing
Imports System.Windows.Forms

#End Region

Partial Class TabInt

    ''' <summary>
    ''' Each event passes the grid the action came from, plus the row indexes, cell position, set
    ''' name or mix details that action needs.
    ''' </summary>
    Public Event CopyToSetFeeds As CopyToSetFeedsEventHandler
    Public Event CopyToMixes As CopyToMixesEventHandler
    Public Event EditFeed As EditFeedEventHandler
    Public Event LabSample As LabSampleEventHandler
    Public Event Swap As SwapEventHandler
    Public Event Delete As DeleteEventHandler
    Public Event Recalculate As RecalculateEventHandler
    Public Event UseValue As UseValueEventHandler
    Public Event CreateMix As CreateMixEventHandler
    Public Event ShowMix As ShowMixEventHandler
    Public Event UnMix As UnMixEventHandler
    Public Event ShowMixed As ShowMixedEventHandler
    Public Event GridDataBound As GridDataBoundEventHandler

#Region "FeedGrid Events"

    Private Sub GridView_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' Any run-time error jumps to Error_Handler, which logs it with the failing routine's
        ' name; the same pattern runs through every handler here.
        On Error GoTo Error_Handler

        ' CellValidated also fires when focus leaves a cell that was never edited. Only an active
        ' edit is committed, so the bound item holds the new value before GridChanged handlers
        ' read it. Some runtimes raise CellValidated again from inside CommitEdit; that inner
        ' call is skipped so the commit does not recurse.
        If DirectCast(sender, DataGridView).IsCurrentCellInEditMode = True And Not _GridValidating Then
            _GridValidating = True
            DirectCast(sender, DataGridView).CommitEdit(DataGridViewDataErrorContexts.Commit)
            _GridValidating = False
            ' Redraws the cell from the bound item, so the grid shows the value that was just
            ' committed.
            DirectCast(sender, DataGridView).UpdateCellValue(e.ColumnIndex, e.RowIndex)

            ' fldRec stays Nothing when the column Tag holds no iTabLayout, so GridChanged
            ' handlers must accept a Nothing layout.
            Dim fldRec As iTabLayout = Nothing
            If TypeOf (DirectCast(sender, DataGridView).Columns(e.ColumnIndex).Tag) Is iTabLayout Then
                fldRec = DirectCast(DirectCast(sender, DataGridView).Columns(e.ColumnIndex).Tag, iTabLayout)
            End If

            RaiseEvent GridChanged(DirectCast(sender, DataGridView), e.RowIndex, e.ColumnIndex, fldRec)
        End If
        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.GridView.CellValidated Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' When attached as the grid's DataError handler, this only clears the VB Err object; the grid
    ''' then does not show its own error dialog for bad input.
    ''' </summary>
    Private Sub GridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        Err.Clear()
    End Sub

    Private Sub GridView_DataBound(ByVal sender As Object, ByVal e As EventArgs)
        ' Re-raises the grid's binding-complete notification so the host can format rows once the
        ' data is in place.
        RaiseEvent GridDataBound(DirectCast(sender, DataGridView))
    End Sub

#End Region

#Region "Feed Menu Events"

    ''' <summary>
    ''' Within a source, each block hides its items first and then shows only those that apply, so
    ''' nothing stays visible from an earlier opening.
    ''' </summary>
    Private Sub FeedMenu_Opening(ByVal sender As Object, ByVal e As EventArgs) Handles _FeedMenu.Opening

        On Error GoTo Error_Handler

        ' flr stays Nothing when no column is set or the column has no iTabLayout; the value and
        ' rename blocks below then keep their items hidden.
        Dim flr As iTabLayout = Nothing

        If _GridColNum >= 0 Then
            If TypeOf (FeedGrid.Columns(_GridColNum).Tag) Is iTabLayout Then
                flr = DirectCast(FeedGrid.Columns(_GridColNum).Tag, iTabLayout)
            End If
        End If

        If _tbSource = eFieldSource.Ration Then
            _FeedMenu.Items("fgmEditFeed").Visible = False
            _FeedMenu.Items("fgmLabSample").Visible = False
            If _GridRowNum >= 0 Then
                ' Rows must be bound to an iFeedRec; any other bound item makes the cast fail, and
                ' the handler logs it and leaves the remaining items as they were.
                If DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).FeedMixed = False Then
                    _FeedMenu.Items("fgmEditFeed").Visible = True
                    _FeedMenu.Items("fgmLabSample").Visible = True
                End If
            End If
        End If

        ' Swap is offered only for a plain feed, but Delete and its separator show for any row.
        ' For example, a mixed row 3 shows Delete and hides Swap.
        If _tbSource = eFieldSource.Ration Then
            _FeedMenu.Items("fgmSwapFeed").Visible = False
            _FeedMenu.Items("fgmDeleteFeed").Visible = False
            _FeedMenu.Items("fgmSepFeed").Visible = False
            If _GridRowNum >= 0 Then
                If DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).FeedMixed = False Then
                    _FeedMenu.Items("fgmSwapFeed").Visible = True
                End If
                _FeedMenu.Items("fgmDeleteFeed").Visible = True
                _FeedMenu.Items("fgmSepFeed").Visible = True
            End If
        End If

        ' In a Mix source only Delete is toggled; items for the Ration source are not changed by
        ' this handler.
        If _tbSource = eFieldSource.Mix Then
            _FeedMenu.Items("fgmDeleteFeed").Visible = False
            If _GridRowNum >= 0 Then
                _FeedMenu.Items("fgmDeleteFeed").Visible = True
            End If
        End If

        ' Create Mix needs at least two selected rows in the mixed view. Close Mix needs a row
        ' that belongs to a mix (non-empty MixRef). Edit and UnMix need a row that is itself a
        ' mix. The separator shows if any of these applies.
        If _tbSource = eFieldSource.Ration Then
            _FeedMenu.Items("fgmCreateMix").Visible = False
            _FeedMenu.Items("fgmEditMix").Visible = False
            _FeedMenu.Items("fgmUnMix").Visible = False
            _FeedMenu.Items("fgmCloseMix").Visible = False
            _FeedMenu.Items("fgmSepMix").Visible = False
            If FeedGrid.SelectedRows.Count > 1 And _shwUnMixed = False Then
                _FeedMenu.Items("fgmCreateMix").Visible = True
                _FeedMenu.Items("fgmSepMix").Visible = True
            End If
            If _GridRowNum >= 0 Then
                ' And evaluates both operands, so MixRef must be non-Nothing even when the unmixed
                ' view is on.
                If _shwUnMixed = False And DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).MixRef.Length > 0 Then
                    _FeedMenu.Items("fgmCloseMix").Visible = True
                    _FeedMenu.Items("fgmSepMix").Visible = True
                End If
                If DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).FeedMixed = True Then
                    _FeedMenu.Items("fgmEditMix").Visible = True
                    _FeedMenu.Items("fgmUnMix").Visible = True
                    _FeedMenu.Items("fgmSepMix").Visible = True
                End If
            End If
            ' Show Mixed and Show Unmixed are complementary: exactly one of them is visible,
            ' depending on _shwUnMixed.
            _FeedMenu.Items("fgmSepMix1").Visible = True
            _FeedMenu.Items("fgmShowMixed").Visible = _shwUnMixed
            _FeedMenu.Items("fgmShowUnMixed").Visible = Not _shwUnMixed
        End If

        ' Recalculate is offered for both sources whenever a row is targeted.
        _FeedMenu.Items("fgmRecalcFeed").Visible = False
        If _GridRowNum >= 0 Then
            _FeedMenu.Items("fgmRecalcFeed").Visible = True
        End If

        ' The three value items need a current cell and an iTabLayout column whose feed field is
        ' decimal; other field types keep them hidden.
        _FeedMenu.Items("fgmUseValue").Visible = False
        _FeedMenu.Items("fgmUseManual").Visible = False
        _FeedMenu.Items("fgmUseCalculated").Visible = False
        If FeedGrid.CurrentCell Is Nothing = False And flr Is Nothing = False Then
            If flr.FeedField.FieldType = eFieldType.eDecimal Then
                _FeedMenu.Items("fgmUseValue").Visible = True
                _FeedMenu.Items("fgmUseManual").Visible = True
                _FeedMenu.Items("fgmUseCalculated").Visible = True
            End If
        End If

        If _tbSource = eFieldSource.Ration Then
            _FeedMenu.Items("fgmSepRename").Visible = False
            _FeedMenu.Items("fgmRenameColumn").Visible = False
            If flr Is Nothing = False Then
                ' StartsWith is case-sensitive here, so only columns whose field name begins with
                ' exactly "Custom" can be renamed.
                If flr.FeedField.FieldName.StartsWith("Custom") Then
                    _FeedMenu.Items("fgmSepRename").Visible = True
                    _FeedMenu.Items("fgmRenameColumn").Visible = True
                End If
            End If
        End If

        If _tbSource = eFieldSource.Ration Then
            _FeedMenu.Items("fgmSepCopy").Visible = False
            _FeedMenu.Items("fgmCopyToUserFeed").Visible = False
            _FeedMenu.Items("fgmCopyToMillFeed").Visible = False
            _FeedMenu.Items("fgmCopyToUserMix").Visible = False
            _FeedMenu.Items("fgmCopyToMillMix").Visible = False
            If _GridRowNum >= 0 Then
                _FeedMenu.Items("fgmSepCopy").Visible = True

                ' Mixed rows can only be copied to the mix sets, and plain feeds only to the feed
                ' sets; the two pairs never show together.
                If DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).FeedMixed = True Then
                    _FeedMenu.Items("fgmCopyToUserMix").Visible = True
                    _FeedMenu.Items("fgmCopyToMillMix").Visible = True
                Else
                    _FeedMenu.Items("fgmCopyToUserFeed").Visible = True
                    _FeedMenu.Items("fgmCopyToMillFeed").Visible = True
                End If
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.FeedMenu.Opening Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_EditFeed()

        On Error GoTo Error_Handler

        ' Passes only the single targeted row index, even when several rows are selected.
        If FeedGrid.CurrentRow Is Nothing = False And _GridRowNum >= 0 Then
            RaiseEvent EditFeed(FeedGrid, _GridRowNum)
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.EditFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_LabSample()

        On Error GoTo Error_Handler

        ' Full-row selection takes priority: every selected row's index is added in the order
        ' SelectedRows returns them. With no full rows selected but a current cell, _GridRowNum is
        ' used rather than CurrentRow.Index. For example, rows 2 and 5 selected gives both
        ' indexes; no selection with _GridRowNum 4 gives just 4.
        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        ' With no selection and no current row the list is empty and no event is raised.
        If intAry.Count > 0 Then
            RaiseEvent LabSample(FeedGrid, intAry)
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.LabSample Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_SwapFeed()

        On Error GoTo Error_Handler

        ' Builds the same index list as the lab sample routine, with selection first and the
        ' targeted row as fallback.
        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            RaiseEvent Swap(FeedGrid, intAry)
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.SwapFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_DeleteFeed()

        On Error GoTo Error_Handler

        ' Builds the same index list; the Delete handler receives indexes and is left to remove
        ' the rows.
        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            RaiseEvent Delete(FeedGrid, intAry)
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.DeleteFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CreateMix()

        On Error GoTo Error_Handler

        ' A mix needs at least two selected rows, matching the check that shows the menu item.
        If FeedGrid.SelectedRows.Count > 1 Then
            Dim frmInfo As New frmMixInfo
            ' The dialog is modal and owned by mdiMain; nothing is raised unless it returns OK.
            Dim dlgRes As DialogResult = frmInfo.ShowDialog(mdiMain)

            If dlgRes = Windows.Forms.DialogResult.Cancel Then
                frmInfo.Dispose()
                frmInfo = Nothing
                Exit Sub
            ElseIf dlgRes = Windows.Forms.DialogResult.OK Then
                ' The dialog's values are copied into locals before Dispose, so they are read
                ' while the form still exists.
                Dim MixRef As String = frmInfo.MixRef
                Dim MixName As String = frmInfo.MixName
                Dim FeedType As String = frmInfo.FeedType
                Dim FeedClass As String = frmInfo.FeedClass
                frmInfo.Dispose()
                frmInfo = Nothing

                RaiseEvent CreateMix(FeedGrid, FeedGrid.SelectedRows, MixRef, MixName, FeedType, FeedClass)
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.EditMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_EditMix()

        On Error GoTo Error_Handler

        ' Identifies the mix by the targeted row's FeedRef; the Opening handler shows this item
        ' only for rows whose FeedMixed is True.
        RaiseEvent ShowMix(FeedGrid, DirectCast(FeedGrid.Rows(_GridRowNum).DataBoundItem, iFeedRec).FeedRef)

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.EditMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_UnMix()

        On Error GoTo Error_Handler

        ' Passes just the targeted row index; the UnMix handler takes the mix apart.
        RaiseEvent UnMix(FeedGrid, _GridRowNum)

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.EditMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CloseMix()

        On Error GoTo Error_Handler

        ' Raises ShowMix with an empty reference instead of a row's FeedRef; no other routine here
        ' does so.
        RaiseEvent ShowMix(FeedGrid, "")

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CloseMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_ShowMixed()

        On Error GoTo Error_Handler

        ' The flag is set before raising, so the next Opening shows Show Unmixed and allows Create
        ' Mix and Close Mix again.
        _shwUnMixed = False
        RaiseEvent ShowMixed(FeedGrid, _shwUnMixed)

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.ShowMixed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_ShowUnMixed()

        On Error GoTo Error_Handler

        ' Setting _shwUnMixed True hides Create Mix and Close Mix the next time the menu opens.
        _shwUnMixed = True
        RaiseEvent ShowMixed(FeedGrid, True)

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.ShowUnMixed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_RecalcFeed()

        On Error GoTo Error_Handler

        ' Uses the same selection-or-targeted-row index list as the other row actions.
        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            RaiseEvent Recalculate(FeedGrid, intAry)
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.RecalcFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_RecalcAll()

        On Error GoTo Error_Handler

        ' Passes Nothing instead of an index list, so Recalculate handlers must read Nothing as
        ' every row.
        RaiseEvent Recalculate(FeedGrid, Nothing)

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.RecalcAll Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_UseManual()

        On Error GoTo Error_Handler

        ' The value override applies only when the tab control's selected index is 1 or higher.
        If _TabCtrl.SelectedIndex >= 1 Then
            If FeedGrid Is Nothing = False Then
                If FeedGrid.CurrentCell Is Nothing = False Then
                    Dim flr As iTabLayout = Nothing
                    ' _GridColNum must be a valid column index here, or Columns throws and the
                    ' error is logged with no event raised.
                    If TypeOf (FeedGrid.Columns(_GridColNum).Tag) Is iTabLayout Then
                        flr = DirectCast(FeedGrid.Columns(_GridColNum).Tag, iTabLayout)
                    End If

                    ' UserValue asks the host to use the entered value for this cell.
                    RaiseEvent UseValue(FeedGrid, _GridRowNum, _GridColNum, flr, eValueDisplay.UserValue)
                End If
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.UseManual Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_UseCalculated()

        On Error GoTo Error_Handler

        ' Same guards as UseManual, but this one requests the calculated value.
        If _TabCtrl.SelectedIndex >= 1 Then
            If FeedGrid Is Nothing = False Then
                If FeedGrid.CurrentCell Is Nothing = False Then
                    Dim flr As iTabLayout = Nothing
                    If TypeOf (FeedGrid.Columns(_GridColNum).Tag) Is iTabLayout Then
                        flr = DirectCast(FeedGrid.Columns(_GridColNum).Tag, iTabLayout)
                    End If

                    RaiseEvent UseValue(FeedGrid, _GridRowNum, _GridColNum, flr, eValueDisplay.CalcValue)
                End If
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.UseCalculated Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_RenameColumn()

        On Error GoTo Error_Handler

        ' Builds a left-button single-click header event for column _GridColNum at zero
        ' coordinates. This makes the header-click handler act on the column under the menu as if
        ' its header had been clicked.
        GridView_ColumnHeaderMouseClick(FeedGrid, New DataGridViewCellMouseEventArgs(_GridColNum, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.RenameColumn Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CopyToUserFeed()

        On Error GoTo Error_Handler

        ' The set name "User" is passed as plain text, and the CopyToSetFeeds handler chooses the
        ' target set from it.
        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            RaiseEvent CopyToSetFeeds(FeedGrid, intAry, "User")
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CopyToUserFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CopyToMillFeed()

        On Error GoTo Error_Handler

        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            ' Same as the user-feed copy, except the set name is "Mill".
            RaiseEvent CopyToSetFeeds(FeedGrid, intAry, "Mill")
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CopyToMillFeed Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CopyToUserMix()

        On Error GoTo Error_Handler

        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            ' Mixed rows go through CopyToMixes instead of CopyToSetFeeds, with the set name
            ' "User".
            RaiseEvent CopyToMixes(FeedGrid, intAry, "User")
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CopyToUserMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub FeedMenu_CopyToMillMix()

        On Error GoTo Error_Handler

        Dim intAry As New List(Of Integer)
        If FeedGrid.SelectedRows.Count > 0 Then
            Dim dgvacRow As DataGridViewRow
            For Each dgvacRow In FeedGrid.SelectedRows
                intAry.Add(dgvacRow.Index)
            Next
        Else
            If FeedGrid.CurrentRow Is Nothing = False Then
                intAry.Add(_GridRowNum)
            End If
        End If

        If intAry.Count > 0 Then
            ' Same as the user-mix copy, except the set name is "Mill".
            RaiseEvent CopyToMixes(FeedGrid, intAry, "Mill")
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CopyToMillMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The four Copy To items share this handler; the item's Name picks its routine.
    ''' </summary>
    Private Sub fgm_CopyTo_Click(ByVal sender As Object, ByVal e As EventArgs)

        On Error GoTo Error_Handler

        ' The sender must be a ToolStripMenuItem or the cast fails and is logged. A name not
        ' listed here matches no case and does nothing.
        Select Case DirectCast(sender, ToolStripMenuItem).Name
            Case "fgmCopyToUserFeed"
                FeedMenu_CopyToUserFeed()
            Case "fgmCopyToMillFeed"
                FeedMenu_CopyToMillFeed()
            Case "fgmCopyToUserMix"
                FeedMenu_CopyToUserMix()
            Case "fgmCopyToMillMix"
                FeedMenu_CopyToMillMix()
        End Select

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.CopyTo Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Summary Menu Events"

    ''' <summary>
    ''' Use Entered Value and Use Calculated Value show only on an editable requirement cell.
    ''' </summary>
    Private Sub SummMenu_Opening(ByVal sender As Object, ByVal e As EventArgs) Handles _SummMenu.Opening

        On Error GoTo Error_Handler

        ' The three items are hidden first, so they show only when every condition below holds.
        _SummMenu.Items("sgmUseValue").Visible = False
        _SummMenu.Items("sgmUseManual").Visible = False
        _SummMenu.Items("sgmUseCalculated").Visible = False

        ' SourceControl is the control the menu opened over; TryCast gives Nothing for anything
        ' that is not a DataGridView.
        Dim sGrid As DataGridView = TryCast(_SummMenu.SourceControl, DataGridView)
        ' AndAlso stops before ReadOnly when the grid is Nothing or is not ReqGrid. The final And
        ' terms require both _GridRowNum and _GridColNum to be zero or more.
        If sGrid Is Nothing = False AndAlso sGrid Is ReqGrid AndAlso Not sGrid.ReadOnly And _GridRowNum >= 0 And _GridColNum >= 0 Then
            If TypeOf (sGrid.Columns(_GridColNum).Tag) Is iTabLayout Then
                Dim flr As iTabLayout = DirectCast(sGrid.Columns(_GridColNum).Tag, iTabLayout)
                ' The column's layout must carry a ReqField marked editable; a Nothing ReqField is
                ' skipped by the short-circuit test.
                If flr.ReqField Is Nothing = False AndAlso flr.ReqField.IsEditable Then
                    _SummMenu.Items("sgmUseValue").Visible = True
                    _SummMenu.Items("sgmUseManual").Visible = True
                    _SummMenu.Items("sgmUseCalculated").Visible = True
                End If
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.SummMenu.Opening Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub SummMenu_UseManual()
        ' Thin wrapper so one routine serves both menu items; only the eValueDisplay argument
        ' differs.
        SummMenu_UseValue(eValueDisplay.UserValue)
    End Sub

    Private Sub SummMenu_UseCalculated()
        SummMenu_UseValue(eValueDisplay.CalcValue)
    End Sub

    ''' <summary>
    ''' Raises UseValue for the summary grid's cell under the menu.
    ''' </summary>
    Private Sub SummMenu_UseValue(ByVal ValDisplay As eValueDisplay)

        On Error GoTo Error_Handler

        ' Unlike the feed-menu versions, this has no tab-index or ReqGrid check: any grid that
        ' opened the summary menu is used.
        Dim sGrid As DataGridView = TryCast(_SummMenu.SourceControl, DataGridView)
        If sGrid Is Nothing = False Then
            If sGrid.CurrentCell Is Nothing = False Then
                Dim flr As iTabLayout = Nothing
                If TypeOf (sGrid.Columns(_GridColNum).Tag) Is iTabLayout Then
                    flr = DirectCast(sGrid.Columns(_GridColNum).Tag, iTabLayout)
                End If

                ' flr may be Nothing when the column Tag holds no iTabLayout, and UseValue is
                ' still raised with it.
                RaiseEvent UseValue(sGrid, _GridRowNum, _GridColNum, flr, ValDisplay)
            End If
        End If

        Exit Sub

Error_Handler:
        Logging.LogError("TabInt.SummMenu.UseValue Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class
