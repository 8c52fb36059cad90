' Keeps the Mix report's chosen options in _ReportOpts in step with two checked lists and with
' saved settings. MixCustom_Cust loads the feed field of each tab layout that has one as an
' option, enabled from the setting stored under the selected report. It then rebinds the lists
' through MixCustom_Ctr and MixCustom_Sel while _IsLoading is set. MixCustom_Sel handles a tick in
' clbOptions and rebuilds lbOptions, while MixCustom_Chk handles a tick in lbOptions without
' rebuilding, and both refuse a tick once ten Mix options are counted. MixCustom_Save writes the
' option states and two check boxes under a name the user enters.
Partial Friend Class frmMixReport

    Inherits System.Windows.Forms.Form

    Public Sub MixCustom_Sel()
        ' Any runtime error jumps to Catch_Clause, which restores the cursor and logs the error
        ' instead of passing it to the caller.
        On Error GoTo Catch_Clause
        Me.Cursor = Cursors.WaitCursor

        ' Both lists are found by name anywhere under panOptions; if either is absent,
        ' Find(...)(0) fails and control goes to Catch_Clause.
        Dim clb As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        Dim lb As CheckedListBox = CType(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)

        Dim val As String = ""
        ' When the field list is data-bound, SelectedValue is a row and the key is its FieldName
        ' column; otherwise the value itself is the field name.
        If TypeOf clb.SelectedValue Is DataRowView Then
            val = CStr(CType(clb.SelectedValue, DataRowView).Item("FieldName"))
        Else
            val = CStr(clb.SelectedValue)
        End If

        ' Whether the selected item is now ticked decides below if its option is enabled or
        ' disabled.
        Dim blnChecked As Boolean = clb.CheckedItems.Contains(clb.SelectedItem)

        ' A tick is refused once _ReportOpts counts 10 or more Mix options: the item is unticked,
        ' the option disabled, and the rebind below is skipped.
        If blnChecked And _ReportOpts.Count(ReportDefinitions.iReportSource.Mix) >= 10 Then
            MsgBox(Translate("Error.OptionLimit", "", False), MsgBoxStyle.Information, Translate("Title.Invalid", "", False))
            clb.SetItemChecked(clb.SelectedIndex, False)
            _ReportOpts.Item(val).Enabled = False
            GoTo CleanUp
        End If

        If val Is Nothing Then
            ' No item is picked when MixCustom_Cust calls this only to rebind the list.
        ElseIf _ReportOpts(val) Then
            _ReportOpts.Item(val).Enabled = blnChecked
        Else
            Dim fld As iFieldDef = TorroVik.Layout.TabFields(val, eFieldSource.All)
            _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, val, fld.FieldTrans, blnChecked)
        End If

        ' Rebinding clears every tick in lbOptions, so the loop restores them from each option's
        ' Enabled flag.
        lb.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
        lb.ValueMember = "OptName"
        lb.DisplayMember = "OptTrans"

        For i As Integer = 0 To lb.Items.Count - 1
            If _ReportOpts.Item(lb.Items(i).Item("OptName")) IsNot Nothing Then
                If _ReportOpts.Item(lb.Items(i).Item("OptName")).Enabled = True Then
                    lb.SetItemChecked(i, True)
                End If
            End If
        Next

        ' While loading, OptionChanged is not raised, so bulk updates from MixCustom_Cust do not
        ' trigger it.
        If _IsLoading = False Then
            OptionChanged()
        End If

CleanUp:
        Me.Cursor = Cursors.Default
        Exit Sub

Catch_Clause:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixCustom.Sel Line " & Err.Erl.ToString, Err.Number.ToString, Err.Description, True)

    End Sub
    ''' <summary>
    ''' Mirrors MixCustom_Sel for a tick made directly in lbOptions, where the key is the OptName
    ''' column; the list is not rebound because the tick is already shown.
    ''' </summary>
    Public Sub MixCustom_Chk()
        On Error GoTo Catch_Clause
        Me.Cursor = Cursors.WaitCursor

        Dim lb As CheckedListBox = CType(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
        Dim val As String = ""

        If TypeOf lb.SelectedValue Is DataRowView Then
            val = CStr(CType(lb.SelectedValue, DataRowView).Item("OptName"))
        Else
            val = CStr(lb.SelectedValue)
        End If

        Dim blnChecked As Boolean = lb.CheckedItems.Contains(lb.SelectedItem)

        ' Over the limit the tick is undone and the option disabled; OptionChanged is raised only
        ' when the change is accepted.
        If blnChecked And _ReportOpts.Count(ReportDefinitions.iReportSource.Mix) >= 10 Then
            MsgBox(Translate("Error.OptionLimit", "", False), MsgBoxStyle.Information, Translate("Title.Invalid", "", False))
            lb.SetItemChecked(lb.SelectedIndex, False)
            _ReportOpts.Item(val).Enabled = False
        Else
            If _ReportOpts(val) Then
                _ReportOpts.Item(val).Enabled = blnChecked
            Else
                Dim fld As iFieldDef = TorroVik.Layout.TabFields(val, eFieldSource.All)
                _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, val, fld.FieldTrans, blnChecked)
            End If

            If _IsLoading = False Then
                OptionChanged()
            End If
        End If

