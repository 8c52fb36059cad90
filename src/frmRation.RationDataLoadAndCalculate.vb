' Loads, lays out and recalculates the ration form. LoadRatData binds each header, option and
' animal control to a field of _RatInt._RatRec, then gives unmatched dropdowns a default.
' LoadFeedData binds the five grids that _TabInt returns to FeedRec, ConRec, TotRec, ReqRec and
' DifRec, and LoadTabHeader writes the ration and cost header text. Calculate runs CalcInt over
' _RatInt, refreshes those grids and rebuilds the headers, and ApplyChanges commits pending edits
' first. Each method sends any runtime error to Logging.LogError and skips its remaining steps.
Partial Friend Class frmRation
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Binds each control property to a member of the matching _RatInt._RatRec field. Date and
    ''' numeric text boxes bind DispValue, and names, comments, dropdowns and check boxes bind
    ''' DataValue. An error in any binding jumps to the handler, so the later bindings and the
    ''' default selections below are skipped.
    ''' </summary>
    Private Sub LoadRatData()
        On Error GoTo Err_Handler

        ' Clearing first lets this method run again on the same controls, because WinForms raises
        ' an error when a second binding is added for a property that is already bound.
        dtRationDate.DataBindings.Clear()
        dtRationDate.DataBindings.Add("Value", _RatInt._RatRec("RationDate"), "DispValue")

        ddCatalogID.DataBindings.Clear()
        ddCatalogID.DataBindings.Add("SelectedValue", _RatInt._RatRec("CatalogID"), "DataValue")

        txtRationName.DataBindings.Clear()
        txtRationName.DataBindings.Add("Text", _RatInt._RatRec("RationName"), "DataValue")

        txtRationComment.DataBindings.Clear()
        txtRationComment.DataBindings.Add("Text", _RatInt._RatRec("RationComment"), "DataValue")

        ddClientRef.DataBindings.Clear()
        ddClientRef.DataBindings.Add("SelectedValue", _RatInt._RatRec("ClientRef"), "DataValue")

        ddMillRef.DataBindings.Clear()
        ddMillRef.DataBindings.Add("SelectedValue", _RatInt._RatRec("MillRef"), "DataValue")

        txtPreparedFor.DataBindings.Clear()
        txtPreparedFor.DataBindings.Add("Text", _RatInt._RatRec("PreparedFor"), "DataValue")

        txtPreparedBy.DataBindings.Clear()
        txtPreparedBy.DataBindings.Add("Text", _RatInt._RatRec("PreparedBy"), "DataValue")

        ddCurrencySymbol.DataBindings.Clear()
        ddCurrencySymbol.DataBindings.Add("SelectedValue", _RatInt._RatRec("CurrencySymbol"), "DataValue")

        ddRequirement.DataBindings.Clear()
        ddRequirement.DataBindings.Add("SelectedValue", _RatInt._RatRec("Requirement"), "DataValue")

        ddAmountUOM.DataBindings.Clear()
        ddAmountUOM.DataBindings.Add("SelectedValue", _RatInt._RatRec("AmountUOM"), "DataValue")

        ddEnergyUOM.DataBindings.Clear()
        ddEnergyUOM.DataBindings.Add("SelectedValue", _RatInt._RatRec("EnergyUOM"), "DataValue")

        chkCalculateNel.DataBindings.Clear()
        chkCalculateNel.DataBindings.Add("Checked", _RatInt._RatRec("CalculateNel"), "DataValue")

        chkAdjustMP.DataBindings.Clear()
        chkAdjustMP.DataBindings.Add("Checked", _RatInt._RatRec("AdjustMP"), "DataValue")

        txtMilkPrice.DataBindings.Clear()
        txtMilkPrice.DataBindings.Add("Text", _RatInt._RatRec("MilkPrice"), "DispValue")

        ddBreedType.DataBindings.Clear()
        ddBreedType.DataBindings.Add("SelectedValue", _RatInt._RatRec("BreedType"), "DataValue")

        ddBreedName.DataBindings.Clear()
        ddBreedName.DataBindings.Add("SelectedValue", _RatInt._RatRec("BreedName"), "DataValue")

        ddLactationNo.DataBindings.Clear()
        ddLactationNo.DataBindings.Add("SelectedValue", _RatInt._RatRec("LactationNo"), "DataValue")

        txtBodyCondScore.DataBindings.Clear()
        txtBodyCondScore.DataBindings.Add("Text", _RatInt._RatRec("BodyCondScore"), "DispValue")

        txtBodyWeight.DataBindings.Clear()
        txtBodyWeight.DataBindings.Add("Text", _RatInt._RatRec("BodyWeight"), "DispValue")

        txtDaysInMilk.DataBindings.Clear()
        txtDaysInMilk.DataBindings.Add("Text", _RatInt._RatRec("DaysInMilk"), "DispValue")

        txtDaysToCalf.DataBindings.Clear()
        txtDaysToCalf.DataBindings.Add("Text", _RatInt._RatRec("DaysToCalf"), "DispValue")

        txtMilkProduction.DataBindings.Clear()
        txtMilkProduction.DataBindings.Add("Text", _RatInt._RatRec("MilkProduction"), "DispValue")

        txtMilkFatPct.DataBindings.Clear()
        txtMilkFatPct.DataBindings.Add("Text", _RatInt._RatRec("MilkFatPct"), "DispValue")

        txtMilkProteinPct.DataBindings.Clear()
        txtMilkProteinPct.DataBindings.Add("Text", _RatInt._RatRec("MilkProteinPct"), "DispValue")

        txtAgeAtFresh.DataBindings.Clear()
        txtAgeAtFresh.DataBindings.Add("Text", _RatInt._RatRec("AgeAtFresh"), "DispValue")

        txtAgeInMonths.DataBindings.Clear()
        txtAgeInMonths.DataBindings.Add("Text", _RatInt._RatRec("AgeInMonths"), "DispValue")

        ' Runs after the bindings so that a catalog value from the record wins, and _CatalogID is
        ' used only when the record matched no list item and _CatalogID is not negative.
        If _CatalogID >= 0 And ddCatalogID.SelectedIndex < 0 Then
            ddCatalogID.SelectedValue = _CatalogID
        End If

        ' Each default below applies only when the list has items and the bound value selected
        ' none of them. Currency, client and mill take the first item, requirement takes the name
        ' of the "Default" requirement, and the two UOM lists take the Repository settings.
        If ddCurrencySymbol.Items.Count > 0 And ddCurrencySymbol.SelectedIndex < 0 Then
            ddCurrencySymbol.SelectedIndex = 0
        End If

        If ddRequirement.Items.Count > 0 And ddRequirement.SelectedIndex < 0 Then
            ddRequirement.SelectedValue = Ration.Requirements("Default").ReqName
        End If

        If ddAmountUOM.Items.Count > 0 And ddAmountUOM.SelectedIndex < 0 Then
            ddAmountUOM.SelectedValue = Repository.AmountUOM
        End If

        If ddEnergyUOM.Items.Count > 0 And ddEnergyUOM.SelectedIndex < 0 Then
            ddEnergyUOM.SelectedValue = Repository.EnergyUOM
        End If

        If ddClientRef.Items.Count > 0 And ddClientRef.SelectedIndex < 0 Then
            ddClientRef.SelectedIndex = 0
        End If

        If ddMillRef.Items.Count > 0 And ddMillRef.SelectedIndex < 0 Then
            ddMillRef.SelectedIndex = 0
        End If

        Exit Sub
