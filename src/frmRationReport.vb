' A dialog that lists the report definitions from RationReports and loads each selected report's
' saved settings rows from AppSettings. It then calls the definition's option procedures by name
' on this form, which fill panOptions. Ok may save changed options through the definition's save
' procedure, then calls its run procedure and closes. Delete removes a user-saved report's
' settings and rebinds the list. Three flags link these steps: _IsLoading keeps initial values
' from counting as edits, _HasChanged drives the save prompt, and _Halt blocks closing.
Imports RationReports
Imports ReportDefinitions
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butDelete = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOk = New System.Windows.Forms.Button
        Me.panOptions = New System.Windows.Forms.Panel
        Me.lblReport = New System.Windows.Forms.Label
        Me.lbReport = New System.Windows.Forms.ListBox
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butDelete)
        Me.panButtons.Controls.Add(Me.butCancel)
        Me.panButtons.Controls.Add(Me.butOk)
        Me.panButtons.Location = New System.Drawing.Point(12, 260)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(220, 42)
        Me.panButtons.TabIndex = 100
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(78, 10)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(63, 21)
        Me.butDelete.TabIndex = 102
        Me.butDelete.Tag = "Action.Delete"
        Me.butDelete.Text = "Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(147, 10)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 103
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(9, 10)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 101
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panOptions
        '
        Me.panOptions.AutoScroll = True
        Me.panOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOptions.Location = New System.Drawing.Point(247, 13)
        Me.panOptions.Name = "panOptions"
        Me.panOptions.Size = New System.Drawing.Size(451, 289)
        Me.panOptions.TabIndex = 10
        '
        'lblReport
        '
        Me.lblReport.Location = New System.Drawing.Point(12, 13)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(220, 24)
        Me.lblReport.TabIndex = 0
        Me.lblReport.Tag = "Message.ReportSelect"
        Me.lblReport.Text = "Select the desired report"
        '
        'lbReport
        '
        Me.lbReport.FormattingEnabled = True
        Me.lbReport.Location = New System.Drawing.Point(12, 40)
        Me.lbReport.Name = "lbReport"
        Me.lbReport.Size = New System.Drawing.Size(220, 212)
        Me.lbReport.TabIndex = 1
        '
        'frmRationReport
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(710, 314)
        Me.Controls.Add(Me.lbReport)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.panOptions)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRationReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "-"
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents panOptions As System.Windows.Forms.Panel
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents lbReport As System.Windows.Forms.ListBox
    Friend WithEvents butDelete As System.Windows.Forms.Button

    'Flags
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Starts True so option events raised during construction are not counted as user edits.
    ''' </summary>
    Private _IsLoading As Boolean = True
    Private _HasChanged As Boolean = False

    'Variables
    Private _ReportDefs As RationReports.iReportDefs = RationReports.ReportDefs
    ''' <summary>
    ''' A shared options collection, cleared each time the selection changes.
    ''' </summary>
    Private _ReportOpts As iReportOpts = RationReports.ReportOpts
    Private _ReportSel As iReportDef = Nothing

    'Objects
    Private _RatInt As RatInt = Nothing
    Private _AnlInt As AnalysisRec = Nothing
    Private _CatalogID As Integer = -1
    Private _Disclaimer As String = ""
    ''' <summary>
    ''' Settings rows for the current report; replaced on every selection and disposed when the form
    ''' closes.
    ''' </summary>
    Private _ReportTable As intDataBind = Nothing

    Friend Sub New(ByVal ReportType As String, ByVal CatalogID As Integer, ByRef DataInt As Object)

        ' This call is required by the Windows Form Designer.
        On Error GoTo ErrorHandler
        InitializeComponent()
        TranslateForm()

        'Initialize
        _CatalogID = CatalogID

        'Setup Report Types
        lbReport.DataSource = _ReportDefs.DataTable
        lbReport.ValueMember = "ReportName"
        lbReport.DisplayMember = "ReportTrans"
        ' Setting SelectedValue raises SelectedIndexChanged, which builds the options for that
        ' report; an empty ReportType keeps whatever selection the binding made.
        If ReportType.Length > 0 Then lbReport.SelectedValue = ReportType

        'Setup Data
        If DataInt IsNot Nothing Then
            ' Only a RatInt is taken; any other object leaves _RatInt and _AnlInt as Nothing.
            If TypeOf DataInt Is RatInt Then
                _RatInt = CType(DataInt, RatInt)
                _AnlInt = New AnalysisRec(DataInt)
            End If
        End If

        ' The disclaimer is read once here, not per report.
        _Disclaimer = Repository.LocalRep.Database.DataValue("SELECT DisclaimerText FROM AppSetup", "")

        'End Loading
        _IsLoading = False
        Exit Sub