CleanUp:
        Me.Cursor = Cursors.Default
        Exit Sub

Catch_Clause:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixCustom.Chk Line " & Err.Erl.ToString, Err.Number.ToString, Err.Description, True)

    End Sub
    Public Sub MixCustom_Cust()
        On Error GoTo Catch_Clause
        Me.Cursor = Cursors.WaitCursor
        ' _IsLoading stays set for the whole load, so neither the option updates nor the calls at
        ' CleanUp raise OptionChanged.
        _IsLoading = True
        For Each tl As iTabLayout In TorroVik.Layout.TabLayouts.List("")
            If tl.FeedField Is Nothing = False Then

                ' The caption is the translated field name plus its unit: a Number unit named %
                ' follows after a space, and any other Number unit goes in parentheses, so a unit
                ' translated as kg turns Weight into Weight (kg). Other unit types, a blank or -
                ' unit, or a unit not in UOMs add nothing.
                Dim fn As String = tl.FeedField.FieldTrans
                ' UOM
                Dim uom As String = tl.FeedField.UOMName
                If uom.Length > 0 And uom <> "-" And UOMs.Item(uom) Is Nothing = False Then
                    Select Case UOMs.Item(uom).UOMType
                        Case eUOMType.Number
                            If UOMs.Item(uom).UOMName = "%" Then
                                uom = UOMs.Item(uom).UOMTrans
                                fn &= " " & uom
                            Else
                                uom = UOMs.Item(uom).UOMTrans
                                fn &= " (" & uom & ")"
                            End If
                        Case Else
                    End Select
                End If
                ' Only a stored value of exactly True enables the option; this test is
                ' case-sensitive, unlike the check boxes below, which compare upper-cased text.
                Dim opt As Boolean = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, tl.FeedField.FieldName) = "True", True, False)

                If _ReportOpts(tl.FeedField.FieldName) Then
                    _ReportOpts.Item(tl.FeedField.FieldName).Enabled = opt
                Else
                    _ReportOpts.Add(ReportDefinitions.iReportSource.Mix, tl.FeedField.FieldName, fn, opt)
                End If
            End If
        Next

        CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)

CleanUp:
        Me.Cursor = Cursors.Default
        ' _IsLoading is set before each rebinding call so neither raises OptionChanged, and it is
        ' cleared only after both, so later user ticks do raise it.
        _IsLoading = True
        MixCustom_Ctr()
        _IsLoading = True
        MixCustom_Sel()
        _IsLoading = False
        Exit Sub

Catch_Clause:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixCustom.Cust Line " & Err.Erl.ToString, Err.Number.ToString, Err.Description, True)

    End Sub
    Public Sub MixCustom_Save()
        On Error GoTo Catch_Clause
        Me.Cursor = Cursors.WaitCursor

        ' Saving from the built-in Custom Mix Report suggests My Custom Mix; any other selected
        ' report suggests its own name, so saving again writes over its settings.
        Dim rptName As String = IIf(_ReportSel.ReportName = "Custom Mix Report", "My Custom Mix", _ReportSel.ReportName)
        rptName = InputBox(Translate("Message.EnterReportName", "Enter a name for your new report", False), Translate("Title.Save", "Save", False), rptName)
        ' InputBox returns an empty string on Cancel as well as on a blank entry, so both end
        ' without saving; names over 100 characters are cut to the first 100.
        If rptName.Length = 0 Then
            GoTo CleanUp
        ElseIf rptName.Length > 100 Then
            rptName = rptName.Substring(0, 100)
        End If

        ' Each option is stored as True or False under the entered name and current standard, the
        ' text MixCustom_Cust reads back when that report is selected.
        For Each opt As ReportDefinitions.iReportOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, False)
            PutSetting(rptName, _ReportSel.StandardName, opt.OptName, IIf(opt.Enabled, "True", "False"))
        Next
        PutSetting(rptName, _ReportSel.StandardName, "cbxDisclaimer", CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        PutSetting(rptName, _ReportSel.StandardName, "cbxConAsFed", CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)

CleanUp:
        Me.Cursor = Cursors.Default
        Exit Sub

Catch_Clause:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixCustom.Save Line " & Err.Erl.ToString, Err.Number.ToString, Err.Description, True)

    End Sub
End Class
