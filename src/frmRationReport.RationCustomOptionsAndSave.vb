' Builds, edits and stores the option set of the custom ration report shown on the panOptions
' panel. RationCustom_Ctr fills the clbOptions list with the fields of the tab picked in
' ddOptions. RationCustom_Sel and RationCustom_Chk copy ticks from clbOptions and lbOptions into
' _ReportOpts and allow no new tick once the Ration option count reaches 10. RationCustom_Cust
' reloads the saved flags and three check boxes under the current report name, then runs Ctr and
' Sel again. RationCustom_Save writes them back under a name the user gives. _IsLoading is shared
' state that keeps OptionChanged from firing while lists are rebuilt, and each method logs trapped
' errors after restoring the cursor.
Partial Class frmRationReport
    Inherits System.Windows.Forms.Form

#Region "Variables"


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Each field's label is built from its translation plus a unit suffix, and each row is ticked
    ''' from the Enabled flag stored in _ReportOpts.
    ''' </summary>
    Public Sub RationCustom_Ctr()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True

        ' Holds custom headers keyed by field name, read as iCustomHeader below; it may be
        ' Nothing, so every use is guarded.
        Dim oFeedFields As Collection = _RatInt(eFieldSource.Feed)
        ' Find searches nested controls too; if no control matches, indexing the empty result
        ' raises an error, which the handler logs.
        Dim oddOptions As ComboBox = DirectCast(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        Dim oOptions As CheckedListBox = DirectCast(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        Dim sTabName As String = ""
        ' When the combo has no usable ValueMember its selected value is the whole DataRowView, so
        ' the TabName column is read from it; otherwise the value is already the tab name.
        If TypeOf (oddOptions.SelectedValue) Is DataRowView Then
            sTabName = CStr(oddOptions.SelectedValue.Item("TabName"))
        Else
            sTabName = CStr(oddOptions.SelectedValue)
        End If

        Dim oLayout As iTabLayout
        oOptions.DataSource = TorroVik.Layout.TabLayouts.FeedFields(sTabName)
        oOptions.ValueMember = "FieldName"
        oOptions.DisplayMember = "FieldTrans"
        Dim iPtr As Integer
        Dim sFieldTrans As String
        Dim sFieldUOM As String

        For iPtr = 0 To (oOptions.Items.Count - 1)
            oLayout = TorroVik.Layout.TabLayouts(CStr(oOptions.Items(iPtr).Item("FieldName")), False)
            If Not oLayout Is Nothing Then
                If Not oLayout.FeedField Is Nothing Then
                    sFieldTrans = oLayout.FeedField.FieldTrans
                    sFieldUOM = oLayout.FeedField.UOMName
                    ' Fields named Custom… take their display name and unit from the custom
                    ' header, when one exists, in place of the layout's defaults.
                    If (oLayout.FeedField.FieldName.StartsWith("Custom") And Not (oFeedFields Is Nothing)) Then
                        If (oFeedFields.Contains(oLayout.FeedField.FieldName)) Then
                            sFieldTrans = CType(oFeedFields(oLayout.FeedField.FieldName), iCustomHeader).FieldName
                            sFieldUOM = CType(oFeedFields(oLayout.FeedField.FieldName), iCustomHeader).FeedUOM
                        End If
                    End If
                    ' VB's And does not short-circuit, so the unit lookup runs even when the unit
                    ' is blank or "-"; a label is changed only when all three tests pass.
                    If (sFieldUOM.Length > 0) And (Not (sFieldUOM = "-")) And Not UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)) Is Nothing Then
                        Select Case UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMType
                            Case eUOMType.Number
                                ' Percent units follow the name after a space, other number units
                                ' go in brackets. For example, Protein with a unit translated as
                                ' kg becomes "Protein (kg)", and Fat with a percent unit
                                ' translated as % becomes "Fat %". Non-number units leave the
                                ' label as it is.
                                If UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMName = "%" Then
                                    sFieldUOM = UOMs.Item(sFieldUOM).UOMTrans
                                    sFieldTrans = sFieldTrans & " " & sFieldUOM
                                Else
                                    sFieldUOM = UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMTrans
                                    sFieldTrans = sFieldTrans & " (" & sFieldUOM & ")"
                                End If
                            Case Else
                                'will never treat it this way
                        End Select
                    End If
                    ' Writes the label into the bound row's FieldTrans column, which is the list's
                    ' DisplayMember.
                    oOptions.Items(iPtr).Item("FieldTrans") = sFieldTrans
                End If
            End If
            ' Every row is unticked first, then ticked only if _ReportOpts has that field and it
            ' is enabled; a field not yet in _ReportOpts stays unticked.
            oOptions.SetItemChecked(iPtr, False)
            If Not _ReportOpts.Item(CStr(oOptions.Items(iPtr).Item("FieldName"))) Is Nothing Then
                If _ReportOpts.Item(CStr(oOptions.Items(iPtr).Item("FieldName"))).Enabled Then
                    oOptions.SetItemChecked(iPtr, True)
                End If
            End If
        Next iPtr
        ' Cleared here as well as in the handler, so a failed load does not leave OptionChanged
        ' suppressed.
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationCustom.Ctr Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Handles a tick in clbOptions, records it in _ReportOpts, then rebuilds lbOptions from the
    ''' Ration options.
    ''' </summary>
    Public Sub RationCustom_Sel()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        Dim oclbOptions As CheckedListBox = DirectCast(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        Dim bChecked As Boolean
        Dim oOptions As CheckedListBox = DirectCast(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
        Dim sFieldName As String = ""

        If TypeOf (oclbOptions.SelectedValue) Is DataRowView Then
            sFieldName = CStr(oclbOptions.SelectedValue.Item("FieldName"))
        Else
            sFieldName = CStr(oclbOptions.SelectedValue)
        End If
        ' The tick state is read from CheckedItems because the item's own value carries no check
        ' flag.
        bChecked = oclbOptions.CheckedItems.Contains(oclbOptions.SelectedItem)
        ' Only a new tick is limited; unticking is always allowed. With the count already at 10,
        ' an eleventh tick is undone in the list and left disabled in _ReportOpts.
        If bChecked And _ReportOpts.Count(ReportDefinitions.iReportSource.Ration) >= 10 Then
            MsgBox(Translation.Translate("Error.OptionLimit", "", False), MsgBoxStyle.Information, Translation.Translate("Title.Invalid", "", False))
            oclbOptions.SetItemChecked(oclbOptions.SelectedIndex, False)
            _ReportOpts.Item(sFieldName).Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If sFieldName Is Nothing Then
            ' No item is picked when RationCustom_Cust calls this only to rebind the list.
        ElseIf _ReportOpts(sFieldName) Then
            _ReportOpts.Item(sFieldName).Enabled = bChecked
        Else
            ' A new option takes its label from TabFields, not the unit-suffixed text built in
            ' RationCustom_Ctr.
            _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, sFieldName, TorroVik.Layout.TabFields(sFieldName, eFieldSource.All).FieldTrans, bChecked)
        End If
        ' Rebinding recreates lbOptions with nothing ticked, so the loop below re-ticks each
        ' enabled option.
        oOptions.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Ration)
        oOptions.ValueMember = "OptName"
        oOptions.DisplayMember = "OptTrans"

        For iPtr As Integer = 0 To oOptions.Items.Count - 1
            If Not _ReportOpts.Item(CStr(oOptions.Items(iPtr).Item("OptName"))) Is Nothing Then
                If _ReportOpts.Item(CStr(oOptions.Items(iPtr).Item("OptName"))).Enabled Then
                    oOptions.SetItemChecked(iPtr, True)
                End If
            End If
        Next

        ' Suppressed during RationCustom_Cust so reloading a saved report does not count as a user
        ' change.
        If Not _IsLoading Then OptionChanged()

        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationCustom.Sel Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Handles a tick in lbOptions, keyed by OptName. It applies the same limit and update as
    ''' RationCustom_Sel but does not rebind, so the list keeps its items.
    ''' </summary>
    Public Sub RationCustom_Chk()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        Dim bChecked As Boolean

        Dim oOptions As CheckedListBox = DirectCast(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
        Dim sFieldName As String = ""
        If TypeOf (oOptions.SelectedValue) Is DataRowView Then
            sFieldName = CStr(oOptions.SelectedValue.Item("OptName"))
        Else
            sFieldName = CStr(oOptions.SelectedValue)
        End If

        bChecked = oOptions.CheckedItems.Contains(oOptions.SelectedItem)
        If bChecked And _ReportOpts.Count(ReportDefinitions.iReportSource.Ration) >= 10 Then
            MsgBox(Translation.Translate("Error.OptionLimit", "", False), MsgBoxStyle.Information, Translation.Translate("Title.Invalid", "", False))
            oOptions.SetItemChecked(oOptions.SelectedIndex, False)
            _ReportOpts.Item(sFieldName).Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If _ReportOpts(sFieldName) Then
            _ReportOpts.Item(sFieldName).Enabled = bChecked
        Else
            _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, sFieldName, TorroVik.Layout.TabFields(sFieldName, eFieldSource.All).FieldTrans, bChecked)
        End If

        If Not _IsLoading Then OptionChanged()

        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationCustom.Chk Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Loads a saved report's settings into _ReportOpts and the three check boxes, then refreshes
    ''' both lists.
    ''' </summary>
    Public Sub RationCustom_Cust()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True

        Dim oFeedFields As Collection = _RatInt(eFieldSource.Feed)
        Dim oLayout As iTabLayout
        Dim sFieldTrans As String
        Dim sFieldUOM As String
        Dim bEnabled As Boolean

        ' An option is created or updated for the feed field of every layout returned, so flags
        ' exist before RationCustom_Ctr displays any tab.
        For Each oLayout In TorroVik.Layout.TabLayouts.List("")
            If Not oLayout.FeedField Is Nothing Then
                sFieldTrans = oLayout.FeedField.FieldTrans
                sFieldUOM = oLayout.FeedField.UOMName

                If (oLayout.FeedField.FieldName.StartsWith("Custom") And Not (oFeedFields Is Nothing)) Then
                    If (oFeedFields.Contains(oLayout.FeedField.FieldName)) Then
                        sFieldTrans = CType(oFeedFields(oLayout.FeedField.FieldName), iCustomHeader).FieldName
                        sFieldUOM = CType(oFeedFields(oLayout.FeedField.FieldName), iCustomHeader).FeedUOM
                    End If
                End If
                If (sFieldUOM.Length > 0) And (Not (sFieldUOM = "-")) And Not UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)) Is Nothing Then
                    Select Case UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMType
                        Case eUOMType.Number
                            If UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMName = "%" Then
                                sFieldUOM = UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMTrans
                                sFieldTrans = sFieldTrans & " " & sFieldUOM
                            Else
                                sFieldUOM = UOMs.Item(_RatInt._UOMInt.Convert(sFieldUOM)).UOMTrans
                                sFieldTrans = sFieldTrans & " (" & sFieldUOM & ")"
                            End If
                        Case Else
                            'will never treat it this way
                    End Select
                End If
                ' Only the exact text "True" enables an option, which is what RationCustom_Save
                ' writes; any other stored text leaves it disabled.
                bEnabled = CBool(IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, oLayout.FeedField.FieldName) = "True", True, False))

                If _ReportOpts(oLayout.FeedField.FieldName) Then
                    _ReportOpts.Item(oLayout.FeedField.FieldName).Enabled = bEnabled
                Else
                    _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, oLayout.FeedField.FieldName, sFieldTrans, bEnabled)
                End If
            End If
        Next
        ' These flags compare case-insensitively against the "True" or "False" text written by
        ' Boolean.ToString in RationCustom_Save.
        DirectCast(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = CBool(IIf(CStr(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer")).ToUpper = "TRUE", True, False))
        DirectCast(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked = CBool(IIf(CStr(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxUnmixed")).ToUpper = "TRUE", True, False))
        DirectCast(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = CBool(IIf(CStr(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed")).ToUpper = "TRUE", True, False))

        Me.Cursor = Cursors.Default

        ' RationCustom_Ctr clears _IsLoading when it finishes, so the flag is set again before
        ' RationCustom_Sel to keep OptionChanged from firing; it is cleared only after both have
        ' run.
        _IsLoading = True
        RationCustom_Ctr()
        _IsLoading = True
        RationCustom_Sel()

        _IsLoading = False

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationCustom.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Stores each Ration option's flag and the three check box states under a name the user
    ''' chooses.
    ''' </summary>
    Public Sub RationCustom_Save()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        ' The built-in report name is replaced by a default that does not overwrite it; a report
        ' that is already named is offered under its own name.
        Dim sName As String = CStr(IIf(_ReportSel.ReportName = "Custom Ration Report", "My Custom Ration", _ReportSel.ReportName))
        sName = InputBox(Translation.Translate("Message.EnterReportName", "Enter a name for your new report", False), Translation.Translate("Title.Save", "Save", False), sName)
        ' InputBox returns an empty string on Cancel, so cancelling or clearing the name saves
        ' nothing.
        If sName.Length = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Names are cut to 100 characters, so a name of 120 characters keeps only its first 100.
        If sName.Length > 100 Then
            sName = sName.Substring(0, 100)
        End If

        ' Settings are keyed by report name, StandardName and option name. RationCustom_Cust reads
        ' them back with _ReportSel.ReportName, so a saved set reloads only when that name matches
        ' the one entered here.
        For Each oOpt As ReportDefinitions.iReportOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Ration, False)
            PutSetting(sName, _ReportSel.StandardName, oOpt.OptName, CStr(IIf(oOpt.Enabled, "True", "False")))
        Next

        ' These keys must match the control names RationCustom_Cust looks up, or the check boxes
        ' would not be restored.
        PutSetting(sName, _ReportSel.StandardName, "cbxDisclaimer", DirectCast(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString())
        PutSetting(sName, _ReportSel.StandardName, "cbxUnmixed", DirectCast(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked.ToString())
        PutSetting(sName, _ReportSel.StandardName, "cbxConAsFed", DirectCast(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString())

        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationCustom.Save Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


#End Region

End Class
