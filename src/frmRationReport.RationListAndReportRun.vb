' Builds the data and parameters for two Microsoft ReportViewer reports and shows each one in a
' modal frmReport. RationList_Run writes one flat DataTable row for each ration in the selected
' catalog. RationReport_Run writes one row for each qualifying feed of the current ration held in
' _RatInt. RationReport_Opt must run before RationReport_Run, because it creates the named option
' controls in panOptions that RationReport_Run looks up by name. Both run methods take the report
' file and title from _ReportSel and pass translated captions as visible report parameters.
Imports Microsoft.Reporting.WinForms

Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Ration Lists Report"
    ''' <summary>
    ''' Copies each ration's record fields, its totals and three looked-up names into a single
    ''' table, then opens the ration list report over that table.
    ''' </summary>
    Public Sub RationList_Run()

        ' Any failure jumps to ErrHandler, which restores the cursor and logs the error, so no
        ' exception reaches the caller.
        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor

        Dim params As New List(Of ReportParameter)
        Dim rdss As New List(Of ReportDataSource)
        Dim rDR As DataRow
        Dim rdt As New DataTable

        ' Only the three name columns are declared up front. Every other column is added the first
        ' time a field with that name appears, so the schema grows as rows are filled.
        rdt.Columns.Add("CatalogName", GetType(System.String))
        rdt.Columns.Add("ClientName", GetType(System.String))
        rdt.Columns.Add("MillName", GetType(System.String))

        ' When _CatalogID is zero or less the WHERE clause is dropped, so rations from every
        ' catalog are listed, sorted by RationName.
        For Each dv As DataRowView In Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations" & IIf(_CatalogID > 0, " WHERE CatalogID=" & _CatalogID.ToString, "") & " ORDER BY RationName")

            ' Each ration is loaded into its own RatInt so that its _RatRec and _TotRec can be
            ' read. The object is disposed at the end of the same pass.
            Dim RatInt As New RatInt(CInt(dv("RationID")), "-1", eRationType.Ration)
            ' The catalog is looked up for each ration because each ration record carries its own
            ' CatalogID.
            Dim strCatalogName As String = Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & RatInt._RatRec("CatalogID").DataValue, "")
            Dim strClientName As String = ""
            Dim strMillName As String = ""

            'Client Name
            If ClientObj.Clients.Item(RatInt._RatRec("ClientRef").DataValue) IsNot Nothing Then
                ' When the client reference matches no client, Item returns Nothing and the name
                ' stays empty. The mill lookup below follows the same rule.
                strClientName = ClientObj.Clients.Item(RatInt._RatRec("ClientRef").DataValue).ClientName
            End If

            'Mill Name
            If MillObj.Mills.Item(RatInt._RatRec("MillRef").DataValue) IsNot Nothing Then
                strMillName = MillObj.Mills.Item(RatInt._RatRec("MillRef").DataValue).MillName
            End If

            With rdt
                rDR = .Rows.Add
                ' Ration fields are written first, then the names, then the totals. A totals field
                ' whose FieldName matches a ration field reuses that column and overwrites the
                ' ration value in the row.
                For Each rField In RatInt._RatRec.Fields
                    If Not .Columns.Contains(rField.FieldName) Then .Columns.Add(rField.FieldName, rField.SystemType)
                    rDR.Item(rField.FieldName) = rField.DispValue
                Next
                rDR("CatalogName") = strCatalogName
                rDR("ClientName") = strClientName
                rDR("MillName") = strMillName
                For Each rField In RatInt._TotRec.Fields
                    If Not .Columns.Contains(rField.FieldName) Then .Columns.Add(rField.FieldName, rField.SystemType)
                    rDR.Item(rField.FieldName) = rField.DispValue
                Next
            End With

            ' The RatInt is released before the next ration is loaded.
            RatInt.Dispose()
            RatInt = Nothing

        Next

        ' The name "Reporting_Ration" must match the dataset name inside the report definition, or
        ' the report finds no data.
        rdss.Add(New ReportDataSource("Reporting_Ration", rdt))

        params.Add(New ReportParameter("FontSize", Repository.FontSize, True))
        params.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        params.Add(New ReportParameter("Date", Translate("Title.Date", "Date", False), True))
        params.Add(New ReportParameter("Ration", Translate("Title.Ration", "Ration", False), True))
        params.Add(New ReportParameter("Client", Translate("Title.Client", "Client", False), True))
        params.Add(New ReportParameter("PreparedBy", Translate("Title.PreparedBy", "Prepared By", False), True))
        params.Add(New ReportParameter("PreparedFor", Translate("Title.PreparedFor", "Prepared For", False), True))
        params.Add(New ReportParameter("Mill", Translate("Title.Mill", "Mill", False), True))
        params.Add(New ReportParameter("Cost", Translate("Title.Cost", "Cost", False), True))
        params.Add(New ReportParameter("Margin", Translate("Title.Margin", "Margin", False), True))

        ' ShowDialog blocks, so the table is disposed only after the user closes the report
        ' window.
        Dim RatList As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, params, rdss)
        RatList.ShowDialog(TorroVik.mdiMain)

        rdt.Dispose()
        rdt = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub

