' Builds and runs the mix-analysis options panel of the report form. That panel has a size box and
' a decimals box, a tab picker whose total fields fill a left checklist, a right checklist of the
' report's Mix options, and disclaimer and as-fed check boxes. MixAnalysis_Opt must create the
' controls first, because every other method finds them by Name on panOptions. Ticking the left
' list updates _ReportOpts and rebuilds the right list, while MixAnalysis_Cust restores stored
' settings into _ReportOpts and the controls, and MixAnalysis_Save writes them back under the
' report and standard names. The shared _IsLoading flag marks updates made by code, so that they
' neither save nor call OptionChanged.
Partial Friend Class frmMixReport
    Inherits System.Windows.Forms.Form

#Region " Mix Analysis "

    ''' <summary>
    ''' Creates the controls and wires their events; the Names given here are the lookup keys for
    ''' the other methods and, for the text and check boxes, also the setting keys, so renaming one
    ''' breaks both. The handlers take no parameters, which VB's relaxed delegate conversion accepts
    ''' for these event signatures.
    ''' </summary>
    Public Sub MixAnalysis_Opt()

        Dim txtSize As TextBox, txtPrecision As TextBox
        Dim cbxDisclaimer As CheckBox, cbxConAsFed As CheckBox
        Dim clbOptions As CheckedListBox, lbOptions As CheckedListBox, ddOptions As ComboBox

        Me.Cursor = Cursors.WaitCursor

        '+ Label
        Dim lblHow As New Label
        lblHow.Text = Translation.Translate("Message.SelectMixOptions", "Specify the desired mix configuration for the report", False)
        lblHow.Top = 10
        lblHow.Left = 10
        lblHow.Height = 20
        ' The heading label spans the panel's client width less a 10 px margin on each side.
        lblHow.Width = panOptions.ClientSize.Width - 20
        panOptions.Controls.Add(lblHow)

        '+ Label # Textbox (Size of Mix:)
        Dim lblSize As New Label, lblPrecision As Label
        txtSize = New TextBox
        txtSize.Name = "txtSize"
        lblSize.Top = 32
        lblSize.Left = 10
        lblSize.Width = 100
        ' Every colon in the translated caption gets the converted unit put in front of it, e.g.
        ' "Size of Mix:" becomes "Size of Mix (kg):" when the conversion returns "kg".
        lblSize.Text = Translation.Translate("Label.MixSize", "Size of Mix:", False).Replace(":", " (" & UOMs.ConvertUOM("kg", Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM) & "):")
        panOptions.Controls.Add(lblSize)

        txtSize.Text = ""
        txtSize.Top = 30
        txtSize.Left = lblSize.Left + lblSize.Width
        txtSize.Width = 50
        txtSize.TextAlign = HorizontalAlignment.Center
        ' Edits in the size box, and likewise the decimals box, run MixAnalysis_Chk, which calls
        ' OptionChanged unless _IsLoading is set; the text itself is stored only when
        ' MixAnalysis_Save runs.
        AddHandler txtSize.TextChanged, AddressOf MixAnalysis_Chk
        panOptions.Controls.Add(txtSize)

        '+ Label # Textbox (# of Decimals:)
        lblPrecision = New Label
        txtPrecision = New TextBox
        txtPrecision.Name = "txtPrecision"
        lblPrecision.Top = 32
        lblPrecision.Left = 200
        lblPrecision.Width = 100
        lblPrecision.Text = Translation.Translate("Label.NoofDecimals", "# of Decimals:", False)
        panOptions.Controls.Add(lblPrecision)

        txtPrecision.Text = ""
        txtPrecision.Top = 30
        txtPrecision.Left = lblPrecision.Left + lblPrecision.Width
        txtPrecision.Width = 50
        txtPrecision.TextAlign = HorizontalAlignment.Center
        AddHandler txtPrecision.TextChanged, AddressOf MixAnalysis_Chk
        panOptions.Controls.Add(txtPrecision)

        '+ Label
        Dim lblOption As New Label
        lblOption.Top = 60
        lblOption.Left = 10
        lblOption.Height = 20
        lblOption.Width = panOptions.ClientSize.Width - 20
        lblOption.Text = Translation.Translate("Message.SelectFieldOptions", "Select the desired fields to include in the report", False)
        panOptions.Controls.Add(lblOption)

        '+ ComboBox
        ddOptions = New ComboBox
        ddOptions.Name = "ddOptions"
        ddOptions.Top = 80
        ddOptions.Left = 10
        ' The two lists share the width less 30 px: with a 400 px panel each is 185 wide, the left
        ' one spanning 10 to 195 and the right one 205 to 390, leaving 10 px gaps.
        ddOptions.Width = (panOptions.ClientSize.Width - 30) / 2
        ddOptions.DropDownStyle = ComboBoxStyle.DropDownList
        ' The data source and members are set before the handler is attached, so binding the tabs
        ' does not run MixAnalysis_Ctr and the left list stays empty until a tab is picked or
        ' MixAnalysis_Cust runs.
        ddOptions.DataSource = TorroVik.Layout.Tabs.DataTable(True)
        ddOptions.ValueMember = "TabName"
        ddOptions.DisplayMember = "TabTrans"
        panOptions.Controls.Add(ddOptions)
        AddHandler ddOptions.SelectedIndexChanged, AddressOf MixAnalysis_Ctr

        clbOptions = New CheckedListBox
        clbOptions.Name = "clbOptions"
        clbOptions.Top = 110
        clbOptions.Left = 10
        clbOptions.Width = (panOptions.ClientSize.Width - 30) / 2
        ' Both lists start at 110 and end 50 px above the panel bottom, leaving room for the two
        ' 20 px check boxes placed at height minus 45 and minus 25.
        clbOptions.Height = panOptions.ClientSize.Height - 160
        clbOptions.CheckOnClick = True
        panOptions.Controls.Add(clbOptions)
        ' KeyUp and MouseUp come after CheckOnClick has toggled the mark, so MixAnalysis_Sel reads
        ' the new check state of the selected item.
        AddHandler clbOptions.KeyUp, AddressOf MixAnalysis_Sel
        AddHandler clbOptions.MouseUp, AddressOf MixAnalysis_Sel

        '+ lbl (selected options)
        Dim lblSel As New Label
        lblSel.Top = 85
        lblSel.Left = ((panOptions.ClientSize.Width - 30) / 2) + 20
        lblSel.Width = (panOptions.ClientSize.Width - 30) / 2
        lblSel.Height = 20
        lblSel.Text = Translation.Translate("Message.SelectedOptions", "Selected options", False)
        lblSel.TextAlign = ContentAlignment.MiddleCenter
        panOptions.Controls.Add(lblSel)

        '+ lbOptions
        lbOptions = New CheckedListBox
        lbOptions.Name = "lbOptions"
        lbOptions.Top = 110
        lbOptions.Left = ((panOptions.ClientSize.Width - 30) / 2) + 20
        lbOptions.Width = (panOptions.ClientSize.Width - 30) / 2
        lbOptions.Height = panOptions.ClientSize.Height - 160
        lbOptions.CheckOnClick = True
        ' The right list shows the options already held in _ReportOpts for the Mix source, keyed
        ' by OptName.
        lbOptions.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
        lbOptions.ValueMember = "OptName"
        lbOptions.DisplayMember = "OptTrans"
        panOptions.Controls.Add(lbOptions)
        ' Clicking or keying in the right list runs MixAnalysis_Cust, which reloads the stored
        ' settings into _ReportOpts and the controls and then refreshes both lists.
        AddHandler lbOptions.KeyUp, AddressOf MixAnalysis_Cust
        AddHandler lbOptions.MouseUp, AddressOf MixAnalysis_Cust

        cbxDisclaimer = New CheckBox
        cbxDisclaimer.Name = "cbxDisclaimer"
        cbxDisclaimer.Top = panOptions.ClientSize.Height - 45
        cbxDisclaimer.Left = 10
        cbxDisclaimer.Height = 20
        cbxDisclaimer.Width = (panOptions.ClientSize.Width - 20) / 2
        cbxDisclaimer.Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
        ' Either box changing runs MixAnalysis_Save, which stores the whole panel state, not just
        ' this box.
        AddHandler cbxDisclaimer.CheckedChanged, AddressOf MixAnalysis_Save
        panOptions.Controls.Add(cbxDisclaimer)

        cbxConAsFed = New CheckBox
        cbxConAsFed.Name = "cbxConAsFed"
        cbxConAsFed.Top = panOptions.ClientSize.Height - 25
        cbxConAsFed.Left = 10
        cbxConAsFed.Height = 20
        cbxConAsFed.Width = panOptions.ClientSize.Width - 20
        cbxConAsFed.Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
        AddHandler cbxConAsFed.CheckedChanged, AddressOf MixAnalysis_Save
        panOptions.Controls.Add(cbxConAsFed)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Refills the left list with the total fields of the chosen tab, labels each with its unit,
    ''' and ticks those enabled in _ReportOpts.
    ''' </summary>
    Public Sub MixAnalysis_Ctr()

        On Error GoTo ErrorHandler

        Dim clbOptions As CheckedListBox, lbOptions As CheckedListBox, ddOptions As ComboBox, TabName As String

        Me.Cursor = Cursors.WaitCursor
        ' While set, MixAnalysis_Sel and MixAnalysis_Chk skip OptionChanged and MixAnalysis_Save
        ' returns at once.
        _IsLoading = True

        ddOptions = panOptions.Controls.Find("ddOptions", True)(0)
        clbOptions = panOptions.Controls.Find("clbOptions", True)(0)
        lbOptions = panOptions.Controls.Find("lbOptions", True)(0)

        ' obtain selected tabname
        TabName = ""
        ' Without an applied ValueMember, SelectedValue is the whole bound row rather than its
        ' TabName column, so both shapes are read.
        If TypeOf (ddOptions.SelectedValue) Is System.Data.DataRowView Then
            TabName = ddOptions.SelectedValue("TabName")
        Else
            TabName = ddOptions.SelectedValue
        End If

        '+ populate options
        Dim ii As Integer
        Dim tLayout As iTabLayout, TotTrans As String, TotUOMName As String

        ' The rows are bound first so that the loop below can rewrite their FieldTrans column in
        ' place.
        clbOptions.DataSource = TorroVik.Layout.TabLayouts.TotalFields(TabName)
        clbOptions.ValueMember = "FieldName"
        clbOptions.DisplayMember = "FieldTrans"

        For ii = 0 To clbOptions.Items.Count - 1

            tLayout = TorroVik.Layout.TabLayouts(clbOptions.Items(ii)("FieldName"), False)
            If tLayout IsNot Nothing Then
                If tLayout.TotField IsNot Nothing Then
                    TotTrans = tLayout.TotField.FieldTrans   ' set name
                    TotUOMName = tLayout.TotField.UOMName   ' set uom
                    ' A suffix is added only for a non-empty name other than "-" that resolves to
                    ' a known unit of Number type; e.g. field "Fat" with a "%" unit becomes "Fat
                    ' %", with a unit whose UOMTrans is "g/kg" becomes "Fat (g/kg)", and other
                    ' unit types leave the name unchanged.
                    If TotUOMName.Length > 0 And TotUOMName <> "-" And UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)) IsNot Nothing Then
                        Select Case UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMType
                            Case eUOMType.Number
                                If UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMName = "%" Then
                                    TotUOMName = UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMTrans
                                    TotTrans &= " " & TotUOMName
                                Else
                                    TotUOMName = UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMTrans
                                    TotTrans &= " (" & TotUOMName & ")"
                                End If
                            Case Else
                        End Select
                    End If
                    ' Writing into the bound row changes the text the list displays for that item.
                    clbOptions.Items(ii)("FieldTrans") = TotTrans
                End If
            End If

            ' Each item is unticked first, then ticked only if _ReportOpts has it enabled; fields
            ' not yet in _ReportOpts stay unticked.
            clbOptions.SetItemChecked(ii, False)
            If _ReportOpts.Item(clbOptions.Items(ii)("FieldName")) IsNot Nothing Then
                If _ReportOpts.Item(clbOptions.Items(ii)("FieldName")).Enabled = True Then clbOptions.SetItemChecked(ii, True)
            End If

        Next

        clbOptions.Visible = True
        lbOptions.Visible = True
        ' The flag is cleared on success as well, so a caller that needs it to stay set must set
        ' it again afterwards.
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:

        ' On failure the flag and cursor are still restored before the error is logged, so the
        ' panel does not stay in loading mode.
        _IsLoading = False
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixAnalysis.Ctr Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Turns the tick on the selected left-list field into an enabled or disabled option in
    ''' _ReportOpts, then rebinds the right list to show the result.
    ''' </summary>
    Public Sub MixAnalysis_Sel()

        On Error GoTo ErrorHandler

        Dim clbOptions As CheckedListBox, lbOptions As CheckedListBox, ddOptions As ComboBox, TabName As String, FieldName As String, blnChecked As Boolean

        Me.Cursor = Cursors.WaitCursor

        ' obtain selected tabname
        TabName = ""
        ddOptions = panOptions.Controls.Find("ddOptions", True)(0)
        If TypeOf (ddOptions.SelectedValue) Is System.Data.DataRowView Then
            TabName = ddOptions.SelectedValue("TabName")
        Else
            TabName = ddOptions.SelectedValue
        End If

        clbOptions = panOptions.Controls.Find("clbOptions", True)(0)   ' available options
        lbOptions = panOptions.Controls.Find("lbOptions", True)(0)  'selected options

        '+ get field name
        FieldName = ""
        If TypeOf (clbOptions.SelectedValue) Is System.Data.DataRowView Then
            FieldName = clbOptions.SelectedValue("FieldName")
        Else
            FieldName = clbOptions.SelectedValue
        End If
        ' The new state is whether the selected item is among the checked items.
        blnChecked = clbOptions.CheckedItems.Contains(clbOptions.SelectedItem)

        If FieldName Is Nothing Then
            ' No item is picked when MixAnalysis_Cust calls this only to rebind the list.
        ElseIf _ReportOpts(FieldName) Then
            _ReportOpts.Item(FieldName).Enabled = blnChecked
        Else
            ' A field added here takes its plain translated name from TabFields, without the unit
            ' suffix that MixAnalysis_Cust puts on the options it adds.
            _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, FieldName, TorroVik.Layout.TabFields(FieldName, eFieldSource.All).FieldTrans, blnChecked)
        End If

        '+ refresh data
        lbOptions.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
        lbOptions.ValueMember = "OptName"
        lbOptions.DisplayMember = "OptTrans"

        ' apply check mark based on enabled value
        For Ctr As Integer = 0 To lbOptions.Items.Count - 1
            ' After the rebind, the items whose option is enabled are ticked.
            If _ReportOpts.Item(lbOptions.Items(Ctr)("OptName")) IsNot Nothing Then
                If _ReportOpts.Item(lbOptions.Items(Ctr)("OptName")).Enabled = True Then lbOptions.SetItemChecked(Ctr, True)
            End If
        Next

        ' During MixAnalysis_Cust's reload the flag is set, so restoring settings does not count
        ' as a user change.
        If _IsLoading = False Then OptionChanged()

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:

        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixAnalysis.Sel Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Records the tick state of the selected right-list option in _ReportOpts and, outside
    ''' loading, calls OptionChanged.
    ''' </summary>
    Public Sub MixAnalysis_Chk()

        On Error GoTo ErrorHandler

        Dim lbOptions As CheckedListBox, ddOptions As ComboBox, TabName As String, FieldName As String, blnChecked As Boolean

        Me.Cursor = Cursors.WaitCursor

        ' obtain selected tabname
        TabName = ""
        ddOptions = panOptions.Controls.Find("ddOptions", True)(0)
        If TypeOf (ddOptions.SelectedValue) Is System.Data.DataRowView Then
            TabName = ddOptions.SelectedValue("TabName")
        Else
            TabName = ddOptions.SelectedValue
        End If

        lbOptions = panOptions.Controls.Find("lbOptions", True)(0)  'selected options

        '+ get field name
        FieldName = ""
        ' The right list's value column is OptName, not the FieldName used by the left list.
        If TypeOf (lbOptions.SelectedValue) Is System.Data.DataRowView Then
            FieldName = lbOptions.SelectedValue("OptName")
        Else
            FieldName = lbOptions.SelectedValue
        End If
        blnChecked = lbOptions.CheckedItems.Contains(lbOptions.SelectedItem)

        If FieldName Is Nothing Then
            ' No item is picked when the size or precision box calls this.
        ElseIf _ReportOpts(FieldName) Then
            _ReportOpts.Item(FieldName).Enabled = blnChecked
        Else
            _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, FieldName, TorroVik.Layout.TabFields(FieldName, eFieldSource.All).FieldTrans, blnChecked)
        End If

        ' OptionChanged is the only follow-up; nothing here writes to the stored settings.
        If _IsLoading = False Then OptionChanged()

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:

        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixAnalysis.Chk Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Restores the panel from stored settings: the size and decimals text, the enabled flag of
    ''' every layout's total field, and the two check boxes, then rebuilds both lists.
    ''' </summary>
    Public Sub MixAnalysis_Cust()

        On Error GoTo ErrorHandler

        Dim cbxOption As CheckBox, txtSize As TextBox, txtPrecision As TextBox, blnEnabled As Boolean

        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True

        txtSize = panOptions.Controls.Find("txtSize", True)(0)
        ' Setting Text raises TextChanged and so runs MixAnalysis_Chk, which skips OptionChanged
        ' because the flag is set above.
        txtSize.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtSize.Name)
        txtPrecision = panOptions.Controls.Find("txtPrecision", True)(0)
        txtPrecision.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtPrecision.Name)

        '+ get list of available options
        Dim tLayout As iTabLayout, TotTrans As String, TotUOMName As String
        ' All layouts are walked, not just the chosen tab's, so _ReportOpts ends up holding an
        ' option for every total field, labelled with the same unit suffix rule as in
        ' MixAnalysis_Ctr.
        For Each tLayout In TorroVik.Layout.TabLayouts.List("")

            If tLayout.TotField IsNot Nothing Then

                TotTrans = tLayout.TotField.FieldTrans   ' set name
                TotUOMName = tLayout.TotField.UOMName   ' set uom
                If TotUOMName.Length > 0 And TotUOMName <> "-" And UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)) IsNot Nothing Then
                    Select Case UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMType
                        Case eUOMType.Number
                            If UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMName = "%" Then
                                TotUOMName = UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMTrans
                                TotTrans &= " " & TotUOMName
                            Else
                                TotUOMName = UOMs.Item(_MixInt._UOMInt.Convert(TotUOMName)).UOMTrans
                                TotTrans &= " (" & TotUOMName & ")"
                            End If
                        Case Else
                    End Select
                End If

                ' Only a stored value of exactly "True" enables the option; any other stored value
                ' leaves it disabled.
                blnEnabled = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, tLayout.TotField.FieldName) = "True", True, False)
                If _ReportOpts(tLayout.TotField.FieldName) Then
                    _ReportOpts.Item(tLayout.TotField.FieldName).Enabled = blnEnabled
                Else
                    _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, tLayout.TotField.FieldName, TotTrans, blnEnabled)
                End If

            End If

        Next

        ' Setting Checked raises CheckedChanged and runs MixAnalysis_Save, which returns at once
        ' while _IsLoading is set, so the as-fed setting is still stored when it is read below.
        cbxOption = panOptions.Controls.Find("cbxDisclaimer", True)(0)
        ' The check-box values are compared without regard to case, unlike the exact "True" test
        ' used for the field flags.
        cbxOption.Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        cbxOption = panOptions.Controls.Find("cbxConAsFed", True)(0)
        cbxOption.Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)

        Me.Cursor = Cursors.Default

        _IsLoading = True
        MixAnalysis_Ctr()
        ' MixAnalysis_Ctr clears the flag on exit, so it is set again so that MixAnalysis_Sel
        ' skips OptionChanged; it is cleared only after both have run.
        _IsLoading = True
        MixAnalysis_Sel()
        _IsLoading = False
        Exit Sub

ErrorHandler:

        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixAnalysis.Cust Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Writes the size and decimals text, every Mix option's enabled flag and both check boxes to
    ''' the settings keyed by the selected report and standard.
    ''' </summary>
    Public Sub MixAnalysis_Save()

        On Error GoTo ErrorHandler

        Dim txtSize As TextBox, txtPrecision As TextBox

        ' Check boxes set while the options load also raise CheckedChanged; only user changes save.
        If _IsLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        txtSize = panOptions.Controls.Find("txtSize", True)(0)
        ' The key is the control's Name, which MixAnalysis_Cust uses to read the value back.
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtSize.Name, txtSize.Text)
        txtPrecision = panOptions.Controls.Find("txtPrecision", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtPrecision.Name, txtPrecision.Text)

        For Each iO As ReportDefinitions.iReportOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, False)
            ' Options are stored under their OptName as "True" or "False", matching the exact
            ' comparison in MixAnalysis_Cust.
            PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, iO.OptName, IIf(iO.Enabled, "True", "False"))
        Next

        ' Boolean.ToString gives "True" or "False", which MixAnalysis_Cust's upper-case comparison
        ' accepts.
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed", CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:

        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixAnalysis.Save Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region


End Class