Err_Handler:
        Logging.LogError("frmRation.LoadRatData Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Builds the ration header from a mix name or the animal fields, then builds the cost header.
    ''' It does nothing while tabNutrients is on index 0.
    ''' </summary>
    Private Sub LoadTabHeader()
        On Error GoTo Err_Handler

        Dim xHeader As String

        If tabNutrients.SelectedIndex = 0 Then
            Exit Sub
        End If

        xHeader = ""

        ' A non-empty mix name replaces the whole animal summary, so in that case the header is
        ' only the translated "Mix:" label, two spaces and the name.
        Dim xMixName As String = _RatInt._FeedInt.GetMixName()
        If xMixName.Length > 0 Then
            xHeader = Translation.Translate("Label.Mix", "Mix:", False) & "  " & xMixName
        Else
            ' Breed is added when either dropdown is enabled and has a selection. With both, the
            ' text is the breed label, a space and "Type/Name", and with only one, the slash is
            ' left out.
            If (ddBreedType.Enabled And ddBreedType.SelectedIndex >= 0) Or (ddBreedName.Enabled And ddBreedName.SelectedIndex >= 0) Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblBreedType.Text & " "
                If ddBreedType.Enabled And ddBreedType.SelectedIndex >= 0 Then
                    xHeader = xHeader & ddBreedType.Text
                End If
                If ddBreedType.Enabled And ddBreedType.SelectedIndex >= 0 And (ddBreedName.Enabled And ddBreedName.SelectedIndex >= 0) Then
                    xHeader = xHeader & "/"
                End If
                If ddBreedName.Enabled And ddBreedName.SelectedIndex >= 0 Then
                    xHeader = xHeader & ddBreedName.Text
                End If

            End If

            ' Each later item is added only if its control is enabled and holds a value, as "label
            ' value", with five spaces before it unless the header is still empty. Disabled fields
            ' therefore never appear, whatever their text.
            If ddLactationNo.Enabled And ddLactationNo.SelectedIndex >= 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblLactationNo.Text & " " & ddLactationNo.Text
            End If

            If txtBodyWeight.Enabled And txtBodyWeight.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblBodyWeight.Text & " " & txtBodyWeight.Text
            End If

            If txtBodyCondScore.Enabled And txtBodyCondScore.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblBodyCondScore.Text & " " & txtBodyCondScore.Text
            End If

            If txtMilkProduction.Enabled And txtMilkProduction.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblMilkProduction.Text & " " & txtMilkProduction.Text
            End If

            If txtDaysInMilk.Enabled And txtDaysInMilk.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblDaysInMilk.Text & " " & txtDaysInMilk.Text
            End If

            If txtDaysToCalf.Enabled And txtDaysToCalf.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblDaysToCalf.Text & " " & txtDaysToCalf.Text
            End If

            If txtAgeInMonths.Enabled And txtAgeInMonths.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblAgeInMonths.Text & " " & txtAgeInMonths.Text
            End If

            If txtMilkFatPct.Enabled And txtMilkFatPct.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblMilkFatPct.Text & " " & txtMilkFatPct.Text
            End If

            If txtMilkProteinPct.Enabled And txtMilkProteinPct.Text.Length > 0 Then
                xHeader = xHeader & IIf(xHeader.Length > 0, "     ", "") & lblMilkProteinPct.Text & " " & txtMilkProteinPct.Text
            End If
        End If

        ' The text is built even when _TabInt gives no ration header control, and is then dropped.
        If _TabInt.RationHeader(-1) IsNot Nothing Then
            _TabInt.RationHeader(-1).Text = xHeader
        End If

        ' Built outside the mix branch, so the cost total is written in both cases, as the
        ' translated CostTot field name, a colon, two spaces and its display value.
        xHeader = _RatInt._TotRec("CostTot").FieldTrans & ":  " _
              & _RatInt._TotRec.TotDispValues.CostTot
        If _TabInt.CostHeader(-1) IsNot Nothing Then
            _TabInt.CostHeader(-1).Text = xHeader
        End If

        Exit Sub
Err_Handler:
        Logging.LogError("frmRation.LoadTabHeader Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' With Force True (the default), all five grids are rebound. With Force False, only grids that
    ''' have no DataSource yet are bound, so existing bindings stay in place.
    ''' </summary>
    Private Sub LoadFeedData(Optional ByVal Force As Boolean = True)
        On Error GoTo Err_Handler

        If tabNutrients.SelectedIndex = 0 Then
            Exit Sub
        End If

        If (Force Or _TabInt.FeedGrid(-1).DataSource Is Nothing) Then _TabInt.FeedGrid(-1).DataSource = _RatInt.FeedRec
        If (Force Or _TabInt.ConGrid(-1).DataSource Is Nothing) Then _TabInt.ConGrid(-1).DataSource = _RatInt.ConRec
        If (Force Or _TabInt.TotGrid(-1).DataSource Is Nothing) Then _TabInt.TotGrid(-1).DataSource = _RatInt.TotRec
        If (Force Or _TabInt.ReqGrid(-1).DataSource Is Nothing) Then _TabInt.ReqGrid(-1).DataSource = _RatInt.ReqRec
        If (Force Or _TabInt.DifGrid(-1).DataSource Is Nothing) Then _TabInt.DifGrid(-1).DataSource = _RatInt.DifRec

        ' Drops the first three characters of the requirement grid's name. When the rest is
        ' "Mycotoxins", the label of the grid's first row becomes the translated "Limit". A
        ' shorter name or an empty grid raises an error that the handler logs, and the header
        ' refresh after it is skipped.
        If _TabInt.ReqGrid(-1).Name.ToString.Substring(3) = "Mycotoxins" Then
            CType(_TabInt.ReqGrid(-1).Rows(0).DataBoundItem, iReqRec).Label = Translation.Translate("Title.Limit", "Limit", False)
        End If
        ' The cost header follows the feed list, which adding or deleting feeds changes.
        LoadTabHeader()

        Exit Sub
Err_Handler:
        Logging.LogError("frmRation.LoadFeedData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Lays out the header, options and breed panels from the current panel and label widths. Label
    ''' widths are only read, and fields and second-column labels are moved and sized.
    ''' </summary>
    Private Sub ResizeControls()
        On Error GoTo Err_Handler
        ' Size the Fields according to the space available
        Dim nVertGap As Integer = 10
        ' nVertGap is used as the left and right margin, and nHorzGap as the space between a
        ' first-column field and the second label column.
        Dim nHorzGap As Integer = 25
        Dim nLabel1 As Integer = 0
        Dim nLabel2 As Integer = 0
        Dim nText1 As Integer = 0
        Dim nText2 As Integer = 0

        ' Ration Header Panel

        nLabel1 = 0
        nText1 = 0

        ' Each field column starts after the margin plus its widest label and stretches to the
        ' right margin. Example: panName 300 wide with a widest label of 80 puts the fields at 90
        ' with width 200.
        If lblRationDate.Width > nLabel1 Then nLabel1 = lblRationDate.Width
        If lblCatalogID.Width > nLabel1 Then nLabel1 = lblCatalogID.Width
        If lblRationName.Width > nLabel1 Then nLabel1 = lblRationName.Width
        If lblRationComment.Width > nLabel1 Then nLabel1 = lblRationComment.Width
        nText1 = panName.Width - nVertGap * 2 - nLabel1
        dtRationDate.Left = nVertGap + nLabel1
        ddCatalogID.Left = nVertGap + nLabel1
        ddCatalogID.Width = nText1
        txtRationName.Left = nVertGap + nLabel1
        txtRationName.Width = nText1
        txtRationComment.Left = nVertGap + nLabel1
        txtRationComment.Width = nText1

        ' The second header group is also measured against panName, with its own widest label, so
        ' its fields can start at a different left edge from the first group.
        nLabel1 = 0
        nText1 = 0
        If lblClientRef.Width > nLabel1 Then nLabel1 = lblClientRef.Width
        If lblMillRef.Width > nLabel1 Then nLabel1 = lblMillRef.Width
        If lblPreparedBy.Width > nLabel1 Then nLabel1 = lblPreparedBy.Width
        If lblPreparedFor.Width > nLabel1 Then nLabel1 = lblPreparedFor.Width
        nText1 = panName.Width - nVertGap * 2 - nLabel1
        ddClientRef.Left = nVertGap + nLabel1
        ddClientRef.Width = nText1
        ddMillRef.Left = nVertGap + nLabel1
        ddMillRef.Width = nText1
        txtPreparedBy.Left = nVertGap + nLabel1
        txtPreparedBy.Width = nText1
        txtPreparedFor.Left = nVertGap + nLabel1
        txtPreparedFor.Width = nText1

        ' Options Panel
        nLabel1 = 0
        nText1 = 0
        nLabel2 = 0
        nText2 = 0

        If lblRequirement.Width > nLabel1 Then nLabel1 = lblRequirement.Width
        If lblCurrencySymbol.Width > nLabel1 Then nLabel1 = lblCurrencySymbol.Width
        If lblAmountUOM.Width > nLabel2 Then nLabel2 = lblAmountUOM.Width
        If lblEnergyUOM.Width > nLabel2 Then nLabel2 = lblEnergyUOM.Width
        ' The UOM dropdowns have a fixed width of 70 and sit against the right margin, and the
        ' requirement and currency fields take what is left. Example: width 400 with labels 90 and
        ' 60 gives nText1 = 400-20-25-90-60-70 = 135, UOM labels at 260 and dropdowns at 330.
        nText2 = 70
        nText1 = panOptions.Width - nVertGap * 2 - nHorzGap - nLabel1 - nLabel2 - nText2
        ddRequirement.Left = nVertGap + nLabel1
        ddRequirement.Width = nText1
        ddCurrencySymbol.Left = nVertGap + nLabel1
        ddCurrencySymbol.Width = nText1
        lblAmountUOM.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        lblEnergyUOM.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        ddAmountUOM.Left = panOptions.Width - nText2 - nVertGap
        ddAmountUOM.Width = nText2
        ddEnergyUOM.Left = panOptions.Width - nText2 - nVertGap
        ddEnergyUOM.Width = nText2
        ' The milk price box keeps its own width and only moves to follow its label, and
        ' lblPricePer goes 5 pixels past its right edge.
        txtMilkPrice.Left = nVertGap + lblMilkPrice.Width
        lblPricePer.Left = txtMilkPrice.Left + txtMilkPrice.Width + 5

        ' Breed Panel
        nLabel1 = 0
        nText1 = 0
        nLabel2 = 0
        nText2 = 0

        'Size the Breed
        ddBreedName.Width = panBreed.Width - nVertGap * 2 - lblBreedType.Width - ddBreedType.Width - 1
        ddBreedType.Left = nVertGap + lblBreedType.Width
        ddBreedName.Left = ddBreedType.Left + ddBreedType.Width + 1

        'Size the Animal Attributes
        If lblLactationNo.Width > nLabel1 Then nLabel1 = lblLactationNo.Width
        If lblBodyWeight.Width > nLabel1 Then nLabel1 = lblBodyWeight.Width
        If lblMilkProduction.Width > nLabel1 Then nLabel1 = lblMilkProduction.Width
        If lblMilkFatPct.Width > nLabel1 Then nLabel1 = lblMilkFatPct.Width
        If lblMilkProteinPct.Width > nLabel1 Then nLabel1 = lblMilkProteinPct.Width
        If lblBodyCondScore.Width > nLabel2 Then nLabel2 = lblBodyCondScore.Width
        If lblDaysInMilk.Width > nLabel2 Then nLabel2 = lblDaysInMilk.Width
        If lblDaysToCalf.Width > nLabel2 Then nLabel2 = lblDaysToCalf.Width
        If lblAgeAtFresh.Width > nLabel2 Then nLabel2 = lblAgeAtFresh.Width
        If lblAgeInMonths.Width > nLabel2 Then nLabel2 = lblAgeInMonths.Width
        ' Splits what is left after margins, gap and both label columns between the two text
        ' columns, and nText2 takes the remainder so the row fills the panel exactly. Example:
        ' width 402 with labels of 100 and 90 leaves 167; Math.Round(83.5) gives 84 by banker's
        ' rounding and nText2 gets 83.
        nText1 = Math.Round((panBreed.Width - nVertGap * 2 - nHorzGap - nLabel1 - nLabel2) / 2, 0)
        nText2 = panBreed.Width - nVertGap * 2 - nHorzGap - nLabel1 - nLabel2 - nText1
        ddLactationNo.Left = nVertGap + nLabel1
        ddLactationNo.Width = nText1
        txtBodyWeight.Left = nVertGap + nLabel1
        txtBodyWeight.Width = nText1
        txtMilkProduction.Left = nVertGap + nLabel1
        txtMilkProduction.Width = nText1
        txtMilkFatPct.Left = nVertGap + nLabel1
        txtMilkFatPct.Width = nText1
        txtMilkProteinPct.Left = nVertGap + nLabel1
        txtMilkProteinPct.Width = nText1
        ' Second-column labels start after the first column's fields plus nHorzGap, and their
        ' fields follow the widest of those labels.
        lblBodyCondScore.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        lblDaysInMilk.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        lblDaysToCalf.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        lblAgeAtFresh.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        lblAgeInMonths.Left = nVertGap + nLabel1 + nText1 + nHorzGap
        txtBodyCondScore.Left = nVertGap + nLabel1 + nText1 + nHorzGap + nLabel2
        txtBodyCondScore.Width = nText2
        txtDaysInMilk.Left = nVertGap + nLabel1 + nText1 + nHorzGap + nLabel2
        txtDaysInMilk.Width = nText2
        txtDaysToCalf.Left = nVertGap + nLabel1 + nText1 + nHorzGap + nLabel2
        txtDaysToCalf.Width = nText2
        txtAgeAtFresh.Left = nVertGap + nLabel1 + nText1 + nHorzGap + nLabel2
        txtAgeAtFresh.Width = nText2
        txtAgeInMonths.Left = nVertGap + nLabel1 + nText1 + nHorzGap + nLabel2
        txtAgeInMonths.Width = nText2

        Exit Sub
Err_Handler:
        Logging.LogError("frmRation.ResizeControls Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Shows a wait cursor and a translated status, and calls DoEvents so both are painted before
    ''' the work starts. It then constructs CalcInt with _RatInt, the optional trigger record and
    ''' field (both Nothing by default) and the DataValue and DMConcentration property names.
    ''' </summary>
    Friend Sub Calculate(Optional ByRef iTriggerRecord As Object = Nothing, Optional ByRef iTriggerField As Object = Nothing)
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor

        Dim xcalc As CalcInt
        Dim xstatus As String = "Processing... Please wait..."
        lblStatus.Text = Translation.Translate(xstatus, xstatus, True)
        Application.DoEvents()

        xcalc = New CalcInt(_RatInt, iTriggerRecord, iTriggerField, ePropertyName.DataValue, ePropertyName.DMConcentration)

        ' Reached only after CalcInt is constructed without error. If construction fails, the
        ' handler runs and HdrChanged keeps its value.
        HdrChanged = False

        ' Each grid is null-checked and repainted so that the values after the calculation are
        ' shown. LoadTabHeader then rebuilds the cost header from the new total.
        If _TabInt.FeedGrid(-1) IsNot Nothing Then _TabInt.FeedGrid(-1).Refresh()
        If _TabInt.ConGrid(-1) IsNot Nothing Then _TabInt.ConGrid(-1).Refresh()
        If _TabInt.ReqGrid(-1) IsNot Nothing Then _TabInt.ReqGrid(-1).Refresh()
        If _TabInt.TotGrid(-1) IsNot Nothing Then _TabInt.TotGrid(-1).Refresh()
        If _TabInt.DifGrid(-1) IsNot Nothing Then _TabInt.DifGrid(-1).Refresh()

        ' Update the Tab Header
        LoadTabHeader()

        lblStatus.Text = ""
        Me.Cursor = Cursors.Default
        Exit Sub
' The error path also clears the status and restores the cursor, so a failed calculation does not
' leave the form in its wait state.
Err_Handler:
        lblStatus.Text = ""
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRation.Calculate Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Commits pending edits before another step reads the data. On tab index 0, moving focus to
    ''' the date picker makes the edited control validate, which pushes its text into the record
    ''' under the default WinForms binding update mode.
    ''' </summary>
    Friend Sub ApplyChanges()
        On Error GoTo Err_Handler
        If _TabInt.SelTabIndex = 0 Then
            dtRationDate.Focus()
        Else
            ' On other tabs, only the feed and requirement grids have their current cell edit
            ' committed, and each is skipped when _TabInt returns Nothing.
            If _TabInt.FeedGrid(-1) IsNot Nothing Then _TabInt.FeedGrid(-1).EndEdit()
            If _TabInt.ReqGrid(-1) IsNot Nothing Then _TabInt.ReqGrid(-1).EndEdit()
        End If
        Exit Sub
Err_Handler:
        Logging.LogError("frmRation.ApplyChanges Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Events"

#End Region

End Class
