' Builds the context menus for the feed grid and the summary grid, and keeps the feed grid and the
' summary grids below it (con, tot, req, dif) sized, stacked and column-aligned. Tab changes load
' the grid, raise TabChanged, resize through UpdateGrid and then reselect a row. Column width
' changes and horizontal scrolls on one grid are copied to the others. Three shared flags,
' _GridChanging, _GridResizing and _GridScrolling, are set around this work so that the events it
' raises again can be recognised and ignored.
Partial Friend Class TabInt

#Region " "

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only forwards to GridView_Resize, so callers get the full layout pass with its own error
    ''' logging, plus a second handler here.
    ''' </summary>
    Private Sub UpdateGrid()
        On Error GoTo ErrHandler

        GridView_Resize()

        Exit Sub
' A runtime error in the resize is logged here and not passed on to the caller.
ErrHandler:
        LogError("TabInt.UpdateGrid Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Appends items to _FeedMenu and _SummMenu based on _tbSource and never clears them, so a
    ''' second call adds duplicate items. Almost every item starts hidden and must be shown by other
    ''' code that finds it by its Name, so the Name strings are the contract with that code. The
    ''' Recalculate Everything entries in both menus are left at their default visibility.
    ''' </summary>
    Private Sub LoadMenu()

        Dim menuItem As ToolStripMenuItem
        Dim sepItem As ToolStripSeparator

        ' Ration sources get the feed editing commands followed by a separator, all hidden until
        ' shown elsewhere.
        If _tbSource = eFieldSource.Ration Then
            menuItem = New ToolStripMenuItem(Translation.Translate("Action.EditFeed", "Edit Feed", False), Nothing, AddressOf FeedMenu_EditFeed)
            menuItem.Name = "fgmEditFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.UseLabSample", "Use Lab Sample", False), Nothing, AddressOf FeedMenu_LabSample)
            menuItem.Name = "fgmLabSample"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.SwapFeed", "Swap Feed", False), Nothing, AddressOf FeedMenu_SwapFeed)
            menuItem.Name = "fgmSwapFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.DeleteFeed", "Delete Feed", False), Nothing, AddressOf FeedMenu_DeleteFeed)
            menuItem.Name = "fgmDeleteFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            sepItem = New ToolStripSeparator()
            sepItem.Name = "fgmSepFeed"
            sepItem.Visible = False
            _FeedMenu.Items.Add(sepItem)
        End If

        ' Mix sources get only Delete Feed, under the same Name as the Ration item. Because
        ' _tbSource cannot match both values, at most one fgmDeleteFeed is added per call.
        If _tbSource = eFieldSource.Mix Then
            menuItem = New ToolStripMenuItem(Translation.Translate("Action.DeleteFeed", "Delete Feed", False), Nothing, AddressOf FeedMenu_DeleteFeed)
            menuItem.Name = "fgmDeleteFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)
        End If

        ' Mix commands and the mixed/unmixed view switches exist only for Ration sources, and each
        ' group ends in its own named separator.
        If _tbSource = eFieldSource.Ration Then
            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CreateMix", "Create Mix", False), Nothing, AddressOf FeedMenu_CreateMix)
            menuItem.Name = "fgmCreateMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.EditMix", "Edit Selected Mix", False), Nothing, AddressOf FeedMenu_EditMix)
            menuItem.Name = "fgmEditMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.UnMix", "UnMix Selected Mix", False), Nothing, AddressOf FeedMenu_UnMix)
            menuItem.Name = "fgmUnMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CloseMix", "Close Mix", False), Nothing, AddressOf FeedMenu_CloseMix)
            menuItem.Name = "fgmCloseMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            sepItem = New ToolStripSeparator()
            sepItem.Name = "fgmSepMix"
            sepItem.Visible = False
            _FeedMenu.Items.Add(sepItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.ShowMixed", "Show Feeds Mixed", False), Nothing, AddressOf FeedMenu_ShowMixed)
            menuItem.Name = "fgmShowMixed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.ShowUnMixed", "Show Feeds Unmixed", False), Nothing, AddressOf FeedMenu_ShowUnMixed)
            menuItem.Name = "fgmShowUnMixed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            sepItem = New ToolStripSeparator()
            sepItem.Name = "fgmSepMix1"
            sepItem.Visible = False
            _FeedMenu.Items.Add(sepItem)
        End If

        ' The recalculate and entered/calculated value items are added for every source, after any
        ' source-specific items, so their position in the menu depends on _tbSource.
        menuItem = New ToolStripMenuItem(Translation.Translate("Action.RecalcFeed", "Recalculate Feed", False), Nothing, AddressOf FeedMenu_RecalcFeed)
        menuItem.Name = "fgmRecalcFeed"
        menuItem.Visible = False
        _FeedMenu.Items.Add(menuItem)

        menuItem = New ToolStripMenuItem(Translation.Translate("Action.RecalcAll", "Recalculate Everything", False), Nothing, AddressOf FeedMenu_RecalcAll)
        menuItem.Name = "fgmRecalcAll"
        _FeedMenu.Items.Add(menuItem)

        sepItem = New ToolStripSeparator()
        sepItem.Name = "fgmUseValue"
        sepItem.Visible = False
        _FeedMenu.Items.Add(sepItem)

        menuItem = New ToolStripMenuItem(Translation.Translate("Action.UseManual", "Use Entered Value", False), Nothing, AddressOf FeedMenu_UseManual)
        menuItem.Name = "fgmUseManual"
        menuItem.Visible = False
        _FeedMenu.Items.Add(menuItem)

        menuItem = New ToolStripMenuItem(Translation.Translate("Action.UseCalculated", "Use Calculated Value", False), Nothing, AddressOf FeedMenu_UseCalculated)
        menuItem.Name = "fgmUseCalculated"
        menuItem.Visible = False
        _FeedMenu.Items.Add(menuItem)

        ' Rename and the four copy targets are Ration-only.
        If _tbSource = eFieldSource.Ration Then
            sepItem = New ToolStripSeparator()
            sepItem.Name = "fgmSepRename"
            sepItem.Visible = False
            _FeedMenu.Items.Add(sepItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.RenameCol", "Rename Column", False), Nothing, AddressOf FeedMenu_RenameColumn)
            menuItem.Name = "fgmRenameColumn"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            sepItem = New ToolStripSeparator()
            sepItem.Name = "fgmSepCopy"
            sepItem.Visible = False
            _FeedMenu.Items.Add(sepItem)

            ' All four copy items share fgm_CopyTo_Click, so that handler has to tell the target
            ' apart from the clicked item, for example by its Name.
            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CopyToUserFeed", "Copy to User Feeds", False), Nothing, AddressOf fgm_CopyTo_Click)
            menuItem.Name = "fgmCopyToUserFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CopyToMillFeed", "Copy to Mill Feeds", False), Nothing, AddressOf fgm_CopyTo_Click)
            menuItem.Name = "fgmCopyToMillFeed"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CopyToUserMix", "Copy to User Mixes", False), Nothing, AddressOf fgm_CopyTo_Click)
            menuItem.Name = "fgmCopyToUserMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)

            menuItem = New ToolStripMenuItem(Translation.Translate("Action.CopyToMillMix", "Copy to Mill Mixes", False), Nothing, AddressOf fgm_CopyTo_Click)
            menuItem.Name = "fgmCopyToMillMix"
            menuItem.Visible = False
            _FeedMenu.Items.Add(menuItem)
        End If

        ' The summary menu reuses the feed menu's recalc-all handler, but it has its own handlers
        ' for entered/calculated values. Its names start with sgm, so they cannot clash with fgm
        ' names.
        menuItem = New ToolStripMenuItem(Translation.Translate("Action.RecalcAll", "Recalculate Everything", False), Nothing, AddressOf FeedMenu_RecalcAll)
        menuItem.Name = "sgmRecalcAll"
        _SummMenu.Items.Add(menuItem)

        sepItem = New ToolStripSeparator()
        sepItem.Name = "sgmUseValue"
        sepItem.Visible = False
        _SummMenu.Items.Add(sepItem)

        menuItem = New ToolStripMenuItem(Translation.Translate("Action.UseManual", "Use Entered Value", False), Nothing, AddressOf SummMenu_UseManual)
        menuItem.Name = "sgmUseManual"
        menuItem.Visible = False
        _SummMenu.Items.Add(menuItem)

        menuItem = New ToolStripMenuItem(Translation.Translate("Action.UseCalculated", "Use Calculated Value", False), Nothing, AddressOf SummMenu_UseCalculated)
        menuItem.Name = "sgmUseCalculated"
        menuItem.Visible = False
        _SummMenu.Items.Add(menuItem)

    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Runs the full grid refresh when the tab changes. _GridChanging is held True for the whole
    ''' sequence, so handlers that test it can skip the selection and row events that loading
    ''' causes. Index 0 only records SelTabIndex and raises TabChanged, with no grid work.
    ''' </summary>
    Private Sub TabCtrl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _TabCtrl.SelectedIndexChanged

        On Error GoTo ErrHandler
        _GridChanging = True
        SelTabIndex = _TabCtrl.SelectedIndex
        If _TabCtrl.SelectedIndex > 0 Then
            ' The grid is loaded before TabChanged is raised, so listeners see the new grid's
            ' content. It is resized only afterwards, in UpdateGrid.
            LoadGrid()
        End If
        RaiseEvent TabChanged(_TabCtrl.SelectedIndex, _TabCtrl.SelectedTab)
        If _TabCtrl.SelectedIndex > 0 Then
            UpdateGrid()
        End If
        If _TabCtrl.SelectedIndex > 0 Then
            ' A row number of -1 means no row is remembered, so the first row is chosen when rows
            ' exist. For example, -1 with 5 rows becomes 0: row 0 is selected and GridRowChange is
            ' raised for it. A stored 7 with 5 rows fails the range check, so nothing is selected
            ' and no event is raised.
            If _GridRowNum = -1 And FeedGrid(-1).Rows.Count > 0 Then _GridRowNum = 0
            If _GridRowNum >= 0 And _GridRowNum < FeedGrid(-1).RowCount Then
                FeedGrid(-1).Rows(_GridRowNum).Selected = True
                RaiseEvent GridRowChange(FeedGrid(-1), _GridRowNum)
            End If
        End If
        _GridChanging = False

        Exit Sub
ErrHandler:
        LogError("TabInt.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Keeps column widths matched between the feed grid and the summary grids. The feed grid
    ''' starts with three fixed columns (FeedOrder, FeedName, FeedType) whose combined width matches
    ''' one _Label column in each summary grid. After those, a feed column's index is a summary
    ''' column's index plus iOldCols. It is also called directly from GridView_Resize after a column
    ''' is widened there.
    ''' </summary>
    Private Sub GridView_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs)

        On Error GoTo ErrHandler
        ' Setting widths below can raise this event again. _GridResizing stops that re-entry from
        ' starting a second round of propagation.
        If _GridResizing Then Exit Sub
        Dim SourceDGV As DataGridView = FeedGrid(-1)
        Dim ConDGV As DataGridView = ConGrid(-1)
        Dim TotDGV As DataGridView = TotGrid(-1)
        Dim ReqDGV As DataGridView = ReqGrid(-1)
        Dim DifDGV As DataGridView = DifGrid(-1)
        Dim sOldCols As String
        Dim iOldCols As Integer
        Dim iOldSize As Object
        Dim Col As String

        If SourceDGV Is Nothing Then Exit Sub
        ' The three fixed column names are joined with a pipe so they can be counted, summed and
        ' searched as one string.
        sOldCols = SourceDGV.Name & "_FeedOrder|" & _
                    SourceDGV.Name & "_FeedName|" & _
                    SourceDGV.Name & "_FeedType"
        ' iOldSize becomes the current combined width of the three fixed columns. For example,
        ' widths of 30, 150 and 60 give iOldSize 240 and iOldCols 3.
        iOldCols = sOldCols.Split("|").Length
        iOldSize = 0
        For Each Col In sOldCols.Split("|")
            iOldSize += SourceDGV.Columns(Col).Width
        Next

        _GridResizing = True
        ' A summary _Label column was resized. FeedName absorbs the whole difference, so the three
        ' fixed columns add up to the label width. With the example above and a label of 260,
        ' FeedName becomes 260 - (240 - 150) = 170, and 30 + 170 + 60 = 260.
        If e.Column.Name.EndsWith("_Label") Then
            ' Label column resized - adjust the feed name column and set the others the same
            If e.Column.Width <> iOldSize Then SourceDGV.Columns(SourceDGV.Name & "_FeedName").Width = CInt(e.Column.Width - (iOldSize - SourceDGV.Columns(SourceDGV.Name & "_FeedName").Width))
            ' The other summary grids get the same label width at the same index, because the
            ' label columns share one index across the summary grids.
            If Not ConDGV Is Nothing Then
                If e.Column.Width <> ConDGV.Columns(e.Column.Index).Width Then ConDGV.Columns(e.Column.Index).Width = e.Column.Width
            End If
            If Not TotDGV Is Nothing Then
                If e.Column.Width <> TotDGV.Columns(e.Column.Index).Width Then TotDGV.Columns(e.Column.Index).Width = e.Column.Width
            End If
            If Not ReqDGV Is Nothing Then
                If e.Column.Width <> ReqDGV.Columns(e.Column.Index).Width Then ReqDGV.Columns(e.Column.Index).Width = e.Column.Width
            End If
            If Not DifDGV Is Nothing Then
                If e.Column.Width <> DifDGV.Columns(e.Column.Index).Width Then DifDGV.Columns(e.Column.Index).Width = e.Column.Width
            End If
        ElseIf sOldCols.Contains(e.Column.Name) Then
            ' If one of the fixed columns is changed, set the label width to these
            If Not ConDGV Is Nothing Then
                If ConDGV.Columns(ConDGV.Name & "_Label").Width <> iOldSize Then ConDGV.Columns(ConDGV.Name & "_Label").Width = CInt(iOldSize)
            End If
            If Not TotDGV Is Nothing Then
                If TotDGV.Columns(TotDGV.Name & "_Label").Width <> iOldSize Then TotDGV.Columns(TotDGV.Name & "_Label").Width = CInt(iOldSize)
            End If
            If Not ReqDGV Is Nothing Then
                If ReqDGV.Columns(ReqDGV.Name & "_Label").Width <> iOldSize Then ReqDGV.Columns(ReqDGV.Name & "_Label").Width = CInt(iOldSize)
            End If
            If Not DifDGV Is Nothing Then
                If DifDGV.Columns(DifDGV.Name & "_Label").Width <> iOldSize Then DifDGV.Columns(DifDGV.Name & "_Label").Width = CInt(iOldSize)
            End If
        Else
            ' A data column of the feed grid changed. Its summary counterpart sits iOldCols
            ' positions earlier, so feed column 5 maps to summary column 2 when iOldCols is 3.
            If CType(sender, DataGridView) Is SourceDGV Then
                If Not ConDGV Is Nothing Then
                    If e.Column.Width <> ConDGV.Columns(e.Column.Index - iOldCols).Width Then ConDGV.Columns(e.Column.Index - iOldCols).Width = e.Column.Width
                End If
                If Not TotDGV Is Nothing Then
                    If e.Column.Width <> TotDGV.Columns(e.Column.Index - iOldCols).Width Then TotDGV.Columns(e.Column.Index - iOldCols).Width = e.Column.Width
                End If
                If Not ReqDGV Is Nothing Then
                    If e.Column.Width <> ReqDGV.Columns(e.Column.Index - iOldCols).Width Then ReqDGV.Columns(e.Column.Index - iOldCols).Width = e.Column.Width
                End If
                If Not DifDGV Is Nothing Then
                    If e.Column.Width <> DifDGV.Columns(e.Column.Index - iOldCols).Width Then DifDGV.Columns(e.Column.Index - iOldCols).Width = e.Column.Width
                End If
            Else
                ' if other grid is changed, set the feed grid to these
                If e.Column.Width <> SourceDGV.Columns(e.Column.Index + iOldCols).Width Then SourceDGV.Columns(e.Column.Index + iOldCols).Width = e.Column.Width
                If Not ConDGV Is Nothing Then
                    If e.Column.Width <> ConDGV.Columns(e.Column.Index).Width Then ConDGV.Columns(e.Column.Index).Width = e.Column.Width
                End If
                If Not TotDGV Is Nothing Then
                    If e.Column.Width <> TotDGV.Columns(e.Column.Index).Width Then TotDGV.Columns(e.Column.Index).Width = e.Column.Width
                End If
                If Not ReqDGV Is Nothing Then
                    If e.Column.Width <> ReqDGV.Columns(e.Column.Index).Width Then ReqDGV.Columns(e.Column.Index).Width = e.Column.Width
                End If
                If Not DifDGV Is Nothing Then
                    If e.Column.Width <> DifDGV.Columns(e.Column.Index).Width Then DifDGV.Columns(e.Column.Index).Width = e.Column.Width
                End If
            End If
        End If
        ' On an error the handler jumps to ErrHandler, which skips this reset and leaves
        ' _GridResizing set.
        _GridResizing = False

        Exit Sub
