' Builds a mix configuration report for a ration. MixConfig_Opt creates the option controls on
' panOptions, MixConfig_Cust fills them from saved settings, and MixConfig_Run reads them back and
' shows the report. Run builds a DataTable with one row per feed in the chosen mix plus translated
' report parameters, then shows them in a modal frmReport. The three methods share the controls
' only through their Name strings looked up with Controls.Find, so the controls from MixConfig_Opt
' must exist before the other two run. Run swaps _RatInt._MixRec and, when chosen, the
' concentration basis for the length of the report, and restores both afterwards, also on error.
Imports Microsoft.Reporting.WinForms

Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the options, builds the data and parameters for the selected mix, shows the report
    ''' modally, and then restores the ration state it changed. Invalid options set _Halt and return
    ''' without a report.
    ''' </summary>
    Public Sub MixConfig_Run()
        On Error GoTo Err_Handler

        Dim dblSize As Decimal
        Dim strCatalogName As String
        Dim chk As CheckBox
        Dim strRationName As String
        Dim strClientName As String
        Dim strMillName As String
        Dim strRationHeader As String
        Dim strDisclaimer As String
        Dim ddMix As ComboBox
        Dim bolConAsFed As Boolean
        Dim RationID As Integer
        Dim strMixRef As String
        Dim txtSize As TextBox
        Dim txtPrec As TextBox
        Dim dt As DataTable
        Dim dr As DataRow
        Dim fi As FeedRec
        Dim ci As CalcInt
        Dim fvalue As Object
        Dim fc As CalcInt
        Dim fi2 As FeedRec
        Dim fvalue2 As Object
        Dim strConFooter As String
        Dim params As List(Of ReportParameter)
        Dim datasources As List(Of Microsoft.Reporting.WinForms.ReportDataSource)
        Dim frmRep As frmReport
        Dim MixRecSave As MixRec
        Dim bolMixSaved As Boolean

        ' Each Find(...)(0) expects the control created by MixConfig_Opt. A missing control raises
        ' an error that Err_Handler logs.
        ddMix = DirectCast(Me.panOptions.Controls.Find("ddMix", True)(0), ComboBox)
        ' Start value only. It is replaced below by the selected mix's own as-fed amount.
        dblSize = _RatInt._TotRec("AsFedTot").DispValue
        txtSize = DirectCast(Me.panOptions.Controls.Find("txtSize", True)(0), TextBox)
        txtPrec = DirectCast(Me.panOptions.Controls.Find("txtPrecision", True)(0), TextBox)

        ' Only an empty mix selection shows a message. Empty or non-numeric size and precision
        ' halt silently.
        If ddMix.SelectedIndex < 0 Then
            MsgBox(Translation.Translate("Error.NoMixAvailable", _
                                         "No mixes are available", False), vbExclamation, _
                    Translation.Translate("Title.Invalid", "", False))
            _Halt = True
            Exit Sub
        End If
        If txtSize.Text.Length = 0 Then
            _Halt = True
            Exit Sub
        End If
        If Not IsNumeric(txtSize.Text) Then
            _Halt = True
            Exit Sub
        End If
        If txtPrec.Text.Length = 0 Then
            _Halt = True
            Exit Sub
        End If
        If Not IsNumeric(txtPrec.Text) Then
            _Halt = True
            Exit Sub
        End If

        RationID = _RatInt._RatRec("RationID").DataValue
        strMixRef = "-1"
        ' SelectedValue is handled both as a bound DataRowView and as the plain FeedRef value.
        If TypeOf ddMix.SelectedValue Is DataRowView Then
            strMixRef = ddMix.SelectedValue.Item("FeedRef")
        Else
            strMixRef = ddMix.SelectedValue
        End If
        ' The mix size used for percentages comes from the mix's stored AsFedAmt, not from the
        ' typed txtSize value. In the scan, the last available feed with a matching FeedRef wins.
        ' If no feed matches, the total as-fed value from above is kept.
        If TypeOf ddMix.SelectedValue Is DataRowView Then
            dblSize = ddMix.SelectedValue.Item("AsFedAmt")
        Else
            For Each fi In _RatInt._FeedInt.Feeds
                If (fi.IsAvailable And fi("FeedRef").DataValue = strMixRef) Then
                    dblSize = fi("AsFedAmt").DispValue
                End If
            Next
        End If

        Cursor = Cursors.WaitCursor

        params = New List(Of ReportParameter)
        datasources = New List(Of Microsoft.Reporting.WinForms.ReportDataSource)

        dt = New DataTable
        dt.Columns.Add("RationHeader", GetType(String))
        dt.Columns.Add("CatalogName", GetType(String))
        dt.Columns.Add("MixName", GetType(String))
        dt.Columns.Add("ClientName", GetType(String))
        dt.Columns.Add("MillName", GetType(String))

        ' The current MixRec is saved, and the flag is set only after saving, so Err_Handler
        ' restores it only when there is something to restore.
        MixRecSave = _RatInt._MixRec
        bolMixSaved = True
        ' For the rest of the method, _RatInt._MixRec describes the chosen mix. The name, cost and
        ' UOM values below read from this replacement.
        _RatInt._MixRec = New MixRec(eFieldSource.Ration, _RatInt._UOMInt, -1, strMixRef, _RatInt._RationID)

        ' The CatalogID is joined straight into the SQL text.
        strCatalogName = Repository.ActiveRep.Database.DataValue( _
            "SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & _RatInt._RatRec("CatalogID").DataValue, "")

        strRationName = _RatInt._MixRec("FeedName").DataValue
        strClientName = ""
        ' Client and mill names stay blank when the lookup returns Nothing.
        If ClientObj.Clients(_RatInt._RatRec("ClientRef").DataValue) IsNot Nothing Then
            strClientName = ClientObj.Clients(_RatInt._RatRec("ClientRef").DataValue).ClientName
        End If
        strMillName = ""
        If MillObj.Mills(_RatInt._RatRec("MillRef").DataValue) IsNot Nothing Then
            strMillName = MillObj.Mills(_RatInt._RatRec("MillRef").DataValue).MillName
        End If

        strRationHeader = RationHeader(_RatInt)

        bolConAsFed = DirectCast(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
        strConFooter = ""

        ' The CalcInt is built only for its effect on _RatInt and is not used again. The
        ' DMConcentration construction after the report, and in Err_Handler, switches the
        ' concentrations back.
        If bolConAsFed Then
            ci = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
        End If

        'expressing concentrations on an AsFed basis
        If bolConAsFed Then
            strConFooter = Translation.Translate("Message.ConAsFed", _
                                                 "Concentrations are expressed on an As Fed basis", False)
        End If

        'build mix datatable
        With dt
            ' Each available feed whose MixRef matches the chosen mix adds one row. Every row
            ' repeats all ration fields and the five header values, so the report can read them
            ' from any row. Columns are added the first time a field name is met, typed from that
            ' field's SystemType. With no matching feed, the table has no rows.
            For Each fi2 In _RatInt._FeedInt.Feeds
                If (fi2.IsAvailable And fi2("MixRef").DataValue = strMixRef) Then
                    dr = dt.Rows.Add()
                    For Each fvalue In _RatInt._RatRec.Fields
                        If Not .Columns.Contains(fvalue.FieldName) Then .Columns.Add(fvalue.FieldName, fvalue.SystemType)
                        dr.Item(fvalue.FieldName) = fvalue.DispValue
                    Next
                    dr.Item("CatalogName") = strCatalogName
                    dr.Item("MixName") = strRationName
                    dr.Item("ClientName") = strClientName
                    dr.Item("MillName") = strMillName
                    dr.Item("RationHeader") = strRationHeader
                    For Each fvalue2 In fi2.Fields
                        If Not .Columns.Contains(fvalue2.FieldName) Then .Columns.Add(fvalue2.FieldName, fvalue2.SystemType)
                        ' AsFedCon is recomputed as a share of the mix size. For example, an
                        ' AsFedAmt of 25 in a mix of 200 gives (25 / 200) * 100 = 12.5.
                        If fvalue2.FieldName.ToString.ToLower = "AsFedCon".ToLower Then
                            dr.Item(fvalue2.FieldName) = ((fi2.Fields("AsFedAmt").DispValue / dblSize) * 100)
                        Else
                            dr.Item(fvalue2.FieldName) = fvalue2.DispValue
                        End If
                    Next
                End If
            Next
        End With
        ' For ReportViewer, this data source name must match the dataset name in the report
        ' definition.
        datasources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Reporting_Ration", dt))

        'report definition
        params.Clear()
        params.Add(New ReportParameter("FontSize", Repository.FontSize, True))
        params.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        params.Add(New ReportParameter("ReportFooter", strConFooter, True))

        chk = DirectCast(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' The disclaimer text is passed only when the check box is ticked; otherwise an empty
        ' string is passed.
        strDisclaimer = CStr(IIf(chk.Checked, _Disclaimer, ""))
        params.Add(New ReportParameter("ReportDisclaimer", strDisclaimer, True))

        ' Size and Precision go to the report as the raw text already checked by IsNumeric above.
        params.Add(New ReportParameter("Size", txtSize.Text, True))
        params.Add(New ReportParameter("Precision", txtPrec.Text, True))

        'cost information
        params.Add(New ReportParameter("lblCostAmt", _
        "Cost per " & _RatInt._UOMInt.AmountUOM & " (AsFed)", True))
        ' The mix cost is converted from its stored CostUOM into the ration's amount unit, rounded
        ' to the CostAmt field precision.
        params.Add(New ReportParameter("amtCostAmt", Conversion.ConvertUOMValue(_RatInt._MixRec("CostAmt").DataValue, _
                                                                                _RatInt._UOMInt.AmountUOM, _RatInt._MixRec("CostUOM").DataValue, _
                                                                                _RatInt._MixRec("CostAmt").Precision), True))

        params.Add(New ReportParameter("lblCostBulk", _
        "Cost per " & _RatInt._UOMInt.BulkUOM & " (AsFed)", True))
        ' The same cost is converted into the bulk unit for the second cost line.
        params.Add(New ReportParameter("amtCostBulk", Conversion.ConvertUOMValue(_RatInt._MixRec("CostAmt").DataValue, _
                                                                                 _RatInt._UOMInt.BulkUOM, _RatInt._MixRec("CostUOM").DataValue, _
                                                                                 _RatInt._MixRec("CostAmt").Precision), True))

        params.Add(New ReportParameter("RationID", CStr(RationID), True))
        params.Add(New ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        params.Add(New ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
        params.Add(New ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        params.Add(New ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))
        params.Add(New ReportParameter("Ration", Translation.Translate("Label.Ration", "Ration", False), True))
        params.Add(New ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        params.Add(New ReportParameter("Mix", Translation.Translate("Label.MixName", "Mix Name", False), True))
        params.Add(New ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        params.Add(New ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name", False), True))
        params.Add(New ReportParameter("AsFed", Translation.Translate("Title.AsFed", "AsFed", False), True))
        params.Add(New ReportParameter("Acc", Translation.Translate("Title.Acc", "Acc", False), True))
        params.Add(New ReportParameter("PctAsFed", Translation.Translate("Title.PctAsFed", "% AsFed", False), True))
        params.Add(New ReportParameter("DM", Translation.Translate("Title.DM", "DM", False), True))
        params.Add(New ReportParameter("Totals", Translation.Translate("Title.Totals", "Totals", False), True))

        ' The report file and title come from the current report selection, _ReportSel.
        frmRep = New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, _
                               params, datasources)

        ' ShowDialog blocks, so the state below is restored only after the user closes the report.
        frmRep.ShowDialog(My.Forms.mdiMain)

        'reset concentrations on DM basis
        If bolConAsFed Then fc = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        ' The ration's original mix record is put back after the concentration reset.
        _RatInt._MixRec = MixRecSave
        dt.Dispose()
        dt = Nothing

        Cursor = Cursors.Default
        Exit Sub
' The error path undoes the same changes as the normal path. The MixRec is restored only if it was
' saved. The concentration reset runs whenever the option was read as checked.
Err_Handler:
        Cursor = Cursors.Default
        If bolMixSaved Then _RatInt._MixRec = MixRecSave
        If bolConAsFed Then fc = New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        LogError("frmRationReport.MixConfig.Run Line " & Err.Erl, Err.Number, _
                 Err.Description, True)
    End Sub
    ''' <summary>
    ''' Adds the option controls to panOptions at fixed positions. These are the mix drop-down, the
    ''' size and precision boxes, and the disclaimer and AsFed check boxes. Each control is hooked
    ''' to OptionChanged.
    ''' </summary>
    Public Sub MixConfig_Opt()
        Cursor = Cursors.WaitCursor

        ' Units default to the repository's values and are replaced by the ration's own units when
        ' a ration is loaded.
        Dim strAmtUOM As String = Repository.AmountUOM
        If _RatInt IsNot Nothing Then strAmtUOM = _RatInt._UOMInt.AmountUOM
        Dim strEnergyUOM As String = Repository.EnergyUOM
        If _RatInt IsNot Nothing Then strEnergyUOM = _RatInt._UOMInt.EnergyUOM
        Dim strBulkUOM As String = Repository.BulkUOM
        If _RatInt IsNot Nothing Then strBulkUOM = _RatInt._UOMInt.BulkUOM

        Dim la_Tit As Label
        Dim txta_Opt As TextBox
        Dim dd_Mix As ComboBox
        Dim cbx_Opt As CheckBox
        la_Tit = New Label
        la_Tit.Text = Translation.Translate("Message.SelectMixOptions", _
                                            "Specify the desired mix configuration for the report", False)
        la_Tit.Top = 10
        la_Tit.Left = 10
        la_Tit.Height = 20
        la_Tit.Width = Me.panOptions.ClientSize.Width - 20
        Me.panOptions.Controls.Add(la_Tit)

        Dim lb_Mix As New Label
        dd_Mix = New ComboBox
        ' Control names are the lookup keys used by MixConfig_Run and MixConfig_Cust.
        ' MixConfig_Cust also uses them as setting keys, so renaming a control breaks both
        ' methods.
        dd_Mix.Name = "ddMix"
        With dd_Mix
            lb_Mix.Top = 42
            lb_Mix.Left = 10
            lb_Mix.Width = 100
            lb_Mix.Text = Translation.Translate("Label.MixName", "Mix Name:", False)
            Me.panOptions.Controls.Add(lb_Mix)
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Top = 40
            .Left = lb_Mix.Left + lb_Mix.Width
            .Width = Me.panOptions.ClientSize.Width - 30 - lb_Mix.Width
            ' Only feeds flagged FeedMixed become choices. Each row carries FeedRef as the value,
            ' FeedName as the display text, and AsFedAmt, which Run reads as the mix size.
            Dim dtMix As DataTable = New DataTable
            dtMix.Columns.Add("FeedRef", GetType(String))
            dtMix.Columns.Add("FeedName", GetType(String))
            dtMix.Columns.Add("AsFedAmt", GetType(Decimal))
            For Each iFR As iFeedRec In _RatInt.FeedRec
                If iFR.FeedMixed Then
                    With dtMix.Rows.Add()
                        .Item("FeedRef") = iFR.FeedRef
                        .Item("FeedName") = iFR.FeedName
                        .Item("AsFedAmt") = iFR.AsFedAmt
                    End With
                End If
            Next
            .DataSource = dtMix
            .ValueMember = "FeedRef"
            .DisplayMember = "FeedName"
            ' OptionChanged fires for selection changes, including the ones made while
            ' MixConfig_Cust restores settings.
            AddHandler .SelectedIndexChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(dd_Mix)
        End With

        Dim la_MixSize As New Label
        txta_Opt = New TextBox
        txta_Opt.Name = "txtSize"
        With txta_Opt
            la_MixSize.Top = 72
            la_MixSize.Left = 10
            la_MixSize.Width = 100
            ' The colon in the translated label is replaced by the unit text that ConvertUOM
            ' returns for "kg" under the current units, followed by a new colon.
            la_MixSize.Text = Translation.Translate("Label.MixSize", "Size of Mix:", False).Replace(":", " (" & Conversion.UOMs.ConvertUOM("kg", strAmtUOM, strEnergyUOM, strBulkUOM) & "):")
            Me.panOptions.Controls.Add(la_MixSize)
            .Text = ""
            .Top = 70
            .Left = la_MixSize.Left + la_MixSize.Width
            .Width = 50
            .TextAlign = HorizontalAlignment.Center
            AddHandler .TextChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(txta_Opt)
        End With

        Dim la_Prec As New Label
        txta_Opt = New TextBox
        txta_Opt.Name = "txtPrecision"
        With txta_Opt
            la_Prec.Top = 102
            la_Prec.Left = 10
            la_Prec.Width = 100
            la_Prec.Text = Translation.Translate("Label.NoofDecimals", "# of Decimals:", False)
            Me.panOptions.Controls.Add(la_Prec)
            .Text = ""
            .Top = 100
            .Left = la_Prec.Left + la_Prec.Width
            .Width = 50
            .TextAlign = HorizontalAlignment.Center
            AddHandler .TextChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(txta_Opt)
        End With

        cbx_Opt = New CheckBox
        cbx_Opt.Name = "cbxDisclaimer"
        With cbx_Opt
            ' Both check boxes are placed from the panel's bottom edge, 50 and 25 pixels up, so
            ' they follow the panel height rather than the controls above.
            .Top = Me.panOptions.ClientSize.Height - 50
            .Left = 10
            .Height = 20
            .Width = CInt((Me.panOptions.ClientSize.Width - 20) / 2)
            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(cbx_Opt)
        End With

        cbx_Opt = New CheckBox
        cbx_Opt.Name = "cbxConAsFed"
        With cbx_Opt
            .Top = Me.panOptions.ClientSize.Height - 25
            .Left = 10
            .Height = 20
            .Width = Me.panOptions.ClientSize.Width - 20
            .Text = Translation.Translate("Title.ConAsFed", _
                                          "Report concentrations on AsFed basis", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(cbx_Opt)
        End With

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Restores the last saved option values, read with GetSetting and keyed by report name,
    ''' standard name and control name. It needs the controls from MixConfig_Opt.
    ''' </summary>
    Public Sub MixConfig_Cust()
        On Error GoTo Err_Handler

        Cursor = Cursors.WaitCursor
        Dim dd_Mix As ComboBox

        dd_Mix = CType(Me.panOptions.Controls.Find("ddMix", True)(0), ComboBox)
        ' The saved mix is selected only if its FeedRef is still in the list, so a stale value
        ' leaves the current selection unchanged.
        If MixListHas(dd_Mix, GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                                            dd_Mix.Name)) Then
            dd_Mix.SelectedValue = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                                                dd_Mix.Name)
        End If

        Dim txtSize As TextBox
        txtSize = CType(Me.panOptions.Controls.Find("txtSize", True)(0), TextBox)
        ' Saved text is restored verbatim. An empty or non-numeric value makes MixConfig_Run halt
        ' until the user corrects it.
        txtSize.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                                            txtSize.Name)

        Dim txtPrec As TextBox
        txtPrec = CType(Me.panOptions.Controls.Find("txtPrecision", True)(0), TextBox)
        txtPrec.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                                            txtPrec.Name)

        ' A check box is ticked only when its saved value equals "TRUE", ignoring case. A missing
        ' setting reads as an empty string and leaves the box unticked.
        CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = CBool(IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                            "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False))

        CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = CBool(IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, _
                            "cbxConAsFed").ToString.ToUpper = "TRUE", True, False))

        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        Cursor = Cursors.Default
        LogError("frmRationReport.MixConfig.Cust Line " & Err.Erl, Err.Number, _
                 Err.Description, True)
    End Sub

    ''' <summary>
    ''' Reports whether any drop-down item has the given FeedRef text. Every item is cast to
    ''' DataRowView, which matches the DataTable binding set up in MixConfig_Opt. An empty list
    ''' returns False.
    ''' </summary>
    Private Function MixListHas(ByVal dd As ComboBox, ByVal strRef As String) As Boolean
        For Each drv As DataRowView In dd.Items
            If drv.Item("FeedRef").ToString() = strRef Then Return True
        Next
        Return False
    End Function
End Class
