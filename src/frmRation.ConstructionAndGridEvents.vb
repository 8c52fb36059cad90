' Provides the ration or formulation editor form. The constructor builds the form, ration and tab
' interfaces, and LoadForm fills the lookup lists and ration fields and then runs a first
' Calculate. Events raised by _TabInt for tab changes, grid edits, sorting, labels, value choice
' and recalculation call Calculate and then restyle rows and cells. The handlers share HasChanged,
' HdrChanged and FeedRowInd. Closing offers to save and then releases the interfaces.
#Region "Option Statements"
Option Explicit On
#End Region

Partial Friend Class frmRation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the window title and tag, and decides whether Grid_DataBound hides the MPAmt and
    ''' McrbCPAmt columns.
    ''' </summary>
    Private _RationType As eRationType = eRationType.Ration
#Region "Local Form/Class Variables"
    Private _CatalogID As Integer = -1
    ''' <summary>
    ''' Set by grid edits and cleared at the end of LoadForm. On close, the save prompt appears only
    ''' while this is True and mnuSave is enabled.
    ''' </summary>
    Private HasChanged As Boolean = False
    Private NameChanged As Boolean = False
    Private NameOriginal As String = ""
    Private txtChanged As Boolean = False
    ''' <summary>
    ''' When True, switching to any tab after the first recalculates the ration record before its
    ''' header and feed data are loaded.
    ''' </summary>
    Private HdrChanged As Boolean = False
    ''' <summary>
    ''' Index of the feed row painted with the selection color. It starts at 0, so the first row is
    ''' highlighted before any row change arrives.
    ''' </summary>
    Private FeedRowInd As Integer = 0

#End Region

