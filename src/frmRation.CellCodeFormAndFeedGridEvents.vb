' Keeps the ration form's data and grid colours in step with user edits. Header text boxes, check
' boxes, drop-downs and the date picker set the HasChanged and HdrChanged flags and write their
' values back through their first data binding; some also reload breed, preparation or label data.
' Feed-grid commands raised by _TabInt act on the bound iFeedRec rows through _RatInt._FeedInt or
' _RatInt. They then recalculate, reload or rebind the grid to _RatInt.FeedRec. Grid_CellCode
' recolours cells afterwards, marking overridden numeric values and any total that falls outside
' the requirement band.
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms

Partial Friend Class frmRation
  Inherits System.Windows.Forms.Form

#Region " object reference "

#End Region

  ''' <summary>
  ''' Sets or clears one cell's colour. For the feed grid it marks overridden feed values, for the
  ''' requirement grid overridden total-record values, and for any grid it marks the matching
  ''' total-grid cell when the total strays from the requirement. A colour is only set on a cell
  ''' whose back colour is empty, and only cleared when it still holds this method's colour, so
  ''' other colours are left alone.
  ''' </summary>
  Private Sub Grid_CellCode(ByRef GridView As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer)

    'Feed Grid - 1 value changed
    'Color:  Locked cells - mixed values
    '        Overridden cells

    On Error GoTo ErrHandler

    ' With colour coding switched off, no cell is touched, including colours already set.
    If Repository.ColorCode = False Then Exit Sub

    ' Only the feed-grid branch can set this flag, so it is always False in the requirement
    ' branch.
    Dim IsDataError As Boolean
    Dim MyField As String

    Dim ReqVal As Decimal
    Dim TotVal As Decimal
    Dim ReqFieldName As String
    Dim TotFieldName As String

    IsDataError = False

    'Feed Items
    If GridView.Name = _TabInt.FeedGrid.Name Then

      'Feed Items by Column
      If ColIndex >= 0 Then
        'Prevent weird bug in .net >_<
        If TypeOf (GridView.Columns(ColIndex).Tag) Is iTabLayout Then
          ' The column's Tag links the column to a feed field, and the cell's value is found by
          ' that field name in the row's bound record.
          If CType(GridView.Columns(ColIndex).Tag, iTabLayout).FeedField IsNot Nothing Then
            ' Only numeric fields (iFieldNum) carry an override state, so other field types are
            ' skipped.
            If TypeOf (CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(GridView.Columns(ColIndex).Tag.FeedField.FieldName)) Is iFieldNum Then
              'Feed Cost is read only (implied override) but cannot be color coded
              If CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec).FeedMixed = False And GridView.Columns(ColIndex).Tag.FeedField.FieldName.ToString.ToUpper = "CostAmt".ToUpper Then IsDataError = True

              ' Cost on an unmixed feed takes the clearing path even when it is overridden, so it
              ' never receives the user-value colour.
              If IsDataError = False And CType(CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(GridView.Columns(ColIndex).Tag.FeedField.FieldName), iFieldNum).IsOverridden Then
                If GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = Color.Empty Then GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = _TabInt.UsrValueColor
              Else
                If GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = _TabInt.UsrValueColor Then GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = Color.Empty
              End If
            End If
          End If
        End If
      End If

    End If

    'Requirements by Row
    If GridView.Name = _TabInt.ReqGrid.Name Then

      'Requirements by Column
      If ColIndex >= 0 Then
        'Prevent weird bug in .net (n/a)
        If TypeOf (GridView.Columns(ColIndex).Tag) Is iTabLayout Then
          ' Requirement columns read their override state from the ration's single total record,
          ' not from the grid row, so every row of a column gets the same result.
          If CType(GridView.Columns(ColIndex).Tag, iTabLayout).ReqField IsNot Nothing Then
            If TypeOf (_RatInt._TotRec(GridView.Columns(ColIndex).Tag.ReqField.FieldName)) Is iFieldNum Then
              If IsDataError = False And CType(_RatInt._TotRec(GridView.Columns(ColIndex).Tag.ReqField.FieldName), iFieldNum).IsOverridden Then
                If GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = Color.Empty Then GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = _TabInt.UsrValueColor
              Else
                If GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = _TabInt.UsrValueColor Then GridView.Rows(RowIndex).Cells(ColIndex).Style.BackColor = Color.Empty
              End If
            End If
          End If
        End If
      End If

    End If

    'Total column - 
    'Color: out of range
    If ColIndex >= 0 Then
      ' The total cell is always in row 0 of TotGrid, so an empty total grid skips this step.
      If _TabInt.TotGrid.Rows.Count > 0 Then
        If TypeOf (GridView.Columns(ColIndex).Tag) Is iTabLayout Then
          ' Both a requirement field and a total field are needed to compare. The total cell is
          ' still located through the feed field name.
          If (CType(GridView.Columns(ColIndex).Tag, iTabLayout).ReqField IsNot Nothing) And (CType(GridView.Columns(ColIndex).Tag, iTabLayout).TotField IsNot Nothing) Then

            MyField = GridView.Columns(ColIndex).Tag.FeedField.FieldName
            ReqFieldName = GridView.Columns(ColIndex).Tag.ReqField.FieldName
            TotFieldName = GridView.Columns(ColIndex).Tag.TotField.FieldName

            ' Both values must be numeric fields before their DataValue is read as Decimal.
            If (TypeOf (_RatInt._TotRec(ReqFieldName)) Is iFieldNum) And (TypeOf (_RatInt._TotRec(TotFieldName)) Is iFieldNum) Then
              ReqVal = CType(_RatInt._TotRec(ReqFieldName), iFieldNum).DataValue
              TotVal = CType(_RatInt._TotRec(TotFieldName), iFieldNum).DataValue

              ' The allowed band is the requirement plus or minus OutOfRangePct percent. With
              ' ReqVal 20 and OutOfRangePct 10, the band is 18 to 22, so a total of 17 or 23 is
              ' coloured and 18 or 22 is not.
              If Convert.ToDouble(TotVal) < Convert.ToDouble(ReqVal) * ((100 - _TabInt.OutOfRangePct) / 100) Or Convert.ToDouble(TotVal) > Convert.ToDouble(ReqVal) * ((100 + _TabInt.OutOfRangePct) / 100) Then
                ' The total-grid cell is addressed by name, formed from the total grid's name, an
                ' underscore and the feed field name.
                If _TabInt.TotGrid.Rows(0).Cells(_TabInt.TotGrid.Name & "_" & MyField).Style.BackColor = Color.Empty Then _TabInt.TotGrid.Rows(0).Cells(_TabInt.TotGrid.Name & "_" & MyField).Style.BackColor = _TabInt.OutOfRangeColor
              Else
                If _TabInt.TotGrid.Rows(0).Cells(_TabInt.TotGrid.Name & "_" & MyField).Style.BackColor = _TabInt.OutOfRangeColor Then _TabInt.TotGrid.Rows(0).Cells(_TabInt.TotGrid.Name & "_" & MyField).Style.BackColor = Color.Empty
              End If

            End If
          End If
        End If
      End If
    End If

    ' The handler below is empty, so any runtime error ends the method without logging or a
    ' message.
    Exit Sub
ErrHandler:
  End Sub

#Region " events used by frmRation "

  ''' <summary>
  ''' Entering any header text box clears txtChanged. Only typing after this point counts as an edit
  ''' when the box is left.
  ''' </summary>
  Private Sub Form_TextEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRationComment.Enter, txtRationName.Enter, txtPreparedBy.Enter, txtPreparedFor.Enter, _
                                                                                          txtBodyCondScore.Enter, txtBodyWeight.Enter, txtMilkProduction.Enter, txtMilkFatPct.Enter, txtMilkProteinPct.Enter, txtMilkPrice.Enter, _
                                                                                          txtAgeAtFresh.Enter, txtAgeInMonths.Enter, txtDaysInMilk.Enter, txtDaysToCalf.Enter
    txtChanged = False
  End Sub
  ''' <summary>
  ''' Fires on every keystroke and also when the form fills the boxes.
  ''' </summary>
  Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRationComment.TextChanged, txtRationName.TextChanged, txtPreparedBy.TextChanged, txtPreparedFor.TextChanged, _
                                                                                            txtBodyCondScore.TextChanged, txtBodyWeight.TextChanged, txtMilkProduction.TextChanged, txtMilkFatPct.TextChanged, txtMilkProteinPct.TextChanged, txtMilkPrice.TextChanged, _
                                                                                            txtAgeAtFresh.TextChanged, txtAgeInMonths.TextChanged, txtDaysInMilk.TextChanged, txtDaysToCalf.TextChanged

    ' For the ration name, the value stored in the ration record is kept as NameOriginal, and
    ' NameChanged is only set if a non-empty name was already stored.
    If DirectCast(sender, TextBox).Name = "txtRationName" Then
      NameOriginal = _RatInt._RatRec("RationName").DataValue
      If NameOriginal.Length > 0 Then NameChanged = True
    End If

    ' Unbound boxes never mark an edit, so leaving them does nothing.
    If DirectCast(sender, TextBox).DataBindings.Count > 0 Then txtChanged = True

  End Sub
  ''' <summary>
  ''' Commits an edited header text box once, when focus leaves it, instead of on every keystroke.
  ''' </summary>
  Private Sub Form_TextLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRationComment.Leave, txtRationName.Leave, txtPreparedBy.Leave, txtPreparedFor.Leave, _
                                                                                          txtBodyCondScore.Leave, txtBodyWeight.Leave, txtMilkProduction.Leave, txtMilkFatPct.Leave, txtMilkProteinPct.Leave, txtMilkPrice.Leave, _
                                                                                          txtAgeAtFresh.Leave, txtAgeInMonths.Leave, txtDaysInMilk.Leave, txtDaysToCalf.Leave

    Const MySub As String = "frmRation.Form.TextLeave"

    On Error GoTo ErrHandler

    ' Reset before the work so that a later Leave without new typing does not commit again.
    If txtChanged Then
      txtChanged = False

      HasChanged = True
      HdrChanged = True
      ' Pushes the text into the bound record; the reload below depends on it for the age boxes.
      If DirectCast(sender, TextBox).DataBindings.Count > 0 Then DirectCast(sender, TextBox).DataBindings(0).WriteValue()

      ' Either age box refreshes the breed data with both flags set to True.
      If sender.Name = "txtAgeAtFresh" Then LoadBreedData(True, True)
      If sender.Name = "txtAgeInMonths" Then LoadBreedData(True, True)

    End If

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Unlike the text boxes, a check box change is committed at once, as soon as it changes.
  ''' </summary>
  Private Sub Form_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCalculateNel.CheckedChanged, chkAdjustMP.CheckedChanged

    HasChanged = True
    HdrChanged = True

    If DirectCast(sender, CheckBox).DataBindings.Count > 0 Then DirectCast(sender, CheckBox).DataBindings(0).WriteValue()

  End Sub
  ''' <summary>
  ''' Handles every header drop-down. The flags are set before the index test, so clearing a
  ''' selection still marks the ration changed.
  ''' </summary>
  Private Sub Form_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClientRef.SelectedIndexChanged, ddMillRef.SelectedIndexChanged, ddCatalogID.SelectedIndexChanged, _
                                                                                                 ddBreedType.SelectedIndexChanged, ddBreedName.SelectedIndexChanged, ddLactationNo.SelectedValueChanged, ddEnergyUOM.SelectedIndexChanged, ddAmountUOM.SelectedIndexChanged, ddCurrencySymbol.SelectedIndexChanged, ddRequirement.SelectedIndexChanged

    Const MySub As String = "frmRation.Form.SelectionChanged"
    Dim TextVal As String = ""

    On Error GoTo ErrHandler

    HasChanged = True
    HdrChanged = True

    ' A cleared selection (index -1), such as the resets made below for the breed lists, skips the
    ' write-back and the cascade.
    If TypeOf (sender) Is ComboBox AndAlso DirectCast(sender, ComboBox).SelectedIndex >= 0 Then

      ' When the selected value is a DataRowView, the first column of that row is used as the text
      ' value.
      If TypeOf (DirectCast(sender, ComboBox).SelectedValue) Is DataRowView Then
        TextVal = CType(DirectCast(sender, ComboBox).SelectedValue, DataRowView)(0)
      Else
        TextVal = DirectCast(sender, ComboBox).SelectedValue.ToString
      End If

      ' The binding is written before the dependent loads below, so they work from the new value.
      If DirectCast(sender, ComboBox).DataBindings.Count > 0 Then DirectCast(sender, ComboBox).DataBindings(0).WriteValue()

      If sender.Name = "ddClientRef" Then LoadPrepData(TextVal)

      ' The breed lists cascade from type to name to lactation number. Choosing a type clears both
      ' lower lists and reloads the names; choosing a name clears and reloads the lactation
      ' numbers. Each step then calls UpdateBreed.
      If sender.Name = "ddBreedType" Then
        ddBreedName.SelectedIndex = -1
        ddLactationNo.SelectedIndex = -1
        LoadBreedNames(TextVal)
        _RatInt.UpdateBreed()
      End If
      If sender.Name = "ddBreedName" And ddBreedName.SelectedIndex > -1 Then
        ddLactationNo.SelectedIndex = -1
        LoadLactationNo()
        _RatInt.UpdateBreed()
      End If
      If sender.Name = "ddLactationNo" And ddLactationNo.SelectedIndex > -1 Then
        ' Reloads breed data with the first flag set so the grid cell flags show matching colours.
        LoadBreedData(True, False)   'in order for the grid cell flags to show appropriate colors
        _RatInt.UpdateBreed()
      End If

      ' Changing the amount unit updates the shared unit holder first, then reloads breed data,
      ' updates the breed and relabels the form.
      If sender.Name = "ddAmountUOM" Then
        _RatInt._UOMInt.AmountUOM = TextVal
        LoadBreedData(False, False)
        _RatInt.UpdateBreed()
        LoadLabels()
      End If

      ' The energy unit only updates the unit holder, with no reload here.
      If sender.Name = "ddEnergyUOM" Then
        _RatInt._UOMInt.EnergyUOM = TextVal
      End If

    End If

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Commits the ration date at once, but only when the picker holds a valid date.
  ''' </summary>
  Private Sub Form_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtRationDate.ValueChanged
    'Datetime picker
    Const MySub As String = "frmRation.Form.ValueChanged"

    On Error GoTo ErrHandler

    HasChanged = True
    HdrChanged = True

    If DirectCast(sender, DateTimePicker).DataBindings.Count > 0 Then
      If IsDate(DirectCast(sender, DateTimePicker).Value) Then DirectCast(sender, DateTimePicker).DataBindings(0).WriteValue()
    End If

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub

#End Region

#Region " events used by TabInt (tab container) "

  ''' <summary>
  ''' Opens the feed editor for one row as a modal dialog, then recalculates that feed, reloads the
  ''' feed data and recolours every column of the row. HasChanged is set even when RowIndex is
  ''' negative and nothing was edited.
  ''' </summary>
  Private Sub FeedGrid_EditFeed(ByRef FeedGrid As DataGridView, ByVal RowIndex As Integer) Handles _TabInt.EditFeed

    Const MySub As String = "frmRation.FeedGrid.EditFeed"
    Dim FeedEdit As Object
    Dim GridCol As System.Windows.Forms.DataGridViewColumn

    On Error GoTo ErrHandler

    If RowIndex >= 0 Then

      ' The wait cursor is reset on both the normal and the error path.
      mdiMain.Cursor = Cursors.WaitCursor

      FeedEdit = New frmFeed("Ration", CType(FeedGrid.Rows(RowIndex).DataBoundItem, iFeedRec), _RatInt._UOMInt)
      FeedEdit.Showdialog(Me)
      FeedEdit.Dispose()
      ' The second argument is Nothing here. The multi-row handlers below pass the row's DMPct
      ' field instead.
      Calculate(CType(FeedGrid.Rows(RowIndex).DataBoundItem, iFeedRec), Nothing)
      LoadFeedData(True)

      For Each GridCol In FeedGrid.Columns
        Grid_CellCode(FeedGrid, RowIndex, GridCol.Index)
      Next

      mdiMain.Cursor = Cursors.Default

    End If

    HasChanged = True

    Exit Sub
