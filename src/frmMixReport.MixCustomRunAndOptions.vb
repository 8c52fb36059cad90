' Builds a custom mix report and the option panel that feeds it. MixCustom_Opt creates the panel's
' controls at runtime and names them, so MixCustom_Run and MixCustom_Ctr can find them with
' Controls.Find; it must run first, because indexing an empty Find result raises an error.
' Choosing a tab in ddOptions calls MixCustom_Ctr, which fills clbOptions with that tab's feed
' fields and checks those whose report option is enabled. MixCustom_Run reads the two checkboxes
' and swaps _MixInt._MixRec for a freshly loaded record of the same mix. It then flattens each
' matching feed into one DataTable row, shows the report modally and restores the saved record.
Imports Microsoft.Reporting.WinForms

Partial Friend Class frmMixReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Produces one report row per available feed in the current mix. The mix-level values repeat
    ''' on every row, and numbered custom column groups hold the per-feed values and the totals
    ''' values.
    ''' </summary>
    Public Sub MixCustom_Run()

        ' Any failure jumps to errProc, which resets the cursor, puts back the saved mix record,
        ' rebuilds the dry-matter CalcInt when needed and logs the error.
        On Error GoTo errProc

        ' The mix ID is read from the record in place before the swap below, so the replacement
        ' record is loaded for the same mix.
        Dim intMixID As Integer = _MixInt._MixRec("MixID").DataValue
        Dim strFeedRef As String = _MixInt._MixRec("FeedRef").DataValue

        Me.Cursor = Cursors.WaitCursor

        Dim ReportParams As New List(Of ReportParameter)
        Dim DataSources As New List(Of ReportDataSource)

        ' The four base columns are fixed; the others are added on the fly while rows are filled,
        ' so the schema depends on the mix fields and on which options the feeds carry.
        Dim dt As New DataTable

        ' -- Add the base columns
        dt.Columns.Add("RationID", GetType(Integer))
        dt.Columns.Add("RationName", GetType(String))
        dt.Columns.Add("ClientName", GetType(String))
        dt.Columns.Add("MillName", GetType(String))

        ' -- Save the mix rec
        Dim swMixRec As MixRec = _MixInt._MixRec
        ' The current record is kept in swMixRec. A new MixRec is built from the Mix source for
        ' intMixID and used for the names and the per-row fields until the restore after the
        ' report closes.
        _MixInt._MixRec = New MixRec(eFieldSource.Mix, _MixInt._UOMInt, intMixID)

        Dim strFeedName As String = _MixInt._MixRec("FeedName").DispValue

        Dim strClientName As String = ""
        ' A client reference with no match leaves the name empty rather than failing.
        If ClientObj.Clients.Item(_MixInt._MixRec("ClientRef").DataValue) IsNot Nothing Then
            strClientName = ClientObj.Clients.Item(_MixInt._MixRec("ClientRef").DataValue).ClientName
        End If

        Dim strMillName As String = ""
        ' Same lookup pattern as the client: an unknown mill reference gives an empty mill name.
        If MillObj.Mills.Item(_MixInt._MixRec("MillRef").DataValue) IsNot Nothing Then
            strMillName = MillObj.Mills.Item(_MixInt._MixRec("MillRef").DataValue).MillName
        End If

        ' -- Determine if concentrations as fed
        Dim blnAsFed As Boolean = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
        ' strDisclaimer becomes the ReportFooter parameter. It is separate from the
        ' user-selectable ReportDisclaimer added later.
        Dim strDisclaimer As String = ""
        Dim calcFeed As CalcInt
        Dim calcTot As CalcInt

        ' Exactly one CalcInt is built over the totals record, before any totals value is read
        ' into the table. The concentration property is DMConcentration normally and
        ' AsFedConcentration when the as-fed box is checked.
        If Not blnAsFed Then calcFeed = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        If blnAsFed Then calcTot = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)

        ' Only the as-fed basis gets a footer text; otherwise the footer stays empty.
        If blnAsFed Then
            strDisclaimer = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis")
        End If

        With dt
            ' Feeds are kept only when IsAvailable is true and their MixID equals the report's
            ' mix; if none match, the table has no rows.
            For Each fr As FeedRec In _MixInt._FeedInt.Feeds

                If (fr.IsAvailable And fr("MixID").DataValue = intMixID) Then

                    ' -- Add the row
                    Dim dr As System.Data.DataRow = dt.Rows.Add()

                    ' -- Populate the information
                    For Each fd In _MixInt._MixRec.Fields
                        ' -- Add the column if it doesn't exist
                        If Not .Columns.Contains(fd.FieldName) Then
                            ' A column is created the first time a mix field name is seen, typed
                            ' by that field's SystemType. Every row then receives the same display
                            ' values from the reloaded mix record.
                            .Columns.Add(fd.FieldName, fd.SystemType)
                        End If
                        dr(fd.FieldName) = fd.DispValue
                    Next

                    ' These values are identical on every row. The FeedName column comes from the
                    ' mix field loop above and is then overwritten per row with the feed's own
                    ' name.
                    dr("RationID") = intMixID
                    dr("RationName") = strFeedName
                    dr("ClientName") = strClientName
                    dr("MillName") = strMillName

                    ' -- Populate the feed name
                    dr("FeedName") = fr("FeedName").DispValue

                    ' -- Populate the values for each report field
                    Dim intField As Integer = 0

                    ' intField counts only the options that this feed actually has, so numbering
                    ' is per row. With options A, B and C, a feed lacking B puts A in 01 and C in
                    ' 02, while a feed with all three puts B in 02.
                    For Each ro As ReportDefinitions.iReportOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, True)
                        If fr.Fields.Contains(ro.OptName) Then

                            ' Format(intField, "00") turns 1 into "01", so the groups are named
                            ' CustomName01, CustomUOM01 and so on.
                            intField = intField + 1

                            Dim fldFeed = fr(ro.OptName)
                            ' The layout entry links the feed field to its concentration,
                            ' requirement, total and difference fields in the totals record.
                            Dim tl = TabLayouts.Item(ro.OptName, False)

                            ' -- Add the column name
                            If Not .Columns.Contains("CustomName" & Format(intField, "00")) Then .Columns.Add("CustomName" & Format(intField, "00"), GetType(String))
                            If Not .Columns.Contains("CustomUOM" & Format(intField, "00")) Then .Columns.Add("CustomUOM" & Format(intField, "00"), GetType(String))
                            ' The Feed, Con, Req, Tot and Dif columns take the SystemType of the
                            ' field that first creates that numbered group. Later rows reuse the
                            ' column whatever field lands in that number.
                            If Not .Columns.Contains("CustomFeed" & Format(intField, "00")) Then .Columns.Add("CustomFeed" & Format(intField, "00"), fldFeed.SystemType)
                            If Not .Columns.Contains("CustomCon" & Format(intField, "00")) Then .Columns.Add("CustomCon" & Format(intField, "00"), fldFeed.SystemType)
                            If Not .Columns.Contains("CustomReq" & Format(intField, "00")) Then .Columns.Add("CustomReq" & Format(intField, "00"), fldFeed.SystemType)
                            If Not .Columns.Contains("CustomTot" & Format(intField, "00")) Then .Columns.Add("CustomTot" & Format(intField, "00"), fldFeed.SystemType)
                            If Not .Columns.Contains("CustomDif" & Format(intField, "00")) Then .Columns.Add("CustomDif" & Format(intField, "00"), fldFeed.SystemType)
                            dr("CustomName" & Format(intField, "00")) = fldFeed.FieldTrans

                            ' The unit starts empty and is filled only when the field's unit name
                            ' is non-empty, not "-", and converts to a unit listed in
                            ' Conversion.UOMs; the translated unit name is then used.
                            dr("CustomUOM" & Format(intField, "00")) = ""
                            If fldFeed.UOMName.Length > 0 And fldFeed.UOMName <> "-" And (Conversion.UOMs.Item(_MixInt._UOMInt.Convert(fldFeed.UOMName)) Is Nothing) = False Then
                                dr("CustomUOM" & Format(intField, "00")) = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(fldFeed.UOMName)).UOMTrans
                            End If

                            ' -- Columns
                            dr("CustomFeed" & Format(intField, "00")) = fr(fldFeed.FieldName).DispValue

                            ' The Con, Req, Tot and Dif values come from the totals record, not
                            ' the feed, so every feed row gets the same values for a given field.
                            ' A missing layout or sub-field leaves that cell unset.
                            If tl IsNot Nothing Then
                                If tl.ConField IsNot Nothing Then
                                    dr("CustomCon" & Format(intField, "00")) = _MixInt._TotRec.Fields(tl.ConField.FieldName).DispValue
                                End If

                                If tl.ReqField IsNot Nothing Then
                                    dr("CustomReq" & Format(intField, "00")) = _MixInt._TotRec.Fields(tl.ReqField.FieldName).DispValue
                                End If

                                If tl.TotField IsNot Nothing Then
                                    dr("CustomTot" & Format(intField, "00")) = _MixInt._TotRec.Fields(tl.TotField.FieldName).DispValue
                                End If

                                If tl.DifField IsNot Nothing Then
                                    dr("CustomDif" & Format(intField, "00")) = _MixInt._TotRec.Fields(tl.DifField.FieldName).DispValue
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End With

        ' -- Add the first table
        DataSources.Add(New ReportDataSource("Reporting_Ration", dt))

        ' -- Create the report parameters.  This is the master list of possible parameters
        ReportParams.Clear()
        ' Most parameters are translated captions with English fallbacks. The report definition
        ' can use any of them, and the list is the same whatever options are chosen.
        ReportParams.Add(New ReportParameter("FontSize", Repository.FontSize))
        ReportParams.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans))
        ReportParams.Add(New ReportParameter("ReportFooter", strDisclaimer))
        ReportParams.Add(New ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone")))
        ReportParams.Add(New ReportParameter("Client", Translation.Translate("Label.Client", "Client")))
        ReportParams.Add(New ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By")))
        ReportParams.Add(New ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For")))
        ReportParams.Add(New ReportParameter("Date", Translation.Translate("Label.Date", "Date")))
        ReportParams.Add(New ReportParameter("Ration", Translation.Translate("Label.MixName", "Mix Name")))
        ReportParams.Add(New ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog")))
        ReportParams.Add(New ReportParameter("Units", Translation.Translate("Label.Units", "Units")))
        ReportParams.Add(New ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name")))
        ReportParams.Add(New ReportParameter("Concentrations", Translation.Translate("Title.Concentrations", "Concentrations")))
        ReportParams.Add(New ReportParameter("Totals", Translation.Translate("Title.Totals", "Totals")))
        ReportParams.Add(New ReportParameter("Requirements", Translation.Translate("Title.Requirements", "Requirements")))
        ReportParams.Add(New ReportParameter("Differences", Translation.Translate("Title.Differences", "Differences")))

        ' The disclaimer box is found by the name given in MixCustom_Opt.
        Dim cbxDis As CheckBox = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' IIf evaluates both branches, so _Disclaimer is read even when the box is unchecked.
        Dim disclaimer As String = IIf(cbxDis.Checked, _Disclaimer, "")
        ReportParams.Add(New ReportParameter("ReportDisclaimer", disclaimer))
        ' ReportParameter values are strings, so the mix ID is passed as text.
        ReportParams.Add(New ReportParameter("RationID", CStr(intMixID)))

        ' -- Run the report
        Dim frmRep As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, ReportParams, DataSources)
        ' ShowDialog blocks until the report window closes, so the lines below run only after the
        ' user is done with the report.
        frmRep.ShowDialog(mdiMain)

        ' After an as-fed run, a CalcInt with DMConcentration is built again, the same as the one
        ' used for the dry-matter basis.
        If blnAsFed Then
            calcFeed = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        End If

        ' -- Restore the mix record
        _MixInt._MixRec = swMixRec

        ' The table is disposed only after the modal report has closed, so the viewer no longer
        ' reads from it.
        dt.Dispose()
        dt = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub

' swMixRec is Nothing if the error came before the swap, so the guard keeps the current record in
' that case.
errProc:
        Me.Cursor = Cursors.Default
        If swMixRec IsNot Nothing Then _MixInt._MixRec = swMixRec
        If blnAsFed Then calcFeed = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        Logging.LogError("frmMixReport.MixCustom.Run Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Adds the option controls to panOptions, arranged as two equal columns: (width - 30) / 2
    ''' each, with the right column starting 20 pixels past the left one. For a width of 500 that
    ''' gives 235-pixel lists, the right one at left 255.
    ''' </summary>
    Public Sub MixCustom_Opt()

        Me.Cursor = Cursors.WaitCursor

        ' The two checkboxes sit 50 and 25 pixels above the panel's bottom, under the lists, which
        ' end 50 pixels above the bottom.
        Dim cbxDis As New CheckBox
        With cbxDis
            .Name = "cbxDisclaimer"
            .Top = panOptions.ClientSize.Height - 50
            .Left = 10
            .Height = 20
            .Width = (panOptions.ClientSize.Width - 20) / 2
            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report")
            ' Both checkboxes report changes through OptionChanged.
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(cbxDis)
        End With

        ' -- ConAsFed
        Dim cbxConAsFed As New CheckBox
        With cbxConAsFed
            .Name = "cbxConAsFed"
            .Top = panOptions.ClientSize.Height - 25
            .Left = 10
            .Height = 20
            .Width = panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis")
            AddHandler .CheckedChanged, AddressOf OptionChanged
            panOptions.Controls.Add(cbxConAsFed)
        End With

        ' -- Toggle Buttons

        Dim lblLabel As New Label
        With lblLabel
            .Top = 10
            .Left = 10
            .Height = 20
            .Width = panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Message.SelectFieldOptions", "Select the desired fields to include in the report")
            panOptions.Controls.Add(lblLabel)
        End With

        Dim ddOptions As New ComboBox
        With ddOptions
            .Name = "ddOptions"
            .Top = 30
            .Left = 10
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' The combo lists the tabs by translated name, and TabName is the value MixCustom_Ctr
            ' reads.
            .DataSource = Tabs.DataTable(True)
            .ValueMember = "TabName"
            .DisplayMember = "TabTrans"
            panOptions.Controls.Add(ddOptions)
            ' The handler is attached after binding and adding, so the combo's initial selection
            ' events do not reach MixCustom_Ctr.
            AddHandler .SelectedIndexChanged, AddressOf MixCustom_Ctr
        End With

        ' Left list: the fields of the chosen tab, filled by MixCustom_Ctr. Key and mouse releases
        ' go to MixCustom_Sel.
        Dim clbOptions As New CheckedListBox
        With clbOptions
            .Name = "clbOptions"
            .Top = 60
            .Left = 10
            .Width = (panOptions.ClientSize.Width - 30) / 2
            ' Starting at 60 and 110 pixels shorter than the panel, the list ends 50 pixels above
            ' the bottom, where the disclaimer checkbox begins.
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True
            panOptions.Controls.Add(clbOptions)
            AddHandler .KeyUp, AddressOf MixCustom_Sel
            AddHandler .MouseUp, AddressOf MixCustom_Sel
        End With

        Dim lblSelected As New Label
        With lblSelected
            .Top = 40
            .Left = ((panOptions.ClientSize.Width - 30) / 2) + 20
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .Height = 20
            .Text = Translation.Translate("Message.SelectedOptions", "Selected options")
            .TextAlign = ContentAlignment.MiddleCenter
            panOptions.Controls.Add(lblSelected)
        End With

        ' Right list: the mix report options bound by OptName, with clicks handled by
        ' MixCustom_Chk.
        Dim lbOptions As New CheckedListBox
        With lbOptions
            .Name = "lbOptions"
            .Top = 60
            .Left = ((panOptions.ClientSize.Width - 30) / 2) + 20
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .Height = panOptions.ClientSize.Height - 110
            .CheckOnClick = True
            .DataSource = _ReportOpts.DataTable(ReportDefinitions.iReportSource.Mix)
            .ValueMember = "OptName"
            .DisplayMember = "OptTrans"
            panOptions.Controls.Add(lbOptions)
            AddHandler .KeyUp, AddressOf MixCustom_Chk
            AddHandler .MouseUp, AddressOf MixCustom_Chk
        End With

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebinds clbOptions to the feed fields of the tab chosen in ddOptions. It decorates each
    ''' field's caption with its unit and checks the fields whose report option exists and is
    ''' enabled. _IsLoading stays True for the whole rebuild and is cleared on both exits.
    ''' </summary>
    Public Sub MixCustom_Ctr()

        On Error GoTo errProc

        Me.Cursor = Cursors.WaitCursor
        _IsLoading = True

        ' -- Get the control references
        Dim ddOptions As ComboBox = CType(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        Dim clbOptions As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)

        Dim strSelTab As String = ""
        ' SelectedValue can be a DataRowView or the TabName value itself; both cases yield the tab
        ' name.
        If TypeOf ddOptions.SelectedValue Is DataRowView Then
            strSelTab = ddOptions.SelectedValue.Item("TabName")
        Else
            strSelTab = ddOptions.SelectedValue
        End If

        ' -- Get the available fields
        clbOptions.DataSource = TabLayouts.FeedFields(strSelTab)
        clbOptions.ValueMember = "FieldName"
        clbOptions.DisplayMember = "FieldTrans"

        ' -- Identify the selected fields
        Dim i As Integer
        Dim tl As iTabLayout
        ' Each list item is a data row, read and written by column name through late binding.
        For i = 0 To clbOptions.Items.Count - 1

            tl = TabLayouts.Item(clbOptions.Items(i).Item("FieldName"))
            If tl IsNot Nothing Then
                If tl.FeedField IsNot Nothing Then
                    Dim strDesc As String = tl.FeedField.FieldTrans
                    Dim strUOM As String = tl.FeedField.UOMName
                    ' The caption is decorated only when the unit name is non-empty, not "-", and
                    ' found in Conversion.UOMs. Only number-type units change the text.
                    If strUOM.Length > 0 And strUOM <> "-" And Not Conversion.UOMs.Item(strUOM) Is Nothing Then
                        Select Case Conversion.UOMs.Item(strUOM).UOMType
                            Case eUOMType.Number
                                ' A percent unit is appended bare, as "Name %". Other numeric
                                ' units go in parentheses, as "Name (unit)". Other unit types
                                ' leave the text unchanged.
                                If Conversion.UOMs.Item(strUOM).UOMName = "%" Then
                                    strUOM = Conversion.UOMs.Item(strUOM).UOMTrans
                                    strDesc = strDesc & " " & strUOM
                                Else
                                    strUOM = Conversion.UOMs.Item(strUOM).UOMTrans
                                    strDesc = strDesc & " (" & strUOM & ")"
                                End If
                        End Select
                    End If
                    ' The decorated text is written back into the bound row's FieldTrans, which
                    ' the list displays.
                    clbOptions.Items(i).Item("FieldTrans") = strDesc
                End If
            End If

            ' Each item is cleared first, so fields with no report option, or a disabled one, end
            ' up unchecked.
            clbOptions.SetItemChecked(i, False)

            If _ReportOpts.Item(clbOptions.Items(i).Item("FieldName")) IsNot Nothing Then
                If _ReportOpts.Item(clbOptions.Items(i).Item("FieldName")).Enabled Then
                    clbOptions.SetItemChecked(i, True)
                End If
            End If

        Next

        ' The normal exit resets the flag and cursor the same way errProc does.
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub

errProc:
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Logging.LogError("frmMixReport.MixCustom.Ctr Line " & Err.Erl, Err.Number, Err.Description)

    End Sub

End Class
