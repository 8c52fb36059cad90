' Builds and runs a custom ration report from a dynamically built options panel, and saves mix
' settings. RationCustom_Opt adds the panel's controls, and RationCustom_Run later finds them
' again by name. RationCustom_Run flattens each qualifying feed into one DataTable row, adding
' numbered Custom column groups for matching report options. It passes that table and translated
' label parameters to a modal frmReport. MixConfig_Save stores control values under the current
' report and standard names. Because controls are fetched with Find(...)(0), a missing control
' raises an error that the routine's handler logs.
Option Explicit On
Option Infer Off

Imports Microsoft.Reporting.WinForms

Partial Friend Class frmRationReport
  Inherits System.Windows.Forms.Form

  Public Sub MixConfig_Save()
    On Error GoTo ErrorHandler

    Cursor = Cursors.WaitCursor

    ' Find(...)(0) assumes ddMix exists somewhere under panOptions. If it is absent, the index
    ' error jumps to ErrorHandler and none of the settings below are saved.
    Dim cmbMix As ComboBox = CType(panOptions.Controls.Find("ddMix", True)(0), ComboBox)
    Dim txtSize As TextBox
    Dim txtPrec As TextBox
    Dim cbxDisclaimer As CheckBox
    Dim cbxConAsFed As CheckBox
    Dim val As String = ""

    ' When the combo is bound to rows without a usable value member, SelectedValue is the
    ' DataRowView itself, so FeedRef is read from it. Otherwise SelectedValue is already the
    ' stored value.
    If TypeOf (cmbMix.SelectedValue) Is DataRowView Then
      val = CStr(cmbMix.SelectedValue.Item("FeedRef"))
    Else
      val = CStr(cmbMix.SelectedValue)
    End If
    ' Settings are keyed by report name, standard name and control name, so each report/standard
    ' pair keeps its own values.
    PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, cmbMix.Name, val)

    txtSize = CType(panOptions.Controls.Find("txtSize", True)(0), TextBox)
    PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtSize.Name, CStr(txtSize.Text))

    txtPrec = CType(panOptions.Controls.Find("txtPrecision", True)(0), TextBox)
    PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtPrec.Name, CStr(txtPrec.Text))

    cbxDisclaimer = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
    ' The checkbox keys are literal strings equal to the control names. Boolean.ToString stores
    ' "True" or "False".
    PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", cbxDisclaimer.Checked.ToString)

    cbxConAsFed = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox)
    PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed", cbxConAsFed.Checked.ToString)

    Cursor = Cursors.Default
    Exit Sub

