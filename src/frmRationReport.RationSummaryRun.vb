' Builds and shows the Ration Summary report for the ration held in _RatInt. RationSummary_Run
' fills three DataTables and passes them, with translated labels and option values as report
' parameters, to a modal frmReport. The first table has one row per selected feed, carrying
' ration, feed and total fields plus animal header lines. The second holds layout-tab totals and
' concentrations, grouped by tab and split into two side-by-side columns. The third holds analysis
' values paired two per row. The report options come from checkboxes found by name in panOptions,
' and the as-fed option brackets the report with two CalcInt constructions, on both the normal
' path and the error path.
Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

    Public Sub RationSummary_Run()

        ' Any runtime error jumps to the handler at the end, which resets the cursor, undoes the
        ' as-fed setting when it was on, and logs the error. This includes a checkbox missing from
        ' panOptions, because indexing an empty Find result throws.
        On Error GoTo Err_ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim AnlItems As Collection 'Temp for holding returns from AnlInt.Fields(Feed/Tot/Con)
        Dim cbxDisclaimer As CheckBox
        Dim Disclaimer As String

        'We'll follow the pattern
        '   datarow created for the maingroup
        '   datarow created for Analysis totals, nested inside the mg(main group)
        '   datatable created for ration header and analysis values
        '   sort of alternating filling using nesteddatatable as reference, but the nesteddatatable is only filled with header, analysis data is now included in the datatable and filled there

        Dim RatReportParameters As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
        Dim RatReportDataSources As New List(Of Microsoft.Reporting.WinForms.ReportDataSource)


        ' RationHead is bound as the "Ration" dataset, RationNutValues as "Ration_Totals" and
        ' RationTotals as "Ration_Analysis", so the names of the tables and the datasets do not
        ' match one for one.
        Dim RationHead As New DataTable
        Dim RationTotals As New DataTable
        Dim RationNutValues As New DataTable
        Dim RationID As Integer

        Dim TabCount As Integer
        Dim NutNum As Integer
        ' DistinctDef collects one pipe-delimited line per layout tab item, in the form
        ' ration|NNTabCaption|header|total|concentration. lstDistinctDef is the same list after
        ' sorting, with a heading line inserted before each tab group.
        Dim DistinctDef As New List(Of String)
        Dim lstDistinctDef As List(Of String)
        Dim HeadValues As DataRow = Nothing

        RationHead.Columns.Add("Header1", GetType(String))
        RationHead.Columns.Add("Header2", GetType(String))
        RationHead.Columns.Add("Header3", GetType(String))
        RationHead.Columns.Add("Header4", GetType(String))
        RationHead.Columns.Add("Header5", GetType(String))
        RationHead.Columns.Add("Header6", GetType(String))
        RationHead.Columns.Add("Header7", GetType(String))
        RationHead.Columns.Add("Header8", GetType(String))
        RationHead.Columns.Add("CatalogName", GetType(String))
        RationHead.Columns.Add("ClientName", GetType(String))
        RationHead.Columns.Add("MillName", GetType(String))
        RationHead.Columns.Add("CostAsFed", GetType(Decimal))       'stashing feenutRec.CostDM and its uomname, repeated for each feed item
        RationHead.Columns.Add("NutRec", GetType(String))


        RationNutValues.Columns.Add("RationID", GetType(Integer))
        RationNutValues.Columns.Add("TabName", GetType(String))
        RationNutValues.Columns.Add("NutName1", GetType(String))
        RationNutValues.Columns.Add("NutTot1", GetType(String))
        RationNutValues.Columns.Add("NutCon1", GetType(String))
        RationNutValues.Columns.Add("NutName2", GetType(String))
        RationNutValues.Columns.Add("NutTot2", GetType(String))
        RationNutValues.Columns.Add("NutCon2", GetType(String))

        RationTotals.Columns.Add("RationID", GetType(Integer))
        RationTotals.Columns.Add("TabName", GetType(String))
        RationTotals.Columns.Add("NutName1", GetType(String))
        RationTotals.Columns.Add("NutTot1", GetType(String))
        RationTotals.Columns.Add("NutName2", GetType(String))
        RationTotals.Columns.Add("NutTot2", GetType(String))

        '==============================================================================================================================================================================
        'Use a hardcoded layout since those are geared toward Nittany display better than the user-defined one 
        'Might not be the right way to go, but let's not miss whatever deprecations we woud by using Layout object

        'CatalogName
        RationID = CInt(_RatInt._RatRec("RationID").DataValue)
        ' The catalog name comes from a single-value query on the ration's CatalogID, and the
        ' second argument supplies an empty string as the fallback. Client and mill names below
        ' stay empty when their reference is not found in the collection.
        Dim strCatalogName As String = CStr(Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & CLng(_RatInt._RatRec("CatalogID").DataValue), ""))
        Dim strClientName As String = "" : If ClientObj.Clients.Item(CStr(_RatInt._RatRec("ClientRef").DataValue)) IsNot Nothing Then strClientName = ClientObj.Clients.Item(CStr(_RatInt._RatRec("ClientRef").DataValue)).ClientName
        Dim strMillName As String = "" : If MillObj.Mills.Item(CStr(_RatInt._RatRec("MillRef").DataValue)) IsNot Nothing Then strMillName = MillObj.Mills.Item(CStr(_RatInt._RatRec("MillRef").DataValue)).MillName
        Dim strPrintScreenReportField As String = RationHeader(_RatInt)
        ' Controls.Find searches nested containers because its second argument is True. Taking
        ' item zero assumes the checkbox exists, and an empty result raises an error that is
        ' handled by the handler.
        Dim blnShowUnmixedFeeds As Boolean = CType(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked
        Dim blnConAsFed As Boolean = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked
        Dim strConAsFedMessage As String = ""
        ' With the as-fed option on, a CalcInt is built with AsFedConcentration before any values
        ' are read, so the concentration values used below are taken after it. It is paired with a
        ' DMConcentration construction after the dialog closes and in the error handler.
        If blnConAsFed Then
            Dim AsFedCalc As New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration)
        End If
        If blnConAsFed Then strConAsFedMessage = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)

        '==============================================================================================================================================================================
        'Select the current record in RatInt.FeedInt and create new rows for each feed item

        With RationHead
            For Each FeedRec As FeedRec In _RatInt._FeedInt.Feeds
                ' A feed gets a row only if it is available. With the unmixed option off, it must
                ' also have no MixRef. With the option on, its FeedMixed value must be False.
                ' Every other feed is skipped.
                If FeedRec.IsAvailable And ((Not blnShowUnmixedFeeds And FeedRec.Item("MixRef").DataValue.ToString.Length = 0) Or (blnShowUnmixedFeeds = True And FeedRec.Item("FeedMixed").DataValue = False)) Then
                    HeadValues = RationHead.Rows.Add
                    ' Each feed row repeats all ration fields as display text. A column is added
                    ' the first time a field name is seen, typed by the field's SystemType, so the
                    ' columns of the table grow as the records are walked.
                    For Each Fld In _RatInt._RatRec.Fields
                        If Not .Columns.Contains(Fld.FieldName) Then .Columns.Add(Fld.FieldName, Fld.SystemType)
                        HeadValues.Item(Fld.FieldName) = Fld.DispValue
                    Next
                    ' The header lines depend on the upper-cased BreedType. Lactating fills
                    ' Header1 to Header8, while Heifer and Dry Cow fill Header1 to Header5. Any
                    ' other type leaves the header columns null.
                    Select Case _RatInt._RatRec.Fields.Item("BreedType").DataValue.ToString.ToUpper
                        Case "LACTATING"
                            HeadValues.Item("Header1") = Translation.Translate("Label.Label.TypeBreed", "Type/Breed:", True) & " " & _RatInt._RatRec.Fields.Item("BreedType").DispValue & " " & _RatInt._RatRec.Fields.Item("BreedName").DispValue
                            HeadValues.Item("Header2") = Translation.Translate("Label.LactationNo", "Lactation #:", True) & " " & _RatInt._RatRec.Fields.Item("LactationNo").DispValue
                            HeadValues.Item("Header3") = Translation.Translate("Label.BodyWeight", "Body Weight:", True) & " " & _RatInt._RatRec.Fields.Item("BodyWeight").DispValue
                            HeadValues.Item("Header4") = Translation.Translate("Label.BodyScore", "Body Score:", True) & " " & _RatInt._RatRec.Fields.Item("BodyCondScore").DispValue
                            HeadValues.Item("Header5") = Translation.Translate("Label.MilkProduction", "Milk Prod:", True) & " " & _RatInt._RatRec.Fields.Item("MilkProduction").DispValue
                            HeadValues.Item("Header6") = Translation.Translate("Label.MilkFat", "Milk Fat:", True) & " " & _RatInt._RatRec.Fields.Item("MilkFatPct").DispValue
                            HeadValues.Item("Header7") = Translation.Translate("Label.MilkProtein", "Milk Protein:", True) & " " & _RatInt._RatRec.Fields.Item("MilkProteinPct").DispValue
                            HeadValues.Item("Header8") = Translation.Translate("Label.DaysInMilk", "Days In Milk:", True) & " " & _RatInt._RatRec.Fields.Item("DaysInMilk").DispValue
                        Case "HEIFER"
                            HeadValues.Item("Header1") = Translation.Translate("Label.Label.TypeBreed", "Type/Breed:", True) & " " & _RatInt._RatRec.Fields.Item("BreedType").DispValue & " " & _RatInt._RatRec.Fields.Item("BreedName").DispValue
                            HeadValues.Item("Header2") = Translation.Translate("Label.BodyWeight", "Body Weight:", True) & " " & _RatInt._RatRec.Fields.Item("BodyWeight").DispValue
                            HeadValues.Item("Header3") = Translation.Translate("Label.BodyScore", "Body Score:", True) & " " & _RatInt._RatRec.Fields.Item("BodyCondScore").DispValue
                            HeadValues.Item("Header4") = Translation.Translate("Label.AgeInMonths", "Age In Months:", True) & " " & _RatInt._RatRec.Fields.Item("AgeInMonths").DispValue
                            HeadValues.Item("Header5") = Translation.Translate("Label.AgeAtFresh", "Age At Fresh:", True) & " " & _RatInt._RatRec.Fields.Item("AgeAtFresh").DispValue
                        Case "DRY COW"
                            HeadValues.Item("Header1") = Translation.Translate("Label.Label.TypeBreed", "Type/Breed:", True) & " " & _RatInt._RatRec.Fields.Item("BreedType").DispValue & " " & _RatInt._RatRec.Fields.Item("BreedName").DispValue
                            HeadValues.Item("Header2") = Translation.Translate("Label.LactationNo", "Lactation #:", True) & " " & _RatInt._RatRec.Fields.Item("LactationNo").DispValue
                            HeadValues.Item("Header3") = Translation.Translate("Label.BodyWeight", "Body Weight:", True) & " " & _RatInt._RatRec.Fields.Item("BodyWeight").DispValue
                            HeadValues.Item("Header4") = Translation.Translate("Label.BodyScore", "Body Score:", True) & " " & _RatInt._RatRec.Fields.Item("BodyCondScore").DispValue
                            HeadValues.Item("Header5") = Translation.Translate("Label.DaysToCalf", "Days To Calf:", True) & " " & _RatInt._RatRec.Fields.Item("DaysToCalf").DispValue
                    End Select
                    HeadValues.Item("CatalogName") = strCatalogName
                    HeadValues.Item("ClientName") = strClientName
                    HeadValues.Item("MillName") = strMillName
                    ' The cost unit is the UOM name of the feed's CostDM field. It is replaced by
                    ' its translated name only when it is non-empty, not "-", and its converted
                    ' key exists in Conversion.UOMs. Otherwise the raw name is stored in NutRec.
                    Dim strCostUOM As String = CType(FeedRec.Item("CostDM"), iFieldNum).UOMName
                    If strCostUOM.Length > 0 And strCostUOM <> "-" And Conversion.UOMs.Item(_RatInt._UOMInt.Convert(strCostUOM)) IsNot Nothing Then strCostUOM = Conversion.UOMs.Item(_RatInt._UOMInt.Convert(strCostUOM)).UOMTrans
                    HeadValues.Item("NutRec") = strCostUOM
                    ' Feed fields are written after the ration fields and total fields after both.
                    ' When two records share a field name, the total record's value is the one
                    ' left in the row.
                    For Each Fld In FeedRec.Fields
                        If Not .Columns.Contains(Fld.FieldName) Then .Columns.Add(Fld.FieldName, Fld.SystemType)
                        HeadValues.Item(Fld.FieldName) = Fld.DispValue
                    Next
                    For Each Fld In _RatInt._TotRec.Fields
                        If Not .Columns.Contains(Fld.FieldName) Then .Columns.Add(Fld.FieldName, Fld.SystemType)
                        HeadValues.Item(Fld.FieldName) = Fld.DispValue
                    Next
                End If
            Next
        End With
        AnlItems = Nothing

        'headings completed.  Any errors submit as popups

        'We have the tabs, so now we just mimic the screen print for the analysis

        For Each ro In _ReportOpts.List(ReportDefinitions.iReportSource.Ration, True)
            ' Each ration report option names a tab layout, and options with no matching layout
            ' add nothing to the list.
            Dim iTabLayoutObj As iTabLayout = TorroVik.Layout.TabLayouts(ro.OptName, True)
            'ReportOpts only contains the ReportOpt rec created.  (ReportOpts vs AnlReportOpts makes no difference in routine
            If iTabLayoutObj IsNot Nothing Then

                Dim TotHeader As String = "" : Dim TotUOM As String = "" : Dim TotValue As String = ""
                Dim ConHeader As String = "" : Dim ConUOM As String = "" : Dim ConValue As String = ""


                If iTabLayoutObj.TotField IsNot Nothing Then
                    ' The total is read only when the layout's total field exists in _TotRec.
                    ' Otherwise the header and value stay empty, and the line still goes into the
                    ' list with blank parts.
                    If _RatInt._TotRec.Fields.Contains(iTabLayoutObj.TotField.FieldName) Then
                        Dim Fld As Object = _RatInt._TotRec.Item(iTabLayoutObj.TotField.FieldName)
                        TotHeader = Fld.FieldTrans
                        TotUOM = CType(Fld, iFieldNum).UOMName
                        AnlItems = _RatInt.Fields(eFieldSource.Tot)     'Grab the collection with the feed in question
                        ' For fields named Custom..., the header and unit come from the
                        ' iCustomHeader entry in the Tot collection instead of the field's own
                        ' translation and UOM.
                        If Fld.FieldName.StartsWith("Custom") And AnlItems IsNot Nothing Then 'item is custom and AnlItems isn't void
                            If AnlItems.Contains(Fld.FieldName) Then
                                TotHeader = CType(AnlItems.Item(Fld.FieldName), iCustomHeader).FieldName   'Replace FieldTrans with Header Trans since there's no AsCustom field reference in the layout to create FieldTrans dynamically
                                TotUOM = CType(AnlItems.Item(Fld.FieldName), iCustomHeader).TotUOM

                            End If
                        End If
                        ' The unit is translated under the same three conditions as the cost unit.
                        ' Without a match it stays as the raw name and is still appended to the
                        ' value. For example, a display value of 12.5 with a translated unit of kg
                        ' gives "12.5 kg", while a unit of "-" leaves just "12.5".
                        If TotUOM.Length > 0 And TotUOM <> "-" And Conversion.UOMs.Item(_RatInt._UOMInt.Convert(TotUOM)) IsNot Nothing Then TotUOM = Conversion.UOMs.Item(_RatInt._UOMInt.Convert(TotUOM)).UOMTrans
                        TotValue = Fld.DispValue & IIf(TotUOM.Length > 0 And TotUOM <> "-", " " & TotUOM, "")
                    End If
                End If


                If iTabLayoutObj.ConField IsNot Nothing Then
                    If _RatInt._TotRec.Fields.Contains(iTabLayoutObj.ConField.FieldName) Then
                        Dim Fld As Object = _RatInt._TotRec.Item(iTabLayoutObj.ConField.FieldName)
                        ConHeader = Fld.FieldTrans
                        ConUOM = CType(Fld, iFieldNum).UOMName
                        AnlItems = _RatInt.Fields(eFieldSource.Con)     'Grab the collection with the feed in question
                        If Fld.FieldName.StartsWith("Custom") And AnlItems IsNot Nothing Then 'item is custom and AnlItems isn't void
                            If AnlItems.Contains(Fld.FieldName) Then
                                ConHeader = CType(AnlItems.Item(Fld.FieldName), iCustomHeader).FieldName   'Replace FieldTrans with Header Trans since there's no AsCustom field reference in the layout to create FieldTrans dynamically
                                ConUOM = CType(AnlItems.Item(Fld.FieldName), iCustomHeader).ConUOM
                            End If
                        End If
                        ' Under the as-fed option, a pctdm unit is relabelled pctasfed before the
                        ' lookup. Unlike the total unit, a concentration unit that cannot be
                        ' translated is dropped entirely rather than shown raw.
                        If blnConAsFed And ConUOM.ToLower = "pctdm" Then ConUOM = "pctasfed"
                        If ConUOM.Length > 0 And ConUOM <> "-" And Conversion.UOMs.Item(_RatInt._UOMInt.Convert(ConUOM)) IsNot Nothing Then
                            ConUOM = Conversion.UOMs.Item(_RatInt._UOMInt.Convert(ConUOM)).UOMTrans
                        Else
                            ConUOM = ""
                        End If
                        ConValue = Fld.DispValue & IIf(ConUOM.Length > 0 And ConUOM <> "-", " " & ConUOM, "")
                    End If
                End If

                ' TabCount is the one-based position of the layout's tab in the tab list. If no
                ' tab name matches, the loop runs to the end and TabCount becomes the number of
                ' tabs.
                TabCount = 0
                For Each tab As iTabDef In TorroVik.Layout.Tabs.List(True) 'get the tab place
                    TabCount = TabCount + 1
                    If tab.TabName = iTabLayoutObj.TabName Then Exit For
                Next

                ' The position is formatted as two digits ahead of the tab caption, so the string
                ' sort below orders groups by tab position rather than by caption. For example,
                ' "03Energy" sorts before "10Minerals". Within a tab, lines then sort by header
                ' text.
                DistinctDef.Add(CStr(_RatInt._RationID) & "|" & Format(TabCount, "00") & iTabLayoutObj.TabTrans & "|" & TotHeader & "|" & TotValue & "|" & IIf(ConValue.Length > 0, ConValue, ""))

            End If
        Next

        lstDistinctDef = New List(Of String)
        DistinctDef.Sort()

        Dim PrvTab As String = ""
        For Each li In DistinctDef

            ' A new group starts whenever the second field changes. The inserted heading line
            ' keeps the ration and tab key, drops the two-digit prefix to show the caption as its
            ' name, and has empty total and concentration fields.
            If li.Split("|"c)(1) <> PrvTab Then
                lstDistinctDef.Add(li.Split("|"c)(0) & "|" & li.Split("|"c)(1) & "|" & li.Split("|"c)(1).Substring(2) & "||")
            End If
            lstDistinctDef.Add(li)
            PrvTab = li.Split("|"c)(1)

        Next

        'ration|tab|header|tot|con
        'Now add to table for Report
        Dim RowsHalf As Integer = CInt(System.Math.Round(lstDistinctDef.Count / 2, 0, MidpointRounding.AwayFromZero)) 'gives number of rows in each tablix
        Dim RowsCounter As Integer = 0
        Dim TablixCount As Integer = 1

        For Each li In lstDistinctDef
            ' The switch to the second column happens once, at the first line with an empty total
            ' field after RowsCounter reaches RowsHalf minus one. That is every heading line, and
            ' also any item whose total is empty, so a group is not split across columns. For
            ' example, take H1,a,b,H2,c,d,e with RowsHalf 4. H1, a and b fill rows one to three,
            ' H2 moves to column two, and the second column gets four entries.
            If RowsCounter >= RowsHalf - 1 And li.Split("|"c)(3).Length = 0 And TablixCount < 2 Then   'Checking to see if we've reached the midpoint, and if the next record is new group, except for the last tablix
                RowsCounter = 0
                TablixCount = TablixCount + 1
            End If
            RowsCounter = RowsCounter + 1

            ' The first column always appends a row. The second column reuses rows already created
            ' by the first, appending only when it runs past them. In the example, e is the fourth
            ' line of column two, so it lands on a new fourth row whose column-one cells stay
            ' empty.
            If TablixCount = 1 Or RationNutValues.Rows.Count < RowsCounter Then
                HeadValues = RationNutValues.Rows.Add
            Else
                HeadValues = RationNutValues.Rows.Item(RowsCounter - 1)
            End If
            HeadValues.Item("RationID") = li.Split("|"c)(0)
            HeadValues.Item("NutName" & CStr(TablixCount)) = li.Split("|"c)(2)
            HeadValues.Item("NutTot" & CStr(TablixCount)) = li.Split("|"c)(3)
            HeadValues.Item("NutCon" & CStr(TablixCount)) = li.Split("|"c)(4)

        Next



        NutNum = 0
        HeadValues = Nothing
        ' Analysis values are laid out two per row, and a row is added each time NutNum returns to
        ' 1. Five analysis fields give three rows, and the last of them has only NutName1 and
        ' NutTot1 filled. Options whose name is not an analysis field are skipped without
        ' advancing NutNum.
        For Each ro In _ReportOpts.List(ReportDefinitions.iReportSource.Analysis, True)
            If Analysis.AnalysisFields.Item(ro.OptName) IsNot Nothing Then
                Dim AnalysisField As iAnalysisField = Analysis.AnalysisFields.Item(ro.OptName)
                Dim NutName As String = Analysis.AnalysisFields.Item(ro.OptName).AnalysisTrans
                Dim NutValue As String = _AnlInt(ro.OptName).DispValue
                If NutNum >= 2 Then NutNum = 0
                NutNum = NutNum + 1
                If NutNum = 1 Then HeadValues = RationTotals.Rows.Add
                HeadValues.Item("RationID") = _RatInt._RationID
                HeadValues.Item("NutName" & CStr(NutNum)) = NutName
                HeadValues.Item("NutTot" & CStr(NutNum)) = NutValue
            End If
        Next


        ' These names are the dataset names the report definition binds to, so renaming one here
        ' without matching the report breaks the binding.
        RatReportDataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Ration", RationHead))
        RatReportDataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Ration_Totals", RationNutValues))
        RatReportDataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Ration_Analysis", RationTotals))


        RatReportParameters.Clear()
        ' Each parameter is created with its visible flag set to True. Besides the option values,
        ' most parameters carry translated captions for the report's fixed labels, with the
        ' English text as the fallback.
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("FontSize", Repository.FontSize, True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ShowAnalysis", CStr(True), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportFooter", strConAsFedMessage, True))
        cbxDisclaimer = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
        ' The disclaimer text is sent only when its checkbox is ticked. Otherwise an empty string
        ' is passed, so the report still receives the parameter.
        Disclaimer = CStr(IIf(cbxDisclaimer.Checked, _Disclaimer, ""))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportDisclaimer", Disclaimer, True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationID", CStr(RationID), True))

        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Date", Translation.Translate("Label.Date", "Date", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Ration", Translation.Translate("Label.Ration", "Ration", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationSummary", Translation.Translate("Title.RationSummary", "Ration Summary", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("AsFed", Translation.Translate("Title.AsFed", "As Fed", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DryMatter", Translation.Translate("Title.DryMatter", "Dry Matter", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("AsFedCost", Translation.Translate("Title.AsFedCost", "AsFed Cost", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DMCost", Translation.Translate("Title.DMCost", "DM Cost", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("BulkCost", Translation.Translate("Title.BulkCost", "Bulk Cost", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("HeadDay", Translation.Translate("Title.HeadDay", "Head/Day", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Totals", Translation.Translate("Label.Totals", "Totals", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationTotals", Translation.Translate("Title.RationTotals", "Ration Totals", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Total", Translation.Translate("Title.Total", "Total", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Con", Translation.Translate("Title.Con", "Con", False), True))
        RatReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationAnalysis", Translation.Translate("Title.RationAnalysis", "Ration Analysis", False), True))

        ' ShowDialog is modal, so the lines below run only after the report window closes. The
        ' as-fed reset and the disposal of the tables therefore cannot affect the report while it
        ' is shown.
        Dim frmRep As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, RatReportParameters, RatReportDataSources)
        frmRep.ShowDialog(mdiMain)

        ' A CalcInt is built with DMConcentration only when the as-fed option was on, pairing the
        ' AsFedConcentration construction made before the report.
        If blnConAsFed Then
            blnConAsFed = False
            Dim DMCalc As New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        End If

        RationHead.Dispose() : RationHead = Nothing
        RationNutValues.Dispose() : RationNutValues = Nothing
        RationTotals.Dispose() : RationTotals = Nothing

        Me.Cursor = Cursors.Default
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub

Err_ErrorHandler:
        Me.Cursor = Cursors.Default
        ' The handler repeats the DMConcentration construction so that an error after the as-fed
        ' step does not skip the pairing. The flag is cleared first because reaching this point
        ' means the normal-path reset did not run.
        If blnConAsFed Then
            blnConAsFed = False
            Dim DMCalc As New CalcInt(_RatInt, _RatInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)
        End If
        ' The error is logged with the routine name, Err.Erl, the error number and the
        ' description, and the final True argument is passed through to LogError.
        LogError("frmRationReport.RationSummary.Run Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class
