' Builds the mix summary report for the current mix and shows it in a modal report window. The mix
' header and each available feed of the mix are flattened into one wide table, and each report
' layout tab's total and concentration fields become "|"-delimited text lines that are sorted,
' grouped under tab headings and split into a two-column totals table. When the as-fed option is
' checked, totals are recalculated on an as-fed basis before the tables are built. They are put
' back on a dry-matter basis after the dialog closes, or in the error handler if a runtime error
' occurs first.
Imports Microsoft.Reporting.WinForms
Partial Class frmMixReport
  Inherits System.Windows.Forms.Form


#Region "Mix Summary"
  Public Sub MixSummary_Run()
    ' Any runtime error jumps to errExit, which resets the cursor, logs the error and restores the
    ' dry-matter basis, so no step below handles its own failures.
    On Error GoTo errExit
    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
    Dim cbxDisclaimer As CheckBox

    Dim strClientName As String
    Dim strMillName As String
    Dim blnConAsFed As Boolean
    Dim strDisc As String
    Dim frmRep As frmReport

    Dim dtbRation As DataTable
    Dim dtbTotals As DataTable
    Dim dtbAnalysis As DataTable
    Dim intMixID As Integer
    Dim strRationName As String
    Dim strFeedRef As String
    Dim strTotTrans As String

    Dim lstData As List(Of String)
    Dim lstSorted As List(Of String)
    Dim lstDtb As List(Of ReportDataSource)
    Dim lstPrm As New List(Of ReportParameter)
    Dim drwDtl As DataRow
    Dim calAsFed As CalcInt
    Dim calDM As CalcInt
    lstDtb = New List(Of ReportDataSource)
    dtbRation = New DataTable
    dtbTotals = New DataTable
    dtbAnalysis = New DataTable
    lstData = New List(Of String)

    ' These fixed columns are declared up front with set types; a record field with the same name
    ' later reuses the existing column instead of adding a new one.
    dtbRation.Columns.Add("Header1", GetType(System.String))
    dtbRation.Columns.Add("Header2", GetType(System.String))
    dtbRation.Columns.Add("Header3", GetType(System.String))
    dtbRation.Columns.Add("Header4", GetType(System.String))
    dtbRation.Columns.Add("Header5", GetType(System.String))
    dtbRation.Columns.Add("Header6", GetType(System.String))
    dtbRation.Columns.Add("Header7", GetType(System.String))
    dtbRation.Columns.Add("Header8", GetType(System.String))
    dtbRation.Columns.Add("RationID", GetType(System.Int32))
    dtbRation.Columns.Add("RationName", GetType(System.String))
    dtbRation.Columns.Add("ClientName", GetType(System.String))
    dtbRation.Columns.Add("MillName", GetType(System.String))
    dtbRation.Columns.Add("CostAsFed", GetType(System.Decimal))
    dtbRation.Columns.Add("NutRec", GetType(System.String))

    ' Each totals row holds two side-by-side entries: suffix 1 for the left column and suffix 2
    ' for the right column of the printed list.
    dtbTotals.Columns.Add("RationID", GetType(System.Int32))
    dtbTotals.Columns.Add("MixID", GetType(System.Int32))
    dtbTotals.Columns.Add("TabName", GetType(System.String))
    dtbTotals.Columns.Add("NutName1", GetType(System.String))
    dtbTotals.Columns.Add("NutTot1", GetType(System.String))
    dtbTotals.Columns.Add("NutCon1", GetType(System.String))
    dtbTotals.Columns.Add("NutName2", GetType(System.String))
    dtbTotals.Columns.Add("NutTot2", GetType(System.String))
    dtbTotals.Columns.Add("NutCon2", GetType(System.String))

    ' The analysis table is only given a schema and stays empty; the ShowAnalysis parameter below
    ' is passed as False.
    dtbAnalysis.Columns.Add("RationID", GetType(System.Int32))
    dtbAnalysis.Columns.Add("TabName", GetType(System.String))
    dtbAnalysis.Columns.Add("NutName1", GetType(System.String))
    dtbAnalysis.Columns.Add("NutTot1", GetType(System.String))
    dtbAnalysis.Columns.Add("NutName2", GetType(System.String))
    dtbAnalysis.Columns.Add("NutTot2", GetType(System.String))

    intMixID = _MixInt._MixRec.Item("MixID").DataValue
    strRationName = _MixInt._MixRec.Item("FeedName").DispValue
    strFeedRef = _MixInt._MixRec.Item("FeedRef").DataValue

    strClientName = ""
    ' The client and mill names stay empty when their reference is not found in the lookup
    ' collection.
    If ClientObj.Clients.Item(_MixInt._MixRec.Item("ClientRef").DataValue) IsNot Nothing Then
      strClientName = ClientObj.Clients.Item(_MixInt._MixRec.Item("ClientRef").DataValue).ClientName
    End If

    strMillName = ""
    If MillObj.Mills.Item(_MixInt._MixRec.Item("MillRef").DataValue) IsNot Nothing Then
      strMillName = MillObj.Mills.Item(_MixInt._MixRec.Item("MillRef").DataValue).MillName
    End If

    ' Find(...)(0) expects the option checkbox to exist on panOptions; if it is missing, the index
    ' fails and control goes to errExit.
    blnConAsFed = CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked

    strDisc = ""

    If blnConAsFed Then calAsFed = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.AsFedConcentration) 'Display Tots as Percent of AsFed
    If blnConAsFed Then strDisc = Translation.Translate("Message.ConAsFed", "Concentrations are expressed on an As Fed basis", False)

    With dtbRation
      ' One row is added for each available feed whose MixID matches this mix. Mix, feed and total
      ' fields are copied in that order, so a later field with the same name overwrites an earlier
      ' one in the row, and the fixed columns set afterwards override all of them.
      For Each feeItem As FeedRec In _MixInt._FeedInt.Feeds
        If feeItem.IsAvailable And feeItem.Item("MixID").DataValue = intMixID Then
          drwDtl = dtbRation.Rows.Add
          For Each fldItem In _MixInt._MixRec.Fields
            If Not .Columns.Contains(fldItem.FieldName) Then
              .Columns.Add(fldItem.FieldName, fldItem.SystemType)
            End If
            drwDtl.Item(fldItem.FieldName) = fldItem.DispValue
          Next
          For Each fldItem In feeItem.Fields
            If Not .Columns.Contains(fldItem.FieldName) Then
              .Columns.Add(fldItem.FieldName, fldItem.SystemType)
            End If
            drwDtl.Item(fldItem.FieldName) = fldItem.DispValue
          Next
          For Each fldItem In _MixInt._TotRec.Fields
            If Not .Columns.Contains(fldItem.FieldName) Then
              .Columns.Add(fldItem.FieldName, fldItem.SystemType)
            End If
            drwDtl.Item(fldItem.FieldName) = fldItem.DispValue
          Next

          drwDtl.Item("RationID") = intMixID
          drwDtl.Item("RationName") = strRationName
          drwDtl.Item("ClientName") = strClientName
          drwDtl.Item("MillName") = strMillName
          ' NutRec gets the unit of the feed's CostDM field. The unit is replaced by its
          ' translated label only when it is non-empty, not "-", and known to the UOM table;
          ' otherwise the raw name is kept.
          strTotTrans = CType(feeItem.Item("CostDM"), iFieldNum).UOMName
          If strTotTrans.Length > 0 And strTotTrans <> "-" And Not Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTotTrans)) Is Nothing Then
            strTotTrans = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTotTrans)).UOMTrans
          End If
          drwDtl.Item("NutRec") = strTotTrans
        End If
      Next
    End With

    Dim objLayout As iTabLayout
    ' Each Mix report option is matched to a tab layout by name; options with no layout add no
    ' line.
    For Each RptOpt As ReportDefinitions.iReportOpt In _ReportOpts.List(ReportDefinitions.iReportSource.Mix, True)
      objLayout = TorroVik.Layout.TabLayouts.Item(RptOpt.OptName, True)
      If objLayout IsNot Nothing Then
        Dim strTot1Name As String = ""
        Dim strTot1UOM As String = ""
        Dim strTot1Val As String = ""
        If objLayout.TotField IsNot Nothing Then
          If _MixInt._TotRec.Fields.Contains(objLayout.TotField.FieldName) Then
            Dim fldTot1 As Object = _MixInt._TotRec.Item(objLayout.TotField.FieldName)
            strTot1Name = fldTot1.FieldTrans
            strTot1UOM = CType(fldTot1, iFieldNum).UOMName
            If strTot1UOM.Length > 0 And strTot1UOM <> "-" And Not Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTot1UOM)) Is Nothing Then
              strTot1UOM = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTot1UOM)).UOMTrans
            End If
            ' The unit is appended after a space only when it is non-empty and not "-", for
            ' example "12.5" plus "kg" gives "12.5 kg".
            strTot1Val = fldTot1.DispValue & IIf(strTot1UOM.Length > 0 And strTot1UOM <> "-", " " & strTot1UOM, "")
          End If
        End If

        Dim strTot2Name As String = ""
        Dim strTot2UOM As String = ""
        Dim strTot2Val As String = ""
        If objLayout.ConField IsNot Nothing Then
          If _MixInt._TotRec.Fields.Contains(objLayout.ConField.FieldName) Then
            Dim fldTot2 As Object = _MixInt._TotRec.Item(objLayout.ConField.FieldName)
            strTot2Name = fldTot2.FieldTrans
            strTot2UOM = CType(fldTot2, iFieldNum).UOMName
            ' On an as-fed basis, a pctdm concentration is relabelled pctasfed so its unit matches
            ' the recalculated values.
            If blnConAsFed And strTot2UOM.ToLower = "pctdm" Then
              strTot2UOM = "pctasfed"
            End If
            ' Unlike the total field, an unknown concentration unit is blanked rather than shown
            ' raw, so no unit is appended.
            If strTot2UOM.Length > 0 And strTot2UOM <> "-" And Not Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTot2UOM)) Is Nothing Then
              strTot2UOM = Conversion.UOMs.Item(_MixInt._UOMInt.Convert(strTot2UOM)).UOMTrans
            Else
              strTot2UOM = ""
            End If
            strTot2Val = fldTot2.DispValue & IIf(strTot2UOM.Length > 0 And strTot2UOM <> "-", " " & strTot2UOM, "")
          End If
        End If

        ' lngTabIdx is the 1-based position of the layout's tab in the tab list and is written as
        ' two digits so that sorting follows tab order. For example, a third tab "Minerals" gives
        ' "03Minerals". If no tab matches, the index ends at the tab count.
        Dim lngTabIdx As Integer = 0
        For Each Tabs As iTabDef In TorroVik.Layout.Tabs(True)
          lngTabIdx += 1
          If Tabs.TabName = objLayout.TabName Then
            Exit For
          End If
        Next
        ' Line format is MixID|NNTabTrans|TotalName|TotalValue|ConValue, five fields that the
        ' loops below read by position.
        lstData.Add(intMixID & "|" & Format(lngTabIdx, "00") & objLayout.TabTrans & "|" &
                     strTot1Name & "|" & strTot1Val & "|" &
                     IIf(strTot2Val.Length > 0, strTot2Val, ""))
      End If
    Next

    Dim strData As List(Of String)
    strData = New List(Of String)

    ' lstSorted is the same list object as lstData, not a copy. The MixID prefix is identical on
    ' every line, so the sort orders by tab position, then tab name, then total name.
    lstSorted = lstData
    lstSorted.Sort()

    Dim strTabName As String = ""

    For Each strDtl As String In lstSorted
      ' When the tab key changes, a heading line is inserted first. It carries the tab name with
      ' its two-digit prefix removed in the name field and empty value fields, for example
      ' "12|03Minerals|Minerals||".
      If strDtl.Split("|")(1) <> strTabName Then
        strData.Add(strDtl.Split("|")(0) & "|" & strDtl.Split("|")(1) & "|" & strDtl.Split("|")(1).Substring(2) & "||")
      End If
      strData.Add(strDtl)
      strTabName = strDtl.Split("|")(1)
    Next

    Dim lngLineCnt As Integer
    ' lngLineCnt is half the line count rounded up, for example 7 lines give 4, and is used as the
    ' target height of the left column.
    lngLineCnt = Math.Round(strData.Count / 2, 0, MidpointRounding.AwayFromZero)

    Dim lngIdx As Integer = 0
    Dim lngCol As Integer = 1
    For Each strDtl As String In strData
      ' The switch to the right column happens at most once, and only once the left column is
      ' nearly full and the current line has an empty total field. Every heading line has an empty
      ' total field, so a tab group is not split across columns.
      If lngIdx >= lngLineCnt - 1 And strDtl.Split("|")(3).Length = 0 And lngCol < 2 Then
        lngIdx = 0
        lngCol += 1
      End If
      lngIdx += 1
      ' Left-column lines always add rows. Right-column lines refill existing rows by position and
      ' add new rows only when the right column runs longer than the left.
      If lngCol = 1 Or dtbTotals.Rows.Count < lngIdx Then
        drwDtl = dtbTotals.Rows.Add
      Else
        drwDtl = dtbTotals.Rows.Item(lngIdx - 1)
      End If
      ' RationID and MixID both take the text MixID field, which the Int32 columns convert on
      ' assignment.
      drwDtl.Item("RationID") = strDtl.Split("|")(0)
      drwDtl.Item("MixID") = strDtl.Split("|")(0)
      drwDtl.Item("NutName" & lngCol) = strDtl.Split("|")(2)
      drwDtl.Item("NutTot" & lngCol) = strDtl.Split("|")(3)
      drwDtl.Item("NutCon" & lngCol) = strDtl.Split("|")(4)
    Next

    ' The ReportDataSource names must match the dataset names declared in the report definition
    ' for the viewer to bind them.
    lstDtb.Add(New ReportDataSource("Ration", dtbRation))
    lstDtb.Add(New ReportDataSource("Ration_Totals", dtbTotals))
    lstDtb.Add(New ReportDataSource("Ration_Analysis", dtbAnalysis))

    lstPrm.Clear()
    lstPrm.Add(New ReportParameter("FontSize", Repository.FontSize, True))
    lstPrm.Add(New ReportParameter("ShowAnalysis", False, True))

    lstPrm.Add(New ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
    ' The footer receives the as-fed note, or an empty string. It must be added before strDisc is
    ' reused below for the disclaimer text.
    lstPrm.Add(New ReportParameter("ReportFooter", strDisc, True))

    cbxDisclaimer = CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox)
    ' The disclaimer text is included only when the disclaimer checkbox is checked; otherwise an
    ' empty string is passed.
    strDisc = IIf(cbxDisclaimer.Checked, _Disclaimer, "")
    lstPrm.Add(New ReportParameter("ReportDisclaimer", strDisc, True))
    lstPrm.Add(New ReportParameter("RationID", intMixID, True))

    ' Label parameters are translated through Translation, with the English text as the default
    ' when no translation exists.
    lstPrm.Add(New ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
    lstPrm.Add(New ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
    lstPrm.Add(New ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
    lstPrm.Add(New ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))
    lstPrm.Add(New ReportParameter("Date", Translation.Translate("Label.Date", "Date", False), True))
    lstPrm.Add(New ReportParameter("Ration", Translation.Translate("Label.MixName", "Mix Name", False), True))
    lstPrm.Add(New ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
    lstPrm.Add(New ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
    lstPrm.Add(New ReportParameter("RationSummary", Translation.Translate("Title.MixSummary", "Mix Summary", False), True))
    lstPrm.Add(New ReportParameter("AsFed", Translation.Translate("Title.AsFed", "As Fed", False), True))
    lstPrm.Add(New ReportParameter("DryMatter", Translation.Translate("Title.DryMatter", "Dry Matter", False), True))
    lstPrm.Add(New ReportParameter("AsFedCost", Translation.Translate("Title.AsFedCost", "AsFed Cost", False), True))
    lstPrm.Add(New ReportParameter("DMCost", Translation.Translate("Title.DMCost", "DM Cost", False), True))
    lstPrm.Add(New ReportParameter("BulkCost", Translation.Translate("Title.BulkCost", "Bulk Cost", False), True))
    lstPrm.Add(New ReportParameter("HeadDay", Translation.Translate("Title.HeadDay", "Head/Day", False), True))
    lstPrm.Add(New ReportParameter("FeedName", Translation.Translate("Title.FeedName", "Feed Name", False), True))
    lstPrm.Add(New ReportParameter("Totals", Translation.Translate("Label.Totals", "Totals", False), True))
    lstPrm.Add(New ReportParameter("RationTotals", Translation.Translate("Title.MixTotals", "Mix Totals", False), True))
    lstPrm.Add(New ReportParameter("Total", Translation.Translate("Title.Total", "Total", False), True))
    lstPrm.Add(New ReportParameter("Con", Translation.Translate("Title.Con", "Con", False), True))
    lstPrm.Add(New ReportParameter("RationAnalysis", Translation.Translate("Title.MixAnalysis", "Mix Analysis", False), True))

    frmRep = New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, lstPrm, lstDtb)
    ' ShowDialog blocks until the report window closes, so the dry-matter restore below runs only
    ' after the user has finished viewing.
    frmRep.ShowDialog(mdiMain)

    ' This recalculation is needed because the as-fed CalcInt above changed how totals are
    ' presented for the rest of the program.
    If blnConAsFed Then calDM = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration) 'Back to DM

    dtbRation.Dispose()
    dtbRation = Nothing
    dtbTotals.Dispose()
    dtbTotals = Nothing

    Me.Cursor = System.Windows.Forms.Cursors.Default

    Exit Sub
errExit:
    Me.Cursor = System.Windows.Forms.Cursors.Default
    LogError("frmMixReport.MixSummary.Run Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    ' calDM is Nothing only if the error happened before the normal restore ran, which prevents
    ' restoring the dry-matter basis twice.
    If blnConAsFed And calDM Is Nothing Then calDM = New CalcInt(_MixInt, _MixInt._TotRec, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration) 'Back to DM
  End Sub
#End Region

End Class
