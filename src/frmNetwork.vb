''' <summary>
''' Edits the network connection settings held in the first row of the AppSetup table. On load, the
''' text boxes and check box are bound to that row, and any edit sets a dirty flag. Save writes the
''' bound row back and reconnects if the program is already in network mode. Closing asks whether to
''' save pending edits, then releases the binding and disposes the form. Each handler catches
''' runtime errors and passes them to LogError with Err.Erl.
''' </summary>
Class frmNetwork

#Region "Private Declarations"

    ''' <summary>
    ''' Created with the form and shared by every handler. LoadData binds only to Item(0), so
    ''' AppSetup needs at least one row; with none, the binding error goes to LogError.
    ''' </summary>
    Private dbBind As intDataBind = Repository.LocalRep.Database.DataBind("SELECT * FROM AppSetup")

    Private HasChanged As Boolean = False

#End Region

    Private Sub frmNetwork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler

        EnableForm(Me, "")
        TranslateForm(Me)
        LoadData()
        ' Cleared after binding because adding the bindings fills the controls and fires their
        ' TextChanged handlers, which would otherwise mark the untouched form as changed.
        HasChanged = False

        Exit Sub
ErrorHandler:
        LogError("frmNetwork.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmNetwork_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' With Save disabled the prompt is skipped and any edits are dropped.
        If HasChanged And butSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), vbYesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    ' Yes saves through the normal Save handler and then falls through to cleanup,
                    ' as No does; only Cancel keeps the form open.
                    butSave_Click(sender, Nothing)
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Once dbBind is set to Nothing the instance cannot be shown again, so each use needs a
        ' new form.
        dbBind.Dispose()
        dbBind = Nothing
        Me.Dispose()

        Exit Sub
ErrorHandler:
        LogError("frmNetwork.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    'Track when the form is changed so we can confirm exit
    Friend Sub Form_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetDataDir.TextChanged, _
        txtNetDbName.TextChanged, _
        txtNetDbUid.TextChanged, _
        txtNetDbHost.TextChanged, _
        txtNetDbPwd.TextChanged, _
        txtNetDbPort.TextChanged

        On Error GoTo ErrorHandler

        ' Any text change counts, even one that restores the original value.
        HasChanged = True

        Exit Sub
ErrorHandler:
        LogError("frmSettings.Form.TextChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Friend Sub Form_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReqLogin.CheckedChanged
        On Error GoTo ErrorHandler

        HasChanged = True

        Exit Sub
ErrorHandler:
        LogError("frmSettings.Form.CheckedChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butNetDataDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNetDataDir.Click
        On Error GoTo ErrorHandler

        Dim w As New FolderBrowserDialog
        ' The browser starts at the local data folder, not at the path already in the text box.
        w.SelectedPath = Repository.LocalRep.DataFolder
        If w.ShowDialog(mdiMain) = DialogResult.OK Then
            Me.txtNetDataDir.Text = w.SelectedPath.ToString
        End If

        Exit Sub
ErrorHandler:
        LogError("frmSettings.butNetDataDir.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo ErrorHandler

        dbBind.Save()

        HasChanged = False

        ' Reconnects only when the program is currently in network mode, so the new settings take
        ' effect at once; in other modes the connection is left alone.
        If Repository.Connection = eConnectMode.Network Then
            ResetConnection(eConnectMode.Network)
        End If
        ' On a modally shown form this closes it; FormClosing then finds HasChanged False and does
        ' not prompt.
        DialogResult = Windows.Forms.DialogResult.OK

        Exit Sub
ErrorHandler:
        LogError("frmSettings.butSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub
ErrorHandler:
        LogError("frmSettings.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadData()
        On Error GoTo ErrorHandler

        txtNetDataDir.DataBindings.Clear()
        ' Binding straight to the row view means edits land in that row, which dbBind.Save later
        ' writes back.
        txtNetDataDir.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDataDir")

        txtNetDbHost.DataBindings.Clear()
        txtNetDbHost.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDbHost")

        txtNetDbPort.DataBindings.Clear()
        txtNetDbPort.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDbPort")

        txtNetDbName.DataBindings.Clear()
        txtNetDbName.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDbName")

        txtNetDbUid.DataBindings.Clear()
        txtNetDbUid.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDbUid")

        txtNetDbPwd.DataBindings.Clear()
        txtNetDbPwd.DataBindings.Add("Text", dbBind.DataView().Item(0), "NetDbPwd")

        chkReqLogin.DataBindings.Clear()
        chkReqLogin.DataBindings.Add("Checked", dbBind.DataView().Item(0), "ReqLogin")

        Exit Sub
ErrorHandler:
        LogError("frmSettings.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
