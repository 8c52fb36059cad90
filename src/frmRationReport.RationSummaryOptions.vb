' Builds and runs the options panel for the ration summary report, where the user picks which
' ration total fields or analysis fields the report includes. RationSummary_Opt creates each
' control once and gives it a name, and the other methods find the controls again by those names,
' so a rename must be made in every lookup. A tab drop-down, with an extra Analysis entry added,
' decides which lists are active. Picking a tab runs RationSummary_Ctr to fill the left list.
' Clicking or typing in the left list runs RationSummary_Sel, and in the right list runs
' RationSummary_Chk; both store the choice in _ReportOpts and call OptionChanged unless _IsLoading
' is set.
Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

#Region "RationSummary"
    'options panel 
    Public Sub RationSummary_Opt()
        Me.Cursor = Cursors.WaitCursor

        Dim lab As New Label
        lab.Top = 10 : lab.Left = 10 : lab.Height = 20
        lab.Width = panOptions.ClientSize.Width - 20
        lab.Text = Translation.Translate("Message.SelectFieldOptions", "Select the desired fields to include in the report", False)
        panOptions.Controls.Add(lab)

        ' Splitting on the bar gives two values, which Rows.Add writes to the tab table's columns
        ' in order. The untranslated "Analysis" is the value the other methods compare against to
        ' switch to the analysis lists.
        Dim lclAnalysis As String = "Analysis|" & Translation.Translate("Title.Analysis", "Analysis", False)

        Dim lab1 As Label


        Dim dd As New ComboBox
        dd.Name = "ddOptions"
        With dd
            .Top = 30 : .Left = 10
            ' Two columns share the width less 30 pixels of margins. With a 430-pixel panel each
            ' column is 200 wide, the right one starts at 220 and ends at 420. The Double from /
            ' is converted to Integer when assigned.
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = TorroVik.Layout.Tabs.DataTable(True)
            .ValueMember = "TabName" : .DisplayMember = "TabTrans"
            With DirectCast(.DataSource, DataTable)
                .Rows.Add(lclAnalysis.Split("|"c))
            End With
            panOptions.Controls.Add(dd)
            ' The handler is added after binding and after the extra row is added, so neither step
            ' runs RationSummary_Ctr here; the left list stays empty until the selection changes.
            AddHandler .SelectedIndexChanged, AddressOf RationSummary_Ctr
        End With
        Dim clbRation As New CheckedListBox()
        clbRation.Name = "clbOptions"
        With clbRation ' list box
            .Top = 60 : .Left = 10
            .Width = (panOptions.ClientSize.Width - 30) / 2
            ' Lists run from 60 down to 50 pixels above the bottom, which is where the first row
            ' of check boxes starts. With a 400-pixel panel that is 60 to 350.
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True
            panOptions.Controls.Add(clbRation)
            ' KeyUp and MouseUp fire after CheckOnClick has toggled the item, so CheckedItems
            ' already holds the new state when RationSummary_Sel reads it. An arrow key also fires
            ' it, which saves the newly selected item's current state unchanged.
            AddHandler clbRation.KeyUp, AddressOf RationSummary_Sel
            AddHandler clbRation.MouseUp, AddressOf RationSummary_Sel
        End With
        Dim clbAnalysis As New CheckedListBox()
        clbAnalysis.Name = "clbAnalysis"
        With clbAnalysis ' list box
            .Top = 60 : .Left = 10
            ' Starts hidden and spans both columns; RationSummary_Ctr swaps it in for the ration
            ' lists when the Analysis tab is picked.
            .Width = panOptions.ClientSize.Width - 20
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True
            .Visible = False
            panOptions.Controls.Add(clbAnalysis)
            AddHandler clbAnalysis.KeyUp, AddressOf RationSummary_Sel
            AddHandler clbAnalysis.MouseUp, AddressOf RationSummary_Sel
        End With
        lab1 = New Label
        With lab1
            .Top = 35 : .Left = ((panOptions.ClientSize.Width - 30) / 2) + 20 : .Width = (panOptions.ClientSize.Width - 30) / 2 : .Height = 20
            .Text = Translation.Translate("Message.SelectedOptions", "Selected options", False)
            .TextAlign = ContentAlignment.MiddleCenter
            panOptions.Controls.Add(lab1)
        End With
        Dim lbRation As New CheckedListBox()
        lbRation.Name = "lbOptions"
        With lbRation ' list box
            .Top = 60 : .Left = ((panOptions.ClientSize.Width - 30) / 2) + 20 : .Width = (panOptions.ClientSize.Width - 30) / 2 ' spread options over 2 columns 
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True ' 1 click usability
            ' Bound to the options already stored in _ReportOpts for the Ration source, so earlier
            ' choices show up at once.
            .DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Ration)
            .ValueMember = "OptName"
            .DisplayMember = "OptTrans"
            panOptions.Controls.Add(lbRation)
            AddHandler lbRation.KeyUp, AddressOf RationSummary_Chk
            AddHandler lbRation.MouseUp, AddressOf RationSummary_Chk
        End With
        Dim lbAnalysis As New CheckedListBox()
        lbAnalysis.Name = "lbAnalysis"
        With lbAnalysis ' list box
            .Top = 60 : .Left = ((panOptions.ClientSize.Width - 30) / 2) + 20 : .Width = (panOptions.ClientSize.Width - 30) / 2 ' spread options over 2 columns 
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True ' 1 click usability
            .DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Analysis)
            .ValueMember = "OptName"
            .DisplayMember = "OptTrans"
            .Visible = False
            panOptions.Controls.Add(lbAnalysis)
            AddHandler lbAnalysis.KeyUp, AddressOf RationSummary_Chk
            AddHandler lbAnalysis.MouseUp, AddressOf RationSummary_Chk
        End With

        Dim cbxDisclaimer As New CheckBox
        cbxDisclaimer.Name = "cbxDisclaimer"
        With cbxDisclaimer
            ' Two check boxes share the row at 50 pixels from the bottom, and the as-fed box takes
            ' the full width 25 pixels from the bottom.
            .Top = panOptions.ClientSize.Height - 50 : .Left = 10 : .Height = 20
            .Width = (panOptions.ClientSize.Width - 20) / 2
            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
            ' All three check boxes route changes through OptionChanged; they do not touch
            ' _ReportOpts here.
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(cbxDisclaimer)
        End With
        Dim cbxUnmixed As New CheckBox
        cbxUnmixed.Name = "cbxUnmixed"
        With cbxUnmixed
            .Top = panOptions.ClientSize.Height - 50 : .Left = 10 + ((panOptions.ClientSize.Width - 20) / 2) : .Height = 20
            .Width = (panOptions.ClientSize.Width - 20) / 2
            .Text = Translation.Translate("Title.ShowUnmixed", "Show feeds un-mixed", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(cbxUnmixed)
        End With
        Dim cbxConAsFed As New CheckBox
        cbxConAsFed.Name = "cbxConAsFed"
        With cbxConAsFed
            .Top = panOptions.ClientSize.Height - 25 : .Left = 10 : .Height = 20
            .Width = panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(cbxConAsFed)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs when the tab selection changes: it rebinds the left list to that tab's fields, labels
    ''' them with units, and ticks those already enabled in _ReportOpts.
    ''' </summary>
    Public Sub RationSummary_Ctr()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        ' While this is set, RationSummary_Sel and RationSummary_Chk skip OptionChanged. Both exit
        ' paths clear it, including the error path.
        _IsLoading = True
        ' Custom headers keyed by field name, used below to replace the label and unit of fields
        ' whose names start with Custom.
        Dim lclHeaders As Collection = _RatInt(eFieldSource.Tot)

        Dim dd As ComboBox = DirectCast(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        Dim clbRation As CheckedListBox = DirectCast(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        Dim lbRation As CheckedListBox = DirectCast(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
        Dim clbAnalysis As CheckedListBox = DirectCast(panOptions.Controls.Find("clbAnalysis", True)(0), CheckedListBox)

        Dim lclTab As String = ""
        Dim i As Integer
        Dim lclField As iTabLayout
        Dim lclTrans As String, lclUOM As String
        ' SelectedValue can be the whole DataRowView instead of the TabName value, depending on
        ' binding state, so both forms are read.
        If TypeOf dd.SelectedValue Is DataRowView Then
            lclTab = dd.SelectedValue.Item("TabName")
        Else
            lclTab = dd.SelectedValue
        End If
        If lclTab = "Analysis" Then
            clbAnalysis.DataSource = Analysis.AnalysisFields.DataTable("")
            clbAnalysis.ValueMember = "AnalysisName" : clbAnalysis.DisplayMember = "AnalysisTrans"
            For i = 0 To clbAnalysis.Items.Count - 1
                ' Each item is first unticked and then ticked only if its option exists and is
                ' enabled, so ticks from the previous tab do not carry over.
                clbAnalysis.SetItemChecked(i, False)  ' clear out any of the items
                If _ReportOpts.Item(clbAnalysis.Items(i).Item("AnalysisName")) IsNot Nothing Then
                    If _ReportOpts.Item(clbAnalysis.Items(i).Item("AnalysisName")).Enabled Then
                        clbAnalysis.SetItemChecked(i, True)
                    End If
                End If
            Next
            ' Only the analysis field list is shown; both ration lists are hidden.
            clbAnalysis.Visible = True : clbRation.Visible = False : lbRation.Visible = False
        Else
            ' Binds to the tab's total fields. The loop below rewrites each row's FieldTrans,
            ' which is what the list displays.
            clbRation.DataSource = TorroVik.Layout.TabLayouts.TotalFields(lclTab)  'total fields, not commodity fields
            clbRation.ValueMember = "FieldName" : clbRation.DisplayMember = "FieldTrans"
            For i = 0 To clbRation.Items.Count - 1
                lclField = TorroVik.Layout.TabLayouts(clbRation.Items(i).Item("FieldName"), False) ' this will find the default field if the field is custom
                If lclField IsNot Nothing Then ' get this from summary values
                    If lclField.TotField IsNot Nothing Then
                        lclTrans = lclField.TotField.FieldTrans
                        lclUOM = lclField.TotField.UOMName
                        ' A custom field takes its label and unit from lclHeaders only when a
                        ' header with that field name exists; otherwise the layout's own values
                        ' stay.
                        If lclField.TotField.FieldName.StartsWith("Custom") And lclHeaders IsNot Nothing Then
                            If lclHeaders.Contains(lclField.TotField.FieldName) Then
                                lclTrans = DirectCast(lclHeaders.Item(lclField.TotField.FieldName), iCustomHeader).FieldName
                                lclUOM = DirectCast(lclHeaders.Item(lclField.TotField.FieldName), iCustomHeader).FeedUOM
                            End If
                        End If
                        ' A unit is appended only when it is not empty, not "-", and found in
                        ' Conversion.UOMs after _UOMInt.Convert. Only Number-type units change the
                        ' label.
                        If lclUOM.Length > 0 And lclUOM <> "-" And Conversion.UOMs.Item(_RatInt._UOMInt.Convert(lclUOM)) IsNot Nothing Then
                            Select Case Conversion.UOMs.Item(_RatInt._UOMInt.Convert(lclUOM)).UOMType
                                Case eUOMType.Number
                                    ' A percent unit is appended after a space and any other
                                    ' number unit goes in brackets: "Fat" with % gives "Fat %",
                                    ' and "Weight" with a unit translated "kg" gives "Weight
                                    ' (kg)".
                                    If Conversion.UOMs.Item(_RatInt._UOMInt.Convert(lclUOM)).UOMName = "%" Then
                                        lclUOM = Conversion.UOMs.Item(_RatInt._UOMInt.Convert(lclUOM)).UOMTrans
                                        lclTrans &= " " & lclUOM
                                    Else
                                        lclUOM = Conversion.UOMs.Item(_RatInt._UOMInt.Convert(lclUOM)).UOMTrans
                                        lclTrans &= " (" & lclUOM & ")"
                                    End If
                            End Select
                        End If
                        ' Written back into the bound row, so the list shows the label with its
                        ' unit.
                        clbRation.Items(i).Item("FieldTrans") = lclTrans
                    End If
                End If
                clbRation.SetItemChecked(i, False) ' clear out any of the items
                If _ReportOpts.Item(clbRation.Items(i).Item("FieldName")) IsNot Nothing Then
                    If _ReportOpts.Item(clbRation.Items(i).Item("FieldName")).Enabled Then
                        clbRation.SetItemChecked(i, True)
                    End If
                End If
            Next
            ' The ration pair is shown and the analysis field list is hidden.
            clbAnalysis.Visible = False : clbRation.Visible = True : lbRation.Visible = True
        End If
        _IsLoading = False
        Me.Cursor = Cursors.Default : Exit Sub
' Logs the error with Err.Erl so the failing statement can be found; the cursor and loading flag
' are already reset.
HandleErr:
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationSummary.Ctr Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Handles the left list: it saves the selected item's ticked state in _ReportOpts, then
    ''' rebinds the matching right list so added options appear there.
    ''' </summary>
    Public Sub RationSummary_Sel()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        Dim lclOpts As String = ""
        Dim dd As ComboBox = DirectCast(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        If TypeOf dd.SelectedValue Is DataRowView Then
            lclOpts = dd.SelectedValue.Item("TabName")
        Else
            lclOpts = dd.SelectedValue
        End If
        Dim clb As CheckedListBox
        Dim lclEnabled As Boolean
        Dim lb As CheckedListBox
        If lclOpts = "Analysis" Then
            clb = DirectCast(panOptions.Controls.Find("clbAnalysis", True)(0), CheckedListBox)
            lb = DirectCast(panOptions.Controls.Find("lbAnalysis", True)(0), CheckedListBox)
            ' lclOpts held the tab name; it now holds the selected field name.
            lclOpts = ""
            If TypeOf clb.SelectedValue Is DataRowView Then
                lclOpts = clb.SelectedValue.Item("AnalysisName")
            Else
                lclOpts = clb.SelectedValue
            End If
            ' The ticked state of the selected item only; other items in the list are not saved
            ' here.
            lclEnabled = clb.CheckedItems.Contains(clb.SelectedItem)
            If lclOpts Is Nothing Then
                ' No item is picked when RationSummary_Cust calls this only to rebind the list.
            ElseIf _ReportOpts(lclOpts) Then
                ' An option already in _ReportOpts only has its Enabled flag updated.
                _ReportOpts.Item(lclOpts).Enabled = lclEnabled
            Else
                ' A new option is created under the Analysis source, with its label from TabFields
                ' and the state just read.
                _ReportOpts.Add(ReportDefinitions.iReportSource.Analysis, lclOpts, TorroVik.Layout.TabFields(lclOpts, eFieldSource.All).FieldTrans, lclEnabled)
            End If
            ' Rebinding reloads the right list from _ReportOpts, so an option added above shows at
            ' once. The loop then ticks the enabled ones.
            lb.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Analysis)
            lb.ValueMember = "OptName" : lb.DisplayMember = "OptTrans"
            For i As Integer = 0 To lb.Items.Count - 1
                If _ReportOpts.Item(lb.Items(i).Item("OptName")) IsNot Nothing Then
                    If _ReportOpts.Item(lb.Items(i).Item("OptName")).Enabled Then
                        lb.SetItemChecked(i, True)
                    End If
                End If
            Next
        Else
            clb = DirectCast(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
            lb = DirectCast(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
            lclOpts = ""
            If TypeOf clb.SelectedValue Is DataRowView Then
                ' Same steps as the analysis branch, using the field name and the Ration source.
                lclOpts = clb.SelectedValue.Item("FieldName")
            Else
                lclOpts = clb.SelectedValue
            End If
            lclEnabled = clb.CheckedItems.Contains(clb.SelectedItem)
            If lclOpts Is Nothing Then
                ' No item is picked when RationSummary_Cust calls this only to rebind the list.
            ElseIf _ReportOpts(lclOpts) Then
                _ReportOpts.Item(lclOpts).Enabled = lclEnabled
            Else
                ' The label is read from TabFields, not from the unit-suffixed text
                ' RationSummary_Ctr put in the left list.
                _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, lclOpts, TorroVik.Layout.TabFields(lclOpts, eFieldSource.All).FieldTrans, lclEnabled)
            End If
            lb.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Ration)
            lb.ValueMember = "OptName" : lb.DisplayMember = "OptTrans"
            For i As Integer = 0 To lb.Items.Count - 1
                If _ReportOpts.Item(lb.Items(i).Item("OptName")) IsNot Nothing Then
                    If _ReportOpts.Item(lb.Items(i).Item("OptName")).Enabled Then
                        lb.SetItemChecked(i, True)
                    End If
                End If
            Next
        End If
        ' Not called while RationSummary_Ctr is filling the lists.
        If _IsLoading = False Then OptionChanged()
        Me.Cursor = Cursors.Default : Exit Sub
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationSummary.Sel Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Handles the right list: it saves the selected option's ticked state in _ReportOpts. The list
    ''' is not rebound, so its contents do not change.
    ''' </summary>
    Public Sub RationSummary_Chk()
        On Error GoTo HandleErr
        Me.Cursor = Cursors.WaitCursor
        Dim lclOpts As String = ""
        Dim dd As ComboBox = DirectCast(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        If TypeOf dd.SelectedValue Is DataRowView Then
            lclOpts = dd.SelectedValue.Item("TabName")
        Else
            lclOpts = dd.SelectedValue
        End If
        Dim lb As CheckedListBox
        Dim lclEnabled As Boolean
        If lclOpts = "Analysis" Then
            lb = DirectCast(panOptions.Controls.Find("lbAnalysis", True)(0), CheckedListBox)
            lclOpts = ""
            If TypeOf lb.SelectedValue Is DataRowView Then
                lclOpts = lb.SelectedValue.Item("OptName")
            Else
                lclOpts = lb.SelectedValue
            End If
            ' As in RationSummary_Sel, the check state has already been toggled when the key or
            ' mouse event arrives.
            lclEnabled = lb.CheckedItems.Contains(lb.SelectedItem)
            ' The right list is bound to _ReportOpts' own table, so the option usually exists and
            ' only Enabled changes; otherwise it is added under the Analysis source.
            If _ReportOpts(lclOpts) Then
                _ReportOpts.Item(lclOpts).Enabled = lclEnabled
            Else
                _ReportOpts.Add(ReportDefinitions.iReportSource.Analysis, lclOpts, TorroVik.Layout.TabFields(lclOpts, eFieldSource.All).FieldTrans, lclEnabled)
            End If
        Else
            lb = DirectCast(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)
            lclOpts = ""
            If TypeOf lb.SelectedValue Is DataRowView Then
                lclOpts = lb.SelectedValue.Item("OptName")
            Else
                lclOpts = lb.SelectedValue
            End If
            lclEnabled = lb.CheckedItems.Contains(lb.SelectedItem)
            ' Same update-or-add rule for the ration options, under the Ration source.
            If _ReportOpts(lclOpts) Then
                _ReportOpts.Item(lclOpts).Enabled = lclEnabled
            Else
                _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, lclOpts, TorroVik.Layout.TabFields(lclOpts, eFieldSource.All).FieldTrans, lclEnabled)
            End If
        End If
        ' Skipped while _IsLoading is set, as in RationSummary_Sel.
        If _IsLoading = False Then OptionChanged()
        Me.Cursor = Cursors.Default : Exit Sub
' Only the cursor is reset here; _IsLoading is left as it was.
HandleErr:
        Me.Cursor = Cursors.Default
        Logging.LogError("frmRationReport.RationSummary.Chk Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region


End Class
