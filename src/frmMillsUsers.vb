''' <summary>
''' Lets the user choose which application users are enabled for one mill, and which of them is the
''' default, for the mill reference given to the constructor. Refresh lists every user in AppUsers
''' and reads that user's IsEnabled and IsDefault flags from SetMillsUsers for this mill. Save
''' writes every grid row back, updating or inserting, then reloads the grid and calls
''' MillObj.Mills.Update. HasChanged is set when any cell edit begins and cleared by a refresh, and
''' the closing handler uses it to decide whether to offer a save. Load calls refresh, so the grid
''' is filled before the form is shown.
''' </summary>
Friend Class frmMillsUsers
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' This is the key in every SetMillsUsers query and the WHERE clause, and it is also added to
    ''' the window title.
    ''' </summary>
    Private MillRef As String = ""

    Friend Sub New(ByVal iMillRef As String)
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MillRef = iMillRef
    End Sub

    Private Sub frmMillsUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Call Authorization.EnableForm(Me, "")
        Call Translation.TranslateForm(Me)
        ' The form's Tag is the translation key for the caption, and the mill reference is
        ' appended after " - ".
        Me.Text = Translation.Translate(CStr(Me.Tag), Me.Text, False) & " - " & MillRef

        ' The grid is filled through the refresh handler, so the load and reload paths stay
        ' identical and HasChanged starts out False.
        mnuRefresh.PerformClick()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.Load Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub frmMillsUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler

        Dim Response As Integer

        ' The user is prompted only after an edit, and only while saving is allowed. Yes saves and
        ' then closes, No closes without saving, and Cancel keeps the form open. Save errors are
        ' logged inside its own handler, so closing still goes ahead after a failed save.
        If (HasChanged = True) And (mnuSave.Enabled) Then
            Response = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))

            If Response = MsgBoxResult.Yes Then
                mnuSave.PerformClick()
            End If

            If Response = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Call Dispose()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.FormClosing Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub
    '===============================================================================
    '    GridView Hooks
    '===============================================================================
    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        ' This flags a change as soon as editing starts, even if the value ends up unchanged.
        HasChanged = True
    End Sub

    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo ErrorHandler

        ' Only one user can be the default. When a row's IsDefault is committed as checked, every
        ' other checked row is cleared. For example, if A is the default and the user checks C, A
        ' is unchecked. Unchecking a row re-checks nothing, so the mill can be left with no
        ' default.
        If gvAppData.Columns(e.ColumnIndex).DataPropertyName = "IsDefault" Then
            If CBool(e.FormattedValue) = True Then
                For i As Long = 0 To gvAppData.Rows.Count - 1
                    If (i <> e.RowIndex) And (gvAppData.Rows(CInt(i)).Cells("IsDefault").Value = True) Then
                        gvAppData.Rows(CInt(i)).Cells("IsDefault").Value = False
                    End If
                Next
            End If
        End If

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.gvAppData.CellValidating Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub
    '===============================================================================
    '    ToolStrip Hooks
    '===============================================================================
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler

        Dim IsEnabled As Boolean
        Dim IsDefault As Boolean
        Dim AppUserName As String

        'Commit Grid Changes
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        'Save the Data
        For Each TheRow As DataGridViewRow In gvAppData.Rows
            IsEnabled = CBool(TheRow.Cells("IsEnabled").Value)
            IsDefault = CBool(TheRow.Cells("IsDefault").Value)
            AppUserName = TheRow.Cells("UserName").Value.ToString

            'Data Exists
            If Repository.ActiveRep.Database.DataView("SELECT * FROM SetMillsUsers WHERE MillRef='" & MillRef.ToString.Replace("'", "''") & "' AND UserName='" & AppUserName.ToString.Replace("'", "''") & "'").Count > 0 Then
                'Update
                Repository.ActiveRep.Database.Execute("UPDATE SetMillsUsers SET IsEnabled=" & IIf(IsEnabled, "1", "0") & ",IsDefault=" & IIf(IsDefault, "1", "0") & " WHERE MillRef='" & MillRef.ToString.Replace("'", "''") & "' AND UserName='" & AppUserName.ToString.Replace("'", "''") & "'")
            Else
                'Insert
                Repository.ActiveRep.Database.Execute("INSERT INTO SetMillsUsers (MillRef,UserName,IsEnabled,IsDefault) VALUES ('" & MillRef.ToString.Replace("'", "''") & "','" & AppUserName.ToString.Replace("'", "''") & "'," & IIf(IsEnabled, "1", "0") & "," & IIf(IsDefault, "1", "0") & ")")
            End If
        Next

        'Refresh UI
        mnuRefresh.PerformClick()

        'Update mill objects
        Call MillObj.Mills.Update("", eLoginLevel.User)

        ' The mill objects are updated only after the database writes and the reload have run.
        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.mnuSave.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        'Clear table
        gvAppData.Rows.Clear()

        'Add data
        Dim rowIndex As Integer
        ' The rows are cleared above, so running refresh more than once does not duplicate users.
        For Each thisRec As DataRowView In Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers ORDER BY UserName")
            'Create new row
            rowIndex = gvAppData.Rows.Add

            'Populate row
            gvAppData.Rows(rowIndex).Cells("UserName").Value = thisRec("UserName").ToString
            ' Each user needs two single-value lookups against SetMillsUsers, one for each flag,
            ' and both pass False as the second argument to DataValue.
            gvAppData.Rows(rowIndex).Cells("IsEnabled").Value = Repository.ActiveRep.Database.DataValue("SELECT IsEnabled FROM SetMillsUsers WHERE MillRef='" & MillRef.ToString.Replace("'", "''") & "' AND UserName='" & thisRec("UserName").ToString.Replace("'", "''") & "'", False)
            gvAppData.Rows(rowIndex).Cells("IsDefault").Value = Repository.ActiveRep.Database.DataValue("SELECT IsDefault FROM SetMillsUsers WHERE MillRef='" & MillRef.ToString.Replace("'", "''") & "' AND UserName='" & thisRec("UserName").ToString.Replace("'", "''") & "'", False)
        Next

        ' The grid now mirrors the database, so there is nothing unsaved.
        HasChanged = False

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.mnuRefresh.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        Call Assistance.LoadHelp("SetMillsUsers")

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.mnuHelp.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' Closing goes through FormClosing, so the unsaved-changes prompt applies here too.
        Call Me.Close()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("frmMillsUsers.mnuExit.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

End Class
