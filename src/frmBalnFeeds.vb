''' <summary>
''' Lets the user choose, for each nutrient listed by BalnLists, which feed is stored against it in
''' the SetBalnFeeds table. Loading fills the grid through the refresh menu item, each row's Select
''' button opens frmFeedSelect to change that row's feed, and saving writes every grid row back to
''' the database. The HasChanged flag is shared by the handlers: edits and selections set it,
''' refresh and a completed save clear it, and closing reads it to decide whether to offer a save.
''' Each handler logs its own errors through LogError.
''' </summary>
Friend Class frmBalnFeeds
  ''' <summary>
  ''' Checked on close together with mnuSave.Enabled, so no save is offered when saving is disabled.
  ''' </summary>
  Private HasChanged As Boolean = False
  ''' <summary>
  ''' Source of the nutrient rows; refresh reads its List each time, and the form drops it on close.
  ''' </summary>
  Private BalnLists As New BalnListDefs

  Private Sub frmBalnFeeds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    On Error GoTo Err_Handler

    'Setup Security
    Call EnableForm(Me, "")
    Call TranslateForm(Me)

    'Reloads the DataGridView
    Call mnuRefresh.PerformClick()

    ' Cleared again after the refresh so the form opens clean even if the refresh stopped part-way
    ' on an error.
    HasChanged = False

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.Load Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub frmBalnFeeds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    On Error GoTo Err_Handler

    ' Only prompts when there are unsaved edits and saving is allowed; otherwise the form closes
    ' directly.
    If HasChanged = True And mnuSave.Enabled = True Then
      ' Yes saves and then lets the close go on, No discards the edits, and Cancel keeps the form
      ' open.
      Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
        Case MsgBoxResult.Yes
          ' Errors inside the save are logged by its own handler, so the close still continues
          ' afterwards.
          Call mnuSave.PerformClick()
        Case MsgBoxResult.Cancel
          GoTo ExitGracefullyNoClose
      End Select
    End If

    BalnLists = Nothing
    Call Me.Dispose()
   
    Exit Sub
ExitGracefullyNoClose:
    ' Setting Cancel stops the close after the user chose Cancel.
    e.Cancel = True
    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub gvAppData_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
    ' Starting any edit counts as a change, even if the value ends up the same.
    HasChanged = True
  End Sub

  Private Sub gvAppData_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvAppData.CellClick
    On Error GoTo Err_Handler

    ' Reacts only to clicks on a button cell; header clicks have an index of -1 and are skipped.
    If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso TypeOf gvAppData.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
      Dim gvRow As DataGridViewRow = gvAppData.CurrentRow
      Dim f As New frmFeedSelect("", CStr(gvRow.Cells("NutrientName").Value))
      Select Case f.ShowDialog(Me)
        ' Cancelling leaves the row and the change flag as they were.
        Case DialogResult.Cancel
          f.Dispose() : f = Nothing
          Exit Sub
        Case Else
          gvRow.Cells("FeedRef").Value = f.SelFeedRef
          ' The shown name is translated by feed key, with the dialog's feed name passed alongside
          ' the key.
          gvRow.Cells("FeedName").Value = Translate("Feed." & f.SelFeedRef, f.SelFeedName, False)
          HasChanged = True
          f.Dispose() : f = Nothing
      End Select
    End If

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.CellClick Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
    On Error GoTo Err_Handler

    '--Reference Variables
    Dim NutrientRef As String
    Dim FeedRef As String
    Dim NewEntry As Boolean

    ' Commits the cell being edited so its value is in the grid before the rows are read.
    gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
    For Each gvRow As DataGridViewRow In gvAppData.Rows
      NutrientRef = CStr(gvRow.Cells("NutrientRef").Value)
      FeedRef = CStr(gvRow.Cells("FeedRef").Value)
      ' Each row is an upsert keyed by NutrientRef: if SetBalnFeeds already has a row for that
      ' nutrient, its feed is updated, otherwise a new row is inserted. Single quotes are doubled,
      ' so a'b becomes a''b inside the SQL literal.
      If Repository.ActiveRep.Database.DataView("SELECT * FROM SetBalnFeeds WHERE NutrientRef='" & NutrientRef.ToString.Replace("'", "''") & "'").Count > 0 Then
        NewEntry = False
      Else
        NewEntry = True
      End If

      If NewEntry = False Then
        Call Repository.ActiveRep.Database.Execute("UPDATE SetBalnFeeds SET " & _
                "FeedRef='" & FeedRef.Replace("'", "''") & "' " & _
                "WHERE NutrientRef='" & NutrientRef.ToString.Replace("'", "''") & "'")
      Else
        Call Repository.ActiveRep.Database.Execute("INSERT INTO SetBalnFeeds (NutrientRef,FeedRef) VALUES ('" & NutrientRef.ToString.Replace("'", "''") & "'," & _
               "'" & FeedRef.ToString.Replace("'", "''") & "')")
      End If

    Next

    ' Reached only when every row was written; an error jumps to the handler and leaves the flag
    ' set.
    HasChanged = False

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
    On Error GoTo Err_Handler

    ' Rows are cleared first so repeated refreshes don't duplicate entries.
    Call gvAppData.Rows.Clear()

    Dim RowNumber As Integer
    For Each deff As iBalnListDef In BalnLists.List
      RowNumber = gvAppData.Rows.Add()
      gvAppData.Rows(RowNumber).Cells("NutrientRef").Value = deff.NutrientRef
      gvAppData.Rows(RowNumber).Cells("NutrientName").Value = deff.NutrientTrans
      gvAppData.Rows(RowNumber).Cells("FeedRef").Value = deff.FeedRef
      gvAppData.Rows(RowNumber).Cells("FeedName").Value = deff.FeedTrans
      ' The button caption is translated, with Select as the fallback text.
      CType(gvAppData.Rows(RowNumber).Cells("FeedSelect"), DataGridViewButtonCell).Value = Translate("Action.Select", "Select", False)
    Next
    ' The grid now matches the loaded definitions, so no unsaved change remains.
    HasChanged = False

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
    On Error GoTo Err_Handler

    Call LoadHelp("SetBalnFeeds")

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
    On Error GoTo Err_Handler

    ' Closing goes through FormClosing, so the unsaved-changes prompt still applies.
    Call Me.Close()

    Exit Sub
Err_Handler:
    Call LogError("frmBalnFeeds.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

End Class
