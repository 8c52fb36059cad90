' Builds the mix configuration report for the form and manages the report's options. MixConfig_Opt
' creates the option controls in panOptions: size, decimals, a disclaimer checkbox and an as-fed
' checkbox. MixConfig_Cust fills those controls from stored settings, and MixConfig_Save writes
' them back. MixConfig_Run reads the controls, builds one DataTable row per feed in the mix plus a
' list of report parameters, and shows frmReport modally. All four methods look up the controls by
' name, so MixConfig_Opt must run first. MixConfig_Run swaps out _MixInt._MixRec for the duration
' of the report and may switch concentrations to an as-fed basis, undoing both afterwards or in
' its error handler.
Partial Friend Class frmMixReport
    Inherits System.Windows.Forms.Form

#Region "Report"

    Public Sub MixConfig_Run()
        On Error GoTo ErrorHandler
        ' Ration as-fed total, read from the totals record. It is the denominator for every feed's
        ' AsFedCon percentage below.
        Dim _lRatTot As Decimal = CDec(_MixInt._TotRec.Item("AsFedTot").DispValue)
#Region "Insure required fields are not blank"
        Dim _txtSize As TextBox = panOptions.Controls.Find("txtSize", True)(0)
        Dim _txtPrecision As TextBox = panOptions.Controls.Find("txtPrecision", True)(0)
        ' A blank or non-numeric size or precision sets _Halt and leaves before the cursor changes
        ' or any state is swapped, so there is nothing to restore.
        If _txtSize.Text.Length = 0 Then _Halt = True : Exit Sub
        If IsNumeric(_txtSize.Text) = False Then _Halt = True : Exit Sub
        If _txtPrecision.Text.Length = 0 Then _Halt = True : Exit Sub
        If IsNumeric(_txtPrecision.Text) = False Then _Halt = True : Exit Sub
