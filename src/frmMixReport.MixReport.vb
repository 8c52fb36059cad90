' Builds the mix report and its option panel. MixReport_Opt creates the named controls in
' panOptions. MixReport_Cust loads saved states into them, MixReport_Save stores them, and
' MixReport_Run reads them through Controls.Find, so Opt must run before the other three. Run
' recalculates the mix totals on a dry-matter or as-fed basis and flattens the matching feeds into
' one DataTable. It then shows the report modally and, when as-fed was chosen, recalculates back
' to dry matter, on the error path too.
Imports Microsoft.Reporting.WinForms
Imports NittanyCow.Layout

Partial Friend Class frmMixReport
    Inherits System.Windows.Forms.Form

#Region " Report Methods "

    Public Sub MixReport_Run()

        On Error GoTo ErrorHandler
        Cursor = Cursors.WaitCursor

        Dim Params As New List(Of ReportParameter)
        Dim DataSources As New List(Of ReportDataSource)

        'Collect Report Data
        Dim dt As New DataTable
        ' These four fixed columns come first; all other columns are added on demand from the
        ' record fields below.
        dt.Columns.Add("RationID", GetType(Integer))
        dt.Columns.Add("RationName", GetType(String))
        dt.Columns.Add("ClientName", GetType(String))
        dt.Columns.Add("MillName", GetType(String))

        Dim intMixID As Integer = _MixInt._MixRec("MixID").DataValue
        ' A client or mill reference that the lookup cannot resolve leaves an empty name instead
        ' of failing.
        Dim strClient As String = If(ClientObj.Clients(_MixInt._MixRec("ClientRef").DataValue) IsNot Nothing, ClientObj.Clients(_MixInt._MixRec("ClientRef").DataValue).ClientName, "")
        Dim strMill As String = If(MillObj.Mills(_MixInt._MixRec("MillRef").DataValue) IsNot Nothing, MillObj.Mills(_MixInt._MixRec("MillRef").DataValue).MillName, "")

        'Calc as fed
        Dim blnAsFed As Boolean = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
        Dim strReportFooter As String = ""
        ' The CalcInt instances are never used after construction; only what the constructor does
        ' to _MixInt and _TotRec matters, with the last argument choosing DMConcentration or
        ' AsFedConcentration.
        If blnAsFed = False Then
            Dim clsCalcDM As New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        End If
        If blnAsFed Then
            Dim clsCalcAsFed As New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
        End If

        ' The footer stays empty on the dry-matter basis, so the report only shows a basis note
        ' for as-fed output.
        If blnAsFed Then
            strReportFooter = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)
        End If

        With dt
            ' One row is written for each available feed whose MixID matches the current mix, and
            ' each row repeats the mix and total fields beside the feed fields.
            For Each feed As FeedRec In _MixInt._FeedInt.Feeds
                If feed.IsAvailable And feed!MixID.DataValue = intMixID Then
                    Dim dr As DataRow = dt.Rows.Add
                    For Each field In _MixInt._MixRec.Fields
                        ' A column takes the type of the first field that introduces its name. If
                        ' the mix, feed and total records share a name, the later loop overwrites
                        ' the value, so totals win over feed and feed over mix.
                        If Not .Columns.Contains(field.FieldName) Then .Columns.Add(field.FieldName, field.SystemType)
                        dr.Item(field.FieldName) = field.DispValue
                    Next
                    For Each field In feed.Fields
                        If Not .Columns.Contains(field.FieldName) Then .Columns.Add(field.FieldName, field.SystemType)
                        dr.Item(field.FieldName) = field.DispValue
                    Next
                    For Each field In _MixInt._TotRec.Fields
                        If Not .Columns.Contains(field.FieldName) Then .Columns.Add(field.FieldName, field.SystemType)
                        dr.Item(field.FieldName) = field.DispValue
                    Next
                    ' These are written after the field loops so they override any same-named
                    ' value copied above; for example, RationName always holds the mix FeedName
                    ' even if a feed also has FeedName.
                    dr("RationID") = _MixInt._MixRec("MixID").DataValue
                    dr("RationName") = _MixInt._MixRec("FeedName").DataValue
                    dr("ClientName") = strClient
                    dr("MillName") = strMill
                End If
            Next
        End With

        ' The data source is matched by name to a dataset in the report definition, so this name
        ' and the report file must agree.
        DataSources.Add(New ReportDataSource("Reporting_Ration", dt))

        'Set Parameters
        Params.Clear()
        Params.Add(New ReportParameter("FontSize", Repository.FontSize, True))
        Params.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))

        Params.Add(New ReportParameter("ReportFooter", strReportFooter, True))
        Params.Add(New ReportParameter("Date", Translation.Translate("Label.Date", "Date", False), True))
        Params.Add(New ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        Params.Add(New ReportParameter("Ration", Translation.Translate("Label.MixName", "Mix Name", False), True))
        Params.Add(New ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        Params.Add(New ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        Params.Add(New ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
        Params.Add(New ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        Params.Add(New ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))

        Dim cbxDisclaimer As CheckBox = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' An unchecked box gives an empty disclaimer parameter rather than omitting it.
        Dim strDisclaimer As String = IIf(cbxDisclaimer.Checked, _Disclaimer, "")
        Params.Add(New ReportParameter("ReportDisclaimer", strDisclaimer, True))

        Dim clb As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        For i As Integer = 0 To clb.Items.Count - 1
            Dim blnChecked As Boolean = clb.CheckedItems.Contains(clb.Items.Item(i))
            ' Spaces are removed from the tab name to form the parameter name, so a tab named
            ' "Feed Analysis" becomes "tabFeedAnalysis". Its checked state is used both as the
            ' value and as the visibility flag.
            Params.Add(New ReportParameter("tab" & clb.Items.Item(i).Item("TabName").ToString.Replace(" ", ""), blnChecked, blnChecked))
        Next

        Params.Add(New ReportParameter("RationID", intMixID, True))


        'Run Report
        Dim frmRep As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, Params, DataSources)
        ' ShowDialog blocks until the report window closes, so the totals stay on the as-fed basis
        ' while the report is displayed and are reset only afterward.
        frmRep.ShowDialog(mdiMain)

        ' Returns the totals to the DMConcentration calculation used by the dry-matter branch, so
        ' later views of the mix are not left on the as-fed basis.
        If blnAsFed Then
            Dim clsCalcReset As New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        End If

        dt.Dispose()
        dt = Nothing

        Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        ' The same reset is repeated here because an error after the as-fed calculation would
        ' otherwise skip the reset above.
        If blnAsFed Then Dim clsCalcReset As New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        LogError("frmMixReport.MixReport.Run Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Layout is measured from the panel height H. The list runs from 30 to H-50, the disclaimer
    ''' box sits at H-50 and the as-fed box at H-25. For H=300 these are 30 to 250, 250 and 275, so
    ''' the list ends where the disclaimer starts.
    ''' </summary>
    Public Sub MixReport_Opt()

        Me.Cursor = Cursors.WaitCursor

        Dim cbxDisclaimer As New CheckBox
        cbxDisclaimer.Name = "cbxDisclaimer"
        With cbxDisclaimer
            .Top = panOptions.ClientSize.Height - 50
            .Left = 10
            .Height = 20
            .Width = (panOptions.ClientSize.Width - 20) / 2
            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
        End With
        panOptions.Controls.Add(cbxDisclaimer)

        Dim cbxConAsFed As New CheckBox
        cbxConAsFed.Name = "cbxConAsFed"
        With cbxConAsFed
            .Top = panOptions.ClientSize.Height - 25
            .Left = 10
            .Height = 20
            .Width = panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
        End With
        panOptions.Controls.Add(cbxConAsFed)

        Dim labTabInfo As New Label
        With labTabInfo
            .Text = Translation.Translate("Message.SelectTabOptions", "Select the desired tab information to include in the report", False)
            .Top = 10
            .Left = 10
            .Height = 20
            .Width = panOptions.ClientSize.Width - 20
        End With
        panOptions.Controls.Add(labTabInfo)

        Dim clbOptions As New CheckedListBox
        clbOptions.Name = "clbOptions"
        With clbOptions
            .Top = 30
            .Left = 10
            .Height = panOptions.ClientSize.Height - 80
            .Width = panOptions.ClientSize.Width - 20
            .CheckOnClick = True
            ' Items are rows of the tab table, so the other methods read each item's TabName;
            ' TabName is the stored key and parameter suffix, while TabTrans is only displayed.
            .DataSource = Tabs.DataTable(True)
            .ValueMember = "TabName"
            .DisplayMember = "TabTrans"
            AddHandler .ItemCheck, AddressOf OptionChanged
        End With
        panOptions.Controls.Add(clbOptions)

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any saved value other than the text TRUE, in any case, unchecks the control, so a tab with
    ''' no saved setting falls back to unchecked as long as GetSetting yields text.
    ''' </summary>
    Public Sub MixReport_Cust()

        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor

        Dim clb As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        For i As Integer = 0 To clb.Items.Count - 1
            Dim strTabName As String = clb.Items.Item(i).Item("TabName")
            Dim blnChecked As Boolean = clb.CheckedItems.Contains(clb.Items.Item(i))
            If GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, strTabName).ToString.ToUpper = "TRUE" Then
                clb.SetItemChecked(i, True)
            Else
                clb.SetItemChecked(i, False)
            End If
        Next

        CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)

        Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        LogError("frmMixReport.MixReport.Cust Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Uses the same report name, standard name and keys that MixReport_Cust reads: each TabName
    ''' for the list and the control names for the two boxes. The Boolean text "True" written here
    ''' matches Cust's upper-case "TRUE" comparison.
    ''' </summary>
    Public Sub MixReport_Save()

        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor

        Dim clb As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        For i As Integer = 0 To clb.Items.Count - 1
            Dim strTabName As String = clb.Items.Item(i).Item("TabName")
            Dim blnChecked As Boolean = clb.CheckedItems.Contains(clb.Items.Item(i))
            PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, strTabName, blnChecked)
        Next

        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed", CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)

        Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        LogError("frmMixReport.MixReport.Save Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

End Class