' Errors are logged, not raised, so the form can come back partly set up with _IsLoading still
' True.
ErrorHandler:
        LogError("frmRationReport.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Each caption uses the same key stored in the control's Tag, with the designer text as
    ''' fallback.
    ''' </summary>
    Private Sub TranslateForm()
        On Error GoTo ErrorHandler

        'Translate Text
        lblReport.Text = Translate("Message.ReportSelect", lblReport.Text, False)
        butOk.Text = Translate("Action.Ok", butOk.Text, False)
        butDelete.Text = Translate("Action.Delete", butDelete.Text, False)
        butCancel.Text = Translate("Action.Cancel", butCancel.Text, False)
        Exit Sub

ErrorHandler:
        LogError("frmRationReport.Translate Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmRationReport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        'Check Close
        If _Halt Then
            ' Delete sets this so the dialog stays open while a report is removed; Ok and Cancel
            ' clear it before closing.
            e.Cancel = True : Exit Sub
        End If

        'Cleanup Data
        _ReportDefs = Nothing
        _ReportOpts = Nothing
        _ReportSel = Nothing

        'Cleanup Rations
        _RatInt = Nothing
        _AnlInt = Nothing
        ' The guard is needed because no report may ever have been selected.
        If _ReportTable IsNot Nothing Then
            _ReportTable.Dispose()
            _ReportTable = Nothing
        End If

        'Dispose
        Me.Dispose()
        Exit Sub

ErrorHandler:
        LogError("frmRationReport.Closing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub lbReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReport.SelectedIndexChanged
        On Error GoTo ErrorHandler

        'Setup Cursor
        Me.Cursor = Cursors.WaitCursor

        'Setup Loading
        _IsLoading = True
        ' _HasChanged is reset so the save prompt covers only edits made to this report.
        _HasChanged = False
        _ReportOpts.Clear()
        panOptions.Controls.Clear()
        ' Ok stays disabled until a known definition has been found and its options built.
        butOk.Enabled = False

        'Check Report
        If lbReport.SelectedIndex >= 0 Then
            Dim ReportType As String = ""
            ' When DataSource is assigned before ValueMember, as the constructor does,
            ' SelectedValue is the DataRowView itself, so the name is read from the row.
            If TypeOf lbReport.SelectedValue Is DataRowView Then
                ReportType = lbReport.SelectedValue.Item("ReportName")
            Else
                ReportType = CType(lbReport.SelectedValue, String)
            End If
            ' An unknown name jumps to the handler, leaving Ok disabled and the panel empty.
            If _ReportDefs.Contains(ReportType) Then _ReportSel = _ReportDefs(ReportType) Else GoTo ErrorHandler
            If _ReportTable IsNot Nothing Then _ReportTable.Dispose()
            ' Rows are matched on both the report name and its standard name and ordered by
            ' SettingKey; single quotes are doubled, so "Cow's Mix" is sent as 'Cow''s Mix'.
            _ReportTable = Repository.LocalRep.Database.DataBind("SELECT * FROM AppSettings WHERE SettingType='Report' AND " & _
                "SettingName='" & _ReportSel.ReportName.Replace("'", "''") & "' AND " & _
                "SettingTarget='" & _ReportSel.StandardName.Replace("'", "''") & "' ORDER BY SettingKey")

            'PARENT: Setup Report Options
            If _ReportSel.OptProcedure.Length > 0 Then CallByName(Me, _ReportSel.OptProcedure, CallType.Method)

            'CUSTOM: Setup Report Options
            If _ReportSel.CustProcedure.Length > 0 Then CallByName(Me, _ReportSel.CustProcedure, CallType.Method)

            'Enable Delete Button
            If (_ReportSel.ReportFile = "RationCustom.rdlc" And _ReportSel.ReportName <> RationReports.StandardDefs("RationCustom.rdlc").ReportName) Or _
                (_ReportSel.ReportFile = "RationSummary.rdlc" And _ReportSel.ReportName <> RationReports.StandardDefs("RationSummary.rdlc").ReportName) Then
                ' Delete is offered only for reports built on RationCustom.rdlc or
                ' RationSummary.rdlc whose name differs from that file's standard definition, so
                ' the standard reports cannot be removed.
                butDelete.Enabled = True
            Else
                butDelete.Enabled = False
            End If

            'Enable Run Button
            butOk.Enabled = True
        End If

        'End Loading
        _IsLoading = False

        'Restore Cursor
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        'Restore Cursor
        Me.Cursor = Cursors.Default

        'Log Error
        LogError("frmRationReport.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Option controls report edits here; while options are being built the call is ignored.
    ''' </summary>
    Private Sub OptionChanged()
        If _IsLoading Then Exit Sub
        _HasChanged = True
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo ErrorHandler

        'Setup Cursor
        Me.Cursor = Cursors.WaitCursor

        'Allow Closing
        _Halt = False

        'Save Report Settings
        If (_ReportSel.SaveProcedure.Length > 0) And (_HasChanged) Then
            ' The prompt appears only if the report has a save procedure and an option changed
            ' since it was selected.
            If MsgBox(Translate("Title.SaveSettings", "Would you like to save your settings?", True), MsgBoxStyle.YesNo, _
                Translate("Title.SaveChanges", "Save Changes", False)) = MsgBoxResult.Yes Then

                'Save Options
                CallByName(Me, _ReportSel.SaveProcedure, CallType.Method)

                'Reload Report Definitions
                RationReports.Reload(False)
                ' Runs after the save procedure and the definition reload, in that order.
                _ReportTable.Save()
            End If
            ' Cleared whether or not the user chose Yes, so declining is not asked again.
            _HasChanged = False
        End If

        'Execute Report
        If (_ReportSel.RunProcedure.Length > 0) Then
            ' The run procedure still has _ReportTable open; it is disposed only after the run
            ' returns.
            CallByName(Me, _ReportSel.RunProcedure, CallType.Method)
        End If

        'Cleanup Table
        _ReportTable.Dispose()

        'Restore Cursor
        Me.Cursor = Cursors.Default

        ' The form is shown modeless, so Close ends it; FormClosing keeps it open when _Halt is set.
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub

' Close is not reached on error, so the dialog stays open.
ErrorHandler:
        'Restore Cursor
        Me.Cursor = Cursors.Default

        'Log Error
        LogError("frmRationReport.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        On Error GoTo ErrorHandler

        'Prevent Closing
        _Halt = True

        'Get Report
        Dim ReportType As String = ""
        ' Read the same way as in SelectedIndexChanged because the value may still be a
        ' DataRowView.
        If TypeOf lbReport.SelectedValue Is DataRowView Then
            ReportType = lbReport.SelectedValue.Item("ReportName")
        Else
            ReportType = CType(lbReport.SelectedValue, String)
        End If

        'Delete Report
        Repository.LocalRep.Database.Execute("DELETE FROM AppSettings WHERE SettingType='Report' AND " & _
            "SettingName='" & ReportType.Replace("'", "''") & "'")

        'Reload Report Definitions
        RationReports.Reload(False)
        ' The field is refreshed after Reload so the list binds to the current definitions.
        ' Rebinding raises SelectedIndexChanged and rebuilds the options for the new selection.
        _ReportDefs = RationReports.ReportDefs

        'Reload Report Combo List
        lbReport.DataSource = _ReportDefs.DataTable

        'Allow Closing
        _Halt = False
        Exit Sub

ErrorHandler:
        ' Cleared on failure too, or FormClosing would keep blocking every later close.
        _Halt = False
        LogError("frmRationReport.butDelete.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Nothing is saved; any option edits are dropped.
    ''' </summary>
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        On Error GoTo ErrorHandler

        'Allow Closing
        _Halt = False

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        Exit Sub

ErrorHandler:
        LogError("frmRationReport.butCancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
