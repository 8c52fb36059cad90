' Builds the grid layout for the tab selected in _TabCtrl, or refreshes it when the tab is visited
' again. The layout has a padded header panel with two labels in the split container's upper pane
' and a feed grid across the lower pane. Under the feed grid sits a summary panel of stacked con
' and tot grids, plus req and dif grids only when the source is Ration. Each control is created
' only when its lookup for the tab (HdrPanel, SummPanel, ConGrid, TotGrid, ReqGrid, DifGrid,
' FeedGrid) returns Nothing; it is named from a prefix plus the tab page's Tag, and any event
' handlers are attached at that point. The grids are then read back through those lookups, fixed
' columns are set up, and one column per entry of the tab's layout list is placed in every grid
' under a shared name suffix. Columns already present are found by name and reconfigured rather
' than added again.
Partial Class TabInt

#Region " New Grid Layout "

    ''' <summary>
    ''' Takes no arguments and works entirely on class state: it reads _TabCtrl, _tbSource,
    ''' _GridEnabled, _CustomHdrs and the two context menus, and writes only controls and columns.
    ''' Every column property is set on each call, so headers, visibility, read-only state and
    ''' formats from the layout are reapplied whenever it runs again.
    ''' </summary>
    Private Sub LoadGrid()
        ' Tab index 0 never gets a grid layout; only tabs from index 1 up are built here, and a
        ' call with no tab selected (index -1) also ends at once.
        If _TabCtrl.SelectedIndex < 1 Then Return

        ' The split container for the tab comes from the class's default indexer; without it there
        ' is nowhere to place controls, so the failure is logged and the method stops before
        ' creating anything.
        Dim split As SplitContainer = Me(-1)
        If split Is Nothing Then
            Logging.LogError("TabInt.LoadGrid Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
            Return
        End If
        ' The Mix source asks for a 0 px header pane and every other source for 40 px, so only
        ' non-Mix tabs leave room for the header labels above the grids.
        split.SplitterDistance = IIf(_tbSource = eFieldSource.Mix, 0, 40)

        Dim pnlSumm As Panel = Nothing
        Dim dgyFeed As DataGridView = Nothing
        Dim dgyTot As DataGridView = Nothing
        Dim dgyCon As DataGridView = Nothing
        Dim dgyReq As DataGridView = Nothing
        Dim dgyDif As DataGridView = Nothing

        ' A tab visited again keeps the header panel and labels it already has.
        If Me.HdrPanel(_TabCtrl.SelectedIndex) Is Nothing Then
            ' The header panel fills the upper pane, and its 5 px padding matches the 5 px insets
            ' used when the two labels are placed below.
            Dim pnlHdrs As New Panel
            pnlHdrs.Name = "hp" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            pnlHdrs.AutoSize = False
            pnlHdrs.Dock = DockStyle.Fill
            pnlHdrs.BorderStyle = BorderStyle.FixedSingle
            pnlHdrs.Padding = New Padding With {.All = 5}
            split.Panel1.Controls.Add(pnlHdrs)

            Dim lblConLbl As New Label
            lblConLbl.Name = "hc" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            lblConLbl.AutoSize = False
            lblConLbl.TextAlign = ContentAlignment.MiddleRight
            lblConLbl.Padding = New Padding With {.All = 0}
            ' Both labels are 10 px shorter than the panel's client area and start 5 px down,
            ' leaving a 5 px band above and below each.
            lblConLbl.Height = pnlHdrs.ClientSize.Height - 10
            lblConLbl.Width = 150
            lblConLbl.Top = 5
            ' The right-hand label is 150 px wide and ends 5 px short of the right edge: with a
            ' client width of 600 its Left is 600 - 150 - 5 = 445.
            lblConLbl.Left = pnlHdrs.ClientSize.Width - lblConLbl.Width - 5
            pnlHdrs.Controls.Add(lblConLbl)

            Dim lblConUnit As New Label
            lblConUnit.Name = "hr" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            lblConUnit.AutoSize = False
            lblConUnit.TextAlign = ContentAlignment.MiddleLeft
            lblConUnit.Padding = New Padding With {.All = 0}
            lblConUnit.Height = pnlHdrs.ClientSize.Height - 10
            ' The left-hand label starts at x = 5 and its width is the right label's Left minus 5,
            ' so its right edge lands exactly on the right label's left edge. In the 600 px
            ' example it is 440 px wide and covers 5 to 445.
            lblConUnit.Width = lblConLbl.Left - 5
            lblConUnit.Top = 5
            lblConUnit.Left = 5
            pnlHdrs.Controls.Add(lblConUnit)
        End If

        ' The summary panel is only built here; it is attached to the lower pane further down,
        ' once its grids have been put inside it.
        If Me.SummPanel(_TabCtrl.SelectedIndex) Is Nothing Then
            pnlSumm = New Panel
            pnlSumm.Name = "sp" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            ' Mix gets 113 px, room for the two 55 px con and tot grids (110 px). Other sources
            ' get 153 px, which with Ration holds the 55 + 55 + 20 + 20 = 150 px of stacked grids.
            pnlSumm.Height = IIf(_tbSource = eFieldSource.Mix, 113, 153)
            ' The panel spans the lower pane with a 3 px margin on each side: Left 3 and a width 6
            ' less than the pane.
            pnlSumm.Width = split.Panel2.Width - 6
            pnlSumm.BorderStyle = BorderStyle.FixedSingle
            pnlSumm.Left = 3
            ' The panel is pinned to the bottom with a 3 px margin: with a 500 px high lower pane
            ' and the 153 px height, Top = 500 - 153 - 3 = 344.
            pnlSumm.Top = split.Panel2.Height - pnlSumm.Height - 3
        End If

        If Me.ConGrid(_TabCtrl.SelectedIndex) Is Nothing Then
            dgyCon = New DataGridView
            dgyCon.Name = "con" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            ' Grid Setup
            dgyCon.AllowUserToAddRows = False
            dgyCon.AllowUserToDeleteRows = False
            dgyCon.AllowUserToOrderColumns = False
            dgyCon.AutoGenerateColumns = False
            dgyCon.RowHeadersWidth = 20
            dgyCon.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgyCon.Height = 55
            ' The width comes from pnlSumm, which this call sets only when it creates the summary
            ' panel itself. The summary grids are therefore built in the same pass as their panel,
            ' each 20 px narrower than it.
            dgyCon.Width = pnlSumm.Width - 20
            dgyCon.Top = 0
            dgyCon.Left = 0
            dgyCon.BorderStyle = BorderStyle.None
            ' Summary grids have no scroll bars and a fixed height; of all the grids built here,
            ' only the feed grid scrolls.
            dgyCon.ScrollBars = ScrollBars.None
            dgyCon.MultiSelect = False
            dgyCon.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgyCon.ReadOnly = True
            ' Every summary grid shares _SummMenu, while the feed grid uses _FeedMenu.
            dgyCon.ContextMenuStrip = _SummMenu
            ' Handlers are attached only inside this creation branch, so a tab built earlier does
            ' not get a second copy of each handler when LoadGrid runs again.
            AddHandler dgyCon.ColumnWidthChanged, AddressOf GridView_ColumnWidthChanged
            ' Events
            AddHandler dgyCon.MouseDown, AddressOf GridView_MouseDown
            AddHandler dgyCon.CellValidating, AddressOf GridView_CellValidating
            AddHandler dgyCon.CellValidated, AddressOf GridView_CellValidated
            AddHandler dgyCon.DataError, AddressOf GridView_DataError
            AddHandler dgyCon.DataBindingComplete, AddressOf GridView_DataBound
            pnlSumm.Controls.Add(dgyCon)
        End If

        If Me.TotGrid(_TabCtrl.SelectedIndex) Is Nothing Then
            dgyTot = New DataGridView
            dgyTot.Name = "tot" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            ' Grid Setup
            dgyTot.AllowUserToAddRows = False
            dgyTot.AllowUserToDeleteRows = False
            dgyTot.AllowUserToOrderColumns = False
            dgyTot.AutoGenerateColumns = False
            dgyTot.RowHeadersWidth = 20
            dgyTot.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgyTot.Height = 55
            dgyTot.Width = pnlSumm.Width - 20
            ' Top = 0 + 55 = 55, the bottom edge of the con grid; this reads dgyCon, the grid
            ' created just above in the same pass.
            dgyTot.Top = dgyCon.Top + dgyCon.Height
            dgyTot.Left = 0
            dgyTot.BorderStyle = BorderStyle.None
            dgyTot.ScrollBars = ScrollBars.None
            dgyTot.MultiSelect = False
            dgyTot.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgyTot.ReadOnly = True
            dgyTot.ContextMenuStrip = _SummMenu
            AddHandler dgyTot.ColumnWidthChanged, AddressOf GridView_ColumnWidthChanged
            ' Events
            AddHandler dgyTot.MouseDown, AddressOf GridView_MouseDown
            AddHandler dgyTot.CellValidating, AddressOf GridView_CellValidating
            AddHandler dgyTot.CellValidated, AddressOf GridView_CellValidated
            AddHandler dgyTot.DataError, AddressOf GridView_DataError
            AddHandler dgyTot.DataBindingComplete, AddressOf GridView_DataBound
            pnlSumm.Controls.Add(dgyTot)
        End If

        ' Req and dif grids exist only for the Ration source. Every later use of dgyReq and dgyDif
        ' sits behind the same test, because for other sources those variables stay Nothing.
        If _tbSource = eFieldSource.Ration Then
            If Me.ReqGrid(_TabCtrl.SelectedIndex) Is Nothing Then
                dgyReq = New DataGridView
                dgyReq.Name = "req" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
                ' Grid Setup
                dgyReq.AllowUserToAddRows = False
                dgyReq.AllowUserToDeleteRows = False
                dgyReq.AllowUserToOrderColumns = False
                dgyReq.AutoGenerateColumns = False
                dgyReq.RowHeadersWidth = 20
                dgyReq.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                ' With column headers hidden, the whole 20 px strip goes to the grid's rows.
                dgyReq.ColumnHeadersVisible = False
                dgyReq.Height = 20
                dgyReq.Width = pnlSumm.Width - 20
                ' Top = 55 + 55 = 110, directly under the tot grid.
                dgyReq.Top = dgyTot.Top + dgyTot.Height
                dgyReq.Left = 0
                dgyReq.BorderStyle = BorderStyle.None
                dgyReq.ScrollBars = ScrollBars.None
                dgyReq.MultiSelect = False
                dgyReq.SelectionMode = DataGridViewSelectionMode.CellSelect
                ' Unlike the other summary grids, the req grid can be edited, but only while
                ' _GridEnabled is True. Column ReadOnly set later from the layout can still lock
                ' individual columns.
                dgyReq.ReadOnly = IIf(_GridEnabled, False, True)
                dgyReq.ContextMenuStrip = _SummMenu
                AddHandler dgyReq.ColumnWidthChanged, AddressOf GridView_ColumnWidthChanged
                ' Events
                AddHandler dgyReq.MouseDown, AddressOf GridView_MouseDown
                AddHandler dgyReq.CellValidating, AddressOf GridView_CellValidating
                AddHandler dgyReq.CellValidated, AddressOf GridView_CellValidated
                AddHandler dgyReq.DataError, AddressOf GridView_DataError
                AddHandler dgyReq.DataBindingComplete, AddressOf GridView_DataBound
                pnlSumm.Controls.Add(dgyReq)
            End If

            If Me.DifGrid(_TabCtrl.SelectedIndex) Is Nothing Then
                dgyDif = New DataGridView
                dgyDif.Name = "dif" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
                ' Grid Setup
                dgyDif.AllowUserToAddRows = False
                dgyDif.AllowUserToDeleteRows = False
                dgyDif.AllowUserToOrderColumns = False
                dgyDif.AutoGenerateColumns = False
                dgyDif.RowHeadersWidth = 20
                dgyDif.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                dgyDif.ColumnHeadersVisible = False
                dgyDif.Height = 20
                dgyDif.Width = pnlSumm.Width - 20
                ' Top = 110 + 20 = 130, so the dif strip ends at 150 px, inside the 153 px panel
                ' used for non-Mix sources.
                dgyDif.Top = dgyReq.Top + dgyReq.Height
                dgyDif.Left = 0
                dgyDif.BorderStyle = BorderStyle.None
                dgyDif.ScrollBars = ScrollBars.None
                dgyDif.MultiSelect = False
                dgyDif.SelectionMode = DataGridViewSelectionMode.CellSelect
                dgyDif.ReadOnly = True
                dgyDif.ContextMenuStrip = _SummMenu
                AddHandler dgyDif.ColumnWidthChanged, AddressOf GridView_ColumnWidthChanged
                ' Events
                AddHandler dgyDif.MouseDown, AddressOf GridView_MouseDown
                AddHandler dgyDif.CellValidating, AddressOf GridView_CellValidating
                AddHandler dgyDif.CellValidated, AddressOf GridView_CellValidated
                AddHandler dgyDif.DataError, AddressOf GridView_DataError
                AddHandler dgyDif.DataBindingComplete, AddressOf GridView_DataBound
                pnlSumm.Controls.Add(dgyDif)
            End If
        End If

        ' The summary panel joins the lower pane only now, with its grids already inside. The test
        ' repeats the one that decided to create it, so an existing panel is not added again.
        If Me.SummPanel(_TabCtrl.SelectedIndex) Is Nothing Then split.Panel2.Controls.Add(pnlSumm)

        ' The feed grid fills the lower pane above the summary panel. It is the only grid here
        ' with scrolling, multi-select, drag and drop and keystroke editing.
        If Me.FeedGrid(_TabCtrl.SelectedIndex) Is Nothing Then
            dgyFeed = New DataGridView
            dgyFeed.Name = "feed" & _TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag
            ' Grid Setup
            dgyFeed.AllowUserToAddRows = False
            dgyFeed.AllowUserToDeleteRows = False
            dgyFeed.AllowUserToOrderColumns = False
            dgyFeed.AutoGenerateColumns = False
            dgyFeed.RowHeadersWidth = 20
            dgyFeed.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            ' Top 3 plus a height of pnlSumm.Top - 3 puts the grid's bottom edge exactly at the
            ' summary panel's top. With Top 344 the grid is 341 px high and spans 3 to 344.
            dgyFeed.Height = pnlSumm.Top - 3
            dgyFeed.Width = split.Panel2.Width - 6
            dgyFeed.Top = 3
            dgyFeed.Left = 3
            dgyFeed.ScrollBars = ScrollBars.Both
            ' Editing starts on a typed key or F2 rather than on a click, which leaves clicks to
            ' selection and to the MouseDown and MouseMove handlers hooked below.
            dgyFeed.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            dgyFeed.MultiSelect = True
            dgyFeed.SelectionMode = DataGridViewSelectionMode.CellSelect
            ' The whole feed grid is read-only unless _GridEnabled is True; the per-column
            ' ReadOnly from the layout applies on top of this.
            dgyFeed.ReadOnly = IIf(_GridEnabled, False, True)
            dgyFeed.ContextMenuStrip = _FeedMenu

            ' AllowDrop is what lets the grid raise the DragOver and DragDrop events wired below.
            dgyFeed.AllowDrop = True

            ' Events
            AddHandler dgyFeed.Scroll, AddressOf GridView_Scroll
            AddHandler dgyFeed.ColumnWidthChanged, AddressOf GridView_ColumnWidthChanged
            AddHandler dgyFeed.MouseDown, AddressOf GridView_MouseDown
            AddHandler dgyFeed.MouseMove, AddressOf GridView_MouseMove
            AddHandler dgyFeed.DragOver, AddressOf GridView_DragOver
            AddHandler dgyFeed.DragDrop, AddressOf GridView_DragDrop
            AddHandler dgyFeed.KeyUp, AddressOf GridView_KeyUp
            AddHandler dgyFeed.KeyDown, AddressOf GridView_KeyDown
            AddHandler dgyFeed.RowHeaderMouseClick, AddressOf GridView_RowHeaderMouseClick
            AddHandler dgyFeed.ColumnHeaderMouseClick, AddressOf GridView_ColumnHeaderMouseClick
            AddHandler dgyFeed.EditingControlShowing, AddressOf GridView_EditingControlShowing
            AddHandler dgyFeed.CellBeginEdit, AddressOf GridView_CellBeginEdit
            AddHandler dgyFeed.CellValidating, AddressOf GridView_CellValidating
            AddHandler dgyFeed.CellValidated, AddressOf GridView_CellValidated
            AddHandler dgyFeed.RowEnter, AddressOf GridView_RowEnter
            AddHandler dgyFeed.DoubleClick, AddressOf GridView_DoubleClick
            AddHandler dgyFeed.DataError, AddressOf GridView_DataError
            AddHandler dgyFeed.DataBindingComplete, AddressOf GridView_DataBound
            split.Panel2.Controls.Add(dgyFeed)
        End If

        ' Called once every control for the tab exists, and before any column is configured.
        GridView_Resize()

        ' The grids are read back through the lookups because the locals above were set only for
        ' controls created in this call. From here on the locals point at the tab's grids whether
        ' they are new or left from an earlier visit.
        dgyFeed = Me.FeedGrid(_TabCtrl.SelectedIndex)
        dgyCon = Me.ConGrid(_TabCtrl.SelectedIndex)
        dgyTot = Me.TotGrid(_TabCtrl.SelectedIndex)
        dgyReq = Me.ReqGrid(_TabCtrl.SelectedIndex)
        dgyDif = Me.DifGrid(_TabCtrl.SelectedIndex)


        ' Each fixed column follows one pattern: find it by its full name (grid name, underscore,
        ' key), otherwise create it, set every property, and add it only if it was missing. For a
        ' tab whose Tag is 3, the id column is named feed3_FeedID.
        Dim IDCol As DataGridViewTextBoxColumn
        If dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedID") Then
            IDCol = dgyFeed.Columns(dgyFeed.Name & "_FeedID")
        Else
            IDCol = New DataGridViewTextBoxColumn
        End If

        IDCol.Name = dgyFeed.Name & "_FeedID"
        IDCol.Tag = "FeedID"
        IDCol.DataPropertyName = "FeedID"
        IDCol.HeaderText = ""
        IDCol.ReadOnly = True
        IDCol.Visible = False
        ' In DataGridView, freezing a column also freezes every column to its left. The id, order,
        ' name and type columns therefore form a block that stays in place while the field columns
        ' scroll.
        IDCol.Frozen = True
        If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedID") Then dgyFeed.Columns.Add(IDCol)


        Dim NumCol As DataGridViewTextBoxColumn
        If dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedOrder") Then
            NumCol = dgyFeed.Columns(dgyFeed.Name & "_FeedOrder")
        Else
            NumCol = New DataGridViewTextBoxColumn
        End If

        NumCol.Name = dgyFeed.Name & "_FeedOrder"
        NumCol.Tag = "FeedOrder"
        NumCol.DataPropertyName = "FeedOrder"
        ' The order column is visible and editable, titled "^", and shows whole numbers (format
        ' N0). It is centered in a 25 px column that accepts at most 10 typed characters.
        NumCol.HeaderText = "^"
        NumCol.ReadOnly = False
        NumCol.Visible = True
        NumCol.Frozen = True
        NumCol.SortMode = DataGridViewColumnSortMode.Automatic
        NumCol.MaxInputLength = 10
        NumCol.Width = 25
        NumCol.DefaultCellStyle.Format = "N0"
        NumCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        NumCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedOrder") Then dgyFeed.Columns.Add(NumCol)


        Dim NameCol As DataGridViewTextBoxColumn
        If dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedName") Then
            NameCol = dgyFeed.Columns(dgyFeed.Name & "_FeedName")
        Else
            NameCol = New DataGridViewTextBoxColumn
        End If

        NameCol.Name = dgyFeed.Name & "_FeedName"
        ' The title goes through Translate with "Feed" as the fallback. Because this runs on every
        ' call, an existing column also picks up the current text.
        NameCol.HeaderText = Translate("Title.Feed", "Feed", False)
        NameCol.Tag = "FeedName"
        NameCol.DataPropertyName = "FeedName"
        NameCol.ReadOnly = False
        NameCol.Visible = True
        NameCol.Frozen = True
        NameCol.SortMode = DataGridViewColumnSortMode.Automatic
        NameCol.MaxInputLength = 100
        ' Order 25 px + name 200 px + type 100 px makes 325 px of visible frozen columns. That is
        ' the width given to each summary grid's label column, so the field columns after them
        ' start at the same offset in every grid.
        NameCol.Width = 200
        If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedName") Then dgyFeed.Columns.Add(NameCol)


        Dim TypeCol As DataGridViewTextBoxColumn
        If dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedType") Then
            TypeCol = dgyFeed.Columns(dgyFeed.Name & "_FeedType")
        Else
            TypeCol = New DataGridViewTextBoxColumn
        End If

        TypeCol.Name = dgyFeed.Name & "_FeedType"
        TypeCol.HeaderText = Translate("Title.Type", "Type", False)
        TypeCol.Tag = "FeedType"
        TypeCol.DataPropertyName = "FeedType"
        ' Type is shown but never editable, while order and name can be edited whenever the grid
        ' itself allows it.
        TypeCol.ReadOnly = True
        TypeCol.Visible = True
        TypeCol.Frozen = True
        TypeCol.SortMode = DataGridViewColumnSortMode.Automatic
        TypeCol.MaxInputLength = 50
        TypeCol.Width = 100
        If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_FeedType") Then dgyFeed.Columns.Add(TypeCol)

        ' Each summary grid gets one frozen, unsortable, read-only label column bound to a Label
        ' property, occupying the place of the feed grid's frozen block.
        Dim LblCol1 As DataGridViewTextBoxColumn
        If dgyCon.Columns.Contains(dgyCon.Name & "_Label") Then
            LblCol1 = dgyCon.Columns(dgyCon.Name & "_Label")
        Else
            LblCol1 = New DataGridViewTextBoxColumn
        End If

        LblCol1.Name = dgyCon.Name & "_Label"
        LblCol1.Tag = "Label"
        LblCol1.DataPropertyName = "Label"
        LblCol1.HeaderText = ""
        LblCol1.ReadOnly = True
        LblCol1.Visible = True
        LblCol1.Frozen = True
        LblCol1.SortMode = DataGridViewColumnSortMode.NotSortable
        LblCol1.Width = 325
        If Not dgyCon.Columns.Contains(dgyCon.Name & "_Label") Then dgyCon.Columns.Add(LblCol1)

        Dim LblCol2 As DataGridViewTextBoxColumn
        If dgyTot.Columns.Contains(dgyTot.Name & "_Label") Then
            LblCol2 = dgyTot.Columns(dgyTot.Name & "_Label")
        Else
            LblCol2 = New DataGridViewTextBoxColumn
        End If

        LblCol2.Name = dgyTot.Name & "_Label"
        LblCol2.Tag = "Label"
        LblCol2.DataPropertyName = "Label"
        LblCol2.HeaderText = ""
        LblCol2.ReadOnly = True
        LblCol2.Visible = True
        LblCol2.Frozen = True
        LblCol2.SortMode = DataGridViewColumnSortMode.NotSortable
        LblCol2.Width = 325
        If Not dgyTot.Columns.Contains(dgyTot.Name & "_Label") Then dgyTot.Columns.Add(LblCol2)

        ' The label columns of the req and dif grids are set up only for Ration, matching the
        ' creation of those grids.
        If _tbSource = eFieldSource.Ration Then
            Dim LblCol3 As DataGridViewTextBoxColumn
            If dgyReq.Columns.Contains(dgyReq.Name & "_Label") Then
                LblCol3 = dgyReq.Columns(dgyReq.Name & "_Label")
            Else
                LblCol3 = New DataGridViewTextBoxColumn
            End If

            LblCol3.Name = dgyReq.Name & "_Label"
            LblCol3.Tag = "Label"
            LblCol3.DataPropertyName = "Label"
            LblCol3.HeaderText = ""
            LblCol3.ReadOnly = True
            LblCol3.Visible = True
            LblCol3.Frozen = True
            LblCol3.SortMode = DataGridViewColumnSortMode.NotSortable
            LblCol3.Width = 325
            If Not dgyReq.Columns.Contains(dgyReq.Name & "_Label") Then dgyReq.Columns.Add(LblCol3)
        End If

        If _tbSource = eFieldSource.Ration Then
            Dim LblCol4 As DataGridViewTextBoxColumn
            If dgyDif.Columns.Contains(dgyDif.Name & "_Label") Then
                LblCol4 = dgyDif.Columns(dgyDif.Name & "_Label")
            Else
                LblCol4 = New DataGridViewTextBoxColumn
            End If

            LblCol4.Name = dgyDif.Name & "_Label"
            LblCol4.Tag = "Label"
            LblCol4.DataPropertyName = "Label"
            LblCol4.HeaderText = ""
            LblCol4.ReadOnly = True
            LblCol4.Visible = True
            LblCol4.Frozen = True
            LblCol4.SortMode = DataGridViewColumnSortMode.NotSortable
            LblCol4.Width = 325
            If Not dgyDif.Columns.Contains(dgyDif.Name & "_Label") Then dgyDif.Columns.Add(LblCol4)
        End If

        ' Each layout entry for this tab's Tag yields one column in each grid, in list order, all
        ' sharing the suffix fname. Entry order therefore decides column order, and the shared
        ' suffix ties a feed column to its con, tot, req and dif counterparts.
        For Each LayoutEntry As iTabLayout In Layout.TabLayouts.List(CStr(_TabCtrl.TabPages(_TabCtrl.SelectedIndex).Tag))
            Dim fname As String = ""
            ' The suffix is the feed field's name, or the tot field's name when the entry has no
            ' feed field. Entries that exist only for totals still get a column in every grid.
            If LayoutEntry.FeedField Is Nothing Then
                fname = LayoutEntry.TotField.FieldName
            Else
                fname = LayoutEntry.FeedField.FieldName
            End If

            ' Declared As Object so the same late-bound assignments below work on text box, combo
            ' box and check box columns alike. MaxInputLength, for one, exists only on the text
            ' box column and is set only in that branch.
            Dim FeedCol As Object = Nothing
            ' The column class is chosen only when the column is new: CostUOM becomes a drop-down,
            ' Purchase a check box, and anything else a text box. An existing column is reused as
            ' it is.
            If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_" & fname) Then
                If fname = "CostUOM" Then
                    FeedCol = New DataGridViewComboBoxColumn
                ElseIf fname = "Purchase" Then
                    FeedCol = New DataGridViewCheckBoxColumn
                Else
                    FeedCol = New DataGridViewTextBoxColumn
                End If
            Else
                FeedCol = dgyFeed.Columns(dgyFeed.Name & "_" & fname)
            End If

            FeedCol.Name = dgyFeed.Name & "_" & fname
            FeedCol.Tag = LayoutEntry
            FeedCol.Width = 60
            ' Frozen comes from the layout entry. Since freezing extends leftward, a frozen entry
            ' also keeps every column before it fixed.
            FeedCol.Frozen = LayoutEntry.IsFrozen


            ' Without a feed field, the column stays unbound with a blank header. It acts as a
            ' placeholder that keeps the feed grid's columns lined up with the summary grids.
            If Not LayoutEntry.FeedField Is Nothing Then
                FeedCol.DataPropertyName = LayoutEntry.FeedField.FieldName
                FeedCol.Visible = LayoutEntry.FeedField.IsVisible
                FeedCol.SortMode = DataGridViewColumnSortMode.NotSortable
                ' Column ReadOnly is simply the inverse of the field's IsEditable.
                FeedCol.ReadOnly = IIf(LayoutEntry.FeedField.IsEditable, False, True)

                If fname = "CostUOM" Then
                    ' Combobox
                    Dim lUOMList As New List(Of eUOMType)
                    lUOMList.Add(eUOMType.Amount)
                    lUOMList.Add(eUOMType.Bulk)
                    ' The drop-down lists units of the Amount and Bulk types. Each cell stores
                    ' UOMName while the list shows UOMTrans, so bound data keeps the unit's name
                    ' and the user sees its translation.
                    CType(FeedCol, DataGridViewComboBoxColumn).DataSource = UOMs.DataTable(lUOMList, eUOMConv.All, True)
                    CType(FeedCol, DataGridViewComboBoxColumn).ValueMember = "UOMName"
                    CType(FeedCol, DataGridViewComboBoxColumn).DisplayMember = "UOMTrans"
                    FeedCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    FeedCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ElseIf fname = "Purchase" Then
                    FeedCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    FeedCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Else
                    ' Textbox, set based on type
                    FeedCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    FeedCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    Select Case LayoutEntry.FeedField.FieldType
                        Case Is = eFieldType.eInteger, eFieldType.eDecimal
                            ' Numbers use "N" plus the field's precision: with precision 2 the
                            ' format is N2, and 1234.5 shows as 1,234.50 under a culture that
                            ' groups with commas. Typed input is capped at 10 characters.
                            FeedCol.DefaultCellStyle.Format = "N" & LayoutEntry.FeedField.Precision
                            FeedCol.MaxInputLength = 10
                        Case Is = eFieldType.eDateTime
                            ' Dates use the current culture's short date pattern "d", with up to
                            ' 20 characters typed.
                            FeedCol.DefaultCellStyle.Format = "d"
                            FeedCol.MaxInputLength = 20
                        Case Is = eFieldType.eString
                            FeedCol.DefaultCellStyle.Format = "S" & LayoutEntry.FeedField.Precision
                            ' For text fields the precision also serves as the maximum length, so
                            ' precision 30 allows 30 typed characters.
                            FeedCol.MaxInputLength = LayoutEntry.FeedField.Precision
                    End Select
                End If

                ' The header starts as the field's translated title and unit name, and both may be
                ' replaced just below.
                Dim header As String = LayoutEntry.FeedField.FieldTrans
                Dim unit As String = LayoutEntry.FeedField.UOMName
                ' A field whose name starts with Custom takes its title and feed unit from
                ' _CustomHdrs when that collection exists and has an entry under the field name.
                ' Otherwise the defaults stay.
                If LayoutEntry.FeedField.FieldName.StartsWith("Custom") And Not _CustomHdrs Is Nothing Then
                    If _CustomHdrs.Contains(LayoutEntry.FeedField.FieldName) Then
                        header = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FieldName
                        unit = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FeedUOM
                    End If
                End If

                FeedCol.HeaderText = header
                ' A unit that is non-empty, not "-", found in UOMs and not from a Custom field is
                ' swapped for its translated text. Custom units are shown exactly as stored in
                ' _CustomHdrs.
                If unit.Length > 0 And Not unit = "-" And Not UOMs.Item(_UOMInt.Convert(unit)) Is Nothing And Not LayoutEntry.FeedField.FieldName.StartsWith("Custom") Then unit = UOMs.Item(_UOMInt.Convert(unit)).UOMTrans
                ' The unit goes on a second header line in parentheses: header "Cost" with unit
                ' "kg" becomes "Cost", a line break, then "(kg)". An empty unit or "-" adds no
                ' second line.
                If unit.Length > 0 And Not unit = "-" Then
                    FeedCol.HeaderText = FeedCol.HeaderText & vbCrLf & "(" & unit & ")"
                End If
            Else
                FeedCol.HeaderText = ""
            End If

            ' The tooltip copies the final header, unit line included, so a title cut off by the
            ' 60 px column width can still be read in full.
            FeedCol.ToolTipText = FeedCol.HeaderText
            ' Only a new column is added; a reused one is already in the grid and keeps its place.
            If Not dgyFeed.Columns.Contains(dgyFeed.Name & "_" & fname) Then dgyFeed.Columns.Add(FeedCol)

            ' The con column follows the same pattern but is always a text box column.
            Dim ConCol As Object = Nothing
            If dgyCon.Columns.Contains(dgyCon.Name & "_" & fname) Then
                ConCol = dgyCon.Columns(dgyCon.Name & "_" & fname)
            Else
                ConCol = New DataGridViewTextBoxColumn
            End If

            ConCol.Name = dgyCon.Name & "_" & fname
            ConCol.Tag = LayoutEntry
            ConCol.Width = 60
            ConCol.Frozen = LayoutEntry.IsFrozen
            ' With no con field, the column stays unbound with a blank header, keeping the con
            ' grid aligned with the feed grid.
            If Not LayoutEntry.ConField Is Nothing Then
                ConCol.DataPropertyName = LayoutEntry.ConField.FieldName
                ConCol.Visible = LayoutEntry.ConField.IsVisible
                ConCol.SortMode = DataGridViewColumnSortMode.NotSortable
                ConCol.ReadOnly = IIf(LayoutEntry.ConField.IsEditable, False, True)
                ConCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ConCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                Select Case LayoutEntry.ConField.FieldType
                    Case Is = eFieldType.eInteger, eFieldType.eDecimal
                        ConCol.DefaultCellStyle.Format = "N" & LayoutEntry.ConField.Precision
                        ConCol.MaxInputLength = 10
                    Case Is = eFieldType.eDateTime
                        ConCol.DefaultCellStyle.Format = "d"
                        ConCol.MaxInputLength = 20
                    Case Is = eFieldType.eString
                        ConCol.DefaultCellStyle.Format = "S" & LayoutEntry.ConField.Precision
                        ConCol.MaxInputLength = LayoutEntry.ConField.Precision
                End Select

                Dim header As String = LayoutEntry.ConField.FieldTrans
                Dim unit As String = LayoutEntry.ConField.UOMName
                ' The custom header for a con column is looked up under the feed field's name, not
                ' the con field's. It therefore applies only when the entry also has a feed field,
                ' and AndAlso skips the lookup otherwise.
                If LayoutEntry.ConField.FieldName.StartsWith("Custom") And Not _CustomHdrs Is Nothing AndAlso Not LayoutEntry.FeedField Is Nothing Then
                    If _CustomHdrs.Contains(LayoutEntry.FeedField.FieldName) Then
                        header = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FieldName
                        ' The con grid takes the custom header's ConUOM as its unit, where the
                        ' feed grid used FeedUOM.
                        unit = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).ConUOM
                    End If
                End If

                ConCol.HeaderText = header
                If unit.Length > 0 And Not unit = "-" And Not UOMs.Item(_UOMInt.Convert(unit)) Is Nothing And Not LayoutEntry.ConField.FieldName.StartsWith("Custom") Then unit = UOMs.Item(_UOMInt.Convert(unit)).UOMTrans
                If unit.Length > 0 And Not unit = "-" Then
                    ConCol.HeaderText = ConCol.HeaderText & vbCrLf & "(" & unit & ")"
                End If
            Else
                ConCol.HeaderText = ""
            End If

            ConCol.ToolTipText = ConCol.HeaderText
            If Not dgyCon.Columns.Contains(dgyCon.Name & "_" & fname) Then dgyCon.Columns.Add(ConCol)

            ' Tot columns repeat the con pattern, using the entry's TotField and the custom
            ' header's TotUOM.
            Dim TotCol As Object = Nothing
            If dgyTot.Columns.Contains(dgyTot.Name & "_" & fname) Then
                TotCol = dgyTot.Columns(dgyTot.Name & "_" & fname)
            Else
                TotCol = New DataGridViewTextBoxColumn
            End If

            TotCol.Name = dgyTot.Name & "_" & fname
            TotCol.Tag = LayoutEntry
            TotCol.Width = 60
            TotCol.Frozen = LayoutEntry.IsFrozen
            If Not LayoutEntry.TotField Is Nothing Then
                TotCol.DataPropertyName = LayoutEntry.TotField.FieldName
                TotCol.Visible = LayoutEntry.TotField.IsVisible
                TotCol.SortMode = DataGridViewColumnSortMode.NotSortable
                TotCol.ReadOnly = IIf(LayoutEntry.TotField.IsEditable, False, True)
                TotCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                TotCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                Select Case LayoutEntry.TotField.FieldType
                    Case Is = eFieldType.eInteger, eFieldType.eDecimal
                        TotCol.DefaultCellStyle.Format = "N" & LayoutEntry.TotField.Precision
                        TotCol.MaxInputLength = 10
                    Case Is = eFieldType.eDateTime
                        TotCol.DefaultCellStyle.Format = "d"
                        TotCol.MaxInputLength = 20
                    Case Is = eFieldType.eString
                        TotCol.DefaultCellStyle.Format = "S" & LayoutEntry.TotField.Precision
                        TotCol.MaxInputLength = LayoutEntry.TotField.Precision
                End Select

                Dim header As String = LayoutEntry.TotField.FieldTrans
                Dim unit As String = LayoutEntry.TotField.UOMName
                If LayoutEntry.TotField.FieldName.StartsWith("Custom") And Not _CustomHdrs Is Nothing AndAlso Not LayoutEntry.FeedField Is Nothing Then
                    If _CustomHdrs.Contains(LayoutEntry.FeedField.FieldName) Then
                        header = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FieldName
                        unit = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).TotUOM
                    End If
                End If

                TotCol.HeaderText = header
                If unit.Length > 0 And Not unit = "-" And Not UOMs.Item(_UOMInt.Convert(unit)) Is Nothing And Not LayoutEntry.TotField.FieldName.StartsWith("Custom") Then unit = UOMs.Item(_UOMInt.Convert(unit)).UOMTrans
                If unit.Length > 0 And Not unit = "-" Then
                    TotCol.HeaderText = TotCol.HeaderText & vbCrLf & "(" & unit & ")"
                End If
            Else
                TotCol.HeaderText = ""
            End If

            TotCol.ToolTipText = TotCol.HeaderText
            If Not dgyTot.Columns.Contains(dgyTot.Name & "_" & fname) Then dgyTot.Columns.Add(TotCol)

            ' Req columns are built only for Ration and use the same suffix, so they line up under
            ' the matching tot column.
            If _tbSource = eFieldSource.Ration Then
                Dim ReqCol As Object = Nothing
                If dgyReq.Columns.Contains(dgyReq.Name & "_" & fname) Then
                    ReqCol = dgyReq.Columns(dgyReq.Name & "_" & fname)
                Else
                    ReqCol = New DataGridViewTextBoxColumn
                End If

                ReqCol.Name = dgyReq.Name & "_" & fname
                ReqCol.Tag = LayoutEntry
                ReqCol.Width = 60
                ReqCol.Frozen = LayoutEntry.IsFrozen
                If Not LayoutEntry.ReqField Is Nothing Then
                    ReqCol.DataPropertyName = LayoutEntry.ReqField.FieldName
                    ReqCol.Visible = LayoutEntry.ReqField.IsVisible
                    ReqCol.SortMode = DataGridViewColumnSortMode.NotSortable
                    ReqCol.ReadOnly = IIf(LayoutEntry.ReqField.IsEditable, False, True)
                    ReqCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ReqCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                    Select Case LayoutEntry.ReqField.FieldType
                        Case Is = eFieldType.eInteger, eFieldType.eDecimal
                            ReqCol.DefaultCellStyle.Format = "N" & LayoutEntry.ReqField.Precision
                            ReqCol.MaxInputLength = 10
                        Case Is = eFieldType.eDateTime
                            ReqCol.DefaultCellStyle.Format = "d"
                            ReqCol.MaxInputLength = 20
                        Case Is = eFieldType.eString
                            ReqCol.DefaultCellStyle.Format = "S" & LayoutEntry.ReqField.Precision
                            ReqCol.MaxInputLength = LayoutEntry.ReqField.Precision
                    End Select

                    Dim header As String = LayoutEntry.ReqField.FieldTrans
                    Dim unit As String = LayoutEntry.ReqField.UOMName
                    If LayoutEntry.ReqField.FieldName.StartsWith("Custom") And Not _CustomHdrs Is Nothing AndAlso Not LayoutEntry.FeedField Is Nothing Then
                        If _CustomHdrs.Contains(LayoutEntry.FeedField.FieldName) Then
                            header = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FieldName
                            ' Req columns take their unit from the custom header's TotUOM, as the
                            ' tot grid does.
                            unit = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).TotUOM
                        End If
                    End If

                    ReqCol.HeaderText = header
                    If unit.Length > 0 And Not unit = "-" And Not UOMs.Item(_UOMInt.Convert(unit)) Is Nothing And Not LayoutEntry.ReqField.FieldName.StartsWith("Custom") Then unit = UOMs.Item(_UOMInt.Convert(unit)).UOMTrans
                    If unit.Length > 0 And Not unit = "-" Then
                        ReqCol.HeaderText = ReqCol.HeaderText & vbCrLf & "(" & unit & ")"
                    End If
                Else
                    ReqCol.HeaderText = ""
                End If

                ReqCol.ToolTipText = ReqCol.HeaderText
                If Not dgyReq.Columns.Contains(dgyReq.Name & "_" & fname) Then dgyReq.Columns.Add(ReqCol)
            End If

            ' Dif columns follow the req pattern, again only for Ration.
            If _tbSource = eFieldSource.Ration Then
                Dim DifCol As Object = Nothing
                If dgyDif.Columns.Contains(dgyDif.Name & "_" & fname) Then
                    DifCol = dgyDif.Columns(dgyDif.Name & "_" & fname)
                Else
                    DifCol = New DataGridViewTextBoxColumn
                End If

                DifCol.Name = dgyDif.Name & "_" & fname
                DifCol.Tag = LayoutEntry
                DifCol.Width = 60
                DifCol.Frozen = LayoutEntry.IsFrozen
                If Not LayoutEntry.DifField Is Nothing Then
                    DifCol.DataPropertyName = LayoutEntry.DifField.FieldName
                    DifCol.Visible = LayoutEntry.DifField.IsVisible
                    DifCol.SortMode = DataGridViewColumnSortMode.NotSortable
                    DifCol.ReadOnly = IIf(LayoutEntry.DifField.IsEditable, False, True)
                    DifCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    DifCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                    Select Case LayoutEntry.DifField.FieldType
                        Case Is = eFieldType.eInteger, eFieldType.eDecimal
                            DifCol.DefaultCellStyle.Format = "N" & LayoutEntry.DifField.Precision
                            DifCol.MaxInputLength = 10
                        Case Is = eFieldType.eDateTime
                            DifCol.DefaultCellStyle.Format = "d"
                            DifCol.MaxInputLength = 20
                        Case Is = eFieldType.eString
                            DifCol.DefaultCellStyle.Format = "S" & LayoutEntry.DifField.Precision
                            DifCol.MaxInputLength = LayoutEntry.DifField.Precision
                    End Select

                    Dim header As String = LayoutEntry.DifField.FieldTrans
                    Dim unit As String = LayoutEntry.DifField.UOMName
                    If LayoutEntry.DifField.FieldName.StartsWith("Custom") And Not _CustomHdrs Is Nothing AndAlso Not LayoutEntry.FeedField Is Nothing Then
                        If _CustomHdrs.Contains(LayoutEntry.FeedField.FieldName) Then
                            header = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).FieldName
                            ' Dif columns also take TotUOM from the custom header.
                            unit = CType(_CustomHdrs.Item(LayoutEntry.FeedField.FieldName), iCustomHeader).TotUOM
                        End If
                    End If

                    DifCol.HeaderText = header
                    If unit.Length > 0 And Not unit = "-" And Not UOMs.Item(_UOMInt.Convert(unit)) Is Nothing And Not LayoutEntry.DifField.FieldName.StartsWith("Custom") Then unit = UOMs.Item(_UOMInt.Convert(unit)).UOMTrans
                    If unit.Length > 0 And Not unit = "-" Then
                        DifCol.HeaderText = DifCol.HeaderText & vbCrLf & "(" & unit & ")"
                    End If
                Else
                    DifCol.HeaderText = ""
                End If

                DifCol.ToolTipText = DifCol.HeaderText
                ' Only a missing column is added, so a second call leaves no duplicate dif column.
                If Not dgyDif.Columns.Contains(dgyDif.Name & "_" & fname) Then dgyDif.Columns.Add(DifCol)
            End If
        Next

    End Sub

#End Region

End Class
