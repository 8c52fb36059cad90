' Shows one feed record in an edit dialog and writes the edited values back into that record
' object. Load picks a table from the source passed to New and fills the client, mill, type, class
' and cost-unit lists. LoadData then copies the record into the controls, and LoadNutrients builds
' one grid per layout tab for the record's numeric fields. Edit handlers set HasChanged, which
' Load clears after filling and FormClosing checks before offering to save. Save validates the
' code and name, copies the controls and grid rows into the record, raises FeedChanged and closes;
' delete follows the same path. Most routines catch runtime errors and log them with the failing
' line through Logging.LogError instead of raising them.
Option Strict Off
Option Explicit On

Friend Class frmFeed

    Friend Event FeedChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The record being edited. LoadData reads it into the controls and butSave_Click writes them
    ''' back; FormClosing drops the reference once closing goes ahead.
    ''' </summary>
    Private fdData As iFeedRec = Nothing
    ''' <summary>
    ''' Used only by LoadNutrients, to map a field's unit name before its translated label is looked
    ''' up.
    ''' </summary>
    Private fdUOM As UOMInt = Nothing
    ''' <summary>
    ''' The record's class when the dialog opened. Loading the type list selects the first
    ''' class before LoadData shows this one.
    ''' </summary>
    Private fdClass As String = ""

    Private dbRow As DataRowView
    ''' <summary>
    ''' Table used for the unique-code check and for choosing grid edit rights. Load replaces this
    ''' default from FeedSource.
    ''' </summary>
    Private FeedTable As String = "SetFeeds"
    ''' <summary>
    ''' Source name from New. It selects the table, is the key for Authorization.EnableForm, and
    ''' fills a blank source box on save.
    ''' </summary>
    Private FeedSource As String = "Feed"
    ''' <summary>
    ''' Set by every edit handler, and cleared at the end of Load and after a save or delete.
    ''' FormClosing asks to save only while it is True.
    ''' </summary>
    Friend HasChanged As Boolean = False
    ''' <summary>
    ''' Last cell entered or edited in any nutrient grid, shared by all grids. Grid_CellValidating
    ''' takes the column from here rather than from its own event arguments.
    ''' </summary>
    Private ColIndex As Int32 = 0
    Private RowIndex As Int32 = 0

    Friend Sub New(ByVal iFeedSource As String, ByRef iFeed As iFeedRec, ByRef iUOMInt As UOMInt)
        ' This call is required by the Windows Form Designer.
        On Error GoTo PROC_ERR

        InitializeComponent()
        fdUOM = iUOMInt
        fdData = iFeed
        ' The class is captured here, before Load binds the type list and the selection handlers
        ' change the class drop-down.
        fdClass = iFeed.FeedClass

        Me.FeedSource = iFeedSource

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmFeed_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Ration gives RatFeeds, Mix gives MixFeeds and Lab gives SetSamples; any other source,
        ' including an empty one, uses SetFeeds.
        Select Case Me.FeedSource
            Case "Ration" : Me.FeedTable = "RatFeeds"
            Case "Mix" : Me.FeedTable = "MixFeeds"
            Case "Lab" : Me.FeedTable = "SetSamples"
            Case Else : Me.FeedTable = "SetFeeds"
        End Select

        Call Authorization.EnableForm(Me, Me.FeedSource)
        Call Translation.TranslateForm(Me)

        ' The lists are bound before LoadData so that its SelectedValue assignments can find
        ' matching entries. ResizeControls runs last and measures the label widths as they stand
        ' after translation.
        Call LoadClients()
        Call LoadMills()
        Call LoadFeedTypes()
        Call LoadFeedUOMs()
        Call LoadData()
        Call ResizeControls()

        ' Filling the controls fires the TextChanged and SelectionChanged handlers, which set
        ' HasChanged. It is cleared here so the dialog opens unmodified.
        Me.HasChanged = False
        Exit Sub