ErrHandler:
        LogError("TabInt.GridView.ColumnWidthChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lays out the header, summary panel and grids inside the split container returned by Me(-1).
    ''' It stops quietly if any of these is missing, or if the feed grid has no columns yet: the
    ''' container, header panel, title label, cost label, summary panel or feed grid.
    ''' </summary>
    Private Sub GridView_Resize()

        On Error GoTo ErrHandler
        Dim ConDGV As DataGridView
        Dim SourceDGV As DataGridView
        Dim TotDGV As DataGridView
        Dim ReqDGV As DataGridView
        Dim DifDGV As DataGridView
        Dim Cnt As Integer
        Dim Wdth As Integer
        Dim ScrBarSize As Decimal
        Dim GrpWdth As Integer
        Dim FirstAmtCol As Integer
        Dim Wdth2 As Integer
        Dim Wdth1 As Integer

        Dim SC As SplitContainer
        Dim hdrPnl As Panel
        Dim lblTitle As Label
        Dim lblUnits As Label

        SC = Me(-1)
        If SC Is Nothing Then Exit Sub
        hdrPnl = HdrPanel(-1)
        If hdrPnl Is Nothing Then Exit Sub
        hdrPnl.Width = SC.Panel1.Width
        lblTitle = RationHeader(-1)
        If lblTitle Is Nothing Then Exit Sub
        lblUnits = CostHeader(-1)
        If lblUnits Is Nothing Then Exit Sub
        ' The cost label is right-aligned 5 pixels inside the header, and the title fills the
        ' space up to 5 pixels left of it. For example, a client width of 800 with a label width
        ' of 120 gives Left 675 and a title width of 670.
        With lblUnits
            .Left = hdrPnl.ClientSize.Width - lblUnits.Width - 5
        End With
        lblTitle.Width = lblUnits.Left - 5

        Dim SumPnl As Panel
        SumPnl = SummPanel(-1)
        If SumPnl Is Nothing Then Exit Sub

        SourceDGV = FeedGrid(-1)
        ConDGV = ConGrid(-1)
        TotDGV = TotGrid(-1)
        ReqDGV = ReqGrid(-1)
        DifDGV = DifGrid(-1)
        If SourceDGV Is Nothing Then Exit Sub
        If SourceDGV.Columns.Count = 0 Then Exit Sub

        ' Get Width and Margins for scroll bar
        ScrBarSize = 0
        ' Only the first VScrollBar child of the feed grid is looked at. If it is visible, its
        ' width plus 3 is taken from the summary grids' width, so their columns stay under the
        ' feed grid's columns. For example, a 17-pixel bar in a 994-pixel panel makes the summary
        ' grids 974 wide. If it is hidden, they use the full panel width.
        For Cnt = 0 To SourceDGV.Controls.Count - 1
            If TypeOf SourceDGV.Controls(Cnt) Is VScrollBar Then
                If CType(SourceDGV.Controls(Cnt), VScrollBar).Visible Then
                    ScrBarSize = SourceDGV.Controls(Cnt).Width + 3
                End If
                Exit For
            End If
        Next Cnt

        With SumPnl
            .Width = SC.Panel2.Width - 6
        End With

        ' resize the control grids to fit
        SourceDGV.Width = SC.Panel2.Width - 6
        If Not DifDGV Is Nothing Then DifDGV.Width = CInt(SumPnl.Width - ScrBarSize)
        If Not ReqDGV Is Nothing Then ReqDGV.Width = CInt(SumPnl.Width - ScrBarSize)
        If Not TotDGV Is Nothing Then TotDGV.Width = CInt(SumPnl.Width - ScrBarSize)
        If Not ConDGV Is Nothing Then ConDGV.Width = CInt(SumPnl.Width - ScrBarSize)

        ' see if any of the feeds have column headings that are wider than the cells
        FirstAmtCol = SourceDGV.Columns(SourceDGV.Name & "_AsFedAmt").Index
        ' From the _AsFedAmt column onward, each column gets a minimum width. That minimum is 60,
        ' or the widest measured header line plus 25 for two-line headers, or the preferred
        ' all-cells width, whichever is largest. Columns are only widened, never narrowed. For
        ' example, header lines measuring 48 and 70 give 73 and 95, so the minimum is 95. A
        ' preferred width of 80 leaves it at 95, and a 70-wide column becomes 95.
        For Cnt = FirstAmtCol To SourceDGV.Columns.Count - 1
            GrpWdth = 60
            If SourceDGV.Columns(Cnt).HeaderText.Contains(vbCrLf) Then
                ' The temporary TextBox exists only to supply a Graphics object for MeasureString,
                ' and both are disposed right after measuring.
                Dim t = New TextBox()
                Dim g = t.CreateGraphics()
                Wdth1 = CInt(g.MeasureString(SourceDGV.Columns(Cnt).HeaderText.Split(CType(vbCrLf, Char))(0), SourceDGV.DefaultCellStyle.Font).Width + 25)
                Wdth2 = CInt(g.MeasureString(SourceDGV.Columns(Cnt).HeaderText.Split(CType(vbCrLf, Char))(1), SourceDGV.DefaultCellStyle.Font).Width + 25)
                g.Dispose()
                t.Dispose()
                g = Nothing
                t = Nothing
                Wdth = CInt(IIf(Wdth1 > Wdth2, Wdth1, Wdth2))
                If Wdth > GrpWdth Then GrpWdth = Wdth
            End If

            If SourceDGV.Columns(Cnt).GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True) > GrpWdth Then GrpWdth = SourceDGV.Columns(Cnt).GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)

            If SourceDGV.Columns(Cnt).Width < GrpWdth Then
                SourceDGV.Columns(Cnt).Width = GrpWdth
                ' The width change is pushed to the other grids by calling the width handler
                ' directly with the feed grid as sender, which takes its feed-grid branch.
                GridView_ColumnWidthChanged(SourceDGV, New DataGridViewColumnEventArgs(SourceDGV.Columns(Cnt)))
            End If
        Next Cnt
        ' The totals grid is widened the same way only when it has rows. Its calls pass TotDGV as
        ' sender, so the handler copies each width back into the feed grid at the index plus
        ' iOldCols.
        If TotDGV.RowCount > 0 Then
            FirstAmtCol = TotDGV.Columns(TotDGV.Name & "_AsFedAmt").Index
            For Cnt = FirstAmtCol To TotDGV.Columns.Count - 1
                GrpWdth = 60
                If TotDGV.Columns(Cnt).HeaderText.Contains(vbCrLf) Then
                    Dim t = New TextBox()
                    Dim g = t.CreateGraphics()
                    Wdth1 = CInt(g.MeasureString(TotDGV.Columns(Cnt).HeaderText.Split(CType(vbCrLf, Char))(0), TotDGV.DefaultCellStyle.Font).Width + 25)
                    Wdth2 = CInt(g.MeasureString(TotDGV.Columns(Cnt).HeaderText.Split(CType(vbCrLf, Char))(1), TotDGV.DefaultCellStyle.Font).Width + 25)
                    g.Dispose()
                    t.Dispose()
                    g = Nothing
                    t = Nothing
                    Wdth = CInt(IIf(Wdth1 > Wdth2, Wdth1, Wdth2))
                    If Wdth > GrpWdth Then GrpWdth = Wdth
                End If

                If TotDGV.Columns(Cnt).GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True) > GrpWdth Then GrpWdth = TotDGV.Columns(Cnt).GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)

                If TotDGV.Columns(Cnt).Width < GrpWdth Then
                    TotDGV.Columns(Cnt).Width = GrpWdth
                    GridView_ColumnWidthChanged(TotDGV, New DataGridViewColumnEventArgs(TotDGV.Columns(Cnt)))
                End If
            Next Cnt
        End If

        ' set the summary heights, but start first with the grid column header positions
        If ConDGV.Rows.Count > 0 Then
            ' The summary grids are stacked from the top with no gaps. Con and Tot show a header
            ' plus their first row, using 22 when they are empty, while Req and Dif show one row
            ' with no header. For example, Con with a 40 header and a 22 row is 62 high, so Tot
            ' starts at 62 and is also 62 high, Req sits at 124 and Dif at 146. That makes the
            ' panel 171 high.
            ConDGV.Height = ConDGV.ColumnHeadersHeight + ConDGV.Rows(0).Height
        Else
            ConDGV.Height = ConDGV.ColumnHeadersHeight + 22
        End If
        TotDGV.Top = ConDGV.Top + ConDGV.Height
        If TotDGV.Rows.Count > 0 Then
            TotDGV.Height = TotDGV.ColumnHeadersHeight + TotDGV.Rows(0).Height
        Else
            TotDGV.Height = TotDGV.ColumnHeadersHeight + 22
        End If
        ' Req and Dif are positioned only for Ration sources. Otherwise the summary panel ends 3
        ' pixels below the totals grid, and those two grids are left untouched.
        If _tbSource = eFieldSource.Ration Then
            ReqDGV.Top = TotDGV.Top + TotDGV.Height
            If ReqDGV.Rows.Count > 0 Then
                ReqDGV.Height = ReqDGV.Rows(0).Height
            Else
                ReqDGV.Height = 22
            End If
            DifDGV.Top = ReqDGV.Top + ReqDGV.Height
            If DifDGV.Rows.Count > 0 Then
                DifDGV.Height = DifDGV.Rows(0).Height
            Else
                DifDGV.Height = 22
            End If
            SumPnl.Height = DifDGV.Top + DifDGV.Height + 3
        Else
            SumPnl.Height = TotDGV.Top + TotDGV.Height + 3
        End If
        ' The summary panel sits 3 pixels above the bottom of Panel2, and the feed grid fills the
        ' space above it. Continuing the example with a Panel2 height of 600, the panel top is 426
        ' and the feed grid is 423 high.
        SumPnl.Top = SC.Panel2.Height - SumPnl.Height - 3
        SourceDGV.Height = SumPnl.Top - 3

        ' BringToFront puts each grid above the ones before it, so the final z-order from the top
        ' is Con, Tot, Req, Dif.
        If _tbSource = eFieldSource.Ration Then
            DifDGV.BringToFront()
            ReqDGV.BringToFront()
        End If
        TotDGV.BringToFront()
        ConDGV.BringToFront()

        Exit Sub
ErrHandler:
        LogError("TabInt.GridView.Resize Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


    ''' <summary>
    ''' Only horizontal scrolling is mirrored, because the summary grids show fixed rows. Whichever
    ''' grid raised the event, the offset copied to the summary grids is always the feed grid's own
    ''' offset.
    ''' </summary>
    Private Sub GridView_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs)

        On Error GoTo ErrHandler
        If _GridScrolling Then Exit Sub
        Dim SourceDGV As DataGridView = FeedGrid(-1)
        Dim ConDGV As DataGridView = ConGrid(-1)
        Dim TotDGV As DataGridView = TotGrid(-1)
        Dim ReqDGV As DataGridView = ReqGrid(-1)
        Dim DifDGV As DataGridView = DifGrid(-1)

        If SourceDGV Is Nothing Then Exit Sub
        If SourceDGV.Columns.Count = 0 Then Exit Sub
        If e.ScrollOrientation = System.Windows.Forms.ScrollOrientation.HorizontalScroll Then
            ' _GridScrolling stops Scroll events raised by setting the summary offsets from
            ' running this copy again.
            _GridScrolling = True
            If Not ConDGV Is Nothing Then ConDGV.HorizontalScrollingOffset = SourceDGV.HorizontalScrollingOffset
            If Not TotDGV Is Nothing Then TotDGV.HorizontalScrollingOffset = SourceDGV.HorizontalScrollingOffset
            If Not ReqDGV Is Nothing Then ReqDGV.HorizontalScrollingOffset = SourceDGV.HorizontalScrollingOffset
            If Not DifDGV Is Nothing Then DifDGV.HorizontalScrollingOffset = SourceDGV.HorizontalScrollingOffset
            _GridScrolling = False
        End If

        Exit Sub
ErrHandler:
        LogError("TabInt.GridView.Scroll Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class
