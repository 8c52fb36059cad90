''' <summary>
''' Lets the user edit, for one client reference, which application users are enabled and which
''' single user is the default, in a grid. Refresh fills the grid with every user from AppUsers and
''' reads each user's two flags from SetClientsUsers. Save writes every grid row back by updating an
''' existing link row or inserting a new one, then refreshes. ClientRef, set in the constructor,
''' scopes every query and the title. HasChanged is set on any cell edit, cleared by refresh and
''' checked when the form closes.
''' </summary>
Friend Class frmClientsUsers
    Friend Sub New(ByVal iClientRef As String)


        MyBase.New()
        Me.InitializeComponent()
        ' ClientRef must be set here, before Load runs, because the title and all queries use it.
        Me.ClientRef = iClientRef

    End Sub
    Private HasChanged As Boolean = False
    Private ClientRef As String = ""
    Private Sub frmClientsUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        EnableForm(Me)
        TranslateForm(Me)
        Me.Text = Translate(Tag, Me.Text) & " - " & ClientRef
        ' Load fills the grid through the same handler as the Refresh menu, which also clears
        ' HasChanged.
        mnuRefresh.PerformClick()

        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.Load Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    Private Sub frmClientsUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler
        ' The prompt appears only if a cell was edited since the last refresh and Save is enabled;
        ' Yes saves then disposes, No disposes without saving, and Cancel sets e.Cancel so the
        ' form stays open.
        If HasChanged And mnuSave.Enabled Then
            Dim i As Integer = MsgBox(Translate("Error.SaveChanges"), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges"))
            If i = MsgBoxResult.Yes Then mnuSave.PerformClick()
            If i = MsgBoxResult.Cancel Then GoTo endX
        End If
        Me.Dispose()

        Exit Sub

endX:
        e.Cancel = True
        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.FormClosing Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        HasChanged = True
    End Sub
    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo ErrorHandler
        'default yes only on one
        If gvAppData.Columns(e.ColumnIndex).DataPropertyName = "IsDefault" Then
            ' Checking IsDefault on one row clears it on every other row, so the grid holds at
            ' most one default; unchecking a row changes no other row.
            If e.FormattedValue Then
                For iRow As Long = 0 To gvAppData.Rows.Count - 1
                    'sets all other as unselected
                    If iRow <> e.RowIndex And gvAppData.Rows(iRow).Cells("IsDefault").Value = True Then gvAppData.Rows(iRow).Cells("IsDefault").Value = False
                Next
            End If
        End If

        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.gvAppData.CellValidating Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorHandler
        ' Committing first pushes a pending checkbox edit into the cell value; otherwise the last
        ' clicked box could be saved with its old value.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim sSQL As String = ""
        'save
        For Each oRow As DataGridViewRow In gvAppData.Rows
            Dim IsEnabled As Boolean = oRow.Cells("IsEnabled").Value
            Dim IsDefault As Boolean = oRow.Cells("IsDefault").Value
            Dim UserName As String = oRow.Cells("UserName").Value.ToString

            ' Each row is saved as an update-or-insert keyed on ClientRef and UserName; single
            ' quotes are doubled to escape them in the SQL literals, so O'Brien becomes O''Brien.
            If ActiveRep.Database.DataView("SELECT * FROM SetClientsUsers WHERE ClientRef='" & ClientRef.ToString.Replace("'", "''") & "' AND UserName='" & UserName.ToString.Replace("'", "''") & "'").Count > 0 Then
                ActiveRep.Database.Execute("UPDATE SetClientsUsers SET IsEnabled=" & IIf(IsEnabled, "1", "0") & ",IsDefault=" & IIf(IsDefault, "1", "0") & " WHERE ClientRef='" & ClientRef.ToString.Replace("'", "''") & "' AND UserName='" & UserName.ToString.Replace("'", "''") & "'")
            Else
                ActiveRep.Database.Execute("INSERT INTO SetClientsUsers (ClientRef,UserName,IsEnabled,IsDefault) VALUES ('" & ClientRef.ToString.Replace("'", "''") & "','" & UserName.ToString.Replace("'", "''") & "'," & IIf(IsEnabled, "1", "0") & "," & IIf(IsDefault, "1", "0") & ")")
            End If
        Next
        ' Reloading after the writes shows the stored values and resets HasChanged, so closing
        ' afterwards does not prompt.
        mnuRefresh.PerformClick()
        ClientObj.Clients.Update("", eLoginLevel.User)


        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorHandler

        gvAppData.Rows.Clear()
        ' One grid row is added per AppUsers row, in UserName order.
        For Each oRow As DataRowView In ActiveRep.Database.DataView("SELECT * FROM AppUsers ORDER BY UserName")
            Dim iRow As Integer = gvAppData.Rows.Add()
            gvAppData.Rows(iRow).Cells("UserName").Value = oRow("UserName").ToString
            ' DataValue falls back to False here, so a user with no SetClientsUsers row shows
            ' unchecked and gets a new row inserted on the next save.
            gvAppData.Rows(iRow).Cells("IsEnabled").Value = ActiveRep.Database.DataValue("SELECT IsEnabled FROM SetClientsUsers WHERE ClientRef='" & ClientRef.ToString.Replace("'", "''") & "' AND UserName='" & oRow("UserName").ToString.Replace("'", "''") & "'", False)
            gvAppData.Rows(iRow).Cells("IsDefault").Value = ActiveRep.Database.DataValue("SELECT IsDefault FROM SetClientsUsers WHERE ClientRef='" & ClientRef.ToString.Replace("'", "''") & "' AND UserName='" & oRow("UserName").ToString.Replace("'", "''") & "'", False)

        Next
        HasChanged = False

        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorHandler

        LoadHelp("SetClientsUsers")

        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        ' Closing through this menu runs FormClosing, which may prompt to save unsaved edits.
        Me.Close()

        Exit Sub
ErrorHandler:
        LogError("frmClientsUsers.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description)
    End Sub
End Class