' Restores the cursor before logging so a failure never leaves the wait cursor showing.
ErrorHandler:
    Cursor = Cursors.Default
    LogError("frmRationReport.MixConfig.Save Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
  End Sub

  Public Sub RationCustom_Run()
    On Error GoTo ErrorHandler

    Cursor = Cursors.WaitCursor

    Dim reportParams As New List(Of ReportParameter)()
    Dim rptTables As List(Of ReportDataSource)

    Dim cbxDisclaimer As CheckBox
    Dim blnConAsFed As Boolean
    Dim strCatalog As String
    Dim strClient As String
    Dim strMill As String
    Dim strFooter As String
    Dim strDisclaimer As String
    Dim strReportDisclaimer As String
    Dim dt As DataTable
    Dim intRationID As Integer

    Dim rowRatFrm As DataRow
    Dim colNames As Collection
    Dim intCount As Integer
    Dim dsDatOpt As ReportDefinitions.iReportOpt
    Dim calcDM As CalcInt
    Dim calcAsFed As CalcInt
    Dim calcReset As CalcInt

    rptTables = New List(Of ReportDataSource)

    ' These five columns always exist. Ration fields and numbered Custom columns are added lazily
    ' inside the feed loop.
    dt = New DataTable()
    dt.Columns.Add("RationHeader", GetType(System.String))
    dt.Columns.Add("CatalogName", GetType(System.String))
    dt.Columns.Add("ClientName", GetType(System.String))
    dt.Columns.Add("MillName", GetType(System.String))
    dt.Columns.Add("FeedName", GetType(System.String))

    intRationID = CInt(_RatInt._RatRec("RationID").DataValue)

    strCatalog = CStr(Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & _RatInt._RatRec("CatalogID").DataValue, ""))
    strClient = ""
    ' An unknown client or mill reference yields Nothing from the lookup, leaving the name blank
    ' rather than failing.
    If Clients(CStr(_RatInt._RatRec("ClientRef").DataValue)) IsNot Nothing Then strClient = Clients(CStr(_RatInt._RatRec("ClientRef").DataValue)).ClientName
    strMill = ""
    If Mills(CStr(_RatInt._RatRec("MillRef").DataValue)) IsNot Nothing Then strMill = Mills(CStr(_RatInt._RatRec("MillRef").DataValue)).MillName

    ' Despite its name, strFooter holds the ration header text, which fills the RationHeader
    ' column on every row.
    strFooter = RationHeader(_RatInt)

    Dim showunmixed As Boolean = CType(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked
    blnConAsFed = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
    strDisclaimer = ""

    ' Exactly one of calcDM or calcAsFed is built, chosen by the as-fed checkbox. Neither object
    ' is read afterwards, so only their construction over _RatInt and _TotRec takes effect.
    If Not blnConAsFed Then
      calcDM = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
    End If
    If blnConAsFed Then
      calcAsFed = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
    End If

    If blnConAsFed Then
      strDisclaimer = Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)
    End If

    colNames = _RatInt(eFieldSource.Feed)

    For Each propFeedInt As FeedRec In _RatInt._FeedInt.Feeds
      ' And binds tighter than Or, so the test is available And ((not unmixed And empty MixRef) Or
      ' (unmixed And not FeedMixed)). With unmixed off, only feeds with no mix reference appear.
      ' With it on, feeds whose FeedMixed is False appear.
      If propFeedInt.IsAvailable And (showunmixed = False And propFeedInt.Item("MixRef").DataValue.ToString().Length = 0 Or (showunmixed = True And propFeedInt.Item("FeedMixed").DataValue = False)) Then
        rowRatFrm = dt.Rows.Add()
        ' Every ration record field is copied into each feed row, so ration-level values repeat
        ' per feed. Each column is created on first use with that field's SystemType.
        For Each fldFeed As Object In _RatInt._RatRec.Fields
          If Not dt.Columns.Contains(fldFeed.FieldName) Then dt.Columns.Add(fldFeed.FieldName, fldFeed.SystemType)
          rowRatFrm(fldFeed.FieldName) = fldFeed.DispValue
        Next
        rowRatFrm("RationHeader") = strFooter
        rowRatFrm("CatalogName") = strCatalog
        rowRatFrm("ClientName") = strClient
        rowRatFrm("MillName") = strMill

        rowRatFrm("FeedName") = propFeedInt.Item("FeedName").DispValue

        ' The counter restarts for every feed, so numbered column groups line up across rows only
        ' when feeds carry the same matching options.
        intCount = 0
        For Each dsDatOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Ration, True)
          ' Options not present among the feed's fields are skipped without using up a number. For
          ' example, with options A, B and C and a feed having only A and C, Custom01 holds A and
          ' Custom02 holds C.
          If propFeedInt.Fields.Contains(dsDatOpt.OptName) Then
            intCount += 1
            Dim objFeedFld As Object = propFeedInt.Item(dsDatOpt.OptName)
            Dim layTabLay As iTabLayout = TorroVik.Layout.TabLayouts(dsDatOpt.OptName, False)
            ' Format(intCount, "00") gives a two-digit suffix, so 3 becomes "03". The typed
            ' columns take the SystemType of whichever feed field first creates them.
            If Not dt.Columns.Contains("CustomName" & Format(intCount, "00")) Then dt.Columns.Add("CustomName" & Format(intCount, "00"), GetType(System.String))
            If Not dt.Columns.Contains("CustomUOM" & Format(intCount, "00")) Then dt.Columns.Add("CustomUOM" & Format(intCount, "00"), GetType(System.String))
            If Not dt.Columns.Contains("CustomFeed" & Format(intCount, "00")) Then dt.Columns.Add("CustomFeed" & Format(intCount, "00"), CType(objFeedFld.SystemType, System.Type))
            If Not dt.Columns.Contains("CustomCon" & Format(intCount, "00")) Then dt.Columns.Add("CustomCon" & Format(intCount, "00"), CType(objFeedFld.SystemType, System.Type))
            If Not dt.Columns.Contains("CustomReq" & Format(intCount, "00")) Then dt.Columns.Add("CustomReq" & Format(intCount, "00"), CType(objFeedFld.SystemType, System.Type))
            If Not dt.Columns.Contains("CustomTot" & Format(intCount, "00")) Then dt.Columns.Add("CustomTot" & Format(intCount, "00"), CType(objFeedFld.SystemType, System.Type))
            If Not dt.Columns.Contains("CustomDif" & Format(intCount, "00")) Then dt.Columns.Add("CustomDif" & Format(intCount, "00"), CType(objFeedFld.SystemType, System.Type))
            Dim strFieldTrans As String = CStr(objFeedFld.FieldTrans)
            Dim strUOMName As String = CStr(objFeedFld.UOMName)

            ' For fields whose names start with Custom, the display name and unit come from the
            ' ration's custom headers when colNames has an entry for the field.
            If objFeedFld.FieldName.StartsWith("Custom") And colNames IsNot Nothing Then
              If colNames.Contains(CStr(objFeedFld.FieldName)) Then
                strFieldTrans = DirectCast(colNames(objFeedFld.FieldName), iCustomHeader).FieldName
                strUOMName = DirectCast(colNames(objFeedFld.FieldName), iCustomHeader).FeedUOM
              End If
            End If

            ' The unit is replaced by its translation only when it is non-empty, not "-", and
            ' found after conversion. Otherwise the raw text is kept.
            If strUOMName.Length > 0 And Not strUOMName = "-" And Not UOMs.Item(_RatInt._UOMInt.Convert(strUOMName)) Is Nothing Then
              strUOMName = UOMs.Item(_RatInt._UOMInt.Convert(strUOMName)).UOMTrans
            End If

            rowRatFrm("CustomName" & Format(intCount, "00")) = strFieldTrans
            rowRatFrm("CustomUOM" & Format(intCount, "00")) = strUOMName
            rowRatFrm("CustomFeed" & Format(intCount, "00")) = propFeedInt.Item(CStr(objFeedFld.FieldName)).DispValue

            ' Concentration, requirement, total and difference values come from the ration totals
            ' record, so they are identical on every feed row. They stay DBNull when the option
            ' has no tab layout or the layout lacks that field.
            If Not layTabLay Is Nothing Then
              If layTabLay.ConField IsNot Nothing Then rowRatFrm("CustomCon" & Format(intCount, "00")) = _RatInt._TotRec.Fields(layTabLay.ConField.FieldName).DispValue
              If layTabLay.ReqField IsNot Nothing Then rowRatFrm("CustomReq" & Format(intCount, "00")) = _RatInt._TotRec.Fields(layTabLay.ReqField.FieldName).DispValue
              If layTabLay.TotField IsNot Nothing Then rowRatFrm("CustomTot" & Format(intCount, "00")) = _RatInt._TotRec.Fields(layTabLay.TotField.FieldName).DispValue
              If layTabLay.DifField IsNot Nothing Then rowRatFrm("CustomDif" & Format(intCount, "00")) = _RatInt._TotRec.Fields(layTabLay.DifField.FieldName).DispValue
            End If
          End If
        Next
      End If
    Next
    ' The data source name is the dataset name the report definition file must use to bind this
    ' table.
    rptTables.Add(New ReportDataSource("Reporting_Ration", dt))

    reportParams.Clear()

    reportParams.Add(New ReportParameter("FontSize", Repository.FontSize, True))
    reportParams.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
    ' ReportFooter carries the as-fed message only when as-fed concentrations were chosen,
    ' otherwise an empty string.
    reportParams.Add(New ReportParameter("ReportFooter", strDisclaimer, True))
    reportParams.Add(New ReportParameter("Phone", Translate("Label.Phone", "Phone", False), True))
    reportParams.Add(New ReportParameter("Client", Translate("Label.Client", "Client", False), True))
    reportParams.Add(New ReportParameter("PreparedBy", Translate("Label.PreparedBy", "Prepared By", False), True))
    reportParams.Add(New ReportParameter("PreparedFor", Translate("Label.PreparedFor", "Prepared For", False), True))
    reportParams.Add(New ReportParameter("Date", Translate("Label.Date", "Date", False), True))
    reportParams.Add(New ReportParameter("Ration", Translate("Label.Ration", "Ration", False), True))
    reportParams.Add(New ReportParameter("Catalog", Translate("Label.Catalog", "Catalog", False), True))
    reportParams.Add(New ReportParameter("Units", Translate("Label.Units", "Units", False), True))
    reportParams.Add(New ReportParameter("FeedName", Translate("Title.FeedName", "Feed Name", False), True))
    reportParams.Add(New ReportParameter("Concentrations", Translate("Title.Concentrations", "Concentrations", False), True))
    reportParams.Add(New ReportParameter("Totals", Translate("Title.Totals", "Totals", False), True))
    reportParams.Add(New ReportParameter("Requirements", Translate("Title.Requirements", "Requirements", False), True))
    reportParams.Add(New ReportParameter("Differences", Translate("Title.Differences", "Differences", False), True))

    cbxDisclaimer = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
    ' The disclaimer text is passed only when the checkbox is ticked. A blank parameter is still
    ' added so the report always receives it.
    strReportDisclaimer = CStr(IIf(cbxDisclaimer.Checked, _Disclaimer, ""))
    reportParams.Add(New ReportParameter("ReportDisclaimer", strReportDisclaimer, True))

    reportParams.Add(New ReportParameter("RationID", CStr(intRationID), True))

    Dim frmReport As frmReport = New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, reportParams, rptTables)

    ' ShowDialog blocks, so the reset and disposal below run only after the user closes the
    ' report.
    frmReport.ShowDialog(mdiMain)

    ' After an as-fed run, a new CalcInt on the DM concentration basis is built, so the as-fed
    ' choice does not carry over to later work.
    If blnConAsFed Then
      calcReset = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
    End If

    dt.Dispose()
    dt = Nothing

    Cursor = Cursors.Default
    Exit Sub

