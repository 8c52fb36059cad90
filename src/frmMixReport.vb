Imports Microsoft.Reporting.WinForms

Partial Friend Class frmMixReport

#Region " Privates "
    ''' <summary>
    ''' While True, FormClosing cancels the close. Delete sets it while it runs so the dialog stays
    ''' open, and Ok and Cancel reset it to False.
    ''' </summary>
    Private _Halt As Boolean = False                   ' Return Value
    ''' <summary>
    ''' While True, OptionChanged ignores edits, so filling in the option controls does not count as
    ''' a user change.
    ''' </summary>
    Private _IsLoading As Boolean = True               ' Front End is Loading
    Private _HasChanged As Boolean = False             ' Option has been changed

    Private _ReportDefs As MixReports.iReportDefs = MixReports.ReportDefs
    Private _ReportOpts As ReportDefinitions.iReportOpts = MixReports.ReportOpts

    Private _ReportSel As ReportDefinitions.iReportDef = Nothing       ' Selected Report
    Private _MixInt As MixInt = Nothing
    Private _Disclaimer As String = ""

    ' Tables
    Private _ReportTable As intDataBind = Nothing
#End Region

#Region " Form "
    ' frmMixReport.New
    '
    ' Initiates Form
    '
    ' Date: 1/1/2008
    ' Date: 1/1/2008
    Friend Sub New(ByVal ReportType As String, ByRef DataInt As Object)
        ' --------------
        ' Initiate Form
        ' --------------

        ' This call is required by the designer.
        On Error GoTo Err
        InitializeComponent()
        TranslateForm()

        ' Bind the list to the report definition table
        Me.lbReport.DataSource = _ReportDefs.DataTable
        ' ValueMember must be "ReportName" before SelectedValue is assigned below, or the lookup
        ' by report name finds nothing.
        Me.lbReport.ValueMember = "ReportName"
        Me.lbReport.DisplayMember = "ReportTrans"

        ' An empty ReportType leaves the list's default selection in place.
        If ReportType.Length > 0 Then
            Me.lbReport.SelectedValue = ReportType
        End If

        ' Any other object type leaves _MixInt as Nothing.
        If Not DataInt Is Nothing AndAlso TypeOf (DataInt) Is MixInt Then
            _MixInt = CType(DataInt, MixInt)
        End If

        _Disclaimer = CStr(Repository.LocalRep.Database.DataValue("SELECT DisclaimerText FROM AppSetup", ""))

        ' Loading Complete
        _IsLoading = False
        Exit Sub