#Region "Form Methods"
    ''' <summary>
    ''' Any error is logged with its Err.Erl line number, and the constructor then returns with
    ''' whatever was assigned up to that point.
    ''' </summary>
    Friend Sub New(Optional ByVal iCatalogID As Integer = -1,
                   Optional ByVal iRationID As Integer = -1,
                   Optional ByVal iRationType As eRationType = eRationType.Ration)

        ' This call is required by the Windows Form Designer.
        On Error GoTo ErrHandler
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _CatalogID = iCatalogID
        _RationType = iRationType
        _FormInt = New FormInt(Me)

        ' _RatInt must be created before _TabInt, which takes its UOM interface and custom headers.
        _RatInt = New RatInt(iRationID, , iRationType)
        ' Grid editing is allowed only when the user holds the "RatRations.Edit" permission.
        _TabInt = New TabInt(eFieldSource.Ration,
                             _RatInt._UOMInt,
                             tabNutrients,
                             _RatInt.CustomHeaders,
                             Authorization.IsEnabled("RatRations.Edit"))
        ' The tag chosen here is later used as the translation key for the title in LoadForm.
        If iRationType = eRationType.Formulation Then
            Me.Tag = "Form.RatFormulation"
            Me.Text = "Formulation Information"
        Else
            Me.Tag = "Form.RatRation"
            Me.Text = "Ration Information"
        End If

        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.New Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    Private Sub LoadForm(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        _FormInt.WaitOn()
        Authorization.EnableForm(Me)
        Translation.TranslateForm(Me)

        ' Lookup lists are filled before LoadRatData copies the ration's values into the controls.
        LoadCatalogs()
        LoadClients()
        LoadMills()
        LoadCurrencies()
        LoadRequirements()
        LoadUOMs()
        LoadBreedTypes()

        LoadRatData()
        ' A ration ID of -1, the constructor default, means a new ration, which starts with both
        ' checkboxes ticked.
        If _RatInt._RationID = -1 Then
            chkAdjustMP.Checked = True
            chkCalculateNel.Checked = True
        End If

        ResizeControls()

        Calculate(_RatInt._RatRec)

        ' For example, tag "Form.RatRation" and name "Dairy A" give the translated "Ration
        ' Information" followed by " - Dairy A".
        If Me.txtRationName.Text.Length > 0 Then Me.Text = Translation.Translate(Me.Tag.ToString, Me.Text) & " - " & Me.txtRationName.Text
        _FormInt.WaitOff()
        ' Cleared last so that the form opens as unchanged, whatever loading and the first
        ' Calculate did.
        Me.HasChanged = False
        Me.NameChanged = False
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.LoadForm Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    Private Sub UnloadForm(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrHandler
        ' Yes saves through the menu's click handler and then closes, No closes without saving,
        ' and Cancel keeps the form open through e.Cancel.
        If Me.HasChanged And Me.mnuSave.Enabled = True Then
            Dim iMsg As Integer = MsgBox(Translation.Translate("Error.SaveChanges"), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges"))
            If iMsg = MsgBoxResult.Yes Then
                Me.mnuSave.PerformClick()
            End If
            If iMsg = MsgBoxResult.Cancel Then
                GoTo Cancel
            End If
        End If

        _RationType = Nothing
        _FormInt = Nothing
        _RatInt.Dispose()
        _RatInt = Nothing
        _TabInt = Nothing
        Me.dlgCatalogSelect = Nothing
        Me.dlgRationSelect = Nothing
        Me.Dispose()
        Exit Sub
Cancel:
        e.Cancel = True
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.UnloadForm Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
#End Region

#Region "Event Methods"
    ''' <summary>
    ''' ApplyChanges runs first so edits on the tab being left reach the record before anything is
    ''' reloaded. Tab 0 reloads the ration fields, and later tabs reload the header and the feed
    ''' grid.
    ''' </summary>
    Private Sub Tab_Changed(TabIndex As Integer, ByRef TabPage As TabPage) Handles _TabInt.TabChanged
        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor
        ApplyChanges()
        If TabIndex = 0 Then LoadRatData()
        If TabIndex > 0 Then
            If Me.HdrChanged Then Calculate(_RatInt._RatRec)
            LoadTabHeader()
            LoadFeedData()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRation.Tab.Changed Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' Marks the form changed, recalculates from the edited row, then restyles every column and
    ''' each cell of that row.
    ''' </summary>
    Private Sub Grid_ValueChanged(ByRef GridView As DataGridView, RowIndex As Integer, ColIndex As Integer, FldLayout As iTabLayout) Handles _TabInt.GridChanged
        On Error GoTo ErrHandler
        Me.HasChanged = True
        Dim oOldValue As Object = Nothing
        ' Only rows bound to a feed record supply the field of the edited column, found by its
        ' DataPropertyName. For other rows, Calculate receives Nothing.
        If TypeOf (GridView.Rows(RowIndex).DataBoundItem) Is iFeedRec Then
            Dim oFeedRec As iFeedRec = CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)
            oOldValue = oFeedRec._FeedRec(GridView.Columns(ColIndex).DataPropertyName)
        End If
        Calculate(GridView.Rows(RowIndex).DataBoundItem, oOldValue)

        Dim iCol As DataGridViewColumn
        For Each iCol In GridView.Columns
            Me.Grid_ColCode(GridView, iCol.Index)
            Me.Grid_CellCode(GridView, RowIndex, iCol.Index)
        Next
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.Grid.ValueChanged Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' Sorts the feed list held by _RatInt, then rebinds FeedGrid to _RatInt.FeedRec so the grid
    ''' shows the new order.
    ''' </summary>
    Private Sub Grid_Sort(ByRef GridView As DataGridView, SortField As String, SortOrder As System.ComponentModel.ListSortDirection) Handles _TabInt.GridSort
        On Error GoTo ErrHandler
        _RatInt._FeedInt.Sort(SortField, SortOrder)
        _TabInt.FeedGrid.DataSource = _RatInt.FeedRec
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.Grid.Sort Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' Stores the column's custom caption and unit in ration fields derived from the feed field
    ''' name. For example, field "MPAmt" writes to "MPAmt_Name" and "MPAmt_UOM".
    ''' </summary>
    Private Sub Grid_Label(ByRef GridView As DataGridView, FldLayout As iTabLayout, FieldName As String, FieldUOM As String) Handles _TabInt.GridLabel
        On Error GoTo ErrHandler
        _RatInt._RatRec.Item(FldLayout.FeedField.FieldName & "_Name").DataValue = FieldName
        _RatInt._RatRec.Item(FldLayout.FeedField.FieldName & "_UOM").DataValue = FieldUOM
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.Grid.Label Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' Switches a numeric field between the user-entered value and the calculated value, then
    ''' recalculates. A non-numeric field exits early, skipping the restyle loop.
    ''' </summary>
    Private Sub Grid_UseValue(ByRef GridView As DataGridView, RowIndex As Integer, ColIndex As Integer, FldLayout As iTabLayout, ValDisplay As eValueDisplay) Handles _TabInt.UseValue
        On Error GoTo ErrHandler
        If GridView.Name = _TabInt.FeedGrid.Name Then
            If Not TypeOf (CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(FldLayout.FeedField.FieldName)) Is iFieldNum Then Exit Sub

            If ValDisplay = eValueDisplay.UserValue Then
                CType(CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(FldLayout.FeedField.FieldName), iFieldNum).UseUserValue()
            Else
                CType(CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(FldLayout.FeedField.FieldName), iFieldNum).UseCalcValue()
            End If
            Calculate(GridView.Rows(RowIndex).DataBoundItem, CType(GridView.Rows(RowIndex).DataBoundItem, iFeedRec)._FeedRec(FldLayout.FeedField.FieldName))
        End If
        If GridView.Name = _TabInt.ReqGrid.Name Then
            ' The requirement field is found from the current cell's column tag in the totals
            ' record, not from ColIndex.
            If Not TypeOf (_RatInt._TotRec(GridView.Columns(GridView.CurrentCell.ColumnIndex).Tag.ReqField.FieldName)) Is iFieldNum Then Exit Sub

            If ValDisplay = eValueDisplay.UserValue Then
                CType(_RatInt._TotRec(GridView.Columns(GridView.CurrentCell.ColumnIndex).Tag.ReqField.FieldName), iFieldNum).UseUserValue()
            Else
                CType(_RatInt._TotRec(GridView.Columns(GridView.CurrentCell.ColumnIndex).Tag.ReqField.FieldName), iFieldNum).UseCalcValue()
            End If
            Calculate(GridView.Rows(RowIndex).DataBoundItem)
        End If

        Dim iCol As DataGridViewColumn
        For Each iCol In GridView.Columns
            Me.Grid_ColCode(GridView, iCol.Index)
            Me.Grid_CellCode(GridView, RowIndex, iCol.Index)
        Next
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.Grid.UseValue Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' A missing or empty row list means a full Calculate and a restyle of both grids. A list such
    ''' as {2, 5} recalculates only rows 2 and 5 of the given grid and restyles that grid alone.
    ''' </summary>
    Private Sub Grid_Recalculate(ByRef GridView As DataGridView, RowIndex As List(Of Integer)) Handles _TabInt.Recalculate
        On Error GoTo ErrHandler
        Dim bCalcAll As Boolean = False
        If RowIndex Is Nothing Then
            bCalcAll = True
        Else
            If RowIndex.Count = 0 Then bCalcAll = True
        End If
        If bCalcAll Then
            Calculate()
            Me.Grid_DataBound(_TabInt.FeedGrid)
            Me.Grid_DataBound(_TabInt.ReqGrid)
        Else
            Dim iRow As Integer
            For Each iRow In RowIndex
                Calculate(GridView.Rows(iRow).DataBoundItem)
            Next
            Me.Grid_DataBound(GridView)
        End If
        Exit Sub
ErrHandler:
        Logging.LogError("frmRation.Grid.Recalculate Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    ''' <summary>
    ''' Full restyle pass. Grid_RowCode runs for every row, and Grid_ColCode and Grid_CellCode run
    ''' for every row and column pair. Errors end the pass silently.
    ''' </summary>
    Private Sub Grid_DataBound(ByRef GridView As DataGridView) Handles _TabInt.GridDataBound
        On Error GoTo ErrHandler
        If GridView Is Nothing Then Exit Sub

        Dim iRow As DataGridViewRow
        For Each iRow In GridView.Rows
            Me.Grid_RowCode(GridView, iRow.Index)
            Dim iCol As DataGridViewColumn
            For Each iCol In GridView.Columns
                Me.Grid_ColCode(GridView, iCol.Index)
                Me.Grid_CellCode(GridView, iRow.Index, iCol.Index)
            Next
        Next
        If _RationType = eRationType.Formulation Then
            Dim iCol As DataGridViewColumn
            For Each iCol In GridView.Columns
                ' Columns whose tag is not a layout are skipped.
                If TypeOf (iCol.Tag) Is iTabLayout Then
                    Dim iFLayout As iTabLayout = CType(iCol.Tag, iTabLayout)
                    If iFLayout.FeedField.FieldName = "MPAmt" Or
                       iFLayout.FeedField.FieldName = "McrbCPAmt" Then
                        iCol.Visible = False
                    End If
                End If
            Next
        End If
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Repeated events for the same row are ignored. Otherwise the menu is updated and all rows are
    ''' restyled, so the previous row loses its highlight.
    ''' </summary>
    Private Sub Grid_RowChange(ByRef GridView As DataGridView, RowIndex As Integer) Handles _TabInt.GridRowChange
        If RowIndex = Me.FeedRowInd Then Exit Sub
        Me.FeedRowInd = RowIndex

        Me.Grid_MenuCode(GridView, RowIndex)

        Dim iRow As DataGridViewRow
        For Each iRow In GridView.Rows
            Me.Grid_RowCode(GridView, iRow.Index)
        Next
    End Sub
#End Region

#Region "Grid Control Methods"

    ''' <summary>
    ''' Only the feed grid affects the menu: edit is enabled for unmixed feeds and disabled for
    ''' mixed ones. A negative row index leaves the menu unchanged, and errors are ignored.
    ''' </summary>
    Private Sub Grid_MenuCode(ByRef GridView As DataGridView, SelRowIndex As Integer)
        On Error Resume Next
        Select Case GridView.Name
            Case _TabInt.FeedGrid.Name
                If SelRowIndex >= 0 Then
                    If CType(GridView.Rows(SelRowIndex).DataBoundItem, iFeedRec).FeedMixed = False Then
                        mnuFeedsEdit.Enabled = True
                    Else
                        mnuFeedsEdit.Enabled = False
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The selection color is applied first, and a row is reset only if it currently holds that
    ''' exact color, so other colors are kept.
    ''' </summary>
    Private Sub Grid_RowCode(ByRef GridView As DataGridView, RowIndex As Integer)
        On Error GoTo ErrHandler
        Dim iRow As DataGridViewRow
        Select Case GridView.Name
            Case _TabInt.FeedGrid.Name
                iRow = GridView.Rows(RowIndex)

                If iRow.Index = Me.FeedRowInd Then
                    iRow.DefaultCellStyle.BackColor = _TabInt.SelRowColor
                Else
                    If iRow.DefaultCellStyle.BackColor = _TabInt.SelRowColor Then
                        iRow.DefaultCellStyle.BackColor = Color.Empty
                    End If
                End If
                ' With unmixed feeds shown, a row with a non-empty MixRef gets MixRowColor only if
                ' it has no color yet. A selected mixed row therefore keeps the selection color.
                If _RatInt._FeedInt._shwUnMixed Then
                    If CType(iRow.DataBoundItem, iFeedRec)._FeedRec("MixRef").DataValue.ToString.Length > 0 Then
                        If iRow.DefaultCellStyle.BackColor = Color.Empty Then iRow.DefaultCellStyle.BackColor = _TabInt.MixRowColor
                    Else
                        If iRow.DefaultCellStyle.BackColor = _TabInt.MixRowColor Then iRow.DefaultCellStyle.BackColor = Color.Empty
                    End If
                End If
        End Select
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Returns at once without touching the column, so the per-column calls in the handlers change
    ''' nothing through this method.
    ''' </summary>
    Private Sub Grid_ColCode(ByRef GridView As DataGridView, ColIndex As Integer)
        On Error GoTo ErrHandler
        Exit Sub
ErrHandler:
    End Sub
#End Region

End Class
