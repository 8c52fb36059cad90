''' <summary>
''' Edits or creates one application user: the first ten data controls are bound to the single
''' AppUsers row for the given ID, and the role dropdown shows the AppRoles names with translated
''' labels. A user ID of 0 means a new user, so a blank row is added and Delete is disabled. Text
''' and selection events set a change flag, which Save clears. On closing, the form asks whether to
''' save unsaved edits. It then disposes the binding and itself. Delete removes the user's rows in
''' three link tables by user name, then the AppUsers row by ID.
''' </summary>
Friend Class frmUser

    ''' <summary>
    ''' Zero marks a new user; any other value is the AppUsers key loaded in Load.
    ''' </summary>
    Private SelUserID As Integer = 0

    ''' <summary>
    ''' Created in Load and disposed in FormClosing.
    ''' </summary>
    Private dbBind As intDataBind

    Private HasChanged As Boolean = False

    Friend Sub New(Optional ByVal UserID As Integer = 0)
        On Error GoTo ErrorHandler

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelUserID = UserID

        Exit Sub
ErrorHandler:
        LogError("frmUser.New Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler
        Dim I As Integer
        Dim dvr As DataRowView

        EnableForm(Me, "")
        TranslateForm(Me)

        ddRoleID.DataSource = ActiveRep.Database.DataView("SELECT * FROM AppRoles ORDER BY RoleName")
        ddRoleID.DisplayMember = "RoleName"
        ddRoleID.ValueMember = "RoleID"
        ddRoleID.DataBindings.Clear()
        ' Each role row's display name is replaced in place by its translation under the key
        ' "Title." plus the trimmed name, falling back to the trimmed name itself.
        For I = 0 To ddRoleID.Items.Count - 1
            dvr = ddRoleID.Items(I)
            dvr("RoleName") = Translate("Title." & LTrim(dvr("RoleName").ToString), LTrim(dvr("RoleName").ToString), False)
        Next

        dbBind = ActiveRep.Database.DataBind("SELECT * FROM AppUsers WHERE UserID = " & SelUserID.ToString)
        ' With no existing user the query returns no rows, so a blank row is added to give the
        ' bindings below an item at index 0.
        If SelUserID = "0" Then dbBind.DataView.AddNew()

        txtFirstName.DataBindings.Add("Text", dbBind.DataView.Item(0), "FirstName")
        txtLastName.DataBindings.Add("Text", dbBind.DataView.Item(0), "LastName")
        txtEmailAddr.DataBindings.Add("Text", dbBind.DataView.Item(0), "EmailAddr")
        txtPhoneNo.DataBindings.Add("Text", dbBind.DataView.Item(0), "PhoneNo")

        txtUserName.DataBindings.Add("Text", dbBind.DataView.Item(0), "UserName")
        txtPassword.DataBindings.Add("Text", dbBind.DataView.Item(0), "Password")

        ddRoleID.DataBindings.Add("SelectedValue", dbBind.DataView.Item(0), "RoleID")

        ' A new user has no stored row yet, so there is nothing to delete.
        If SelUserID = 0 Then
            butDelete.Enabled = False
        End If
        ' Binding the controls sets their text and raises the change events, so the flag is reset
        ' to count only the user's edits.
        HasChanged = False

        Exit Sub
ErrorHandler:
        LogError("frmUser.Load Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub frmUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler
        Dim Response As Integer

        ' Yes runs Save, and the close goes ahead only if Save cleared the flag. If Save failed,
        ' the flag stays set and the close is cancelled. Cancel always keeps the form open.
        If HasChanged And butSave.Enabled Then
            Response = MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
            If Response = MsgBoxResult.Yes Then
                butSave_Click(sender, Nothing)
                If HasChanged Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If Response = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Reached on No, or when no prompt was needed, so unsaved edits are discarded here.
        dbBind.Dispose()
        dbBind = Nothing
        Me.Dispose()

        Exit Sub
ErrorHandler:
        LogError("frmUser.FormClosing Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Friend Sub Form_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhoneNo.TextChanged, txtUserName.TextChanged, txtPassword.TextChanged, txtEmailAddr.TextChanged, txtFirstName.TextChanged, txtLastName.TextChanged
        HasChanged = True
    End Sub

    Friend Sub Form_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddRoleID.SelectedIndexChanged
        HasChanged = True
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo ErrorHandler

        ' The flag is cleared only after Save returns, so a failed save leaves it set for
        ' FormClosing to detect.
        dbBind.Save()
        HasChanged = False
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        Exit Sub
ErrorHandler:
        LogError("frmUser.butSave.Click Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        On Error GoTo ErrorHandler

        If MsgBox(Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
        ' The link tables are keyed by user name, so the stored name is read before the AppUsers
        ' row is removed. Quotes are doubled for the SQL literals.
        Dim StoredName As String = ActiveRep.Database.DataValue("SELECT UserName FROM AppUsers WHERE UserID=" & SelUserID.ToString, "").ToString
        ActiveRep.Database.Execute("DELETE FROM RatCatalogsUsers WHERE UserName='" & StoredName.Replace("'", "''") & "'")
        ActiveRep.Database.Execute("DELETE FROM SetClientsUsers WHERE UserName='" & StoredName.Replace("'", "''") & "'")
        ActiveRep.Database.Execute("DELETE FROM SetMillsUsers WHERE UserName='" & StoredName.Replace("'", "''") & "'")
        ActiveRep.Database.Execute("DELETE FROM AppUsers WHERE UserID=" & SelUserID.ToString)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        Exit Sub
ErrorHandler:
        LogError("frmUser.butDelete.Click Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        ' Cancel tells the caller nothing was saved or deleted.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub
ErrorHandler:
        LogError("frmUser.butClose.Click Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
    End Sub

End Class
