' Builds, restores, saves and runs the option panels for two ration reports on this form.
' RationFeeding_Opt creates the feeding report's controls inside panOptions, and the other methods
' find controls again by name with Controls.Find, so Opt must run before the feeding Cust, Save
' and Run methods. The Cust methods load stored values through GetSetting and the Save methods
' write them through PutSetting, keyed by _ReportSel.ReportName and _ReportSel.StandardName plus a
' per-control key. RationFeeding_Run turns the ration's available unmixed feeds and the panel's
' values into a DataTable and a parameter list, then shows them in frmReport.
Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

#Region "   Class Level Declarations"

#End Region

    ''' <summary>
    ''' Restores the options panel from stored settings: each clbOptions item ends up checked only
    ''' when its stored value reads "TRUE" in any letter case, and any other value unchecks it.
    ''' </summary>
    Public Sub RationReport_Cust()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        ' Controls.Find searches nested controls too; indexing (0) raises an error when no control
        ' has that name, which the handler below logs.
        Dim clbOptions As CheckedListBox = Me.panOptions.Controls.Find("clbOptions", True)(0)

        Dim o As Object
        Dim sLabel As String
        Dim cDef As Boolean
        Dim iIndex As Integer
        For iIndex = 0 To clbOptions.Items.Count - 1
            o = clbOptions.Items.Item(iIndex)
            ' Items are read late-bound, so each must expose Item("TabName"); that text is the
            ' setting key shared with RationReport_Save.
            sLabel = o.Item("TabName")
            cDef = clbOptions.CheckedItems.Contains(clbOptions.Items.Item(iIndex))
            ' Upper-casing lets this match the "True" text that Boolean.ToString produces, as well
            ' as "true" or "TRUE".
            If GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, sLabel).ToString.ToUpper = "TRUE" Then
                clbOptions.SetItemChecked(iIndex, True)
            Else
                clbOptions.SetItemChecked(iIndex, False)
            End If
        Next
        ' The three fixed check boxes use their control names as setting keys and the same
        ' case-insensitive "TRUE" test.
        CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        CType(Me.panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxUnmixed").ToString.ToUpper = "TRUE", True, False)
        CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)

        Me.Cursor = Cursors.Default
        Exit Sub

