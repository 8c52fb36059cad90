' Lets the user pick a ration export layout, set its options and write the current ration to a CSV
' file. The list mixes two built-in definitions with user-saved variants read from AppSettings
' rows of type 'Export'. Each definition names four public methods of this form, run through
' CallByName: one builds option controls in panOptions, one loads stored values into them, one
' writes them back into the cached settings table, and one writes the file. Selecting a definition
' loads its settings rows into _ExportTable. Ok then optionally saves them, asks for a file name
' and runs the writer. _IsLoading and _HasChanged together decide whether the save prompt appears.
Imports System.IO

Friend Class frmRationExcel
    ''' <summary>
    ''' While True, FormClosing cancels every close, which keeps the form open after the file dialog
    ''' is dismissed or a saved export is deleted; Ok and Cancel clear it.
    ''' </summary>
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Starts True so the selection events fired while the constructor binds lbExport do not count
    ''' as user changes; option methods set it while they fill controls for the same reason.
    ''' </summary>
    Private _IsLoading As Boolean = True
    ''' <summary>
    ''' Set by OptionChanged; Ok offers to save settings only when this is True and the selected
    ''' definition has a save method.
    ''' </summary>
    Private _HasChanged As Boolean = False
    ''' <summary>
    ''' Built-in and saved definitions; rebuilt after a delete so the list reflects the database.
    ''' </summary>
    Private _ExportDefs As New ExportDefs
    ''' <summary>
    ''' Field options for the custom export, keyed by field name; emptied on every selection change.
    ''' </summary>
    Private _ExportOpts As New ExportOpt
    ''' <summary>
    ''' Definition currently selected; its procedure names drive the option panel, the save step and
    ''' the run step.
    ''' </summary>
    Private _ExportSel As iExportDef = Nothing
    ''' <summary>
    ''' Full path chosen in the save dialog; both run methods open it for writing.
    ''' </summary>
    Private _ExportFile As String
    ''' <summary>
    ''' Ration data to export; stays Nothing unless the constructor receives a RatInt, and both run
    ''' methods read it without a check.
    ''' </summary>
    Private _RatInt As RatInt = Nothing
    Private _CatalogID As Integer = -1
    ''' <summary>
    ''' Defaults to an empty list so FormClosing always has a list to clear.
    ''' </summary>
    Private _RationIDs As New List(Of Integer)
    ''' <summary>
    ''' AppSettings rows for the selected export, filtered by name and target; GetSetting and
    ''' PutSetting work on its view and Ok saves it.
    ''' </summary>
    Private _ExportTable As intDataBind = Nothing

    ''' <summary>
    ''' ExportType preselects a definition by ExportName, and an empty string keeps whatever binding
    ''' selected first. RationIDs replaces the empty default list only when given, and DataInt is
    ''' kept only if it is a RatInt.
    ''' </summary>
    Friend Sub New _
    ( _
    ByVal ExportType As String, _
    ByVal RationIDs As List(Of Integer), _
    ByVal CatalogID As Integer, _
    ByRef DataInt As Object _
    )
        MyBase.New()

        On Error GoTo ErrorNew

        InitializeComponent()
        ' Runs after InitializeComponent because it sets the texts of designer controls.
        Me.TranslateForm()

        ' Setting DataSource raises SelectedIndexChanged, so the first definition is loaded before
        ' the requested one is selected below.
        lbExport.DataSource = _ExportDefs.DataTable
        lbExport.ValueMember = "ExportName"
        lbExport.DisplayMember = "ExportTrans"

        If ExportType.Length > 0 Then
            ' Selecting by value fires another selection change, which reloads the options for
            ' this export.
            lbExport.SelectedValue = ExportType
        End If

        _CatalogID = CatalogID

        If RationIDs IsNot Nothing Then
            _RationIDs = RationIDs
        End If

        If TypeOf DataInt Is RatInt Then
            _RatInt = DataInt
        End If

        ' From here on, option edits mark the form as changed.
        _IsLoading = False

        Exit Sub

ErrorNew:

        Logging.LogError _
        ( _
        "frmRationExcel.New " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Each caption is looked up by key, with the designer text passed as the fallback.
    ''' </summary>
    Private Sub TranslateForm()

        On Error GoTo ErrorTranslate

        lblReport.Text = Translate("Message.ExportSelect", lblReport.Text)
        butOk.Text = Translate("Action.Ok", butOk.Text)
        butDelete.Text = Translate("Action.Delete", butDelete.Text)
        butCancel.Text = Translate("Action.Cancel", butCancel.Text)

        Exit Sub