ErrHandler:
    mdiMain.Cursor = Cursors.Default
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Shows one lab-sample dialog per selected row, in list order. Each row is recalculated with its
  ''' DMPct field right after its dialog closes, and the feed data is reloaded once after the last
  ''' row.
  ''' </summary>
  Private Sub FeedGrid_LabSample(ByRef FeedGrid As DataGridView, ByVal RowIndex As System.Collections.Generic.List(Of Integer)) Handles _TabInt.LabSample

    Const MySub As String = "frmRation.FeedGrid.LabSample"
    Dim MyRow As Integer
    Dim LabSample As frmLabSample

    On Error GoTo ErrHandler

    If RowIndex Is Nothing Then Exit Sub
    If RowIndex.Count = 0 Then Exit Sub

    For Each MyRow In RowIndex
      ' Row numbers are looked up in _TabInt.FeedGrid, not in the FeedGrid argument.
      LabSample = New frmLabSample(CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec)._FeedRec, _RatInt._UOMInt)
      LabSample.ShowDialog(Me)
      LabSample.Dispose()
      Calculate(CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec), CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec)._FeedRec("DMPct"))
    Next

    LoadFeedData(True)
    HasChanged = True

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Swaps each selected feed record through the feed holder and recalculates it from DMPct. The
  ''' grid is reloaded once at the end.
  ''' </summary>
  Private Sub FeedGrid_Swap(ByRef FeedGrid As DataGridView, ByVal RowIndex As System.Collections.Generic.List(Of Integer)) Handles _TabInt.Swap

    Const MySub As String = "frmRation.FeedGrid.UnMix"
    Dim MyRow As Integer

    On Error GoTo ErrHandler

    If RowIndex Is Nothing Then Exit Sub
    If RowIndex.Count = 0 Then Exit Sub

    For Each MyRow In RowIndex
      _RatInt._FeedInt.Swap(CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec)._FeedRec)
      Calculate(CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec), CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec)._FeedRec("DMPct"))
    Next

    LoadFeedData(True)
    HasChanged = True

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Asks one yes/no question for all selected rows; answering No deletes nothing.
  ''' </summary>
  Private Sub FeedGrid_Delete(ByRef FeedGrid As DataGridView, ByVal RowIndex As System.Collections.Generic.List(Of Integer)) Handles _TabInt.Delete

    Const MySub As String = "frmRation.FeedGrid.Delete"
    Dim MyRow As Integer

    On Error GoTo ErrHandler

    If RowIndex Is Nothing Then Exit Sub
    If RowIndex.Count = 0 Then Exit Sub

    'Confirm delete
    If MsgBox(Translate("Error.Delete", "", False), vbYesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub

    For Each MyRow In RowIndex
      _RatInt.DeleteFeed(CType(_TabInt.FeedGrid.Rows(MyRow).DataBoundItem, iFeedRec)._FeedRec)
    Next

    LoadFeedData(True)
    HasChanged = True

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Gathers the records behind the selected rows into a list and passes it to Mix with the new
  ''' mix's reference, name, type and class. Nothing happens without a selection or with an empty
  ''' reference.
  ''' </summary>
  Private Sub FeedGrid_CreateMix(ByRef FeedGrid As DataGridView, ByRef GridRows As System.Windows.Forms.DataGridViewSelectedRowCollection, ByVal MixRef As String, ByVal MixName As String, ByVal FeedType As String, ByVal FeedClass As String) Handles _TabInt.CreateMix

    Const MySub As String = "frmRation.FeedGrid.CreateMix"
    Dim GridRow As DataGridViewRow
    Dim FeedList As System.Collections.Generic.List(Of FeedRec)

    On Error GoTo ErrHandler

    If GridRows Is Nothing Then Exit Sub
    If MixRef.Length = 0 Then Exit Sub

    FeedList = New System.Collections.Generic.List(Of FeedRec)

    For Each GridRow In GridRows
      FeedList.Add(CType(GridRow.DataBoundItem, iFeedRec)._FeedRec)
    Next
    _RatInt._FeedInt.Mix(FeedList, MixRef, MixName, FeedType, FeedClass)

    ' Rebinding to _RatInt.FeedRec makes the grid show the feed list after mixing.
    FeedGrid.DataSource = _RatInt.FeedRec
    HasChanged = True

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' An empty MixRef closes the open mix view; any other value opens that mix. The grid is rebound
  ''' and the tab header reloaded afterwards.
  ''' </summary>
  Private Sub FeedGrid_ShowMix(ByRef FeedGrid As DataGridView, ByVal MixRef As String) Handles _TabInt.ShowMix

    Const MySub As String = "frmRation.FeedGrid.ShowMix"

    On Error GoTo ErrHandler

    If MixRef.Length = 0 Then
      _RatInt._FeedInt.CloseMix()
    Else
      _RatInt._FeedInt.ShowMix(MixRef)
    End If
    FeedGrid.DataSource = _RatInt.FeedRec

    LoadTabHeader()

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' After confirmation, splits the selected mixed record. Every feed in _RatInt.FeedRec is
  ''' recalculated from its DMPct field, not just the affected row, before the grid is rebound.
  ''' </summary>
  Private Sub FeedGrid_UnMix(ByRef FeedGrid As DataGridView, ByVal RowIndex As Integer) Handles _TabInt.UnMix

    Const MySub As String = "frmRation.FeedGrid.UnMix"
    Dim TabFeed As iFeedRec

    On Error GoTo ErrHandler

    'Confirm un-mix
    If MsgBox(Translate("Error.UnMix", "Are you sure you want to permanently un-mix the selected record?", False), vbYesNo, Translate("Title.UnMix", "", False)) = MsgBoxResult.No Then Exit Sub

    _RatInt._FeedInt.UnMix(CType(FeedGrid.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec)

    For Each TabFeed In _RatInt.FeedRec
      Calculate(TabFeed._FeedRec, TabFeed._FeedRec("DMPct"))
    Next

    FeedGrid.DataSource = _RatInt.FeedRec
    HasChanged = True

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Switches the feed list between the unmixed and mixed views, then rebinds the grid. The row
  ''' under the current cell is recoloured, if the grid has one.
  ''' </summary>
  Private Sub FeedGrid_ShowMixed(ByRef FeedGrid As DataGridView, ByVal UnMixed As Boolean) Handles _TabInt.ShowMixed

    Const MySub As String = "frmRation.FeedGrid.ShowMixed"

    On Error GoTo ErrHandler

    If UnMixed Then
      _RatInt._FeedInt.ShowUnMixed()
    Else
      _RatInt._FeedInt.ShowMixed()
    End If
    FeedGrid.DataSource = _RatInt.FeedRec
    If FeedGrid.CurrentCell IsNot Nothing Then Grid_RowCode(FeedGrid, FeedGrid.CurrentCell.RowIndex)

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Serves both copy commands, with FeedSource telling them apart. Mixed feeds are copied with
  ''' CopyToMixMixes and all others with CopyToSetFeeds.
  ''' </summary>
  Private Sub FeedGrid_CopyToFeedMix(ByRef FeedGrid As DataGridView, ByVal RowIndex As System.Collections.Generic.List(Of Integer), ByVal FeedSource As String) Handles _TabInt.CopyToSetFeeds, _TabInt.CopyToMixes

    Const MySub As String = "frmRation.FeedGrid.CopyToFeedMix"
    Dim MyRow As Integer
    Dim MySuccess As Boolean
    Dim TabFeed As iFeedRec

    On Error GoTo ErrHandler

    ' Success stays True only if every copy returns True. One failure suppresses the message, and
    ' no other notice is given here.
    MySuccess = True
    If RowIndex Is Nothing Then Exit Sub
    If RowIndex.Count = 0 Then Exit Sub

    For Each MyRow In RowIndex
      TabFeed = _TabInt.FeedGrid.Rows(MyRow).DataBoundItem

      If TabFeed.FeedMixed Then
        If _RatInt._FeedInt.CopyToMixMixes(TabFeed._FeedRec, FeedSource) = False Then MySuccess = False
      Else
        If _RatInt._FeedInt.CopyToSetFeeds(TabFeed._FeedRec, FeedSource) = False Then MySuccess = False
      End If

    Next MyRow

    If MySuccess Then MsgBox(Translate("Message.FeedCopied", "Feed copied successfully", False), MsgBoxStyle.Information)

    Exit Sub
ErrHandler:
    LogError(MySub & " Line " & Err.Erl, Err.Number, Err.Description, True)

  End Sub
  ''' <summary>
  ''' Handles a row double-click the same way as the edit command, but only when the grid has rows,
  ''' a current row and a non-negative row index.
  ''' </summary>
  Private Sub FeedGrid_DoubleClick(ByRef GridView As System.Windows.Forms.DataGridView, ByVal RowIndex As Integer) Handles _TabInt.GridRowDoubleClick
    'This will treat a double-click as if it was asking you to edit the Feed.

    If GridView.RowCount > 0 AndAlso GridView.CurrentRow IsNot Nothing Then
      If RowIndex >= 0 Then
        FeedGrid_EditFeed(GridView, RowIndex)
      End If
    End If

  End Sub

#End Region

End Class