' The cursor is reset here as well, so an error does not leave the wait cursor showing.
ErrHandler:
        Me.Cursor = Cursors.Default
        Call LogError("frmRationReport.RationList.Run Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region


#Region "Feed Tabs"
    ''' <summary>
    ''' Builds the feed report for the ration held in _RatInt, using the options that
    ''' RationReport_Opt placed in panOptions.
    ''' </summary>
    Public Sub RationReport_Run()

        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor

        Dim blnUnmixed, blnConAsFed As Boolean
        Dim blnInclude As Boolean
        Dim intRatID As Integer
        Dim strClientName, strMillName, strCatalogName As String
        Dim rParams As New List(Of ReportParameter)
        Dim rDSs As New List(Of ReportDataSource)
        Dim rReportRow As DataRow
        Dim rReportTable As New DataTable
        Dim strConcLabel As String
        Dim cboDisclaimer As CheckBox
        Dim strDisclaimer As String
        Dim clbTabs As CheckedListBox
        Dim Idx As Integer
        Dim CalcAsFed As CalcInt
        Dim CalcDM As CalcInt

        rReportTable.Columns.Add("RationHeader", GetType(System.String))
        rReportTable.Columns.Add("CatalogName", GetType(System.String))
        rReportTable.Columns.Add("ClientName", GetType(System.String))
        rReportTable.Columns.Add("MillName", GetType(System.String))

        ' The ration ID is also passed to the report as the RationID parameter.
        intRatID = _RatInt._RatRec("RationID").DataValue

        'Catalog Name
        strCatalogName = Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & _RatInt._RatRec("CatalogID").DataValue, "")

        'Client Name
        strClientName = ""
        If ClientObj.Clients.Item(_RatInt._RatRec("ClientRef").DataValue) IsNot Nothing Then
            strClientName = ClientObj.Clients.Item(_RatInt._RatRec("ClientRef").DataValue).ClientName
        End If

        'Mill Name
        strMillName = ""
        If MillObj.Mills.Item(_RatInt._RatRec("MillRef").DataValue) IsNot Nothing Then
            strMillName = MillObj.Mills.Item(_RatInt._RatRec("MillRef").DataValue).MillName
        End If

        ' The header is computed once and repeated in every feed row.
        Dim strRatHdr As String = RationHeader(_RatInt)

        ' Find searches nested controls. Indexing (0) throws if RationReport_Opt has not created
        ' the controls, and the error handler then logs the failure.
        blnUnmixed = CType(Me.panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked
        blnConAsFed = CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked

        strConcLabel = ""

        '***PERFORM CALCULATIONS***
        If blnConAsFed Then CalcAsFed = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
        ' When As Fed is chosen, the CalcInt built on the line above recalculates _TotRec as As
        ' Fed concentrations before any row is copied, and the footer states that basis. Both
        ' after the dialog closes and in the error handler, the totals are recalculated back to DM
        ' concentrations.
        If blnConAsFed Then strConcLabel = Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)
        '************************

        With rReportTable

            Dim feed As FeedRec
            For Each feed In _RatInt._FeedInt.Feeds
                ' A feed must be available. With un-mixed unchecked, it must also have an empty
                ' MixRef. With un-mixed checked, it must instead have FeedMixed equal to False.
                ' For example, an available feed with MixRef "M1" and FeedMixed False appears only
                ' when un-mixed is checked.
                If feed.IsAvailable And (((Not blnUnmixed) And (feed.Item("MixRef").DataValue.ToString.Length = 0)) Or (blnUnmixed And (feed.Item("FeedMixed").DataValue = False))) Then
                    ' Every feed row repeats the ration fields and the totals, so each row can be
                    ' read on its own by the report.
                    rReportRow = .Rows.Add
                    For Each rField In _RatInt._RatRec.Fields
                        If Not .Columns.Contains(rField.FieldName) Then .Columns.Add(rField.FieldName, rField.SystemType)
                        rReportRow.Item(rField.FieldName) = rField.DispValue
                    Next
                    rReportRow("CatalogName") = strCatalogName
                    rReportRow("ClientName") = strClientName
                    rReportRow("MillName") = strMillName
                    rReportRow("RationHeader") = strRatHdr
                    For Each rField In feed.Fields
                        If Not .Columns.Contains(rField.FieldName) Then .Columns.Add(rField.FieldName, rField.SystemType)
                        rReportRow.Item(rField.FieldName) = rField.DispValue
                    Next
                    For Each rField In _RatInt._TotRec.Fields
                        If Not .Columns.Contains(rField.FieldName) Then .Columns.Add(rField.FieldName, rField.SystemType)
                        rReportRow.Item(rField.FieldName) = rField.DispValue
                    Next
                End If
            Next

        End With

        rDSs.Add(New ReportDataSource("Reporting_Ration", rReportTable))

        rParams.Clear()
        rParams.Add(New ReportParameter("FontSize", Repository.FontSize, True))
        rParams.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        rParams.Add(New ReportParameter("ReportFooter", strConcLabel, True))
        rParams.Add(New ReportParameter("Date", Translate("Label.Date", "Date", False), True))
        rParams.Add(New ReportParameter("Catalog", Translate("Label.Catalog", "Catalog", False), True))
        rParams.Add(New ReportParameter("Ration", Translate("Label.Ration", "Ration", False), True))
        rParams.Add(New ReportParameter("Units", Translate("Label.Units", "Units", False), True))
        rParams.Add(New ReportParameter("Phone", Translate("Label.Phone", "Phone", False), True))
        rParams.Add(New ReportParameter("Client", Translate("Label.Client", "Client", False), True))
        rParams.Add(New ReportParameter("PreparedBy", Translate("Label.PreparedBy", "Prepared By", False), True))
        rParams.Add(New ReportParameter("PreparedFor", Translate("Label.PreparedFor", "Prepared For", False), True))

        'Disclaimer Text
        cboDisclaimer = Me.panOptions.Controls.Find("cbxDisclaimer", True)(0)
        ' The disclaimer parameter is empty unless the box is checked.
        strDisclaimer = IIf(cboDisclaimer.Checked, _Disclaimer, "")
        rParams.Add(New ReportParameter("ReportDisclaimer", strDisclaimer, True))

        'Tab Item Options
        clbTabs = Me.panOptions.Controls.Find("clbOptions", True)(0)
        ' Each tab produces one parameter, named "tab" plus its TabName with spaces removed. For
        ' example, "Feed Analysis" gives "tabFeedAnalysis". Its checked state is used both as the
        ' value and as the visibility flag.
        For Idx = 0 To clbTabs.Items.Count - 1
            blnInclude = clbTabs.CheckedItems.Contains(clbTabs.Items.Item(Idx))
            rParams.Add(New ReportParameter("tab" & clbTabs.Items.Item(Idx).Item("TabName").ToString.Replace(" ", ""), blnInclude, blnInclude))
        Next

        rParams.Add(New ReportParameter("RationID", intRatID, True))

        Dim RatRpt As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, rParams, rDSs)
        ' The report is modal, so the DM recalculation that follows runs only after the viewer
        ' closes.
        RatRpt.ShowDialog(TorroVik.mdiMain)

        '***PERFORM CALCULATIONS***
        If blnConAsFed Then CalcDM = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        '************************

        rReportTable.Dispose()
        rReportTable = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        ' Recalculating here keeps _TotRec from staying on the As Fed basis when the report fails
        ' partway through.
        If blnConAsFed Then CalcDM = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        Call LogError("frmRationReport.RationReport.Run Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds the option controls in panOptions. Their Name values are the keys that
    ''' RationReport_Run passes to Controls.Find, so renaming one breaks that lookup.
    ''' </summary>
    Public Sub RationReport_Opt()

        Me.Cursor = Cursors.WaitCursor

        Dim clbTabs As CheckedListBox
        Dim cbxUnmixed As CheckBox
        Dim cbxConAsFed As CheckBox
        Dim cbxDisclaimer As CheckBox
        Dim lblOptions As New Label

        lblOptions.Text = Translate("Message.SelectTabOptions", "Select the desired tab information to include in the report", False)
        lblOptions.Top = 10
        lblOptions.Left = 10
        lblOptions.Height = 20
        ' Every control is inset 10 pixels on each side. For a panel 400 wide, the controls span
        ' 380.
        lblOptions.Width = Me.panOptions.ClientSize.Width - 20
        Me.panOptions.Controls.Add(lblOptions)

        Dim clb As New CheckedListBox
        clb.Name = "clbOptions"
        clbTabs = clb
        clbTabs.Top = 30
        clbTabs.Left = 10
        ' The list fills the space from 30 pixels down to 80 above the bottom. For a panel 300
        ' high, it is 220 tall and ends at 250, where the checkbox row begins.
        clbTabs.Height = Me.panOptions.ClientSize.Height - 80
        clbTabs.Width = Me.panOptions.ClientSize.Width - 20
        clbTabs.CheckOnClick = True
        ' The tab table supplies TabName, which builds the report parameter names, and TabTrans,
        ' which is the text the user sees.
        clbTabs.DataSource = TorroVik.Layout.Tabs.DataTable(True)
        clbTabs.ValueMember = "TabName"
        clbTabs.DisplayMember = "TabTrans"
        ' Every option control is wired to OptionChanged.
        AddHandler clbTabs.ItemCheck, AddressOf OptionChanged
        Me.panOptions.Controls.Add(clbTabs)

        Dim cbx As New CheckBox
        cbx.Name = "cbxDisclaimer"
        cbxDisclaimer = cbx
        cbxDisclaimer.Top = Me.panOptions.ClientSize.Height - 50
        cbxDisclaimer.Left = 10
        cbxDisclaimer.Height = 20
        ' The disclaimer and un-mixed boxes share one row, each half of the inner width. For a
        ' panel 400 wide, each is 190 wide and the un-mixed box starts at 200.
        cbxDisclaimer.Width = (Me.panOptions.ClientSize.Width - 20) / 2
        cbxDisclaimer.Text = Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
        AddHandler cbxDisclaimer.CheckedChanged, AddressOf OptionChanged
        Me.panOptions.Controls.Add(cbxDisclaimer)

        cbx = New CheckBox
        cbx.Name = "cbxUnmixed"
        cbxUnmixed = cbx
        cbxUnmixed.Top = Me.panOptions.ClientSize.Height - 50
        cbxUnmixed.Left = 10 + ((Me.panOptions.ClientSize.Width - 20) / 2)
        cbxUnmixed.Height = 20
        cbxUnmixed.Width = (Me.panOptions.ClientSize.Width - 20) / 2
        cbxUnmixed.Text = Translate("Title.ShowUnmixed", "Show feeds un-mixed", False)
        AddHandler cbxUnmixed.CheckedChanged, AddressOf OptionChanged
        Me.panOptions.Controls.Add(cbxUnmixed)

        cbx = New CheckBox
        cbx.Name = "cbxConAsFed"
        cbxConAsFed = cbx
        ' The As Fed box sits on its own row 25 pixels from the bottom, across the full inner
        ' width.
        cbxConAsFed.Top = Me.panOptions.ClientSize.Height - 25
        cbxConAsFed.Left = 10
        cbxConAsFed.Height = 20
        cbxConAsFed.Width = Me.panOptions.ClientSize.Width - 20
        cbxConAsFed.Text = Translate("Title.ConAsFed", "Report concentrations on AsFed basis", False)
        AddHandler cbxConAsFed.CheckedChanged, AddressOf OptionChanged
        Me.panOptions.Controls.Add(cbxConAsFed)

        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class