#End Region
        ' These are read from the current mix record before it is replaced below. FeedName becomes
        ' the MixName column value.
        Dim _MixID As Integer = _MixInt._MixRec.Item("MixID").DataValue
        Dim _FeedRef As String = _MixInt._MixRec.Item("FeedRef").DataValue
        Dim _FeedName As String = _MixInt._MixRec.Item("FeedName").DataValue
        Me.Cursor = Cursors.WaitCursor

        'Create report parameters
        Dim _parmList As New Generic.List(Of Microsoft.Reporting.WinForms.ReportParameter)
        'Create report datasource
        Dim _dsList As New Generic.List(Of Microsoft.Reporting.WinForms.ReportDataSource)
        'add tables to datasource
        Dim _tbl As New DataTable
        ' Only these four columns are fixed. Every other column is created on first sight from a
        ' mix or feed field name, typed by that field's SystemType. If a feed field has the same
        ' name as a mix field, the feed value overwrites the mix value in the row because the feed
        ' loop runs second.
        _tbl.Columns.Add("RationID", GetType(Integer))
        _tbl.Columns.Add("MixName", GetType(String))
        _tbl.Columns.Add("ClientName", GetType(String))
        _tbl.Columns.Add("MillName", GetType(String))
        'force the mix to include only the selected mix information
        Dim _save As MixRec = _MixInt._MixRec
        ' The current record is kept in _save and replaced with one freshly built for _MixID, so
        ' the rows carry only this mix's fields. It is put back after the dialog closes, or in the
        ' handler.
        _MixInt._MixRec = New MixRec(eFieldSource.Mix, _MixInt._UOMInt, _MixID, Nothing, 0)
        'Client/Mill
        Dim _ClientName As String = ""
        ' A client or mill ref with no match leaves the name as an empty string.
        If Not ClientObj.Clients(_MixInt._MixRec.Item("ClientRef").DataValue) Is Nothing Then _ClientName = ClientObj.Clients(_MixInt._MixRec.Item("ClientRef").DataValue).ClientName
        Dim _MillName As String = ""
        If Not MillObj.Mills(_MixInt._MixRec.Item("MillRef").DataValue) Is Nothing Then _MillName = MillObj.Mills(_MixInt._MixRec.Item("MillRef").DataValue).MillName
        'Set up calculations for as fed
        Dim _IsConAsFed As Boolean = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
        Dim _converted As Boolean = False
        Dim _msg As String = ""
        ' The CalcInt instance is never used again; it is constructed only for what its
        ' constructor does with _MixInt and _TotRec. A matching construction with DMConcentration
        ' follows the report.
        If _IsConAsFed = True Then Dim _conAsFed = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
        ' Tells the error handler whether the as-fed construction has to be reversed.
        _converted = _IsConAsFed
        If _IsConAsFed = True Then _msg = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)
        'Add data to table
        With _tbl
            For Each _oFeed As FeedRec In _MixInt._FeedInt.Feeds
                ' One row is added for each available feed whose MixID matches. Feeds from other
                ' mixes and unavailable feeds are skipped.
                If _oFeed.IsAvailable And _oFeed("MixID").DataValue = _MixID Then
                    Dim _Row As DataRow
                    'add values
                    _Row = _tbl.Rows.Add
                    'add fields
                    'mix fields
                    For Each _oMixField In _MixInt._MixRec.Fields
                        If _tbl.Columns.Contains(_oMixField.FieldName) = False Then _tbl.Columns.Add(_oMixField.FieldName, _oMixField.SystemType)
                        _Row.Item(_oMixField.FieldName) = _oMixField.DispValue
                    Next
                    'feed fields
                    For Each _oFeedField In _oFeed.Fields
                        If _tbl.Columns.Contains(_oFeedField.FieldName) = False Then _tbl.Columns.Add(_oFeedField.FieldName, _oFeedField.SystemType)
                        If _oFeedField.FieldName.ToString.ToLower = "AsFedCon".ToLower Then
                            ' The percentage is worked out from AsFedAmt rather than taken from
                            ' the stored field. For example, AsFedAmt 250 with a ration total of
                            ' 1000 gives 25. A zero total yields 0 instead of dividing by zero.
                            _Row.Item(_oFeedField.FieldName) = If(_lRatTot = 0, 0D, _oFeed.Fields.Item("AsFedAmt").DispValue / _lRatTot * 100)
                        Else
                            _Row.Item(_oFeedField.FieldName) = _oFeedField.DispValue
                        End If
                    Next
                    ' Set after the field loops so these values win over any same-named field
                    ' copied above.
                    _Row.Item("RationID") = _MixID
                    _Row.Item("MixName") = _FeedName
                    _Row.Item("ClientName") = _ClientName
                    _Row.Item("MillName") = _MillName
                End If
            Next
        End With
        'add the config datasource to report datasource
        _dsList.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Reporting_Ration", _tbl))
        'set parameters
        _parmList.Clear()
        ' The third argument makes each parameter visible. The report definition must declare
        ' every name added here.
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("FontSize", Repository.FontSize, True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportFooter", _msg, True))
        Dim _cbxDisclaimer As CheckBox = panOptions.Controls.Find("cbxDisclaimer", True)(0)
        ' The disclaimer text is sent only when the box is ticked; otherwise the parameter is an
        ' empty string.
        Dim _Disc As String = IIf(_cbxDisclaimer.Checked, _Disclaimer, "")
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportDisclaimer", _Disc, True))
        ' Size and precision go through as raw text; they were checked as numeric at the start.
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Size", _txtSize.Text, True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Precision", _txtPrecision.Text, True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("lblCostAmt", "Cost per " & _MixInt._UOMInt.AmountUOM & " (AsFed)", True))
        ' The stored cost is converted from its CostUOM to the display amount unit, rounded to the
        ' CostAmt field's precision. The bulk parameter below converts the same cost to the bulk
        ' unit.
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("amtCostAmt", CStr(ConvertUOMValue(CDec(_MixInt._MixRec.Item("CostAmt").DataValue), _MixInt._UOMInt.AmountUOM, _MixInt._MixRec.Item("CostUOM").DataValue, _MixInt._MixRec.Item("CostAmt").Precision)), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("lblCostBulk", "Cost per " & _MixInt._UOMInt.BulkUOM & " (AsFed)", True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("amtCostBulk", CStr(ConvertUOMValue(CDec(_MixInt._MixRec.Item("CostAmt").DataValue), _MixInt._UOMInt.BulkUOM, _MixInt._MixRec.Item("CostUOM").DataValue, _MixInt._MixRec.Item("CostAmt").Precision)), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationID", CStr(_MixID), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))
        ' The Ration and Mix parameters both carry the translated Mix Name label.
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Ration", Translation.Translate("Label.MixName", "Mix Name", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Mix", Translation.Translate("Label.MixName", "Mix Name", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("AsFed", Translation.Translate("Title.AsFed", "AsFed", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Acc", Translation.Translate("Title.Acc", "Acc", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("PctAsFed", Translation.Translate("Title.PctAsFed", "% AsFed", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("DM", Translation.Translate("Title.DM", "DM", False), True))
        _parmList.Add(New Microsoft.Reporting.WinForms.ReportParameter("Totals", Translation.Translate("Title.Totals", "Totals", False), True))
        'load report
        Dim _report As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, _parmList, _dsList)
        ' ShowDialog blocks until the viewer closes, so the restores below happen only after the
        ' user is done with the report.
        _report.ShowDialog(My.Forms.mdiMain)
        'Return calculations
        If _IsConAsFed = True Then Dim _return = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        _converted = False
        'Return mix override
        _MixInt._MixRec = _save
        _tbl.Dispose() : _tbl = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        ' The handler reverses the as-fed construction only if it was flagged, and restores the
        ' mix record only if it had been saved. It then resets the cursor and logs the error.
        If _converted = True Then Dim _undo = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        If _save IsNot Nothing Then _MixInt._MixRec = _save
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixConfig.Run Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Public Sub MixConfig_Opt()
        Me.Cursor = Cursors.WaitCursor

        Dim _aUOM As String = Repository.AmountUOM
        ' Units default to the repository settings and are taken from the open mix when there is
        ' one.
        If _MixInt Is Nothing = False Then _aUOM = _MixInt._UOMInt.AmountUOM
        Dim _eUOM As String = Repository.EnergyUOM
        If _MixInt Is Nothing = False Then _eUOM = _MixInt._UOMInt.EnergyUOM
        Dim _bUOM As String = Repository.BulkUOM
        If _MixInt Is Nothing = False Then _bUOM = _MixInt._UOMInt.BulkUOM

        Dim _lblTxt As New Label
        _lblTxt.Text = Translation.Translate("Message.SelectMixOptions", "Specify the desired mix configuration for the report", False)
        _lblTxt.Top = 10
        _lblTxt.Left = 10
        _lblTxt.Height = 20
        _lblTxt.Width = panOptions.ClientSize.Width - 20
        panOptions.Controls.Add(_lblTxt)

        'Mix Size
        Dim _lblSize As New Label
        ' The control names are the keys that MixConfig_Run, MixConfig_Cust and MixConfig_Save use
        ' with Controls.Find and as setting names.
        Dim _txtSize As New TextBox : _txtSize.Name = "txtSize"
        _lblSize.Top = 42
        _lblSize.Left = 10
        _lblSize.Width = 100
        ' The colon in the translated label is replaced with the unit from UOMs.ConvertUOM in
        ' parentheses. For example, "Size of Mix:" becomes "Size of Mix (unit):".
        _lblSize.Text = Translation.Translate("Label.MixSize", "Size of Mix:", False).Replace(":", " (" & UOMs.ConvertUOM("kg", _aUOM, _eUOM, _bUOM) & "):")
        panOptions.Controls.Add(_lblSize)

        _txtSize.Text = ""
        _txtSize.Top = 40
        ' Each text box sits just right of its label, at 10 + 100 = 110.
        _txtSize.Left = _lblSize.Left + _lblSize.Width
        _txtSize.Width = 50
        _txtSize.TextAlign = HorizontalAlignment.Center
        ' All four option controls report changes through the same OptionChanged handler.
        AddHandler _txtSize.TextChanged, AddressOf OptionChanged
        panOptions.Controls.Add(_txtSize)

        'Precision
        Dim _lblPrecision As New Label
        Dim _txtPrecision As New TextBox : _txtPrecision.Name = "txtPrecision"
        _lblPrecision.Top = 72
        _lblPrecision.Left = 10
        _lblPrecision.Width = 100
        _lblPrecision.Text = Translation.Translate("Label.NoofDecimals", "# of Decimals:", False)
        panOptions.Controls.Add(_lblPrecision)

        _txtPrecision.Text = ""
        _txtPrecision.Top = 70
        _txtPrecision.Left = _lblPrecision.Left + _lblPrecision.Width
        _txtPrecision.Width = 50
        _txtPrecision.TextAlign = HorizontalAlignment.Center
        AddHandler _txtPrecision.TextChanged, AddressOf OptionChanged
        panOptions.Controls.Add(_txtPrecision)

        'disclaimer
        Dim _cbxDisclaimer As New CheckBox : _cbxDisclaimer.Name = "cbxDisclaimer"
        With _cbxDisclaimer
            ' Both checkboxes are placed relative to the panel's bottom edge, 50 and 25 pixels up,
            ' so they stay below the text boxes whatever the panel height.
            .Top = panOptions.ClientSize.Height - 50
            .Left = 10
            .Height = 20
            ' The disclaimer box takes half the usable width; the as-fed box below takes the full
            ' width.
            .Width = (panOptions.ClientSize.Width - 20) / 2
            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(_cbxDisclaimer)
        End With

        'report as fed
        Dim _cbxConAsFed As New CheckBox : _cbxConAsFed.Name = "cbxConAsFed"
        With _cbxConAsFed
            .Top = panOptions.ClientSize.Height - 25
            .Left = 10
            .Height = 20
            .Width = panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(_cbxConAsFed)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Public Sub MixConfig_Cust()
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor

        Dim _oControl As TextBox
        _oControl = panOptions.Controls.Find("txtSize", True)(0)
        ' Settings are keyed by report name, standard name and control name, the same keys
        ' MixConfig_Save writes.
        _oControl.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _oControl.Name)
        _oControl = panOptions.Controls.Find("txtPrecision", True)(0)
        _oControl.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _oControl.Name)

        ' MixConfig_Save stores Boolean.ToString, so "True" round-trips through the upper-case
        ' comparison. Any other stored text, including an empty value, leaves the box unchecked.
        CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)
        Me.Cursor = Cursors.Default
        Exit Sub
' A control missing from panOptions makes the Find index fail, which lands here and is logged.
ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixConfig.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Public Sub MixConfig_Save()
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor

        Dim _oControl As TextBox
        _oControl = panOptions.Controls.Find("txtSize", True)(0)
        ' Text is stored exactly as typed, even when blank or non-numeric. Validation happens only
        ' when the report runs.
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, _oControl.Name, _oControl.Text)
        _oControl = panOptions.Controls.Find("txtPrecision", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, _oControl.Name, _oControl.Text)

        ' Checkbox states are saved as "True" or "False", the form that MixConfig_Cust reads back.
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed", CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmMixReport.MixConfig.Save Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class
