' Builds and drives the option panel for a mix summary report. One list offers a tab's total
' fields, another shows the Mix options held in _ReportOpts, and two check boxes add a disclaimer
' and an as-fed basis. MixSummary_Opt creates the controls and wires them: choosing a tab runs
' MixSummary_Ctr, releasing a key or mouse on a field runs MixSummary_Sel, and doing so on a
' selected option runs MixSummary_Chk. The handlers find the controls again by name and share
' _ReportOpts and the _IsLoading flag, which keeps OptionChanged from firing while lists are
' refilled. MixSummary_Save writes the options into _ReportTable through PutSetting, and
' MixSummary_Cust reads them back through GetSetting and refreshes both lists.
Partial Friend Class frmMixReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run before the other MixSummary methods, since they look up these controls by the names
    ''' set here and index the first match. The panel width splits into two columns with 10-pixel
    ''' margins and a 10-pixel gap. For a client width of 430, each column is 200 wide, with the
    ''' left one starting at 10 and the right one at 220.
    ''' </summary>
    Public Sub MixSummary_Opt()
        Me.Cursor = Cursors.WaitCursor
        With Me.panOptions
            Dim lblTabAnalysis As Label = New Label
            lblTabAnalysis.Top = 10
            lblTabAnalysis.Left = 10
            lblTabAnalysis.Height = 20
            lblTabAnalysis.Width = .ClientSize.Width - 20
            lblTabAnalysis.Text = Translation.Translate("Message.SelectFieldOptions", _
                "Select the desired fields to include in the report", False)
            .Controls.Add(lblTabAnalysis)
            Dim ddSubTab As ComboBox = New ComboBox
            With ddSubTab
                ddSubTab.Name = "ddOptions"
                .Top = 30
                .Left = 10
                .Width = (Me.panOptions.ClientSize.Width - 30) / 2
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = TorroVik.Layout.Tabs.DataTable(True)
                .ValueMember = "TabName"
                .DisplayMember = "TabTrans"
                Me.panOptions.Controls.Add(ddSubTab)
                ' Attached only after the data source is bound and the box added, so the binding's
                ' own selection change does not run MixSummary_Ctr while the two field lists below
                ' do not yet exist.
                AddHandler .SelectedIndexChanged, AddressOf MixSummary_Ctr
            End With
            Dim clbAnalytes As CheckedListBox = New CheckedListBox()
            clbAnalytes.Name = "clbOptions"
            With clbAnalytes
                .Top = 60
                .Left = 10
                .Width = (Me.panOptions.ClientSize.Width - 30) / 2
                ' The lists run from 60 down to 50 pixels above the panel bottom, which leaves
                ' that last strip for the two check boxes at 50 and 25 pixels from the bottom.
                .Height = Me.panOptions.ClientSize.Height - 110
                .CheckOnClick = True
                Me.panOptions.Controls.Add(clbAnalytes)
                ' Both key and mouse release run MixSummary_Sel, so the item's check state is read
                ' once the key or button is let go.
                AddHandler .KeyUp, AddressOf MixSummary_Sel
                AddHandler .MouseUp, AddressOf MixSummary_Sel
            End With
            Dim lblSelected As Label = New Label
            lblSelected.Top = 35
            lblSelected.Left = ((.ClientSize.Width - 30) / 2) + 20
            lblSelected.Width = (.ClientSize.Width - 30) / 2
            lblSelected.Height = 20
            lblSelected.Text = Translation.Translate("Message.SelectedOptions", "Selected options", False)
            lblSelected.TextAlign = ContentAlignment.MiddleCenter
            .Controls.Add(lblSelected)


            Dim lbSelected As CheckedListBox = New CheckedListBox()
            lbSelected.Name = "lbOptions"
            With lbSelected
                .Top = 60
                .Left = ((Me.panOptions.ClientSize.Width - 30) / 2) + 20
                .Width = (Me.panOptions.ClientSize.Width - 30) / 2
                .Height = Me.panOptions.ClientSize.Height - 110
                .CheckOnClick = True
                ' The right list starts bound to the Mix options already in _ReportOpts, and
                ' MixSummary_Sel rebinds it after each change on the left.
                .DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
                .ValueMember = "OptName"
                .DisplayMember = "OptTrans"
                Me.panOptions.Controls.Add(lbSelected)
                AddHandler .KeyUp, AddressOf MixSummary_Chk
                AddHandler .MouseUp, AddressOf MixSummary_Chk
            End With
            Dim chkDisclaimer As CheckBox = New CheckBox
            With chkDisclaimer
                chkDisclaimer.Name = "cbxDisclaimer"
                .Top = Me.panOptions.ClientSize.Height - 50
                .Left = 10
                .Height = 20
                .Width = (Me.panOptions.ClientSize.Width - 20) / 2
                .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
                ' Toggling either check box calls OptionChanged directly, with no _IsLoading test
                ' in this code.
                AddHandler .CheckedChanged, AddressOf OptionChanged
                Me.panOptions.Controls.Add(chkDisclaimer)
            End With
            Dim chkConAsFed As CheckBox = New CheckBox
            With chkConAsFed
                chkConAsFed.Name = "cbxConAsFed"
                .Top = Me.panOptions.ClientSize.Height - 25
                .Left = 10
                .Height = 20
                .Width = Me.panOptions.ClientSize.Width - 20
                .Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
                AddHandler .CheckedChanged, AddressOf OptionChanged
                Me.panOptions.Controls.Add(chkConAsFed)
            End With
        End With
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills the left list with the chosen tab's total fields and checks those whose option is
    ''' enabled. _IsLoading stays true throughout so that handlers reached meanwhile skip
    ''' OptionChanged. The error path clears it too, so a failure cannot leave later clicks
    ''' silenced.
    ''' </summary>
    Public Sub MixSummary_Ctr()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True
        ' Controls.Find searches nested controls and (0) takes the first match, so if
        ' MixSummary_Opt has not created these controls, an error is raised and logged.
        Dim ddSubTab As ComboBox = Me.panOptions.Controls.Find("ddOptions", True)(0)
        Dim clbOptions As CheckedListBox = Me.panOptions.Controls.Find("clbOptions", True)(0)
        Dim lbSelected As CheckedListBox = Me.panOptions.Controls.Find("lbOptions", True)(0)

        Dim strTabName As String = ""
        ' During binding, SelectedValue can come back as the whole DataRowView rather than the
        ' value member, so in that case the tab name is read from the row's TabName column.
        If TypeOf (ddSubTab.SelectedValue) Is DataRowView Then
            strTabName = ddSubTab.SelectedValue.Item("TabName")
        Else
            strTabName = ddSubTab.SelectedValue
        End If
        Dim lyrField As iTabLayout
        Dim strFieldTrans As String
        Dim strUOMName As String
        clbOptions.DataSource = TorroVik.Layout.TabLayouts.TotalFields(strTabName)
        clbOptions.ValueMember = "FieldName"
        clbOptions.DisplayMember = "FieldTrans"
        For intIndex = 0 To clbOptions.Items.Count - 1
            ' Each field's layout supplies the unit used to extend its label, and a field with no
            ' layout or no total field keeps the label given by TotalFields.
            lyrField = TorroVik.Layout.TabLayouts(clbOptions.Items(intIndex).Item("FieldName"), False)
            If Not lyrField Is Nothing Then
                If Not lyrField.TotField Is Nothing Then
                    strFieldTrans = lyrField.TotField.FieldTrans
                    strUOMName = lyrField.TotField.UOMName
                    ' VB "And" does not short-circuit, so the UOMs lookup runs even when the unit
                    ' is empty or "-". A "%" unit is appended after a space, as in "X %". Other
                    ' Number units go in parentheses, as in "X (kg)". Other unit types
                    ' leave the label bare.
                    If strUOMName.Length > 0 And strUOMName <> "-" And Not Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)) Is Nothing Then
                        Select Case Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMType
                            Case eUOMType.Number
                                If Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMName = "%" Then
                                    strUOMName = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMTrans
                                    strFieldTrans = strFieldTrans & " " & strUOMName
                                Else
                                    strUOMName = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMTrans
                                    strFieldTrans = strFieldTrans & " (" & strUOMName & ")"
                                End If
                            Case Else
                        End Select
                    End If
                    ' Items are the bound rows, so writing FieldTrans changes the text shown for
                    ' that entry.
                    clbOptions.Items(intIndex).Item("FieldTrans") = strFieldTrans
                End If
            End If

            ' Cleared first, so a field ends up checked only when _ReportOpts holds it and it is
            ' enabled.
            clbOptions.SetItemChecked(intIndex, False)
            If Not _ReportOpts.Item(clbOptions.Items(intIndex).Item("FieldName")) Is Nothing Then
                If _ReportOpts.Item(clbOptions.Items(intIndex).Item("FieldName")).Enabled Then
                    clbOptions.SetItemChecked(intIndex, True)
                End If
            End If
        Next
        clbOptions.Visible = True
        lbSelected.Visible = True
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub
' Clears the loading flag before logging, so later user clicks still reach OptionChanged.
HandleErr:
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixSummary.Ctr Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Runs on key or mouse release in the left list. The picked field's check state becomes its
    ''' Enabled flag in _ReportOpts, and the right list is then rebound with its enabled entries
    ''' checked.
    ''' </summary>
    Public Sub MixSummary_Sel()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        Dim strTabName As String = ""
        Dim ddSubTab As ComboBox = Me.panOptions.Controls.Find("ddOptions", True)(0)
        If TypeOf (ddSubTab.SelectedValue) Is DataRowView Then
            strTabName = ddSubTab.SelectedValue.Item("TabName")
        Else
            strTabName = ddSubTab.SelectedValue
        End If

        Dim clbOptions As CheckedListBox = Me.panOptions.Controls.Find("clbOptions", True)(0)
        Dim lbSelected As CheckedListBox = Me.panOptions.Controls.Find("lbOptions", True)(0)

        Dim strFieldName As String = ""
        If TypeOf (clbOptions.SelectedValue) Is DataRowView Then
            strFieldName = clbOptions.SelectedValue.Item("FieldName")
        Else
            strFieldName = clbOptions.SelectedValue
        End If

        ' True when the selected item is currently among the checked items.
        Dim blnFlag As Boolean = clbOptions.CheckedItems.Contains(clbOptions.SelectedItem)

        If strFieldName Is Nothing Then
            ' No item is picked when MixSummary_Cust calls this only to rebind the list.
        ElseIf _ReportOpts(strFieldName) Then
            _ReportOpts.Item(strFieldName).Enabled = blnFlag
        Else
            _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, strFieldName, TorroVik.Layout.TabFields(strFieldName, eFieldSource.All).FieldTrans, blnFlag)
        End If
        ' Rebinding makes an option added above appear in the right list.
        lbSelected.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
        lbSelected.ValueMember = "OptName"
        lbSelected.DisplayMember = "OptTrans"
        For intIndex = 0 To lbSelected.Items.Count - 1
            If Not _ReportOpts.Item(lbSelected.Items(intIndex).Item("OptName")) Is Nothing Then
                If _ReportOpts.Item(lbSelected.Items(intIndex).Item("OptName")).Enabled Then
                    lbSelected.SetItemChecked(intIndex, True)
                End If
            End If
        Next
        ' MixSummary_Cust calls this with _IsLoading set, so restoring a saved report does not
        ' trigger OptionChanged from here.
        If Not _IsLoading Then
            OptionChanged()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixSummary.Sel Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Runs on key or mouse release in the right list and sets the selected option's Enabled flag
    ''' from its check state. Only _ReportOpts changes here; the left list keeps its checks until
    ''' MixSummary_Ctr refills it.
    ''' </summary>
    Public Sub MixSummary_Chk()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        Dim strTabName As String = ""
        Dim ddSubTab As ComboBox = Me.panOptions.Controls.Find("ddOptions", True)(0)
        If TypeOf (ddSubTab.SelectedValue) Is DataRowView Then
            strTabName = ddSubTab.SelectedValue.Item("TabName")
        Else
            strTabName = ddSubTab.SelectedValue
        End If
        Dim lbSelected As CheckedListBox = Me.panOptions.Controls.Find("lbOptions", True)(0)

        Dim strFieldName As String = ""
        If TypeOf (lbSelected.SelectedValue) Is DataRowView Then
            strFieldName = lbSelected.SelectedValue.Item("OptName")
        Else
            strFieldName = lbSelected.SelectedValue
        End If


        Dim blnFlag As Boolean = lbSelected.CheckedItems.Contains(lbSelected.SelectedItem)

        ' Follows the same update-or-add rule as MixSummary_Sel, keyed by the option name read
        ' from the right list.
        If _ReportOpts(strFieldName) Then
            _ReportOpts.Item(strFieldName).Enabled = blnFlag
        Else
            _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, strFieldName, TorroVik.Layout.TabFields(strFieldName, eFieldSource.All).FieldTrans, blnFlag)
        End If
        If Not _IsLoading Then
            OptionChanged()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixSummary.Chk Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Restores a saved report. Each total field from the layouts in List("") gets its Enabled flag
    ''' from the stored value, and new ones are added as Mix options with a unit-extended label
    ''' built as in MixSummary_Ctr. After that, both check boxes are set and the two lists are
    ''' refreshed.
    ''' </summary>
    Public Sub MixSummary_Cust()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True
        Dim lyrField As iTabLayout
        Dim strFieldTrans As String
        Dim strUOMName As String
        Dim blnSetting As Boolean
        For Each lyrField In TorroVik.Layout.TabLayouts.List("")
            If Not lyrField.TotField Is Nothing Then
                strFieldTrans = lyrField.TotField.FieldTrans
                strUOMName = lyrField.TotField.UOMName
                If strUOMName.Length > 0 And strUOMName <> "-" And Not Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)) Is Nothing Then
                    Select Case Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMType
                        Case eUOMType.Number
                            If Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMName = "%" Then
                                strUOMName = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMTrans
                                strFieldTrans = strFieldTrans & " " & strUOMName
                            Else
                                strUOMName = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strUOMName)).UOMTrans
                                strFieldTrans = strFieldTrans & " (" & strUOMName & ")"
                            End If
                        Case Else
                    End Select
                End If
                ' Compared case-sensitively against "True", which matches what MixSummary_Save
                ' writes; a missing key yields an empty string and so False.
                blnSetting = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, lyrField.TotField.FieldName) = "True", True, False)
                ' An existing option keeps its current label and only takes the stored flag, so
                ' strFieldTrans matters only when the option is created.
                If _ReportOpts(lyrField.TotField.FieldName) Then
                    _ReportOpts.Item(lyrField.TotField.FieldName).Enabled = blnSetting
                Else
                    _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, lyrField.TotField.FieldName, strFieldTrans, blnSetting)
                End If
            End If
        Next
        Dim formDisclaimer As CheckBox = CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' Upper-casing first means "True", "TRUE" and "true" all count as checked. Changing
        ' Checked raises CheckedChanged, so OptionChanged runs for each box whose state actually
        ' changes.
        formDisclaimer.Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        Dim formConAsFed As CheckBox = CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox)
        formConAsFed.Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)
        Me.Cursor = Cursors.Default
        _IsLoading = True
        MixSummary_Ctr()
        ' MixSummary_Ctr clears _IsLoading when it finishes, so the flag is raised again to keep
        ' MixSummary_Sel from calling OptionChanged, and it is lowered only after both refreshes.
        _IsLoading = True
        MixSummary_Sel()
        _IsLoading = False
        Exit Sub
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixSummary.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Prompts for a report name and stores the Mix options and both check box states under that
    ''' name through PutSetting.
    ''' </summary>
    Public Sub MixSummary_Save()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        ' Suggests "My Custom Summary" when the current report is the built-in custom one, and
        ' otherwise offers the current report name.
        Dim strDefault As String = IIf(_ReportSel.ReportName = "Custom Mix Summary", "My Custom Summary", _ReportSel.ReportName)
        Dim rptName As String = InputBox(Translation.Translate("Message.EnterReportName", "Enter a name for your new report", False), Translation.Translate("Title.Save", "Save", False), strDefault)
        ' Cancelling the input box returns an empty string, so nothing is saved.
        If rptName.Length = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf rptName.Length > 100 Then
            ' Longer names are cut, so a 130-character entry keeps its first 100 characters.
            rptName = rptName.Substring(0, 100)
        End If
        Dim rptOpt As ReportDefinitions.iReportOpt
        For Each rptOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, False)
            ' Flags are stored as the exact strings "True" and "False" that MixSummary_Cust tests
            ' for.
            PutSetting(rptName, _ReportSel.StandardName, rptOpt.OptName, IIf(rptOpt.Enabled, "True", "False"))
        Next
        ' Boolean.ToString also yields "True" or "False", which MixSummary_Cust reads back after
        ' upper-casing.
        PutSetting(rptName, _ReportSel.StandardName, "cbxDisclaimer", CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString())
        PutSetting(rptName, _ReportSel.StandardName, "cbxConAsFed", CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString())
        Me.Cursor = Cursors.Default
        Exit Sub
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixSummary.Save Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


    ''' <summary>
    ''' Returns the SettingValue of the first row in _ReportTable's view whose SettingKey equals the
    ''' given key. Returns an empty string when no row matches, or when an error is raised, such as
    ''' an unset table or a null value.
    ''' </summary>
    Private Function GetSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String) As String
        On Error GoTo HandleErr
        Dim strOutput As String = ""
        Dim dRow As DataRowView
        For Each dRow In _ReportTable.DataView
            If dRow.Item("SettingKey") = SettingKey Then
                strOutput = dRow.Item("SettingValue")
                Exit For
            End If
        Next
        Return strOutput
HandleErr:
        Logging.LogError("frmMixReport.GetSetting Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Updates the value of the row whose name, target and key all match. When none matches, it
    ''' adds a new Report-type row holding all four values.
    ''' </summary>
    Private Sub PutSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String, ByVal SettingValue As String)
        On Error GoTo HandleErr
        Dim blnUpdated As Boolean = False
        ' With no table loaded, the call stores nothing and raises no error.
        If _ReportTable Is Nothing Then
            Exit Sub
        End If
        Dim dRow As DataRowView
        For Each dRow In _ReportTable.DataView
            If dRow.Item("SettingName") = SettingName And dRow.Item("SettingTarget") = SettingTarget _
                    And dRow.Item("SettingKey") = SettingKey Then
                dRow.Item("SettingValue") = SettingValue
                blnUpdated = True
                Exit For
            End If
        Next
        ' Reached only when no existing row matched, so each name, target and key combination gets
        ' at most one row from this method.
        If Not blnUpdated Then
            Dim tmpRow As DataRowView = _ReportTable.DataView.AddNew()
            tmpRow.Item("SettingType") = "Report"
            tmpRow.Item("SettingName") = SettingName
            tmpRow.Item("SettingTarget") = SettingTarget
            tmpRow.Item("SettingKey") = SettingKey
            tmpRow.Item("SettingValue") = SettingValue
        End If
        Exit Sub
HandleErr:
        Logging.LogError("frmMixReport.PutSetting Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
