' Builds and shows the mix analysis report for the mix currently held in _MixInt. It first checks
' the size and precision option boxes, then reloads the mix record and fills two tables. One table
' has a row per available feed in the mix; the other lists the totals in two side-by-side columns,
' grouped under tab headings. Both tables go to frmReport as data sources, along with translated
' label parameters, and the report is shown modally. When the as-fed option is checked, a CalcInt
' switches the totals to as-fed concentrations before any totals are read, and another switches
' them back to dry matter after the report closes or on error.
Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.Reporting.WinForms

Partial Friend Class frmMixReport
    Inherits Form
    '==================================================================================
    '  Name: frmMixReport
    '
    '  Description: Collects required information from MixInt class and sends it
    '               to frmReport for display.
    '---------------------------------------------------------------------------------

    Public Sub MixAnalysis_Run()
        ' Any runtime error jumps to ErrorHandler, which resets the cursor, restores dry-matter
        ' concentrations if they were switched, and logs the error.
        On Error GoTo ErrorHandler

        ' Read from the totals before _MixInt._MixRec is replaced below. It is the divisor for
        ' each ingredient's recalculated AsFedCon.
        Dim TotalAmount As Decimal = _MixInt._TotRec("AsFedTot").DispValue
        Dim cbxConAsFed As CheckBox
        Dim ReportTitle As String
        Dim AsFedCon As Boolean
        Dim TmpMixRec As MixRec
        Dim Disclaimer As String
        Dim cbxDisclaimer As CheckBox
        Dim rptMix As frmReport
        Dim ClientName As String
        Dim MillName As String
        Dim tblMix As DataTable
        Dim tblFields As DataTable
        Dim RationID As String
        Dim NutRec As DataTable
        Dim iTabLayout As iTabLayout
        Dim drNewNut As DataRow
        Dim NutField As Object
        Dim iLayOpt As ReportDefinitions.iReportOpt
        Dim diTab As iTabDef
        Dim NutTot1 As String
        Dim NutUOM1 As String
        Dim TotStr1 As String
        Dim NutUOM2 As String
        Dim NutCon2 As String
        Dim TotStr2 As String
        Dim iShowTab As Integer
        Dim ReportSources As List(Of ReportDataSource)
        Dim ReportParams As List(Of ReportParameter)
        Dim MixID As Integer
        Dim TotField As Object
        Dim ConField As Object
        Dim saveorder As List(Of String)
        Dim sname As String
        Dim listcount As Integer
        Dim listcolumn As Integer
        Dim maxlistcountperpage As Integer
        Dim psaveorder As List(Of String)
        Dim FooterComment As String
        Dim txtSize As TextBox
        Dim txtPrecision As TextBox
        Dim AsFedCalcInt As CalcInt
        Dim DMCalcInt As CalcInt


        ' Find(...)(0) expects these controls to exist somewhere under panOptions; if one is
        ' missing, the indexing error goes to ErrorHandler.
        txtSize = CType(panOptions.Controls.Find("txtSize", True)(0), TextBox)
        txtPrecision = CType(panOptions.Controls.Find("txtPrecision", True)(0), TextBox)
        ' An empty or non-numeric size or precision sets _Halt and returns before the wait cursor
        ' is set, so there is nothing to undo on this path.
        If txtSize.Text.Length = 0 Then
            _Halt = True
            Exit Sub
        End If
        If Not IsNumeric(txtSize.Text) Then
            _Halt = True
            Exit Sub
        End If
        If txtPrecision.Text.Length = 0 Then
            _Halt = True
            Exit Sub
        End If
        If Not IsNumeric(txtPrecision.Text) Then
            _Halt = True
            Exit Sub
        End If
        ' These three values are read from the current mix record before it is swapped for a
        ' freshly built MixRec with the same MixID.
        MixID = _MixInt._MixRec("MixID").DataValue
        RationID = _MixInt._MixRec("FeedRef").DataValue
        ReportTitle = _MixInt._MixRec("FeedName").DataValue
        Cursor = Cursors.WaitCursor
        ReportParams = New List(Of ReportParameter)
        ReportSources = New List(Of ReportDataSource)

        tblMix = New DataTable
        NutRec = New DataTable
        saveorder = New List(Of String)

        'Currently used to get User info
        'Probably a better way to do this. 1.7.1
        tblMix.Columns.Add("RationID", GetType(Integer))
        tblMix.Columns.Add("MixName", GetType(String))
        tblMix.Columns.Add("ClientName", GetType(String))
        tblMix.Columns.Add("MillName", GetType(String))

        'Keep the current MixRec
        TmpMixRec = _MixInt._MixRec
        '1.9.2 Cannot use tmpmixrec as it modifies the ration out from under mix analysis (don't ask how I know this)
        ' Results in ration totals to become zero
        _MixInt._MixRec = New MixRec(eFieldSource.Mix, _MixInt._UOMInt, MixID, Nothing, 0)
        ' The client and mill names come from the new mix record's references. Each stays empty
        ' when its reference does not resolve in Clients or Mills.
        ClientName = ""
        If Clients.Item(_MixInt._MixRec("ClientRef").DataValue) IsNot Nothing Then
            ClientName = Clients.Item(_MixInt._MixRec("ClientRef").DataValue).ClientName
        End If
        MillName = ""
        If Mills.Item(_MixInt._MixRec("MillRef").DataValue) IsNot Nothing Then
            MillName = Mills.Item(_MixInt._MixRec("MillRef").DataValue).MillName
        End If
        ' AsFedCon decides whether concentrations are switched to as-fed. The CalcInt built under
        ' it is not read again, and only its construction is relied on here.
        cbxConAsFed = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox)
        AsFedCon = cbxConAsFed.Checked
        FooterComment = ""
        If AsFedCon Then
            'Have to set before the creating the RateCon datatable
            AsFedCalcInt = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
            'Set the as fed comment
            FooterComment = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)
        End If

        'New way put in version 1.9.0
        tblFields = tblMix
        ' Each available feed whose MixID matches gives one tblMix row. Columns are added as new
        ' field names appear, so a row keeps DBNull in any column that only other records supply.
        For Each ingr As FeedRec In _MixInt._FeedInt.Feeds
            If ingr.IsAvailable And ingr("MixID").DataValue = MixID Then
                drNewNut = tblMix.Rows.Add
                'Copy the ingredient specific fields before the totals
                '   Before the totals because they will overwrite the totals if they already exist on the definition.
                For Each ingrfield In _MixInt._MixRec.Fields
                    ' Mix-record fields are written first, so an ingredient field with the same
                    ' name overwrites them in the row.
                    If Not tblFields.Columns.Contains(ingrfield.FieldName) Then
                        tblFields.Columns.Add(ingrfield.FieldName, ingrfield.SystemType)
                    End If
                    drNewNut.Item(ingrfield.FieldName) = ingrfield.DispValue
                Next
                'Copy from ingredient
                For Each NutField In ingr.Fields
                    If Not tblFields.Columns.Contains(NutField.FieldName) Then
                        tblFields.Columns.Add(NutField.FieldName, NutField.SystemType)
                    End If
                    'Correct the calculated asfed concentration
                    If NutField.FieldName.ToString.ToLower = "AsFedCon".ToLower Then
                        ' Recomputed as a percentage of the mix's as-fed total. For example,
                        ' AsFedAmt 250 with TotalAmount 1000 gives 25.
                        drNewNut.Item(NutField.FieldName) = (ingr.Fields("AsFedAmt").DispValue / TotalAmount) * 100
                    Else
                        drNewNut.Item(NutField.FieldName) = NutField.DispValue
                    End If
                Next
                ' Written last so these fixed columns win over any same-named field copied from
                ' the mix or the ingredient. RationID holds MixID.
                drNewNut.Item("RationID") = MixID
                drNewNut.Item("MixName") = ReportTitle
                drNewNut.Item("ClientName") = ClientName
                drNewNut.Item("MillName") = MillName
            End If
        Next
        tblFields = Nothing

        'Initialize the totals datatable
        NutRec.Columns.Add("RationID", GetType(Integer))
        ' Pair 1 and pair 2 are the left and right halves of a two-column totals layout. The loop
        ' further down fills pair 2 by reusing rows from the top.
        NutRec.Columns.Add("MixID", GetType(Integer))
        NutRec.Columns.Add("TabName", GetType(String))
        NutRec.Columns.Add("NutName1", GetType(String))
        NutRec.Columns.Add("NutTot1", GetType(String))
        NutRec.Columns.Add("NutCon1", GetType(String))
        NutRec.Columns.Add("NutName2", GetType(String))
        NutRec.Columns.Add("NutTot2", GetType(String))
        NutRec.Columns.Add("NutCon2", GetType(String))
        'output options sorted on the order added
        For Each iLayOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, True)
            ' A report option with no matching tab layout adds nothing.
            iTabLayout = TorroVik.Layout.TabLayouts(iLayOpt.OptName, True)
            If iTabLayout IsNot Nothing Then
                NutTot1 = ""
                NutUOM1 = ""
                TotStr1 = ""
                ' TotStr1 joins the display value and the translated unit, e.g. "12.5" with unit
                ' "kg" gives "12.5 kg". An empty unit or "-" adds no suffix, and an unmatched unit
                ' keeps its raw name.
                If iTabLayout.TotField IsNot Nothing Then
                    If _MixInt._TotRec.Fields.Contains(iTabLayout.TotField.FieldName) Then
                        TotField = _MixInt._TotRec(iTabLayout.TotField.FieldName)
                        NutTot1 = TotField.FieldTrans
                        NutUOM1 = DirectCast(TotField, iFieldNum).UOMName
                        If NutUOM1.Length > 0 And NutUOM1 <> "-" And UOMs.Item(_MixInt._UOMInt.Convert(NutUOM1)) IsNot Nothing Then
                            NutUOM1 = UOMs.Item(_MixInt._UOMInt.Convert(NutUOM1)).UOMTrans
                        End If
                        TotStr1 = TotField.DispValue & IIf(NutUOM1.Length > 0 And NutUOM1 <> "-", " " & NutUOM1, "")
                    End If
                End If
                NutUOM2 = ""
                TotStr2 = ""
                NutCon2 = ""
                'Set up concentration fields
                If iTabLayout.ConField IsNot Nothing Then
                    If _MixInt._TotRec.Fields.Contains(iTabLayout.ConField.FieldName) Then
                        ConField = _MixInt._TotRec(iTabLayout.ConField.FieldName)
                        NutCon2 = ConField.FieldTrans
                        NutUOM2 = DirectCast(ConField, iFieldNum).UOMName
                        ' Under as-fed, a pctdm unit label becomes pctasfed to match the switched
                        ' concentrations. Unlike the total, a unit that does not resolve in UOMs
                        ' is dropped.
                        If AsFedCon And NutUOM2.ToLower = "pctdm" Then NutUOM2 = "pctasfed"
                        If NutUOM2.Length > 0 And NutUOM2 <> "-" And UOMs.Item(_MixInt._UOMInt.Convert(NutUOM2)) IsNot Nothing Then
                            NutUOM2 = UOMs.Item(_MixInt._UOMInt.Convert(NutUOM2)).UOMTrans
                        Else
                            NutUOM2 = ""
                        End If
                        TotStr2 = ConField.DispValue & IIf(NutUOM2.Length > 0 And NutUOM2 <> "-", " " & NutUOM2, "")
                    End If
                End If
                ' iShowTab becomes the 1-based position of the layout's tab in Tabs(True). If no
                ' tab matches, it ends at the tab count.
                iShowTab = 0
                For Each diTab In TorroVik.Layout.Tabs(True)
                    iShowTab = iShowTab + 1
                    If diTab.TabName = iTabLayout.TabName Then
                        Exit For
                    End If
                Next
                ' The entry format is MixID|NN+tab text|nutrient name|total string|concentration
                ' string. The "00" format keeps numeric order under a plain string sort for
                ' positions up to 99.
                saveorder.Add(MixID & "|" & Format(iShowTab, "00") & iTabLayout.TabTrans & "|" & NutTot1 & "|" & TotStr1 & "|" & IIf(TotStr2.Length > 0, TotStr2, ""))
            End If
        Next
        '==============================================================================================
        'Now that we have the itabs sort them by alphabet by grouping with +-1 tab number
        '==============================================================================================
        psaveorder = New List(Of String)
        ' All keys share one MixID, so sorting orders by tab position, then by tab text, then by
        ' nutrient name.
        saveorder.Sort()
        sname = ""
        For Each s As String In saveorder
            ' A header entry is inserted when the tab segment changes. It carries the tab text
            ' without its two digits and leaves the total and concentration fields empty, e.g.
            ' "5|03Minerals|Minerals||".
            If s.Split("|")(1) <> sname Then
                psaveorder.Add(s.Split("|")(0) & "|" & s.Split("|")(1) & "|" & s.Split("|")(1).Substring(2) & "||")
            End If
            psaveorder.Add(s)
            sname = s.Split("|")(1)
        Next
        ' Half the entries, rounded up: 9 entries gives 4.5, which rounds to 5.
        maxlistcountperpage = CInt(System.Math.Round(psaveorder.Count / 2, 0, MidpointRounding.AwayFromZero))
        listcount = 0
        listcolumn = 1 '1.9.4

        For Each s As String In psaveorder
            ' The move to column 2 happens at most once. It waits until column 1 holds at least
            ' max-1 entries and the entry has an empty total field. That covers headers and also
            ' nutrients without a total field. With max 5, the first such entry after the fourth
            ' starts column 2.
            If listcount >= maxlistcountperpage - 1 And s.Split("|")(3).Length = 0 And listcolumn < 2 Then
                'End of page
                listcount = 0
                listcolumn = listcolumn + 1
            End If
            listcount = listcount + 1
            ' Column 1 always appends a row. Column 2 writes into existing rows from the top and
            ' appends only when it runs longer than column 1.
            If listcolumn = 1 Or NutRec.Rows.Count < listcount Then
                drNewNut = NutRec.Rows.Add
            Else
                drNewNut = NutRec.Rows(listcount - 1)
            End If
            ' In column 2 these overwrite the same MixID value already in the reused row.
            drNewNut("RationID") = s.Split("|")(0)
            drNewNut("MixID") = s.Split("|")(0)
            drNewNut("NutName" & listcolumn.ToString()) = s.Split("|")(2)
            drNewNut("NutTot" & listcolumn.ToString()) = s.Split("|")(3)
            drNewNut("NutCon" & listcolumn.ToString()) = s.Split("|")(4)
        Next

        ' The names Ration and Ration_Totals are how the report definition binds these tables.
        ReportSources.Add(New ReportDataSource("Ration", tblMix))
        ReportSources.Add(New ReportDataSource("Ration_Totals", NutRec))

        ' Every parameter below is sent as visible. Labels use translations with English defaults.
        ReportParams.Clear()
        ReportParams.Add(New ReportParameter("FontSize", Repository.FontSize, True))  'Cutomized message
        ReportParams.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))  'Cutomized message
        ReportParams.Add(New ReportParameter("ReportFooter", FooterComment, True))   'Cutomized message
        'Add in the disclaimer
        cbxDisclaimer = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' The disclaimer parameter is empty unless the disclaimer box is checked.
        Disclaimer = IIf(cbxDisclaimer.Checked, _Disclaimer, "")
        ReportParams.Add(New ReportParameter("ReportDisclaimer", Disclaimer, True))   'Cutomized message
        ReportParams.Add(New ReportParameter("RationID", MixID, True))   'Cutomized message
        ReportParams.Add(New ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        ReportParams.Add(New ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
        ReportParams.Add(New ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        ReportParams.Add(New ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))
        ReportParams.Add(New ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        ReportParams.Add(New ReportParameter("Ration", Translation.Translate("Label.MixName", "Mix Name", False), True))
        ReportParams.Add(New ReportParameter("Mix", Translation.Translate("Label.Mix", "Mix", False), True))
        ReportParams.Add(New ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        ReportParams.Add(New ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name", False), True))
        ReportParams.Add(New ReportParameter("AsFed", Translation.Translate("Title.AsFed", "AsFed", False), True))
        ReportParams.Add(New ReportParameter("Acc", Translation.Translate("Title.Acc", "Acc", False), True))
        ReportParams.Add(New ReportParameter("PctAsFed", Translation.Translate("Title.PctAsFed", "% AsFed", False), True))
        ReportParams.Add(New ReportParameter("DM", Translation.Translate("Title.DM", "DM", False), True))
        ReportParams.Add(New ReportParameter("Totals", Translation.Translate("Label.Totals", "Totals", False), True))
        ' Size and Precision are passed as the raw text that passed the numeric checks above.
        ReportParams.Add(New ReportParameter("Size", txtSize.Text, True))
        ReportParams.Add(New ReportParameter("Precision", txtPrecision.Text, True))
        ' The cost labels use the amount and bulk units. Each amount comes from ConvertUOMValue,
        ' given the mix record's CostAmt, its CostUOM and CostAmt's precision.
        ReportParams.Add(New ReportParameter("lblCostAmt", "Cost per " & _MixInt._UOMInt.AmountUOM & " (AsFed)", True))
        ReportParams.Add(New ReportParameter("amtCostAmt", ConvertUOMValue(_MixInt._MixRec("CostAmt").DataValue, _MixInt._UOMInt.AmountUOM, _MixInt._MixRec("CostUOM").DataValue, _MixInt._MixRec("CostAmt").Precision), True))
        ReportParams.Add(New ReportParameter("lblCostBulk", "Cost per " & _MixInt._UOMInt.BulkUOM & " (AsFed)", True))
        ReportParams.Add(New ReportParameter("amtCostBulk", ConvertUOMValue(_MixInt._MixRec("CostAmt").DataValue, _MixInt._UOMInt.BulkUOM, _MixInt._MixRec("CostUOM").DataValue, _MixInt._MixRec("CostAmt").Precision), True))
        ReportParams.Add(New ReportParameter("RationTotals", Translation.Translate("Title.MixTotals", "Mix Totals", False), True))
        ReportParams.Add(New ReportParameter("Total", Translation.Translate("Title.Total", "Total", False), True))
        ReportParams.Add(New ReportParameter("Con", Translation.Translate("Title.Con", "Con", False), True))
        ' ShowDialog blocks, so the restore and the cleanup below run only after the report window
        ' closes.
        rptMix = New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, ReportParams, ReportSources)
        rptMix.ShowDialog(mdiMain)
        ' Builds the dry-matter CalcInt to match the as-fed one built before the tables were
        ' filled.
        If AsFedCon Then DMCalcInt = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        tblMix.Dispose()
        tblMix = Nothing
        NutRec.Dispose()
        NutRec = Nothing
        Cursor = Cursors.Default
        Exit Sub
' AsFedCon is still False if the error came before the checkbox was read, so the dry-matter
' restore runs only if the switch to as-fed could have happened.
ErrorHandler:
        Cursor = Cursors.Default
        If AsFedCon Then DMCalcInt = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        LogError("frmMixReport.MixAnalysis.Run Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