ErrorHandler:
    Cursor = Cursors.Default
    ' The same DM reset runs on failure, so an error mid-report still leaves the DM basis in
    ' place.
    If blnConAsFed Then calcReset = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
    LogError("frmRationReport.RationCustom.Run Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
  End Sub

  Public Sub RationCustom_Opt()

    ' Each control added below has its Name set where another routine looks it up. The options
    ' dropdown is "ddOptions", the two lists are "clbOptions" and "lbOptions", and the three
    ' checkboxes are cbxDisclaimer, cbxUnmixed and cbxConAsFed.
    Cursor = Cursors.WaitCursor

    Dim labInstr As New Label()
    labInstr.Top = 10
    labInstr.Left = 10
    labInstr.Height = 20
    labInstr.Width = panOptions.ClientSize.Width - 20
    labInstr.Text = Translate("Message.SelectFieldOptions", "Select the desired fields to include in the report", False)
    panOptions.Controls.Add(labInstr)

    Dim cmbTabs As New ComboBox()
    cmbTabs.Name = "ddOptions"
    cmbTabs.Top = 30
    cmbTabs.Left = 10
    ' Two equal columns share the width minus 30 pixels of margins. For a 400-pixel panel, each is
    ' 185 wide, and the right column starts at 205.
    cmbTabs.Width = CInt((panOptions.ClientSize.Width - 30) / 2)
    cmbTabs.DropDownStyle = ComboBoxStyle.DropDownList
    cmbTabs.DataSource = TorroVik.Layout.Tabs.DataTable(True)
    cmbTabs.ValueMember = "TabName"
    cmbTabs.DisplayMember = "TabTrans"
    panOptions.Controls.Add(cmbTabs)
    AddHandler cmbTabs.SelectedIndexChanged, AddressOf RationCustom_Ctr

    Dim clbOptions As New CheckedListBox()
    clbOptions.Name = "clbOptions"
    clbOptions.Top = 60
    clbOptions.Left = 10
    clbOptions.Width = CInt((panOptions.ClientSize.Width - 30) / 2)
    ' Subtracting 110 pixels from the height leaves room below the lists for the two rows of
    ' checkboxes.
    clbOptions.Height = panOptions.ClientSize.Height - 110
    clbOptions.CheckOnClick = True
    panOptions.Controls.Add(clbOptions)
    AddHandler clbOptions.KeyUp, AddressOf RationCustom_Sel
    AddHandler clbOptions.MouseUp, AddressOf RationCustom_Sel

    Dim labSelect As New Label()
    labSelect.Top = 35
    labSelect.Left = CInt((panOptions.ClientSize.Width - 30) / 2 + 20)
    labSelect.Width = CInt((panOptions.ClientSize.Width - 30) / 2)
    labSelect.Height = 20
    labSelect.Text = Translate("Message.SelectedOptions", "Selected options", False)
    labSelect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    panOptions.Controls.Add(labSelect)

    Dim lstSelect As New CheckedListBox()
    lstSelect.Name = "lbOptions"
    lstSelect.Top = 60
    lstSelect.Left = CInt((panOptions.ClientSize.Width - 30) / 2 + 20)
    lstSelect.Width = CInt((panOptions.ClientSize.Width - 30) / 2)
    lstSelect.Height = panOptions.ClientSize.Height - 110
    lstSelect.CheckOnClick = True
    ' The right-hand list is bound to the Ration report options, the same source RationCustom_Run
    ' iterates when building Custom columns.
    lstSelect.DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Ration)
    lstSelect.ValueMember = "OptName"
    lstSelect.DisplayMember = "OptTrans"
    panOptions.Controls.Add(lstSelect)
    AddHandler lstSelect.KeyUp, AddressOf RationCustom_Chk
    AddHandler lstSelect.MouseUp, AddressOf RationCustom_Chk

    Dim cbxDisclaimer As New CheckBox()
    cbxDisclaimer.Name = "cbxDisclaimer"
    cbxDisclaimer.Top = panOptions.ClientSize.Height - 50
    cbxDisclaimer.Left = 10
    cbxDisclaimer.Height = 20
    cbxDisclaimer.Width = CInt((panOptions.ClientSize.Width - 20) / 2)
    cbxDisclaimer.Text = Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
    AddHandler cbxDisclaimer.CheckedChanged, AddressOf OptionChanged
    panOptions.Controls.Add(cbxDisclaimer)

    ' The checkbox variable is reused for each new control. Only the Name given to each one
    ' determines what RationCustom_Run and MixConfig_Save find.
    cbxDisclaimer = New CheckBox()
    cbxDisclaimer.Name = "cbxUnmixed"
    cbxDisclaimer.Top = panOptions.ClientSize.Height - 50
    cbxDisclaimer.Left = CInt(10 + (panOptions.ClientSize.Width - 20) / 2)
    cbxDisclaimer.Height = 20
    cbxDisclaimer.Width = CInt((panOptions.ClientSize.Width - 20) / 2)
    cbxDisclaimer.Text = Translate("Title.ShowUnmixed", "Show feeds un-mixed", False)
    AddHandler cbxDisclaimer.CheckedChanged, AddressOf OptionChanged
    panOptions.Controls.Add(cbxDisclaimer)

    cbxDisclaimer = New CheckBox()
    cbxDisclaimer.Name = "cbxConAsFed"
    ' The as-fed checkbox takes the full width on the last row, 25 pixels above the bottom, below
    ' the two side-by-side checkboxes at 50.
    cbxDisclaimer.Top = panOptions.ClientSize.Height - 25
    cbxDisclaimer.Left = 10
    cbxDisclaimer.Height = 20
    cbxDisclaimer.Width = panOptions.ClientSize.Width - 20
    cbxDisclaimer.Text = Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
    AddHandler cbxDisclaimer.CheckedChanged, AddressOf OptionChanged
    panOptions.Controls.Add(cbxDisclaimer)

    Cursor = Cursors.Default

  End Sub

 End Class