' Any failure, including a missing control, resets the cursor and logs instead of propagating, so
' options not yet reached keep their current state.
ErrorHandler:
        Me.Cursor = Cursors.Default

        LogError("frmRationReport.RationReport.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Mirror of RationReport_Cust: writes each clbOptions item's checked state under its TabName
    ''' key, then the three check boxes as Boolean text, so keys here must stay in step with those
    ''' that method reads.
    ''' </summary>
    Public Sub RationReport_Save()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim clbOptions As CheckedListBox = Me.panOptions.Controls.Find("clbOptions", True)(0)

        Dim o As Object
        Dim sLabel As String
        Dim cDef As Boolean
        Dim iIndex As Integer
        For iIndex = 0 To clbOptions.Items.Count - 1
            o = clbOptions.Items.Item(iIndex)
            sLabel = o.Item("TabName")
            cDef = clbOptions.CheckedItems.Contains(clbOptions.Items.Item(iIndex))
            PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, sLabel, cDef)
        Next
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxUnmixed", CType(Me.panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked.ToString)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed", CType(Me.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default

        LogError("frmRationReport.RationReport.Save Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Builds one report row per feed that has an empty MixRef and is available; every row repeats
    ''' the whole ration record plus catalog, client and mill names, so ration-level data is on each
    ''' row.
    ''' </summary>
    Public Sub RationFeeding_Run()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim lParam As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
        Dim lDataSource As New List(Of Microsoft.Reporting.WinForms.ReportDataSource)
        Dim dtReport As New DataTable

        ' Only the fixed columns are declared here; the ration record's own fields become columns
        ' inside the loop below.
        dtReport.Columns.Add("CatalogName", GetType(String))
        dtReport.Columns.Add("ClientName", GetType(String))
        dtReport.Columns.Add("MillName", GetType(String))
        dtReport.Columns.Add("FeedFlag", GetType(Boolean))
        dtReport.Columns.Add("FeedName", GetType(String))
        dtReport.Columns.Add("AsFedAmt", GetType(Decimal))
        dtReport.Columns.Add("FeedOrder", GetType(Integer))

        ' CInt raises an error when RationID cannot convert, which sends control to the handler
        ' and no report is shown.
        Dim iRationID As Integer = CInt(_RatInt._RatRec("RationID").DataValue)
        ' Val reduces CatalogID to a number, so the SQL text only ever holds a numeric literal;
        ' for example "12" gives CatalogID=12 and non-numeric text gives CatalogID=0.
        Dim sCatalogName As String = Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & Val(_RatInt._RatRec("CatalogID").DataValue), "")

        ' Client and mill names stay empty when the lookup by the stored reference returns
        ' Nothing.
        Dim sClientName As String = ""
        If ClientObj.Clients(_RatInt._RatRec("ClientRef").DataValue) IsNot Nothing Then sClientName = ClientObj.Clients(_RatInt._RatRec("ClientRef").DataValue).ClientName
        Dim sMillName As String = ""
        If MillObj.Mills(_RatInt._RatRec("MillRef").DataValue) IsNot Nothing Then sMillName = MillObj.Mills(_RatInt._RatRec("MillRef").DataValue).MillName
        For Each o As FeedRec In _RatInt._FeedInt.Feeds
            ' A feed enters the report only when its MixRef text is empty and IsAvailable is true;
            ' "And" evaluates both sides.
            If o("MixRef").DataValue.ToString.Length = 0 And o.IsAvailable Then

                Dim dr As DataRow = dtReport.Rows.Add
                ' A column is created the first time a field name appears, typed by SystemType,
                ' and each DispValue must convert to that type; because the fixed assignments come
                ' after this loop, they win over any ration field of the same name.
                For Each fd_ As Object In _RatInt._RatRec.Fields
                    If dtReport.Columns.Contains(fd_.FieldName) = False Then dtReport.Columns.Add(fd_.FieldName, fd_.SystemType)
                    dr.Item(fd_.FieldName) = fd_.DispValue
                Next
                dr("CatalogName") = sCatalogName
                dr("ClientName") = sClientName
                dr("MillName") = sMillName

                ' A feed is flagged only when a checked clbSep row matches both its FeedID and its
                ' FeedName; those rows are DataRowView items from the table built in
                ' RationFeeding_Opt.
                Dim cbx As CheckedListBox = Me.panOptions.Controls.Find("clbSep", True)(0)
                Dim iIndex As Integer
                Dim bDisplay As Boolean = False
                For iIndex = 0 To cbx.CheckedItems.Count - 1
                    If cbx.CheckedItems.Item(iIndex).Item("FeedID") = o.Item("FeedID").DataValue And cbx.CheckedItems.Item(iIndex).Item("FeedName") = o.Item("FeedName").DataValue Then
                        bDisplay = True
                        Exit For
                    End If
                Next

                dr("FeedFlag") = bDisplay

                Dim intOrder As Integer = 0
                ' The order comes from the text box named "txt" plus the FeedID inside clbOrd,
                ' e.g. FeedID 7 looks up "txt7"; a missing box or non-integer text aborts the
                ' whole report through the handler.
                Dim vList As TextboxList = Me.panOptions.Controls.Find("clbOrd", True)(0)
                Dim txtBox As TextBox = vList.Controls.Find("txt" & o.Item("FeedID").DataValue, True)(0)
                intOrder = CInt(txtBox.Text)
                dr("FeedOrder") = intOrder

                ' Both values use DispValue; AsFedAmt is a Decimal column, so its display text
                ' must convert to a decimal.
                dr("FeedName") = o.Item("FeedName").DispValue ' name
                dr("AsFedAmt") = o.Item("AsFedAmt").DispValue
            End If
        Next
        ' The name "Reporting_Ration" must match the dataset name the report file expects.
        lDataSource.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Reporting_Ration", dtReport))

        lParam.Clear()
        ' Every parameter is flagged visible; the label parameters carry translated text with the
        ' English default as fallback.
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("FontSize", Repository.FontSize, True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", _ReportSel.ReportTrans, True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Date", Translation.Translate("Label.Date", "Date", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Ration", Translation.Translate("Label.Ration", "Ration", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))

        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))

        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("FeedName", Translation.Translate("Title.FeedName", "FeedName", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Mix", Translation.Translate("Title.Mix", "Mix", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Acc", Translation.Translate("Title.Acc", "Acc", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("FedSeparately", Translation.Translate("Title.FedSeparately", "Fed Separately", False), True))
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Feed", Translation.Translate("Title.Feed", "Feed", False), True))

        Dim ckDisclaimer As CheckBox = Me.panOptions.Controls.Find("cbxDisclaimer", True)(0)
        ' The disclaimer parameter is always sent, holding the stored disclaimer text when the box
        ' is checked and an empty string otherwise.
        Dim sDisclaimer As String = IIf(ckDisclaimer.Checked, _Disclaimer, "")
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportDisclaimer", sDisclaimer, True))

        Dim txtGroupName As TextBox = Me.panOptions.Controls.Find("txtGroup", True)(0)
        ' Group, Feeds, Cows and Dev go to the report as raw text, with no numeric check here.
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Group", txtGroupName.Text, True))

        Dim txtNoofFeeds As TextBox = Me.panOptions.Controls.Find("txtFeeds", True)(0)
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Feeds", txtNoofFeeds.Text, True))

        Dim txtNoofCows As TextBox = Me.panOptions.Controls.Find("txtCows", True)(0)
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Cows", txtNoofCows.Text, True))

        Dim txtDeviation As TextBox = Me.panOptions.Controls.Find("txtDev", True)(0)
        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("Dev", txtDeviation.Text, True))

        lParam.Add(New Microsoft.Reporting.WinForms.ReportParameter("RationID", CStr(iRationID), True))

        ' ShowDialog blocks until the viewer closes, so the table is disposed only after the
        ' report has finished with it.
        Dim frm As New frmReport(_ReportSel.ReportFile, _ReportSel.ReportTrans, lParam, lDataSource)
        frm.ShowDialog(My.Forms.mdiMain)

        dtReport.Dispose()
        dtReport = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default

        LogError("frmRationReport.RationFeeding.Run Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Creates the feeding report's option controls in panOptions; layout is computed from the
    ''' panel's client size, and the control names given here are the keys other methods search for
    ''' and store under.
    ''' </summary>
    Public Sub RationFeeding_Opt()
        Me.Cursor = Cursors.WaitCursor

        Dim ckDisclaimer As New CheckBox
        With ckDisclaimer
            .Name = "cbxDisclaimer"
            ' The disclaimer box sits 25 px above the panel bottom, and both lists size their
            ' height from its Top; a client height of 300 puts it at Top 275.
            .Top = Me.panOptions.ClientSize.Height - 25
            .Left = 10
            .Height = 20
            .Width = Me.panOptions.ClientSize.Width - 20

            .Text = Translation.Translate("Title.IncludeDisclaimer", "Include disclaimer on report", False)
            AddHandler .CheckedChanged, AddressOf OptionChanged

            Me.panOptions.Controls.Add(ckDisclaimer)
        End With

        ' The group label is 100 px wide at Left 10, and the text box fills the rest up to 10 px
        ' from the right edge; a width of 400 gives Left 110 and Width 280.
        Dim lblGroupName As New Label
        Dim txtGroupName As New TextBox
        With txtGroupName
            .Name = "txtGroup"
            lblGroupName.Top = 12
            lblGroupName.Left = 10
            lblGroupName.Width = 100
            lblGroupName.Text = Translation.Translate("Label.GroupName", "Group Name:", False)

            Me.panOptions.Controls.Add(lblGroupName)

            .Text = ""
            .Top = 10
            .Left = lblGroupName.Left + lblGroupName.Width
            .Width = Me.panOptions.ClientSize.Width - 20 - lblGroupName.Width

            AddHandler .TextChanged, AddressOf OptionChanged

            Me.panOptions.Controls.Add(txtGroupName)

        End With

        Dim lblFeedSep As New Label
        With lblFeedSep
            .Top = 39
            .Left = 10
            .Height = 15
            ' (W-30)/2 splits the width into two columns with 10 px left margin, 10 px gap and 10
            ' px right margin; W=400 gives 185, and the Double result is rounded when assigned.
            .Width = (Me.panOptions.ClientSize.Width - 30) / 2

            .Text = Translation.Translate("Label.FeedsFedSeparately", "Feeds fed separately:", False)
            Me.panOptions.Controls.Add(lblFeedSep)
        End With

        Dim clbSep As New CheckedListBox
        With clbSep
            .Name = "clbSep"

            .Top = 57
            .Left = 10
            ' Ends the list 5 px above the disclaimer; with Top 275 that is 275-57-5 = 213.
            .Height = ckDisclaimer.Top - .Top - 5
            .Width = (Me.panOptions.ClientSize.Width - 30) / 2

            .CheckOnClick = True

            ' Each editable control reports its edits through OptionChanged.
            AddHandler .ItemCheck, AddressOf OptionChanged
            Me.panOptions.Controls.Add(clbSep)
        End With

        Dim lblNoofFeeds As New Label
        Dim txtNoofFeeds As New TextBox
        With txtNoofFeeds
            .Name = "txtFeeds"
            ' These defaults ("2", "100", "2") show until RationFeeding_Cust replaces them with
            ' stored settings.
            .Text = "2"
            .Top = 37
            ' Number boxes are 40 px wide and end 10 px from the right edge; W=400 gives Left 350,
            ' and each label runs from 200 (left column end plus 5) to 2 px before the box, Width
            ' 148.
            .Left = Me.panOptions.ClientSize.Width - 10 - 40
            .Width = 40
            .TextAlign = HorizontalAlignment.Center
            AddHandler .TextChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(txtNoofFeeds)

            lblNoofFeeds.Top = 37
            lblNoofFeeds.Left = lblFeedSep.Left + lblFeedSep.Width + 5
            lblNoofFeeds.Width = txtNoofFeeds.Left - lblNoofFeeds.Left - 2
            lblNoofFeeds.TextAlign = ContentAlignment.MiddleRight
            lblNoofFeeds.Text = Translation.Translate("Label.NoofFeeds", "# of Feeds/Day:", False)
            Me.panOptions.Controls.Add(lblNoofFeeds)
        End With

        Dim lblNoofCows As New Label
        Dim txtNoofCows As New TextBox
        With txtNoofCows
            .Name = "txtCows"
            .Text = "100"
            .Top = 62
            .Left = Me.panOptions.ClientSize.Width - 10 - 40
            .Width = 40
            .TextAlign = HorizontalAlignment.Center
            AddHandler .TextChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(txtNoofCows)

            lblNoofCows.Top = 62
            lblNoofCows.Left = lblFeedSep.Left + lblFeedSep.Width + 5
            lblNoofCows.Width = txtNoofCows.Left - lblNoofCows.Left - 2
            lblNoofCows.TextAlign = ContentAlignment.MiddleRight
            lblNoofCows.Text = Translation.Translate("Label.NoofCows", "# of Cows:", False)
            Me.panOptions.Controls.Add(lblNoofCows)
        End With

        Dim lblDev As New Label
        Dim txtDev As New TextBox
        With txtDev
            .Name = "txtDev"
            .Text = "2"
            .Top = 87
            .Left = Me.panOptions.ClientSize.Width - 10 - 40
            .Width = 40
            .TextAlign = HorizontalAlignment.Center
            AddHandler .TextChanged, AddressOf OptionChanged
            Me.panOptions.Controls.Add(txtDev)

            lblDev.Top = 87
            lblDev.Left = lblFeedSep.Left + lblFeedSep.Width + 5
            lblDev.Width = txtDev.Left - lblDev.Left - 2
            lblDev.TextAlign = ContentAlignment.MiddleRight
            lblDev.Text = Translation.Translate("Label.Deviation", "Deviation:", False)
            Me.panOptions.Controls.Add(lblDev)
        End With

        Dim lblFeedOrder As New Label
        With lblFeedOrder
            .Top = 109
            ' Starts 10 px past the left column, 10+185+10 = 205 for W=400, lining up with clbOrd.
            .Left = lblFeedSep.Left + lblFeedSep.Width + 10
            .Height = 15
            .Width = (Me.panOptions.ClientSize.Width - 30) / 2

            .Text = Translation.Translate("Label.FeedReportOrder", "Feed report order:", False)
            Me.panOptions.Controls.Add(lblFeedOrder)
        End With

        Dim clbOrd As New TextboxList
        With clbOrd
            .Name = "clbOrd"

            .Top = 127
            .Left = clbSep.Left + clbSep.Width + 10
            ' With disclaimer Top 275 the order list is 275-127-5 = 143 px high.
            .Height = ckDisclaimer.Top - .Top - 5
            .Width = (Me.panOptions.ClientSize.Width - 30) / 2

            ' One table, one row per _RatInt.FeedRec entry, is the data source of both lists, so
            ' RationFeeding_Run can match feeds by FeedID in either.
            Dim tdt As New DataTable
            tdt.Columns.Add("FeedID", GetType(Integer))
            tdt.Columns.Add("FeedName", GetType(String))
            tdt.Columns.Add("FeedOrder", GetType(Integer))

            For Each fd_ As iFeedRec In _RatInt.FeedRec
                Dim dr As DataRow
                dr = tdt.Rows.Add
                dr("FeedID") = fd_.FeedID
                dr("FeedName") = fd_.FeedName
                dr("FeedOrder") = fd_.FeedOrder
            Next

            clbSep.DataSource = tdt
            clbSep.ValueMember = "FeedID"
            clbSep.DisplayMember = "FeedName"
            .DataSource = tdt
            .KeySource = "FeedID"
            .ValueSource = "FeedOrder"

            .TextBoxWidth = 25
            .LabelSource = "FeedName"
            Me.panOptions.Controls.Add(clbOrd)
        End With

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Replaces the four text boxes and the disclaimer state with stored values keyed by each
    ''' control's Name, so renaming a control changes its key; separately fed checks and feed order
    ''' are not restored here.
    ''' </summary>
    Public Sub RationFeeding_Cust()
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim txtGroupName As TextBox = Me.panOptions.Controls.Find("txtGroup", True)(0)
        txtGroupName.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtGroupName.Name)

        Dim txtNoofFeeds As TextBox = Me.panOptions.Controls.Find("txtFeeds", True)(0)
        txtNoofFeeds.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtNoofFeeds.Name)

        Dim txtNoofCows As TextBox = Me.panOptions.Controls.Find("txtCows", True)(0)
        txtNoofCows.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtNoofCows.Name)

        Dim txtDev As TextBox = Me.panOptions.Controls.Find("txtDev", True)(0)
        txtDev.Text = GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtDev.Name)

        ' Same case-insensitive "TRUE" test as the other Cust method.
        CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default

        LogError("frmRationReport.RationFeeding.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Writes the same five keys RationFeeding_Cust reads; text box contents are stored as typed,
    ''' and the disclaimer as Boolean text.
    ''' </summary>
    Public Sub RationFeeding_Save()
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Dim txtGroupName As TextBox = Me.panOptions.Controls.Find("txtGroup", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtGroupName.Name, txtGroupName.Text)

        Dim txtNoofFeeds As TextBox = Me.panOptions.Controls.Find("txtFeeds", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtNoofFeeds.Name, txtNoofFeeds.Text)

        Dim txtNoofCows As TextBox = Me.panOptions.Controls.Find("txtCows", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtNoofCows.Name, txtNoofCows.Text)

        Dim txtDev As TextBox = Me.panOptions.Controls.Find("txtDev", True)(0)
        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, txtDev.Name, txtDev.Text)

        PutSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer", CType(Me.panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default

        LogError("frmRationReport.RationFeeding.Save Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