PROC_ERR:
        Call Logging.LogError("frmFeed.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmFeed_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim iResult As Int32

        On Error GoTo PROC_ERR
        ' The prompt appears only when saving is allowed; with butSave disabled, unsaved edits are
        ' dropped without asking.
        If Me.HasChanged And Me.butSave.Enabled Then
            iResult = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
            If iResult = MsgBoxResult.Yes Then
                ' The save handler runs at once. A failed validation leaves HasChanged True and
                ' the close is cancelled; a successful save clears it and closing continues.
                Call Me.butSave.PerformClick()
                If Me.HasChanged Then GoTo EXIT_SUB
            End If
            If iResult = MsgBoxResult.Cancel Then GoTo EXIT_SUB
        End If

        ' Choosing No also reaches this point, and the edits are discarded.
        Me.fdData = Nothing
        Me.fdUOM = Nothing

        Exit Sub
EXIT_SUB:
        'Cancel closing operation.
        e.Cancel = True
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeedName.TextChanged, txtFeedSource.TextChanged, txtFeedRef.TextChanged, txtDMPct.TextChanged, txtProcessFactor.TextChanged, txtLenPct.TextChanged, txtCostAmt.TextChanged
        Me.HasChanged = True
    End Sub

    Private Sub Form_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStocked.CheckedChanged
        Me.HasChanged = True
    End Sub

    Private Sub Form_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClientRef.SelectedIndexChanged, ddMillRef.SelectedIndexChanged, ddFeedType.SelectedIndexChanged, ddFeedClass.SelectedIndexChanged, ddCostUOM.SelectedIndexChanged
        Dim colValue As String

        On Error GoTo PROC_ERR
        Me.HasChanged = True

        If TypeOf sender Is ComboBox Then

            With DirectCast(sender, ComboBox)
                ' SelectedIndex -1, from an empty list or a cleared selection, only marks the form
                ' as changed.
                If .SelectedIndex >= 0 Then
                    colValue = ""
                    ' While ValueMember is not yet set, a freshly bound combo reports the whole
                    ' DataRowView as SelectedValue. In that case the first column of the row is
                    ' used as the key.
                    If TypeOf .SelectedValue Is DataRowView Then
                        colValue = CType(.SelectedValue, DataRowView)(0)
                    Else
                        colValue = .SelectedValue.ToString
                    End If
                    ' sender is typed Object, so .Name is resolved late; this depends on Option
                    ' Strict Off.
                    If sender.Name = "ddFeedType" Then
                        Call Me.LoadFeedClasses(colValue)
                        ' When the type changes, the class drop-down is set straight away to the
                        ' first entry of the new class list. This happens only if that list has
                        ' entries.
                        If Me.ddFeedClass.Items.Count > 0 Then Me.ddFeedClass.SelectedIndex = 0
                    End If
                    If sender.Name = "ddFeedClass" Then
                        ' Picking a class replaces the process factor with that class's default,
                        ' even for an existing feed.
                        Call Me.LoadProcessFactor(colValue)
                    End If
                End If
            End With

        End If
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.Form.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' The grids are built at run time, so LoadNutrients attaches these handlers with
        ' AddHandler instead of Handles.
        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex
    End Sub

    Private Sub Grid_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        ' Starting an edit counts as a change even if the value is then left unchanged.
        Me.HasChanged = True
        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex
    End Sub

    Private Sub Grid_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        On Error GoTo PROC_ERR
        ' The FieldValue column ends in Value, so it is checked; the Nutrient column and the
        ' hidden FieldName column are not.
        With DirectCast(sender, DataGridView).Columns(Me.ColIndex)
            If (.Name.EndsWith("Value") Or .Name.EndsWith("Digest")) Then
                ' IsNumeric rejects text such as abc and also an empty entry. Setting e.Cancel
                ' keeps the user in the cell until it holds a number.
                If Not IsNumeric(e.FormattedValue) Then
                    e.Cancel = True
                    GoTo PROC_EXIT
                End If
            End If
        End With
PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.Grid.CellValidating Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click

        On Error GoTo PROC_ERR
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim bValid As Boolean = True
        Dim colValue As String
        Dim grid As DataGridView
        Dim tabP As TabPage
        Dim ctrl As Control
        Dim iDef As iFieldDef
        Dim iValue As Double
        Dim Row As DataGridViewRow

        If Not Me.FeedTable = "RatFeeds" And Not Me.FeedTable = "MixFeeds" Then
            ' Ration and mix tables skip this check. The code is matched against other rows of the
            ' same table, with quotes doubled for the SQL literal and the current FeedID excluded
            ' so a record does not clash with itself.
            With Repository.ActiveRep.Database.DataView("SELECT * FROM " & Me.FeedTable & " WHERE FeedRef='" & Me.txtFeedRef.Text.ToString.Replace("'", "''") & "' AND FeedID <> " & Me.fdData.FeedID)
                If .Count > 0 Then
                    Call MsgBox(Translation.Translate("Error.FeedRef.Unique", "", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid", "", False))
                    ' bValid is shared, so a duplicate code also leads to the missing-information
                    ' message below.
                    bValid = False
                End If
            End With
        End If
        ' A blank name or a blank code blocks the save. The cursor is reset before the early exit
        ' because the normal reset at the end is skipped.
        If Me.txtFeedName.Text.ToString.Length = 0 Then bValid = False
        If Me.txtFeedRef.Text.ToString.Length = 0 Then bValid = False

        If Not bValid Then
            Call MsgBox(Translation.Translate("Error.Info.Missing", "", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Invalid", "", False))
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' A blank source is filled from the dialog's own source, but it reaches the record only
        ' when the code box is enabled.
        If Me.txtFeedSource.Text.ToString.Length = 0 Then Me.txtFeedSource.Text = Me.FeedSource

        ' With no selection, the first entry is forced. An empty list makes this assignment fail
        ' and end in the error handler; a Lab client list always has at least its All row.
        If Me.ddClientRef.SelectedIndex < 0 Then Me.ddClientRef.SelectedIndex = 0
        If Me.ddMillRef.SelectedIndex < 0 Then Me.ddMillRef.SelectedIndex = 0

        'Save Feed Definition
        fdData.FeedName = Me.txtFeedName.Text
        ' A new feed takes the code typed and the source; an existing feed keeps both.
        If Me.txtFeedRef.Enabled Then
            fdData.FeedRef = Me.txtFeedRef.Text
            fdData.FeedSource = Me.txtFeedSource.Text
        End If
        ' Each drop-down is read as in Form_SelectionChanged: a DataRowView gives its first
        ' column, and no selection gives an empty string.
        colValue = ""
        If Not Me.ddFeedType.SelectedValue Is Nothing Then
            If TypeOf Me.ddFeedType.SelectedValue Is DataRowView Then
                colValue = CType(Me.ddFeedType.SelectedValue, DataRowView)(0)
            Else
                colValue = Me.ddFeedType.SelectedValue.ToString
            End If
        End If
        fdData.FeedType = colValue
        colValue = ""
        If Not Me.ddFeedClass.SelectedValue Is Nothing Then
            If TypeOf Me.ddFeedClass.SelectedValue Is DataRowView Then
                colValue = CType(Me.ddFeedClass.SelectedValue, DataRowView)(0)
            Else
                colValue = Me.ddFeedClass.SelectedValue.ToString
            End If
        End If
        fdData.FeedClass = colValue
        colValue = ""
        If Not Me.ddClientRef.SelectedValue Is Nothing Then
            If TypeOf Me.ddClientRef.SelectedValue Is DataRowView Then
                colValue = CType(Me.ddClientRef.SelectedValue, DataRowView)(0)
            Else
                colValue = Me.ddClientRef.SelectedValue.ToString
            End If
        End If
        fdData.ClientRef = colValue
        colValue = ""
        If Not Me.ddMillRef.SelectedValue Is Nothing Then
            If TypeOf Me.ddMillRef.SelectedValue Is DataRowView Then
                colValue = CType(Me.ddMillRef.SelectedValue, DataRowView)(0)
            Else
                colValue = Me.ddMillRef.SelectedValue.ToString
            End If
        End If
        fdData.MillRef = colValue
        fdData.Stocked = Me.chkStocked.Checked
        ' CDec throws on empty or non-numeric text. The handler then logs the error and the dialog
        ' stays open, and the fields assigned above keep their new values on the record.
        fdData.PrFact = CDec(Me.txtProcessFactor.Text)
        fdData.DMPct = CDec(Me.txtDMPct.Text)
        ' The cost unit falls back to ton when no unit is selected.
        colValue = "ton"
        If Not Me.ddCostUOM.SelectedValue Is Nothing Then
            If TypeOf Me.ddCostUOM.SelectedValue Is DataRowView Then
                colValue = CType(Me.ddCostUOM.SelectedValue, DataRowView)(0)
            Else
                colValue = Me.ddCostUOM.SelectedValue.ToString
            End If
        End If
        fdData.CostUOM = colValue
        fdData.CostAmt = CDec(Me.txtCostAmt.Text)

        'Save Feed Values
        For Each tabP In Me.tabNutrients.TabPages
            grid = Nothing
            For Each ctrl In tabP.Controls
                If TypeOf ctrl Is DataGridView Then grid = ctrl
            Next
            If Not grid Is Nothing Then
                For Each Row In grid.Rows
                    ' The hidden FieldName cell carries the field key, and its definition is
                    ' looked up across all field sources.
                    iDef = TorroVik.Layout.TabFields(Row.Cells("FieldName").Value, eFieldSource.All)
                    ' An empty value cell is saved as 0; any other cell value is converted to
                    ' Double by late binding.
                    iValue = IIf(Row.Cells("FieldValue").Value.ToString.Length = 0, 0, Row.Cells("FieldValue").Value)

                    ' Fields that the record does not contain are skipped, not added.
                    If fdData._FeedRec.Fields.Contains(iDef.FieldName) Then _
                        fdData._FeedRec.Fields(iDef.FieldName).DispValue = iValue

                Next
            End If
        Next

        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' HasChanged is cleared before Close so that FormClosing does not prompt again.
        Me.HasChanged = False

        ' FeedChanged passes Nothing as its EventArgs.
        RaiseEvent FeedChanged(Me, Nothing)
        Me.Close()

        Exit Sub
PROC_ERR:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Call Logging.LogError("frmFeed.butSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        On Error GoTo PROC_ERR
        If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
        ' After the user confirms, HasChanged is cleared so that the following close does not
        ' offer to save the deleted record.
        fdData._FeedRec.Delete(False)
        Me.HasChanged = False
        RaiseEvent FeedChanged(Me, Nothing)
        Me.Close()

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.butDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo PROC_ERR
        Call Me.Close()
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadClients()
        'Load clients into the Client drop down control
        On Error GoTo PROC_ERR
        ' Lab samples build their client list from the client codes found in SetSamples. Other
        ' sources use the shared client table, showing names and storing codes.
        If Me.FeedTable = "SetSamples" Then
            Dim tempRef As String = ""
            Dim dt As New DataTable
            dt.Columns.Add("ClientRef", GetType(String))
            For Each rowv As DataRowView In Repository.ActiveRep.Database.DataView("SELECT ClientRef FROM SetSamples WHERE ClientRef IS NOT NULL AND ClientRef<>'' ORDER BY ClientRef")
                ' Rows arrive sorted, so comparing each code with the previous one removes
                ' duplicates: A, A, B yields A, B.
                If tempRef <> rowv("ClientRef") Then
                    With dt.Rows.Add()
                        .Item("ClientRef") = rowv("ClientRef")
                    End With
                    tempRef = rowv("ClientRef")
                End If
            Next
            ' When there are no sample clients, a single translated All row keeps the list
            ' non-empty for the index-0 default in butSave_Click.
            If dt.Rows.Count = 0 Then
                With dt.Rows.Add()
                    .Item("ClientRef") = Translation.Translate("Title.All", "All", False)
                End With
            End If
            Me.ddClientRef.DataSource = dt
            Me.ddClientRef.ValueMember = "ClientRef"
            Me.ddClientRef.DisplayMember = "ClientRef"
        Else
            Me.ddClientRef.DataSource = ClientObj.Clients.DataTable(True, True)
            Me.ddClientRef.ValueMember = "ClientRef"
            Me.ddClientRef.DisplayMember = "ClientName"
        End If

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadClients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadMills()
        'Load Mills into the Mill drop down control
        On Error GoTo PROC_ERR
        Me.ddMillRef.DataSource = MillObj.Mills.DataTable(True, True)
        Me.ddMillRef.ValueMember = "MillRef"
        Me.ddMillRef.DisplayMember = "MillName"
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadMills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedTypes()
        'Load FeedTypes into the FeedType drop down control
        On Error GoTo PROC_ERR
        ' Binding the DataSource selects the first row and fires Form_SelectionChanged before
        ' ValueMember is set. That is why the handler accepts a DataRowView, and it preloads the
        ' class list for the first type.
        Me.ddFeedType.DataSource = Feed.FeedTypes.DataTable
        Me.ddFeedType.ValueMember = "TypeName"
        Me.ddFeedType.DisplayMember = "TypeTrans"
        ' An empty type list disables the drop-down.
        If Me.ddFeedType.Items.Count > 0 Then Me.ddFeedType.Enabled = True Else Me.ddFeedType.Enabled = False
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedClasses(Optional ByVal FeedType As String = "")
        'Load FeedClasses for a specific FeedType into the FeedClass drop down control
        On Error GoTo PROC_ERR
        ' An empty FeedType is passed to FeedClasses.DataTable unchanged.
        Me.ddFeedClass.DataSource = Feed.FeedClasses.DataTable(FeedType)
        Me.ddFeedClass.ValueMember = "ClassName"
        Me.ddFeedClass.DisplayMember = "ClassTrans"
        If Me.ddFeedClass.Items.Count > 0 Then Me.ddFeedClass.Enabled = True Else Me.ddFeedClass.Enabled = False
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadFeedClasses Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadProcessFactor(Optional ByVal FeedClass As String = "")
        'Load the Default Process Factor for the selected FeedClass into the Process Factor Text box
        On Error GoTo PROC_ERR
        ' This runs on every class selection, so any earlier text in the box is replaced.
        Me.txtProcessFactor.Text = Feed.FeedClasses(FeedClass).PrFact
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadProcessFactor Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedUOMs()
        'Load cost UOMs into the Cost UOM drop down control
        On Error GoTo PROC_ERR
        Dim types As New List(Of eUOMType)
        ' Only amount and bulk units are offered as cost units.
        types.Add(eUOMType.Amount)
        types.Add(eUOMType.Bulk)

        Me.ddCostUOM.DataSource = Conversion.UOMs.DataTable(types, eUOMConv.All, True)
        Me.ddCostUOM.ValueMember = "UOMName"
        Me.ddCostUOM.DisplayMember = "UOMTrans"
        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadFeedUOMs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadData()
        'Load iFeed definition into the form controls
        On Error GoTo PROC_ERR
        'Load the basic feed information
        Me.txtFeedSource.Text = Me.fdData.FeedSource
        Me.txtFeedRef.Text = Me.fdData.FeedRef
        ' Only a new feed, which has no code yet, can have its code typed here. The uniqueness
        ' check on save still runs.
        Me.txtFeedRef.Enabled = (Me.fdData.FeedRef.Length = 0)
        Me.txtFeedName.Text = Me.fdData.FeedName
        ' Setting the feed type reloads the class list through Form_SelectionChanged, which also
        ' selects the first class, so the type is set before the class read in New. Setting the
        ' class then calls LoadProcessFactor, which overwrites the process factor text box.
        Me.ddFeedType.SelectedValue = Me.fdData.FeedType
        ' The record's class is reset to the value captured in New, then the class drop-down is
        ' set to it.
        Me.fdData.FeedClass = Me.fdClass
        Me.ddFeedClass.SelectedValue = Me.fdClass
        Me.ddClientRef.SelectedValue = Me.fdData.ClientRef
        Me.ddMillRef.SelectedValue = Me.fdData.MillRef
        Me.chkStocked.Checked = Me.fdData.Stocked
        ' This runs after the class was selected, so the record's stored factor replaces the class
        ' default that LoadProcessFactor put in the box.
        Me.txtProcessFactor.Text = Me.fdData.PrFact
        Me.txtDMPct.Text = Me.fdData.DMPct
        ' The length percentage box is disabled and is not filled from the record.
        Me.txtLenPct.Enabled = False
        Me.ddCostUOM.SelectedValue = Me.fdData.CostUOM
        Me.txtCostAmt.Text = Me.fdData.CostAmt

        ' The title becomes the translation keyed by the form's Tag, falling back to the current
        ' title, followed by the feed name. An unnamed feed keeps the designer title.
        If Me.txtFeedName.Text.Length > 0 Then Me.Text = Translation.Translate(Me.Tag, Me.Text, False) & " - " & Me.txtFeedName.Text

        ' Nutrients load last and read the record directly, not the controls.
        Call LoadNutrients()

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadNutrients()
        'Load values into the Nutrients control, each tab a page, each row a value
        On Error GoTo PROC_ERR

        ' Tab pages are rebuilt from the layout on every call, so any existing pages are discarded
        ' first.
        Me.tabNutrients.TabPages.Clear()

        Dim Col1 As DataGridViewTextBoxColumn
        Dim Col2 As DataGridViewTextBoxColumn
        Dim Col4 As DataGridViewTextBoxColumn
        Dim grid As DataGridView
        Dim tabDef As iTabDef
        Dim newTab As TabPage
        Dim tabLay As iTabLayout
        Dim fieldText As String
        Dim fieldTrans As String
        Dim fieldUOM As String
        Dim DispVal As Decimal
        Dim dataValue As Decimal
        Dim Values(2) As String
        Dim iRow As Int32

        For Each tabDef In TorroVik.Layout.Tabs(False)

            'New Tab Page
            newTab = New System.Windows.Forms.TabPage
            newTab.Name = "tp" & tabDef.TabID
            newTab.Text = tabDef.TabTrans

            'New Grid Control for Fields
            grid = New DataGridView()

            'Set Up Grid Properties
            grid.Name = "gv" & tabDef.TabID
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.AllowUserToOrderColumns = False
            grid.AutoGenerateColumns = False
            grid.MultiSelect = False

            grid.Dock = System.Windows.Forms.DockStyle.Fill
            grid.RowHeadersWidth = 20
            ' Edit rights follow the table: ration and mix feeds use their own keys, and any other
            ' source uses SetFeeds.<source>.Edit, so Lab samples check SetFeeds.Lab.Edit.
            If Me.FeedTable = "RatFeeds" Then
                grid.ReadOnly = IIf(Authorization.IsEnabled("RatRations.Edit"), False, True)
            ElseIf Me.FeedTable = "MixFeeds" Then
                grid.ReadOnly = IIf(Authorization.IsEnabled("MixMixes.Edit"), False, True)

            Else
                grid.ReadOnly = IIf(Authorization.IsEnabled("SetFeeds." & Me.FeedSource & ".Edit"), False, True)
            End If

            AddHandler grid.CellEnter, AddressOf Grid_CellEnter
            AddHandler grid.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler grid.CellValidating, AddressOf Grid_CellValidating

            'Add FieldName Column
            Col1 = New DataGridViewTextBoxColumn()
            ' Hidden, frozen key column that butSave_Click reads back to find each field.
            Col1.Name = "FieldName"
            Col1.HeaderText = ""
            Col1.Tag = "-"
            Col1.ReadOnly = True
            Col1.Visible = False
            Col1.Frozen = True
            grid.Columns.Add(Col1)

            'Add Description Column
            Col2 = New DataGridViewTextBoxColumn()
            Col2.Name = "Nutrient"
            Col2.HeaderText = Translation.Translate("Title.Nutrient", "Nutrient", True)
            Col2.Tag = "-"
            Col2.ReadOnly = True
            Col2.Visible = True
            Col2.SortMode = DataGridViewColumnSortMode.NotSortable
            Col2.MaxInputLength = 8000
            Col2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            grid.Columns.Add(Col2)

            'Add Weight Column
            Col4 = New DataGridViewTextBoxColumn()
            ' The column name ends in Value, which Grid_CellValidating uses to require numbers. At
            ' most 10 characters can be typed.
            Col4.Name = "FieldValue"
            Col4.HeaderText = Translation.Translate("Title.Value", "Value", True)
            Col4.Tag = "-"
            Col4.ReadOnly = False
            Col4.Visible = True
            Col4.SortMode = DataGridViewColumnSortMode.NotSortable
            Col4.MaxInputLength = 10
            Col4.Width = 65
            Col4.DefaultCellStyle.Format = "N4"
            Col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col4.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            grid.Columns.Add(Col4)

            'Add Columns
            For Each tabLay In TorroVik.Layout.TabLayouts.List(tabDef.TabID)
                If Not tabLay.FeedField Is Nothing Then
                    ' Only numeric, editable fields present in the record get a row. DMPct and
                    ' PrFact are left out because they have their own text boxes, and AsFedAmt and
                    ' DMAmt are left out too.
                    If fdData._FeedRec.Fields.Contains(tabLay.FeedField.FieldName) And tabLay.FeedField.IsEditable And tabLay.FeedField.FieldName <> "AsFedAmt" And tabLay.FeedField.FieldName <> "DMAmt" And tabLay.FeedField.FieldName <> "DMPct" And tabLay.FeedField.FieldName <> "PrFact" Then
                        If TypeOf (fdData._FeedRec.Fields(tabLay.FeedField.FieldName)) Is iFieldNum Then
                            fieldTrans = tabLay.FeedField.FieldTrans
                            fieldUOM = tabLay.FeedField.UOMName
                            fieldText = fieldTrans
                            ' The unit name is first mapped through fdUOM.Convert. If the mapped
                            ' unit is known, its translated name is shown; otherwise the raw name
                            ' stays. An empty or - unit adds no suffix, while a unit translating
                            ' to T gives Name  (T).
                            If fieldUOM.Length > 0 And fieldUOM <> "-" And Not Conversion.UOMs.Item(fdUOM.Convert(fieldUOM)) Is Nothing Then
                                fieldUOM = Conversion.UOMs.Item(fdUOM.Convert(fieldUOM)).UOMTrans
                            End If
                            If fieldUOM.Length > 0 And fieldUOM <> "-" Then fieldText &= "  (" & fieldUOM & ")"

                            dataValue = fdData._FeedRec.Fields(tabLay.FeedField.FieldName).DataValue
                            DispVal = fdData._FeedRec.Fields(tabLay.FeedField.FieldName).DispValue

                            'Display the value to the user
                            Values(0) = tabLay.FeedField.FieldName
                            Values(1) = fieldText
                            ' DispValue is formatted to the field's precision with a leading zero,
                            ' so 0.5 at precision 2 shows as 0.50.
                            Values(2) = FormatNumber(DispVal, tabLay.FeedField.Precision, TriState.True)
                            iRow = grid.Rows.Add(Values)
                            grid.Rows.Item(iRow).ReadOnly = IIf(tabLay.FeedField.IsEditable, False, True)
                        End If
                    End If
                End If
            Next
            ' A tab whose fields all fail the filter still gets a page with an empty grid.
            newTab.Controls.Add(grid)
            Me.tabNutrients.TabPages.Add(newTab)
        Next

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.LoadNutrients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lays out four panels from the current label widths. Each row keeps an Offset margin on both
    ''' sides and spDef between groups.
    ''' </summary>
    Private Sub ResizeControls()
        On Error GoTo PROC_ERR
        Dim Offset As Int32 = 10
        Dim spDef As Int32 = 25

        Dim wid1 As Int32
        Dim wid2 As Int32
        Dim wid3 As Int32
        Dim wid4 As Int32

        wid1 = 0
        wid3 = 0
        wid2 = 0
        wid4 = 0

        wid1 = 0
        wid2 = 0
        If Me.lblFeedName.Width > wid1 Then wid1 = Me.lblFeedName.Width
        If Me.lblFeedRef.Width > wid1 Then wid1 = Me.lblFeedRef.Width
        If Me.lblClientRef.Width > wid1 Then wid1 = Me.lblClientRef.Width
        If Me.lblMillRef.Width > wid1 Then wid1 = Me.lblMillRef.Width

        ' Example: a panName 400 wide whose widest label is 80 gives inputs at left 90 and width
        ' 300, ending 10 before the right edge.
        wid2 = Me.panName.Width - Offset * 2 - wid1
        Me.txtFeedName.Left = Offset + wid1
        Me.txtFeedName.Width = wid2
        Me.txtFeedRef.Left = Offset + wid1
        ' The code box is shortened by the check box width plus spDef, so the check box placed
        ' against the right margin does not overlap it.
        Me.txtFeedRef.Width = wid2 - Me.chkStocked.Width - spDef
        Me.ddClientRef.Left = Offset + wid1
        Me.ddClientRef.Width = wid2
        Me.ddMillRef.Left = Offset + wid1
        Me.ddMillRef.Width = wid2
        Me.chkStocked.Left = Me.panName.Width - Offset - Me.chkStocked.Width

        ' The class drop-down takes the width that the label and the type drop-down leave, with a
        ' 1-pixel gap.
        Me.ddFeedClass.Width = Me.panClass.Width - Offset * 2 - Me.lblTypeClass.Width - Me.ddFeedType.Width - 1
        Me.ddFeedType.Left = Offset + Me.lblTypeClass.Width
        Me.ddFeedClass.Left = Me.ddFeedType.Left + Me.ddFeedType.Width + 1

        ' Three boxes share the width left after the labels and two gaps, and the Double result is
        ' rounded into Int32. Example: a panel 500 wide with labels 100, 60 and 60 gives
        ' (500-20-100-25-60-25-60)/3 = 70.
        wid2 = (Me.panFactor.Width - Offset * 2 - Me.lblProcessFactor.Width - spDef - Me.lblDMPct.Width - spDef - Me.lblLenPct.Width) / 3
        Me.txtProcessFactor.Left = Offset + Me.lblProcessFactor.Width
        Me.txtProcessFactor.Width = wid2
        Me.lblDMPct.Left = Me.txtProcessFactor.Left + wid2 + spDef
        Me.txtDMPct.Left = Me.lblDMPct.Left + Me.lblDMPct.Width
        Me.txtDMPct.Width = wid2
        Me.lblLenPct.Left = Me.txtDMPct.Left + wid2 + spDef
        Me.txtLenPct.Left = Me.lblLenPct.Left + Me.lblLenPct.Width
        Me.txtLenPct.Width = wid2

        wid1 = 0
        wid2 = 0
        wid3 = 0
        wid4 = 0

        If Me.lblCostAmt.Width > wid1 Then wid1 = Me.lblCostAmt.Width
        If Me.lblCostUOM.Width > wid3 Then wid3 = Me.lblCostUOM.Width

        ' wid4 takes whatever wid2 leaves, so the two fill the row exactly after rounding. A
        ' remainder of 201 gives wid2 = 100, since 100.5 rounds to even, and wid4 = 101.
        wid2 = (Me.panPrice.Width - Offset * 2 - spDef - wid1 - wid3) / 2
        wid4 = Me.panPrice.Width - Offset * 2 - spDef - wid1 - wid3 - wid2

        Me.txtCostAmt.Left = Offset + wid1
        Me.txtCostAmt.Width = wid2
        Me.lblCostUOM.Left = Offset + wid1 + wid2 + spDef
        Me.ddCostUOM.Left = Offset + wid1 + wid2 + spDef + wid3
        Me.ddCostUOM.Width = wid4

        Exit Sub
PROC_ERR:
        Call Logging.LogError("frmFeed.ResizeControls Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