Err:
        Call LogError("frmMixReport.New Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    ' frmMixReport.Translate
    '
    ' Translates the strings on the form
    '
    ' Date: 4/1/2008
    ' Date: 4/1/2008
    Private Sub TranslateForm()
        ' Labels
        On Error GoTo Err
        Me.lblReport.Text = Translation.Translate("Message.ReportSelect", Me.lblReport.Text, False)

        ' Buttons
        Me.butOk.Text = Translation.Translate("Action.Ok", Me.butOk.Text, False)
        Me.butDelete.Text = Translation.Translate("Action.Delete", Me.butDelete.Text, False)
        Me.butCancel.Text = Translation.Translate("Action.Cancel", Me.butCancel.Text, False)
        Exit Sub
Err:
        Call LogError("frmMixReport.Translate Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    ' frmMixReport.Closing
    '
    ' Called when the mix is about to be closed
    '
    ' Date: 1/1/2009
    ' Date: 1/21/2009
    Private Sub frmMixReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err
        ' Cancelling here keeps the dialog open while a delete runs or after a report run halts,
        ' until Ok or Cancel clears the flag.
        If _Halt Then
            e.Cancel = True
            Exit Sub
        End If

        ' Unload Variables
        _ReportDefs = Nothing
        _ReportOpts = Nothing
        _ReportSel = Nothing
        _MixInt = Nothing

        If Not _ReportTable Is Nothing Then
            _ReportTable.Dispose()
            _ReportTable = Nothing
        End If
        Exit Sub
Err:
        Call LogError("frmMixReport.Closing Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
#End Region

#Region " Generic "
    ' frmMixReport.ReportTypes_SelectedIndexChanged
    '
    ' Called when the report types combo is changed
    '
    ' Date: 3/30/2008
    ' Date: 3/30/2008
    Private Sub lbReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbReport.SelectedIndexChanged
        On Error GoTo Err

        Me.Cursor = Cursors.WaitCursor

        ' Loading
        _IsLoading = True
        _HasChanged = False

        ' Clear Current Reports
        _ReportOpts.Clear()

        ' Clear Current Options
        Me.panOptions.Controls.Clear()
        ' Ok stays disabled unless a known report is loaded, including when the jump to Err is
        ' taken.
        Me.butOk.Enabled = False

        ' Get the Report Selected
        If Me.lbReport.SelectedIndex < 0 Then
            ' Nothing Selected
        Else
            Dim Selected As String = ""
            ' While the list is still being bound, SelectedValue can be the whole row, so the name
            ' is read from its column.
            If TypeOf (Me.lbReport.SelectedValue) Is DataRowView Then
                Selected = CStr(Me.lbReport.SelectedValue.Item("ReportName"))
            Else
                Selected = CStr(Me.lbReport.SelectedValue)
            End If

            ' An unknown name goes to Err, leaving Ok disabled and _ReportSel unchanged.
            If _ReportDefs.Contains(Selected) Then
                _ReportSel = _ReportDefs(Selected)
            Else
                ' Report Does Not Exist
                GoTo Err
            End If

            ' Cache out the local settings for this report
            If Not Me._ReportTable Is Nothing Then Me._ReportTable.Dispose()
            Me._ReportTable = Repository.LocalRep.Database.DataBind("SELECT * FROM AppSettings WHERE SettingType='Report' AND SettingName='" & _ReportSel.ReportName.Replace("'", "''") & "' AND SettingTarget='" & _ReportSel.StandardName.Replace("'", "''") & "' ORDER BY SettingKey")

            ' --------------
            ' Show Options
            ' --------------
            ' Populate the report options
            If _ReportSel.OptProcedure.Length > 0 Then
                ' The name comes from the report definition, so it must match a public method on
                ' this form, such as MixList_Run.
                CallByName(Me, _ReportSel.OptProcedure, CallType.Method)
            End If

            ' Populate the user options
            If _ReportSel.CustProcedure.Length > 0 Then
                CallByName(Me, _ReportSel.CustProcedure, CallType.Method)
            End If

            ' A report is customized when it uses a standard rdlc file under a name other than
            ' that file's standard definition. Only customized reports can be deleted.
            If (_ReportSel.ReportFile = "RationCustom.rdlc" And _ReportSel.ReportName <> MixReports.StandardDefs.Item("RationCustom.rdlc").ReportName) Or (_ReportSel.ReportFile = "RationSummary.rdlc" And _ReportSel.ReportName <> MixReports.StandardDefs.Item("RationSummary.rdlc").ReportName) Then
                ' It's a Customized Report
                Me.butDelete.Enabled = True
            Else
                ' It's a normal report
                Me.butDelete.Enabled = False
            End If

            Me.butOk.Enabled = True
        End If

        ' Finished Loading
        _IsLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        Me.Cursor = Cursors.Default
        Call LogError("frmMixReport.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    ' frmMixReport.OptionChanged
    '
    ' Called when an option is changed
    '
    ' Date: 3/30/2008
    ' Date: 3/30/2008
    Private Sub OptionChanged()
        ' mark it changed.
        If Not _IsLoading Then _HasChanged = True
    End Sub

    ' frmMixReport.butOk.Click
    '
    ' Ok Button Click Event for the Form. Runs when the users hits the "Ok" button.
    '
    ' Date: 1/1/2008
    ' Date: 3/30/2008
    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo Err

        Me.Cursor = Cursors.WaitCursor
        _Halt = False

        ' Report Option Save
        If Me._ReportSel.SaveProcedure.Length > 0 And _HasChanged Then
            ' The prompt appears only when the report has a save procedure and an option changed
            ' after loading finished.
            If MsgBox(Translation.Translate("Title.SaveSettings", "Would you like to save your settings?", True), MsgBoxStyle.YesNo, Translation.Translate("Title.SaveChanges", "Save Changes", False)) = MsgBoxResult.Yes Then
                CallByName(Me, _ReportSel.SaveProcedure, CallType.Method)
                MixReports.Reload(False)

                ' Save Settings
                Me._ReportTable.Save()
            End If
        End If

        ' Report Option Apply
        If Me._ReportSel.RunProcedure.Length > 0 Then
            CallByName(Me, _ReportSel.RunProcedure, CallType.Method)
        End If

        ' Setting it to Nothing stops FormClosing from disposing it a second time.
        Me._ReportTable.Dispose()
        Me._ReportTable = Nothing

        Me.Cursor = Cursors.Default
        ' The form is shown modeless, so Close ends it; FormClosing keeps it open when _Halt is set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        Exit Sub
Err:
        Me.Cursor = Cursors.Default
        Call LogError("frmMixReport.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    ' frmMixReport.butDelete.Click
    '
    ' Deletes the currently selected report definition
    '
    ' Date: 2008-6-15
    ' Date: 2008-6-15
    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        On Error GoTo Err

        ' Delete has no DialogResult, and this flag keeps the form from closing while the list is
        ' refreshed.
        _Halt = True

        ' Delete the currently selected report
        Dim Selected As String = ""
        If TypeOf (Me.lbReport.SelectedValue) Is DataRowView Then
            Selected = CStr(Me.lbReport.SelectedValue.Item("ReportName"))
        Else
            Selected = CStr(Me.lbReport.SelectedValue)
        End If

        ' This removes every stored setting row for this report name, whatever its SettingTarget.
        Repository.LocalRep.Database.Execute("DELETE FROM AppSettings WHERE SettingType='Report' AND SettingName='" & Selected.Replace("'", "''") & "'")
        ' The definitions are reloaded before rebinding, so the refreshed list no longer shows the
        ' deleted report.
        MixReports.Reload(False)
        _ReportDefs = MixReports.ReportDefs

        ' Refresh the list
        Me.lbReport.DataSource = _ReportDefs.DataTable

        _Halt = False
        Exit Sub
Err:
        _Halt = False
        Call LogError("frmMixReport.butDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    ' frmMixReport.butCancel.Click
    '
    ' Cancel Button Click Event for the Form. Runs when the user hits the cancel button.
    ' Closes the form.
    '
    ' Date: 1/1/2008
    ' Date: 2/14/2008
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        On Error GoTo Err


        _Halt = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub
Err:
        Call LogError("frmMixReport.butCancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

#End Region

#Region " Run Report "
    ' frmMixReport.MixList.Run
    '
    ' Generate the Mixes Summary and run report
    '
    ' Date: 3/30/2008
    ' Date: 3/30/2008
    Public Sub MixList_Run()
        On Error GoTo Err

        Me.Cursor = Cursors.WaitCursor

        ' ---------------------
        ' Generate Rations List
        ' ---------------------
        ' Declare Paramaters
        Dim ReportParams As New List(Of ReportParameter)
        Dim ReportSource As New List(Of ReportDataSource)
        Dim ReportTable As New DataTable

        ReportTable.Columns.Add("ClientName", GetType(String))
        ReportTable.Columns.Add("MillName", GetType(String))

        ' One report row is built per mix, in FeedName order.
        For Each MixView As DataRowView In Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes ORDER BY FeedName")
            Dim CurMix As New MixInt(CInt(MixView("MixID")))

            Dim ClientName As String = ""
            ' A client that cannot be found leaves ClientName empty rather than failing the row.
            If ClientObj.Clients(CStr(CurMix._MixRec("ClientRef").DataValue)) IsNot Nothing Then
                ClientName = ClientObj.Clients(CStr(CurMix._MixRec("ClientRef").DataValue)).ClientName
            End If

            Dim MillName As String = ""
            If MillObj.Mills(CStr(CurMix._MixRec("MillRef").DataValue)) IsNot Nothing Then
                MillName = MillObj.Mills(CStr(CurMix._MixRec("MillRef").DataValue)).MillName
            End If

            With ReportTable
                Dim NewRow As DataRow = ReportTable.Rows.Add()

                ' Columns are created the first time a field name appears, typed from that field.
                ' Rows added earlier get DBNull in those columns.
                For Each InputRec As Object In CurMix._MixRec.Fields
                    Dim FieldName As String = InputRec.FieldName
                    ' FeedName is matched without regard to case and stored as RationName.
                    If FieldName.ToLower = "FeedName".ToLower Then
                        FieldName = "RationName"
                    End If

                    If Not .Columns.Contains(FieldName) Then
                        .Columns.Add(FieldName, InputRec.SystemType)
                    End If
                    NewRow.Item(FieldName) = InputRec.DispValue
                Next
                ' These are set after the mix fields, so they overwrite any record field that has
                ' the same name.
                NewRow.Item("ClientName") = ClientName
                NewRow.Item("MillName") = MillName

                ' Totals are written after the mix fields, so a total field with the same name
                ' overwrites the mix value.
                For Each InputRec As Object In CurMix._TotRec.Fields
                    Dim FieldName As String = InputRec.FieldName
                    If FieldName.ToLower = "FeedName".ToLower Then
                        FieldName = "RationName"
                    End If
                    If Not .Columns.Contains(FieldName) Then
                        .Columns.Add(FieldName, InputRec.SystemType)
                    End If
                    NewRow.Item(FieldName) = InputRec.DispValue
                Next

            End With
            ' Each MixInt is disposed before the next one is created, so only one mix is held at a
            ' time.
            CurMix.Dispose()
            CurMix = Nothing
        Next
        ' The data source name must match the dataset name in the rdlc file.
        ReportSource.Add(New ReportDataSource("Reporting_Ration", ReportTable))
        ' Font Size
        ReportParams.Add(New ReportParameter("FontSize", Repository.FontSize, True))
        ReportParams.Add(New ReportParameter("ReportTitle", Me._ReportSel.ReportTrans, True))
        ReportParams.Add(New ReportParameter("Date", Translation.Translate("Title.Date", "Date", False), True))
        ReportParams.Add(New ReportParameter("Ration", Translation.Translate("Title.MixName", "Mix Name", False), True))
        ReportParams.Add(New ReportParameter("Client", Translation.Translate("Title.Client", "Client", False), True))
        ReportParams.Add(New ReportParameter("PreparedBy", Translation.Translate("Title.PreparedBy", "Prepared By", False), True))
        ReportParams.Add(New ReportParameter("PreparedFor", Translation.Translate("Title.PreparedFor", "Prepared For", False), True))
        ReportParams.Add(New ReportParameter("Mill", Translation.Translate("Title.Mill", "Mill", False), True))
        ReportParams.Add(New ReportParameter("Cost", Translation.Translate("Title.Cost", "Cost", False), True))
        ReportParams.Add(New ReportParameter("Margin", Translation.Translate("Title.Margin", "Margin", False), True))

        ' Call the report
        With New frmReport(Me._ReportSel.ReportFile, Me._ReportSel.ReportTrans, ReportParams, ReportSource)
            ' The viewer is modal, so ReportTable is disposed only after the viewer is closed.
            .ShowDialog(My.Forms.mdiMain)
        End With

        ReportTable.Dispose()
        ReportTable = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        Me.Cursor = Cursors.Default
        Call LogError("frmMixReport.MixList.Run Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
#End Region

End Class 'End of Class