ErrorTranslate:

        Logging.LogError _
        ( _
        "frmRationExport.Translate " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' A set _Halt cancels the close. Otherwise references are dropped, and the settings table is
    ''' released if Ok has not already disposed it.
    ''' </summary>
    Private Sub frmRationExcel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo ErrorClosing

        If _Halt Then
            e.Cancel = True
            Exit Sub
        End If

        _ExportDefs = Nothing
        _ExportOpts = Nothing
        _ExportSel = Nothing
        _RatInt = Nothing
        ' The list may be the one the caller passed in, so Clear empties that list as well.
        _RationIDs.Clear()
        _RationIDs = Nothing
        If _ExportTable IsNot Nothing Then
            _ExportTable.Dispose()
            _ExportTable = Nothing
        End If

        Exit Sub

ErrorClosing:

        Logging.LogError _
        ( _
        "frmRationExcel.Closing " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Rebuilds the options panel for the chosen definition. It clears the old options and controls
    ''' and loads that export's stored settings. It then calls the definition's option-builder and
    ''' loader methods by name, so the loader can read from the fresh _ExportTable.
    ''' </summary>
    Private Sub lbExport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbExport.SelectedIndexChanged

        On Error GoTo ErrorSelectedIndexChanged

        Me.Cursor = Cursors.WaitCursor

        ' Ok stays disabled until the definition is found and its methods have run.
        _ExportOpts.Clear()
        panOptions.Controls.Clear()
        butOk.Enabled = False

        If lbExport.SelectedIndex >= 0 Then

            Dim sExportName As String = ""
            ' During binding, before ValueMember applies, SelectedValue can be the whole
            ' DataRowView, so the name is read from its ExportName column.
            If TypeOf lbExport.SelectedValue Is DataRowView Then
                sExportName = lbExport.SelectedValue.Item("ExportName")
            Else
                sExportName = lbExport.SelectedValue
            End If

            If _ExportDefs.Contains(sExportName) Then
                _ExportSel = _ExportDefs.Item(sExportName)
            Else
                Exit Sub
            End If

            ' Rows must match both the saved name and the built-in target, ordered by key. Single
            ' quotes are doubled so a name such as Cow's mix becomes Cow''s mix inside the SQL
            ' literal.
            _ExportTable = Repository.LocalRep.Database.DataBind( _
                "SELECT * FROM AppSettings " & _
                "WHERE SettingType='Export' " & _
                "AND SettingName='" & _ExportSel.ExportName.Replace("'", "''") & "' " & _
                "AND SettingTarget='" & _ExportSel.StandardName.Replace("'", "''") & "' " & _
                "ORDER BY SettingKey" _
                )

            ' CallByName needs these to be Public methods of this form whose names match the
            ' strings in StandardDefs exactly; renaming one breaks the lookup at run time.
            If _ExportSel.OptProcedure.Length > 0 Then
                CallByName(Me, _ExportSel.OptProcedure, CallType.Method)
            End If

            ' Runs after the builder so the controls it fills already exist; it replaces their
            ' defaults with stored values.
            If _ExportSel.CustProcedure.Length > 0 Then
                CallByName(Me, _ExportSel.CustProcedure, CallType.Method)
            End If

            butOk.Enabled = True

            ' Only user-saved variants of the custom export can be deleted. StandardDefs.Item
            ' matches on file name, so it returns the built-in custom export. For a saved variant
            ' named Dairy, ExportFile is My Custom Ration.csv and Dairy differs from Custom
            ' Export, so Delete is enabled. Saved variants of the complete listing use another
            ' file name and stay undeletable.
            If _ExportSel.ExportFile = "My Custom Ration.csv" And _
            _ExportSel.ExportName <> StandardDefs.Item("My Custom Ration.csv").ExportName Then
                butDelete.Enabled = True
            Else
                butDelete.Enabled = False
            End If

        End If

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorSelectedIndexChanged:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExcel.SelectedIndexChanged " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Shared handler for option controls; VB relaxed delegates let this parameterless method
    ''' handle CheckedChanged and ItemCheck. Edits made while _IsLoading is set are ignored.
    ''' </summary>
    Private Sub OptionChanged()

        If _IsLoading = False Then
            _HasChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Steps run in order: optional save of the settings, then choice of the target file, then the
    ''' writer named by the definition, then release of the settings table.
    ''' </summary>
    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click

        On Error GoTo ErrorOkClick

        ' Cleared so a file dialog cancelled on an earlier click no longer blocks closing.
        _Halt = False

        If _ExportSel.SaveProcedure.Length > 0 And _HasChanged Then
            If MsgBox _
            ( _
            Translate("Title.SaveSettings", "Would you like to save your settings?", True), _
            MsgBoxStyle.YesNo, _
            Translate("Title.SaveChanges", "Save Changes") _
            ) = MsgBoxResult.Yes Then
                ' The save method only edits rows in _ExportTable through PutSetting, and Save
                ' then writes those rows to the database.
                CallByName(Me, _ExportSel.SaveProcedure, CallType.Method)
                _ExportTable.Save()
            End If
        End If

        ' Reset so a cancelled dialog leaves an empty path rather than the previous one.
        _ExportFile = ""

        Dim dlgSaveFile As New SaveFileDialog

        dlgSaveFile.InitialDirectory = Repository.LocalRep.DataFolder
        dlgSaveFile.Filter = "Excel CSV Files (*.csv)|*.csv"
        ' The default file name comes from the definition, e.g. Ration Complete.csv for the
        ' complete listing.
        dlgSaveFile.FileName = _ExportSel.ExportFile
        If dlgSaveFile.ShowDialog(My.Forms.mdiMain) = DialogResult.OK Then _ExportFile = dlgSaveFile.FileName.ToString

        ' On a cancelled dialog the form stays open with _Halt set, so any close attempt is
        ' refused until Ok succeeds or Cancel is pressed.
        If _ExportFile.Length = 0 Then
            _Halt = True
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        If _ExportSel.RunProcedure.Length > 0 Then
            CallByName(Me, _ExportSel.RunProcedure, CallType.Method)
        End If

        ' Released here; FormClosing skips it once it is Nothing.
        _ExportTable.Dispose()
        _ExportTable = Nothing

        Me.Cursor = Cursors.Default

        Me.DialogResult = Windows.Forms.DialogResult.OK

        If _Halt = False Then
            Me.Dispose()
        End If

        Exit Sub

ErrorOkClick:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExcel.butOk.Click " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Removes every Export settings row with the selected name, whatever its target, then rebuilds
    ''' the definitions so the deleted variant disappears. _Halt is set so the form stays open after
    ''' the delete.
    ''' </summary>
    Private Sub butDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDelete.Click

        On Error GoTo ErrorDeleteClick

        _Halt = True

        Dim sExportName As String = ""
        If TypeOf lbExport.SelectedValue Is DataRowView Then
            sExportName = lbExport.SelectedValue.Item("ExportName")
        Else
            sExportName = lbExport.SelectedValue
        End If

        Repository.LocalRep.Database.Execute _
        ( _
        "DELETE FROM AppSettings " & _
        "WHERE SettingType='Export' " & _
        "AND SettingName='" & sExportName.Replace("'", "''") & "'" _
        )

        ' Rebinding the list raises a selection change, which reloads the options for whatever
        ' becomes selected.
        _ExportDefs = New ExportDefs
        lbExport.DataSource = _ExportDefs.DataTable

        Exit Sub

ErrorDeleteClick:

        Logging.LogError _
        ( _
        "frmRationExcel.butDelete.Click " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Clears _Halt first so FormClosing does not cancel this close; nothing is written.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click

        On Error GoTo ErrorCancelClick

        _Halt = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub

ErrorCancelClick:

        Logging.LogError _
        ( _
        "frmRationExcel.butCancel.Click " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

#Region "Ration List"

    ''' <summary>
    ''' Writes one CSV row per displayed feed. With the header option, the included ration record
    ''' fields are repeated as leading columns on every row, and the feed columns follow. With the
    ''' totals option, two more rows give the concentration and total for each column.
    ''' </summary>
    Public Sub RationList_Run()

        On Error GoTo ErrorRationList_Run

        Me.Cursor = Cursors.WaitCursor

        ' The checkboxes are found by the names RationList_Opt gave them; Find(...)(0) throws if
        ' that method has not built them.
        Dim iHeader As Boolean = CType(panOptions.Controls.Find("cbxHeader", True)(0), CheckBox).Checked
        Dim iTotals As Boolean = CType(panOptions.Controls.Find("cbxTotals", True)(0), CheckBox).Checked
        ' False overwrites any existing file; Encoding.Default is the system's ANSI code page.
        Dim iWriter As New StreamWriter(_ExportFile, False, System.Text.Encoding.Default)
        ' Collections keyed by field name record which columns went into the heading, so the data
        ' and totals rows emit the same columns.
        Dim iRatFields As New Collection
        Dim iFdrFields As New Collection
        Dim sLine As String = ""

        If iHeader Then

            For Each iField In _RatInt._RatRec.Fields
                Dim Include As Boolean = True
                ' IDs, log fields and Custom fields of the ration record are left out of the
                ' export.
                If iField.FieldName = "RationID" Or _
                iField.FieldName = "MixID" Or _
                iField.FieldName = "FeedID" Or _
                iField.FieldName = "LogUser" Or _
                iField.FieldName = "LogDate" Or _
                iField.FieldName.ToString.StartsWith("Custom") Then
                    Include = False
                End If
                If Include Then
                    iRatFields.Add(iField.FieldName, iField.FieldName, Nothing, Nothing)
                    ' Each cell is wrapped in double quotes and joined with commas; the IIf skips
                    ' the comma before the first cell.
                    sLine = sLine & IIf(sLine.Length = 0, "", ",") & """" & iField.FieldTrans & """"
                End If
            Next

        End If

        ' Feed columns come from the first feed's fields, so Feeds must hold at least one record.
        For Each iField In _RatInt._FeedInt.Feeds(0).Fields

            Dim Include As Boolean = True

            If iField.FieldName = "RationID" Or _
            iField.FieldName = "MixID" Or _
            iField.FieldName = "FeedID" Or _
            iField.FieldName = "LogUser" Or _
            iField.FieldName = "LogDate" Then
                Include = False
            End If

            ' A Custom feed field is exported only when the ration names it and gives it a unit.
            ' For Custom1, both Custom1_Name and Custom1_UOM on the ration record must be
            ' non-empty. Prefixing an empty string turns a Nothing value into text before the
            ' length test.
            If iField.FieldName.ToString.StartsWith("Custom") Then
                If ("" & _RatInt._RatRec(iField.FieldName & "_Name").DataValue).ToString.Length = 0 Or _
                ("" & _RatInt._RatRec(iField.FieldName & "_UOM").DataValue).ToString.Length = 0 Then
                    Include = False
                End If
            End If

            If Include Then
                iFdrFields.Add(iField.FieldName, iField.FieldName, Nothing, Nothing)
                sLine = sLine & IIf(sLine.Length = 0, "", ",") & """" & iField.FieldTrans & """"
            End If

        Next

        ' The heading row is written even when neither option is set, and then it lists the feed
        ' fields only.
        iWriter.WriteLine(sLine)

        ' Each data row walks the record's own field order and keeps only the heading fields.
        ' Columns therefore line up as long as every feed record lists its fields in the same
        ' order as Feeds(0).
        For Each iFeed In _RatInt._FeedInt.FeedDispValues
            sLine = ""
            If iHeader Then
                For Each iField In _RatInt._RatRec.Fields
                    If iRatFields.Contains(iField.FieldName) Then
                        sLine = sLine & IIf(sLine.Length = 0, "", ",") & """" & iField.DispValue & """"
                    End If
                Next
            End If
            For Each iField In iFeed._FeedRec.Fields
                If iFdrFields.Contains(iField.FieldName) Then
                    sLine = sLine & IIf(sLine.Length = 0, "", ",") & """" & iField.DispValue & """"
                End If
            Next
            iWriter.WriteLine(sLine)
        Next

        Dim sLine01 As String = ""
        Dim sLine02 As String = ""
        ' In the totals rows, ration columns get empty quoted cells and the FeedName column gets
        ' the Concentration and Total labels. Every other feed column gets the value of the
        ' concentration or total field its tab layout links to, or an empty cell if there is none.
        ' For heading ration fields A and B and feed fields FeedName and DM, the first totals row
        ' reads "","","Concentration","<DM concentration>".
        If iTotals Then
            For Each iRat As Object In iRatFields
                sLine01 = sLine01 & IIf(sLine01.Length = 0, "", ",") & """" & "" & """"
                sLine02 = sLine02 & IIf(sLine02.Length = 0, "", ",") & """" & "" & """"
            Next
            For Each iTot As Object In iFdrFields
                Dim lConField As String = ""
                Dim lTotField As String = ""
                If iTot = "FeedName" Then
                    sLine01 = sLine01 & IIf(sLine01.Length = 0, "", ",") & """" & Translate("Title.Concentration", "Concentration", False) & """"
                    sLine02 = sLine02 & IIf(sLine02.Length = 0, "", ",") & """" & Translate("Title.Total", "Total", False) & """"
                Else
                    ' A Nothing layout or an unlinked field leaves the cell as empty quotes.
                    Dim tabLayout As iTabLayout = TorroVik.Layout.TabLayouts(iTot, False)
                    If tabLayout IsNot Nothing AndAlso tabLayout.ConField IsNot Nothing Then
                        lConField = tabLayout.ConField.FieldName
                    End If
                    If tabLayout IsNot Nothing AndAlso tabLayout.TotField IsNot Nothing Then
                        lTotField = tabLayout.TotField.FieldName
                    End If
                    sLine01 = sLine01 & IIf(sLine01.Length = 0, "", ",") & """"
                    If lConField.Length > 0 Then
                        sLine01 = sLine01 & _RatInt._TotRec(lConField).DispValue
                    End If
                    sLine01 = sLine01 & """"
                    sLine02 = sLine02 & IIf(sLine02.Length = 0, "", ",") & """"
                    If lTotField.Length > 0 Then
                        sLine02 = sLine02 & _RatInt._TotRec(lTotField).DispValue
                    End If
                    sLine02 = sLine02 & """"
                End If
            Next
            iWriter.WriteLine(sLine01)
            iWriter.WriteLine(sLine02)
        End If

        ' Close flushes the buffered text to the file.
        iWriter.Close()
        iWriter.Dispose()
        iWriter = Nothing

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorRationList_Run:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExcel.RationList.Run " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Builds the options panel for the complete listing: a caption and two checkboxes, cbxHeader
    ''' and cbxTotals, both checked by default and stacked 30 pixels apart. RationList_Run,
    ''' RationList_Cust and RationList_Save find these checkboxes by name, so the names must not
    ''' change.
    ''' </summary>
    Public Sub RationList_Opt()

        Me.Cursor = Cursors.WaitCursor

        _IsLoading = True

        Dim lblOptions As New Label
        lblOptions.Text = Translate("Message.SelectExcelOptions", "Select the desired options for the Excel file")
        lblOptions.Top = 10
        lblOptions.Left = 10
        lblOptions.Height = 20
        lblOptions.Width = panOptions.ClientSize.Width - 20
        panOptions.Controls.Add(lblOptions)

        Dim cbxHeader As New CheckBox
        cbxHeader.Name = "cbxHeader"
        With cbxHeader
            .Text = Translate("Message.IncludeRationHeader", "Include ration header information")
            .Checked = True
            .Top = 40
            .Left = 10
            .Width = panOptions.ClientSize.Width - 20
        End With
        ' Handlers are attached after the defaults are set, so the initial Checked values do not
        ' mark the form changed.
        AddHandler cbxHeader.CheckedChanged, AddressOf OptionChanged
        panOptions.Controls.Add(cbxHeader)

        Dim cbxTotals As New CheckBox
        cbxTotals.Name = "cbxTotals"
        With cbxTotals
            .Text = Translate("Message.IncludeRationTotals", "Include totals and concentrations")
            .Checked = True
            .Top = 70
            .Left = 10
            .Width = panOptions.ClientSize.Width - 20
        End With
        AddHandler cbxTotals.CheckedChanged, AddressOf OptionChanged
        panOptions.Controls.Add(cbxTotals)

        _IsLoading = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads stored values into the two checkboxes. GetSetting matches only on the key within
    ''' _ExportTable, which already holds only this export's rows. The comparison ignores case. With
    ''' no stored row, GetSetting returns an empty string and the box ends unchecked, replacing the
    ''' checked default.
    ''' </summary>
    Public Sub RationList_Cust()

        On Error GoTo ErrorRationList_Cust

        Me.Cursor = Cursors.WaitCursor

        ' Keeps the Checked changes below from setting _HasChanged.
        _IsLoading = True

        Dim ckbHeader As CheckBox = CType(panOptions.Controls.Find("cbxHeader", True)(0), CheckBox)
        If GetSetting(_ExportSel.ExportName, _ExportSel.StandardName, ckbHeader.Name).ToString.ToUpper = "TRUE" Then
            ckbHeader.Checked = True
        Else
            ckbHeader.Checked = False
        End If

        Dim ckbTotals As CheckBox = CType(panOptions.Controls.Find("cbxTotals", True)(0), CheckBox)
        If GetSetting(_ExportSel.ExportName, _ExportSel.StandardName, ckbTotals.Name).ToString.ToUpper = "TRUE" Then
            ckbTotals.Checked = True
        Else
            ckbTotals.Checked = False
        End If

        _IsLoading = False

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorRationList_Cust:

        _IsLoading = False

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationList.Cust " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Writes each checkbox state as True or False, the Boolean text RationList_Cust reads back.
    ''' Rows go into _ExportTable only, and butOk persists them.
    ''' </summary>
    Public Sub RationList_Save()

        On Error GoTo ErrorRationList_Save

        Me.Cursor = Cursors.WaitCursor

        Dim ckbHeader As CheckBox = CType(panOptions.Controls.Find("cbxHeader", True)(0), CheckBox)
        PutSetting(_ExportSel.ExportName, _ExportSel.StandardName, ckbHeader.Name, ckbHeader.Checked.ToString)

        Dim ckbTotals As CheckBox = CType(panOptions.Controls.Find("cbxTotals", True)(0), CheckBox)
        PutSetting(_ExportSel.ExportName, _ExportSel.StandardName, ckbTotals.Name, ckbTotals.Checked.ToString)

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorRationList_Save:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationList.Save " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

#End Region

#Region "Ration Custom"

    ''' <summary>
    ''' Writes the custom export. The heading holds Feed Name plus each enabled option that is a
    ''' field of the first feed. One row follows per feed that is available and has an empty MixRef,
    ''' then the concentration and total rows. Columns follow the insertion order of _ExportOpts.
    ''' </summary>
    Public Sub RationCustom_Run()

        On Error GoTo ErrorRationList_Run

        Me.Cursor = Cursors.WaitCursor

        Dim iWriter As New StreamWriter(_ExportFile, False, System.Text.Encoding.Default)

        Dim iName As String = ""
        ' The first cell is never empty, so every later cell is preceded by a comma.
        iName = """" & Translate("Title.FeedName", "Feed Name", False) & """"
        For Each iOpt In _ExportOpts.List
            ' Options that are not feed fields are skipped here and in the totals loop, so the
            ' heading and totals rows keep the same columns.
            If _RatInt._FeedInt.Feeds(0).Fields.Contains(iOpt.OptName) Then
                iName = iName & IIf(iName.Length = 0, "", ",") & """" & _RatInt._FeedInt.Feeds(0).Item(iOpt.OptName).FieldTrans & """"
            End If
        Next
        iWriter.WriteLine(iName)

        For Each iFdr In _RatInt._FeedInt.Feeds
            ' Feeds with a MixRef value, and feeds not available, are left out.
            If iFdr("MixRef").DataValue.ToString.Length = 0 And iFdr.IsAvailable Then
                Dim iLine As String = """" & iFdr("FeedName").DispValue & """"
                For Each iOpt In _ExportOpts.List
                    ' Cells are emitted only for fields this feed has, so columns align only when
                    ' every feed record shares the fields of Feeds(0).
                    If iFdr.Fields.Contains(iOpt.OptName) Then
                        iLine = iLine & IIf(iLine.Length = 0, "", ",") & """" & iFdr.Item(iOpt.OptName).DispValue & """"
                    End If
                Next
                iWriter.WriteLine(iLine)
            End If
        Next

        ' Both rows start with their label in the Feed Name column.
        Dim sTot As String = """" & Translate("Title.Total", "Total", False) & """"
        Dim sCon As String = """" & Translate("Title.Concentration", "Concentration", False) & """"

        For Each iOpt In _ExportOpts.List
            If _RatInt._FeedInt.Feeds(0).Fields.Contains(iOpt.OptName) Then
                Dim sConField As String = ""
                Dim sTotField As String = ""
                ' The field's tab layout links its concentration and total fields. Each linked
                ' field's cell holds that field's display value on the totals record; a field with
                ' no link gets an empty quoted cell.
                Dim iLayout As iTabLayout = TorroVik.Layout.TabLayouts(iOpt.OptName, False)
                If iLayout IsNot Nothing Then
                    If iLayout.ConField IsNot Nothing Then
                        sConField = iLayout.ConField.FieldName
                    End If
                    If iLayout.TotField IsNot Nothing Then
                        sTotField = iLayout.TotField.FieldName
                    End If
                End If
                sCon = sCon & IIf(sCon.Length = 0, "", ",") & """"
                If sConField.Length > 0 Then
                    sCon = sCon & _RatInt._TotRec(sConField).DispValue
                End If
                sCon = sCon & """"
                sTot = sTot & IIf(sTot.Length = 0, "", ",") & """"
                If sTotField.Length > 0 Then
                    sTot = sTot & _RatInt._TotRec(sTotField).DispValue
                End If
                sTot = sTot & """"
            End If
        Next

        ' Concentration is written before total, the same order as the complete listing.
        iWriter.WriteLine(sCon)
        iWriter.WriteLine(sTot)

        iWriter.Close()
        iWriter.Dispose()
        iWriter = Nothing

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorRationList_Run:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationCustom.Run " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Builds a two-column picker: a tab dropdown and a checked list of that tab's feed fields on
    ''' the left, and the list of enabled options on the right. With a panel 430 pixels wide, each
    ''' column is (430 - 30) / 2 = 200 wide, the left at x 10 and the right at x 220, leaving
    ''' 10-pixel margins and gap.
    ''' </summary>
    Public Sub RationCustom_Opt()
        Me.Cursor = Cursors.WaitCursor

        Dim lblOptions As New Label
        lblOptions.Top = 10
        lblOptions.Left = 10
        lblOptions.Height = 20
        lblOptions.Width = panOptions.ClientSize.Width - 20
        lblOptions.Text = Translate("Message.SelectFieldOptions", "Select the desired fields to include in the report")
        panOptions.Controls.Add(lblOptions)

        Dim cbxOptions As New ComboBox
        cbxOptions.Name = "ddOptions"
        With cbxOptions
            .Top = 40
            .Left = 10
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = TorroVik.Layout.Tabs.DataTable(True)
            .ValueMember = "TabName"
            .DisplayMember = "TabTrans"
        End With
        panOptions.Controls.Add(cbxOptions)

        ' The handler is added only after binding, so setting the data source does not fill the
        ' left list; RationCustom_Cust does that by calling RationCustom_Ctr.
        AddHandler cbxOptions.SelectedIndexChanged, AddressOf RationCustom_Ctr

        Dim cbLOptions As New CheckedListBox
        cbLOptions.Name = "clbOptions"
        With cbLOptions
            .Top = 70
            .Left = 10
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .Height = panOptions.ClientSize.Height - 80
            .CheckOnClick = True
        End With
        panOptions.Controls.Add(cbLOptions)

        ' KeyUp and MouseUp fire after CheckOnClick or the space key has toggled the item, so
        ' RationCustom_Sel reads the new checked state; ItemCheck would still see the old one.
        AddHandler cbLOptions.KeyUp, AddressOf RationCustom_Sel
        AddHandler cbLOptions.MouseUp, AddressOf RationCustom_Sel

        Dim lblSelections As New Label
        With lblSelections
            .Top = 50
            .Left = (panOptions.ClientSize.Width - 30) / 2 + 20
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .Height = 20
            .Text = Translate("Message.SelectedOptions", "Selected options")
        End With
        panOptions.Controls.Add(lblSelections)

        Dim clSelections As New CheckedListBox
        clSelections.Name = "lbOptions"
        With clSelections
            .Top = 70
            .Left = (panOptions.ClientSize.Width - 30) / 2 + 20
            .Width = (panOptions.ClientSize.Width - 30) / 2
            .Height = panOptions.ClientSize.Height - 80
            .CheckOnClick = True
            ' Bound to the enabled options only, so every row listed here is a chosen field.
            .DataSource = _ExportOpts.DataTable
            .ValueMember = "OptName"
            .DisplayMember = "OptTrans"
        End With
        ' Ticking in this list only marks the form changed; the option set is driven from the left
        ' list.
        AddHandler clSelections.ItemCheck, AddressOf OptionChanged
        panOptions.Controls.Add(clSelections)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the left list with the feed fields of the tab chosen in the dropdown and appends each
    ''' field's unit to its label. It then checks the fields whose option is enabled, so switching
    ''' tabs shows earlier choices.
    ''' </summary>
    Public Sub RationCustom_Ctr()

        On Error GoTo ErrorCustomLoad

        Me.Cursor = Cursors.WaitCursor

        _IsLoading = True

        Dim cbxOptions As ComboBox = CType(panOptions.Controls.Find("ddOptions", True)(0), ComboBox)
        Dim cbLOptions As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)

        Dim sTabName As String = ""
        ' Same DataRowView case as lbExport during binding.
        If TypeOf cbxOptions.SelectedValue Is DataRowView Then
            sTabName = cbxOptions.SelectedValue.Item("TabName")
        Else
            sTabName = cbxOptions.SelectedValue
        End If
        cbLOptions.DataSource = TorroVik.Layout.TabLayouts.FeedFields(sTabName)
        cbLOptions.ValueMember = "FieldName"
        cbLOptions.DisplayMember = "FieldTrans"

        Dim iLayout As iTabLayout
        For iIndex As Integer = 0 To cbLOptions.Items.Count - 1
            ' Items are DataRowViews, so writing FieldTrans below changes the bound row and thus
            ' the label shown.
            iLayout = TorroVik.Layout.TabLayouts(cbLOptions.Items(iIndex).Item("FieldName"), False)
            Dim sTrans As String = ""
            If iLayout IsNot Nothing AndAlso iLayout.FeedField IsNot Nothing Then
                sTrans = iLayout.FeedField.FieldTrans
                Dim sUOMName As String = iLayout.FeedField.UOMName
                ' Only Number units change the label: percent follows after a space, and other
                ' units go in parentheses. A field labelled Crude Protein with unit % becomes
                ' Crude Protein %; with a unit translated as g/kg it becomes Crude Protein (g/kg).
                ' Empty units, '-' and unknown unit names leave the label as it is.
                If sUOMName.Length > 0 And sUOMName <> "-" And Conversion.UOMs.Item(sUOMName) IsNot Nothing Then
                    Select Case Conversion.UOMs.Item(sUOMName).UOMType
                        Case eUOMType.Number
                            If Conversion.UOMs.Item(sUOMName).UOMName = "%" Then
                                sUOMName = Conversion.UOMs.Item(sUOMName).UOMTrans
                                sTrans = sTrans & " " & sUOMName
                            Else
                                sUOMName = Conversion.UOMs.Item(sUOMName).UOMTrans
                                sTrans = sTrans & " (" & sUOMName & ")"
                            End If
                        Case Else
                    End Select
                End If
                cbLOptions.Items(iIndex).Item("FieldTrans") = sTrans
            End If
            ' Cleared first so a row never keeps a check from the previous tab at the same index.
            cbLOptions.SetItemChecked(iIndex, False)
            If _ExportOpts.Item(cbLOptions.Items(iIndex).Item("FieldName")) IsNot Nothing Then
                If _ExportOpts.Item(cbLOptions.Items(iIndex).Item("FieldName")).Enabled Then
                    cbLOptions.SetItemChecked(iIndex, True)
                End If
            End If
        Next

        _IsLoading = False

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorCustomLoad:

        _IsLoading = False

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationCustom.Ctr " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Copies the selected left-list field into _ExportOpts. An existing option takes the item's
    ''' checked state, and a new one is added with that state and the field's caption. The right
    ''' list is then rebound and its rows checked, and the change flag is raised outside loading.
    ''' </summary>
    Public Sub RationCustom_Sel()

        On Error GoTo ErrorCustomSel

        Me.Cursor = Cursors.WaitCursor

        Dim cbLOptions As CheckedListBox = CType(panOptions.Controls.Find("clbOptions", True)(0), CheckedListBox)
        Dim clbSelect As CheckedListBox = CType(panOptions.Controls.Find("lbOptions", True)(0), CheckedListBox)

        Dim sFieldName As String = ""
        If TypeOf cbLOptions.SelectedValue Is DataRowView Then
            sFieldName = cbLOptions.SelectedValue.Item("FieldName")
        Else
            sFieldName = cbLOptions.SelectedValue
        End If
        ' True when the selected item is among the checked ones, that is, its state after the
        ' click or key press.
        Dim bEnabled As Boolean = cbLOptions.CheckedItems.Contains(cbLOptions.SelectedItem)

        If sFieldName Is Nothing Then
            ' No item is picked when RationCustom_Cust calls this only to rebind the list.
        ElseIf _ExportOpts.Contains(sFieldName) Then
            _ExportOpts.Item(sFieldName).Enabled = bEnabled
        Else
            ' New options go to the end of the collection, so they become the last columns of the
            ' export.
            _ExportOpts.Add(sFieldName, TorroVik.Layout.TabFields(sFieldName, eFieldSource.All).FieldTrans, bEnabled)
        End If

        ' Rebinding rebuilds the table from the enabled options, dropping any option just
        ' disabled.
        clbSelect.DataSource = _ExportOpts.DataTable
        clbSelect.ValueMember = "OptName"
        clbSelect.DisplayMember = "OptTrans"

        ' Every listed row is enabled, so each gets checked; the Nothing test guards against rows
        ' missing from _ExportOpts.
        For iIndex As Integer = 0 To clbSelect.Items.Count - 1
            If _ExportOpts.Item(clbSelect.Items.Item(iIndex).Item("OptName")) IsNot Nothing Then
                If _ExportOpts.Item(clbSelect.Items.Item(iIndex).Item("OptName")).Enabled Then
                    clbSelect.SetItemChecked(iIndex, True)
                End If
            End If
        Next

        If _IsLoading = False Then
            OptionChanged()
        End If

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorCustomSel:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationCustom.Sel " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Turns every tab layout that has a feed field into an option, labelled with its unit the same
    ''' way RationCustom_Ctr does. An option is enabled only when its stored value is exactly True;
    ''' a stored False and a missing key both disable it. The option order, which becomes the column
    ''' order, follows TabLayouts.List.
    ''' </summary>
    Public Sub RationCustom_Cust()

        On Error GoTo ErrorCustomCust

        Me.Cursor = Cursors.WaitCursor

        _IsLoading = True

        For Each mLayout In TorroVik.Layout.TabLayouts.List("")
            If mLayout.FeedField IsNot Nothing Then
                Dim sTrans As String = mLayout.FeedField.FieldTrans
                Dim sUOM As String = mLayout.FeedField.UOMName
                If sUOM.Length > 0 And sUOM <> "-" And Conversion.UOMs.Item(sUOM) IsNot Nothing Then
                    Select Case Conversion.UOMs.Item(sUOM).UOMType
                        Case eUOMType.Number
                            If Conversion.UOMs.Item(sUOM).UOMName = "%" Then
                                sUOM = Conversion.UOMs.Item(sUOM).UOMTrans
                                sTrans = sTrans & " " & sUOM
                            Else
                                sUOM = Conversion.UOMs.Item(sUOM).UOMTrans
                                sTrans = sTrans & " (" & sUOM & ")"
                            End If
                        Case Else
                    End Select
                End If
                ' The compare is case-sensitive; RationCustom_Save writes exactly True or False.
                Dim bEnabled As Boolean = IIf(GetSetting(_ExportSel.ExportName, _ExportSel.StandardName, mLayout.FeedField.FieldName) = "True", True, False)
                If _ExportOpts.Contains(mLayout.FeedField.FieldName) Then
                    _ExportOpts.Item(mLayout.FeedField.FieldName).Enabled = bEnabled
                Else
                    _ExportOpts.Add(mLayout.FeedField.FieldName, sTrans, bEnabled)
                End If
            End If
        Next

        Me.Cursor = Cursors.Default

        ' _IsLoading is set before each call because both helpers reset it to False when done, and
        ' this refill must not mark the form changed.
        _IsLoading = True
        RationCustom_Ctr()
        _IsLoading = True
        RationCustom_Sel()
        _IsLoading = False

        Exit Sub

ErrorCustomCust:

        _IsLoading = False

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationCustom.Cust " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

    ''' <summary>
    ''' Stores every option, enabled or not, under a name the user types. The built-in Custom Export
    ''' is offered as My Custom Export, so the built-in's own name is not the default. An empty
    ''' answer, which is what InputBox returns on Cancel, saves nothing.
    ''' </summary>
    Public Sub RationCustom_Save()

        On Error GoTo ErrorCustomSave

        Me.Cursor = Cursors.WaitCursor

        Dim sSettingName As String = IIf(_ExportSel.ExportName = "Custom Export", "My Custom Export", _ExportSel.ExportName)
        sSettingName = InputBox(Translate("Message.EnterReportName", "Enter a name for your new report"), Translate("Title.Save", "Save"), sSettingName)
        If sSettingName.Length = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Longer names keep their first 100 characters, so a 130-character name is cut to 100.
        If sSettingName.Length > 100 Then
            sSettingName = sSettingName.Substring(0, 100)
        End If

        ' The target is the standard name, which lets ExportDefs later tie the saved name to its
        ' built-in export. A new name appears in the list only when ExportDefs is next built.
        ' Disabled options are written too, so an unchecked field is stored as "False".
        For Each mOption In _ExportOpts.List(False)
            ' Under a new name, PutSetting finds no matching rows in _ExportTable, which holds the
            ' current export's rows, so it adds new ones.
            PutSetting _
            ( _
            sSettingName, _
            _ExportSel.StandardName, _
            mOption.OptName, _
            IIf(mOption.Enabled, "True", "False") _
            )
        Next

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorCustomSave:

        Me.Cursor = Cursors.Default

        Logging.LogError _
        ( _
        "frmRationExport.RationCustom.Save " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' Returns the SettingValue of the first row in _ExportTable whose key matches. It returns an
    ''' empty string when no row matches or when an error is logged. SettingName and SettingTarget
    ''' are not compared, since the table is already filtered to the selected export.
    ''' </summary>
    Private Function GetSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String) As String

        On Error GoTo ErrorGetSetting

        Dim sSettingValue As String = ""
        For Each mRow As DataRowView In _ExportTable.DataView
            If mRow("SettingKey") = SettingKey Then
                sSettingValue = mRow("SettingValue")
                Exit For
            End If
        Next
        Return sSettingValue

ErrorGetSetting:

        Logging.LogError _
        ( _
        "frmRationExport.GetSetting " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

        Return ""

    End Function

    ''' <summary>
    ''' Updates the value of the row in _ExportTable that matches name, target and key, or adds a
    ''' new Export row. Nothing reaches the database until _ExportTable.Save runs in butOk.
    ''' </summary>
    Private Sub PutSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String, ByVal SettingValue As String)

        On Error GoTo ErrorPutSetting

        Dim bNew As Boolean = True
        For Each mRow As DataRowView In _ExportTable.DataView
            If mRow("SettingName") = SettingName And _
            mRow("SettingTarget") = SettingTarget And _
            mRow("SettingKey") = SettingKey Then
                mRow("SettingValue") = SettingValue
                bNew = False
                Exit For
            End If
        Next

        If bNew Then
            ' The new row carries SettingType Export, so the selection query and ExportDefs find
            ' it later.
            Dim mRow As DataRowView = _ExportTable.DataView.AddNew
            mRow("SettingType") = "Export"
            mRow("SettingName") = SettingName
            mRow("SettingTarget") = SettingTarget
            mRow("SettingKey") = SettingKey
            mRow("SettingValue") = SettingValue
        End If

        Exit Sub

ErrorPutSetting:

        Logging.LogError _
        ( _
        "frmRationExport.PutSetting " & _
        "Line " & CStr(Err.Erl), _
        CStr(Err.Number), _
        Err.Description, True _
        )

    End Sub

#End Region

    ''' <summary>
    ''' Fixed table of the built-in definitions, shared by all instances. Each entry names its
    ''' default file and its four form methods in run, options, load and save order.
    ''' </summary>
    Friend Class StandardDefs : Implements IEnumerable

        Private Shared eExportDef() As iExportDef = _
        { _
            New iExportDef("Complete Listing", "Ration Complete.csv", "RationList_Run", "RationList_Opt", "RationList_Cust", "RationList_Save"), _
            New iExportDef("Custom Export", "My Custom Ration.csv", "RationCustom_Run", "RationCustom_Opt", "RationCustom_Cust", "RationCustom_Save") _
        }

        Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return eExportDef.GetEnumerator
        End Function

        ''' <summary>
        ''' Matches on either export name or file name, so passing My Custom Ration.csv returns the
        ''' Custom Export definition; returns Nothing when neither matches.
        ''' </summary>
        Friend Shared ReadOnly Property Item(ByVal ExportName As String) As iExportDef
            Get
                Dim mExportDef As iExportDef = Nothing
                For Each mDef As iExportDef In eExportDef
                    If mDef.ExportName = ExportName Or mDef.ExportFile = ExportName Then
                        mExportDef = mDef
                        Exit For
                    End If
                Next
                Return mExportDef
            End Get
        End Property

        ''' <summary>
        ''' Unlike Item, matches export names only.
        ''' </summary>
        Friend Shared ReadOnly Property Contains(ByVal ExportName As String) As Boolean
            Get
                Contains = False
                For Each mExportDef As iExportDef In StandardDefs.eExportDef
                    If mExportDef.ExportName = ExportName Then
                        Contains = True
                        Exit For
                    End If
                Next
            End Get
        End Property

        ''' <summary>
        ''' Returns a new list on each call, so ExportDefs can append saved variants without
        ''' touching the shared array; the definition objects themselves are shared.
        ''' </summary>
        Friend Shared ReadOnly Property List() As List(Of iExportDef)
            Get
                Dim iResult As New List(Of iExportDef)
                For Each iDef As iExportDef In eExportDef
                    iResult.Add(iDef)
                Next
                Return iResult
            End Get
        End Property

        ''' <summary>
        ''' SQL list of the quoted built-in names with single quotes doubled, here 'Complete
        ''' Listing','Custom Export', used in a NOT IN clause.
        ''' </summary>
        Friend Shared ReadOnly Property ExportNames() As String
            Get
                Dim iResult As String = ""
                For Each iDef As iExportDef In eExportDef
                    iResult += IIf(iResult.Length > 0, ",", "") & "'" & _
                        iDef.ExportName.Replace("'", "''") & "'"
                Next
                Return iResult
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Definitions shown in the list: the built-ins first, then saved variants in name order.
    ''' </summary>
    Friend Class ExportDefs

        Private eExportDef As List(Of iExportDef)

        Friend Sub New()

            eExportDef = StandardDefs.List
            ' Each saved setting is its own row, so one name appears once per key, and the
            ' Contains check keeps a single definition per name. Rows whose target is not a
            ' built-in name are ignored.
            For Each mRow As DataRowView In Repository.LocalRep.Database.DataView _
            ( _
            "SELECT SettingName,SettingTarget FROM AppSettings " & _
            "WHERE SettingType='Export' " & _
            "AND SettingName NOT IN (" & StandardDefs.ExportNames & ") " & _
            "ORDER BY SettingName" _
            )
                If StandardDefs.Contains(mRow.Item("SettingTarget")) And _
                Not Me.Contains(mRow.Item("SettingName")) Then
                    eExportDef.Add(New iExportDef(mRow.Item("SettingName").ToString, StandardDefs.Item(mRow.Item("SettingTarget"))))
                End If
            Next

        End Sub

        ''' <summary>
        ''' Returns Nothing when no definition has that name; callers check Contains first.
        ''' </summary>
        Default Friend ReadOnly Property Item(ByVal ExportName As String) As iExportDef
            Get
                Dim mExport As iExportDef = Nothing
                For Each mDef As iExportDef In eExportDef
                    If mDef.ExportName = ExportName Then
                        mExport = mDef
                        Exit For
                    End If
                Next
                Return mExport
            End Get
        End Property

        Friend ReadOnly Property Contains(ByVal ExportName As String) As Boolean
            Get
                Contains = False
                For Each mDef As iExportDef In eExportDef
                    If mDef.ExportName = ExportName Then
                        Contains = True
                        Exit For
                    End If
                Next
            End Get
        End Property

        ''' <summary>
        ''' Builds a fresh table on each call for binding lbExport, with ExportName as the value and
        ''' ExportTrans as the text.
        ''' </summary>
        Friend ReadOnly Property DataTable() As DataTable
            Get
                Dim mTable As New DataTable
                mTable.Columns.Add("ExportName", GetType(String))
                mTable.Columns.Add("ExportTrans", GetType(String))
                For Each mDef As iExportDef In eExportDef
                    mTable.Rows.Add()
                    mTable.Rows(mTable.Rows.Count - 1).Item("ExportName") = mDef.ExportName
                    mTable.Rows(mTable.Rows.Count - 1).Item("ExportTrans") = mDef.ExportTrans
                Next
                Return mTable
            End Get
        End Property

    End Class

    ''' <summary>
    ''' StandardName ties a definition to its built-in. The procedure fields hold form method names
    ''' for CallByName and stay empty when a step is not used.
    ''' </summary>
    Friend Class iExportDef

        Friend StandardName As String = ""
        Friend ExportName As String = ""
        Friend ExportTrans As String = ""
        Friend ExportFile As String = ""
        Friend RunProcedure As String = ""
        Friend OptProcedure As String = ""
        Friend CustProcedure As String = ""
        Friend SaveProcedure As String = ""

        ''' <summary>
        ''' Built-in definition: StandardName equals ExportName, and the display text is looked up
        ''' under Title.&lt;name&gt;.
        ''' </summary>
        Friend Sub New _
        ( _
        ByVal iExportName As String, _
        ByVal iExportFile As String, _
        ByVal iRunProcedure As String, _
        Optional ByVal iOptProcedure As String = "", _
        Optional ByVal iCustProcedure As String = "", _
        Optional ByVal iSaveProcedure As String = "" _
        )

            StandardName = iExportName
            ExportName = iExportName
            ExportTrans = Translate("Title." & Me.ExportName, Me.ExportName)
            ExportFile = iExportFile
            RunProcedure = iRunProcedure
            OptProcedure = iOptProcedure
            CustProcedure = iCustProcedure
            SaveProcedure = iSaveProcedure

        End Sub

        ''' <summary>
        ''' Saved variant: it shows its own name untranslated and copies the file and procedures
        ''' from its built-in, so it runs the same way but reads its own settings rows.
        ''' </summary>
        Friend Sub New _
        ( _
        ByVal iExportName As String, _
        ByVal stdExportDef As iExportDef _
        )

            StandardName = stdExportDef.ExportName
            ExportName = iExportName
            ExportTrans = iExportName
            ExportFile = stdExportDef.ExportFile
            RunProcedure = stdExportDef.RunProcedure
            OptProcedure = stdExportDef.OptProcedure
            CustProcedure = stdExportDef.CustProcedure
            SaveProcedure = stdExportDef.SaveProcedure

        End Sub

    End Class

    ''' <summary>
    ''' One exportable field: its name as the key, a caption for lists, and whether it is chosen.
    ''' </summary>
    Private Class iExportOpt

        Private _OptName As String = ""
        Private _OptTrans As String = ""
        Private _Enabled As Boolean = True

        Friend Sub New(ByVal iOptName As String, ByVal iOptTrans As String, ByVal iEnabled As Boolean)
            _OptName = iOptName
            _OptTrans = iOptTrans
            _Enabled = iEnabled
        End Sub

        Friend ReadOnly Property OptName() As String
            Get
                Return _OptName
            End Get
        End Property

        Friend ReadOnly Property OptTrans() As String
            Get
                Return _OptTrans
            End Get
        End Property

        Friend Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Keyed Collection of options that keeps insertion order, which becomes the export's column
    ''' order. VB Collection keys compare without regard to case.
    ''' </summary>
    Private Class ExportOpt

        Private _ExportOpt As New Collection
        Private _OptCount As Integer = 0

        ''' <summary>
        ''' Marked Default, so _ExportOpts(name) yields this Boolean rather than the option.
        ''' </summary>
        Default Friend ReadOnly Property Contains(ByVal iOptName As String) As Boolean
            Get
                Return _ExportOpt.Contains(iOptName)
            End Get
        End Property

        Friend ReadOnly Property Item(ByVal iOptName As String) As iExportOpt
            Get
                If _ExportOpt.Contains(iOptName) Then
                    Return _ExportOpt.Item(iOptName)
                Else
                    Return Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' List, DataTable and Count consider enabled options only, unless List is given False.
        ''' Disabled ones stay stored, so re-enabling keeps their label and place.
        ''' </summary>
        Friend ReadOnly Property List(Optional ByVal iEnabledOnly As Boolean = True) As List(Of iExportOpt)
            Get
                Dim mList As New List(Of iExportOpt)
                For Each mOpt As iExportOpt In _ExportOpt
                    If mOpt.Enabled Or Not iEnabledOnly Then
                        mList.Add(mOpt)
                    End If
                Next
                Return mList
            End Get
        End Property

        Friend ReadOnly Property DataTable() As DataTable
            Get
                Dim iTable As New DataTable
                iTable.Columns.Add("OptName", GetType(String))
                iTable.Columns.Add("OptTrans", GetType(String))
                For Each iOpt As iExportOpt In _ExportOpt
                    If iOpt.Enabled Then
                        Dim iRow As DataRow = iTable.Rows.Add()
                        iRow.Item("OptName") = iOpt.OptName
                        iRow.Item("OptTrans") = iOpt.OptTrans
                    End If
                Next
                Return iTable
            End Get
        End Property

        Friend ReadOnly Property Count() As Integer
            Get
                Dim iCount As Integer = 0
                For Each iOpt As iExportOpt In _ExportOpt
                    If iOpt.Enabled Then
                        iCount += 1
                    End If
                Next
                Return iCount

            End Get
        End Property

        ''' <summary>
        ''' A name already present is ignored, keeping its first caption and state; callers change
        ''' Enabled through Item instead.
        ''' </summary>
        Friend Sub Add(ByVal iOptName As String, ByVal iOptTrans As String, ByVal iEnabled As Boolean)
            If Not _ExportOpt.Contains(iOptName) Then
                _ExportOpt.Add(New iExportOpt(iOptName, iOptTrans, iEnabled), iOptName)
                _OptCount += 1
            End If
        End Sub

        Friend Sub Del(ByVal iOptName As String)
            If _ExportOpt.Contains(iOptName) Then
                _ExportOpt.Remove(iOptName)
                _OptCount -= 1
            End If
        End Sub

        Friend Sub Clear()
            _ExportOpt.Clear()
        End Sub

    End Class

End Class
