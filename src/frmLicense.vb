''' <summary>
''' Lets the user choose a license type, request a license key from a web service, check it and
''' store it in the local AppLicenses and AppSetup tables. On load, LoadLicenses binds the type
''' list, and then the fields are filled from the current Authorization.License. Each change of type
''' clears the fields and reloads the user, company and stored key for that type. butLicense
''' downloads and validates a new key into LicenseKey and marks the form changed. butSave validates
''' the key again, writes it, and closes the form. The Save button is enabled only while LicenseKey
''' is non-empty.
''' </summary>
Friend Class frmLicense
    ''' <summary>
    ''' Set to True only after a downloaded key passes validation. It is cleared when a new request
    ''' starts and after a save, and FormClosing reads it to decide whether to offer saving.
    ''' </summary>
    Dim HasChanged As Boolean = False
    ''' <summary>
    ''' Each handler re-reads this from the dropdown before using it, so a stale value is never
    ''' relied on.
    ''' </summary>
    Dim LicenseType As String = ""
    Dim LicenseUser As String = ""
    Dim LicenseCompany As String = ""
    ''' <summary>
    ''' Holds either the key stored for the selected type or the newly downloaded one, and an empty
    ''' value disables Save.
    ''' </summary>
    Dim LicenseKey As String = ""

    Private Sub LoadForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo LocalError

        ' Translate Form
        Call Translation.TranslateForm(Me)
        ' The second argument is the fallback text used when no translation exists for the key.
        lblInstructions.Text = Translation.Translate("Message.LicenseInstructions1", "Instructions:  Enter the requested information below, EXACTLY as it appears on your TorroVik License Agreement.  Click the Update License button to send your request, including information about your computer, to our web registration service for verification.  Once verified, your new license will be automatically downloaded.  Once complete, click the Save button to save your new license information.  No personal information will be captured during this process.", False)
        lblInstructions2.Text = Translation.Translate("Message.LicenseInstructions2", "Note: You must be connected to the Internet to download your new license.  If you do not have Internet access, please contact TorroVik Support Services.  You also must have a current license agreement with EvtaVio Support Services.  If you have not purchased a license, you can do so from the web site at www.TorroVik.example.", False)

        'Load Licenses
        Call LoadLicenses()

        ' Setting SelectedValue below changes the selected index, which raises
        ' SelectedIndexChanged; that handler clears these text boxes and refills them from
        ' AppLicenses, so these values can be overwritten.
        If Not Authorization.License Is Nothing Then
            txtUserName.Text = Authorization.License.LicenseUser
        End If
        ' The password is never prefilled; it is only sent with the download request.
        txtPassword.Text = ""
        If Not Authorization.License Is Nothing Then
            txtCompanyName.Text = Authorization.License.LicenseCompany
        End If
        If Not Authorization.License Is Nothing Then
            ddLicenseType.SelectedValue = Authorization.License.LicenseType
        End If

        Exit Sub

LocalError:
        ' Errors are logged and the form stays open with whatever was filled in up to that point.
        Call Logging.LogError("frmLicense.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub UnloadForm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo LocalError

        ' Check unsaved changes
        If Me.HasChanged = True Then
            ' Answering Yes runs the Save button's full handler, including its validation; if
            ' validation fails nothing is written and the close still goes ahead.
            Dim intDirty = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
            If intDirty = MsgBoxResult.Yes Then
                butSave.PerformClick()
            End If
            ' Cancel keeps the form open by setting e.Cancel; No falls through and discards the
            ' downloaded key.
            If intDirty = MsgBoxResult.Cancel Then
                GoTo LocalCancel
            End If
        End If

        ' On Exit
        Me.Dispose()

        Exit Sub
LocalCancel:
        e.Cancel = True
        Exit Sub
LocalError:
        Call Logging.LogError("frmLicense.UnloadForm Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub ddLicenseType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddLicenseType.SelectedIndexChanged
        On Error GoTo LocalError

        ' Index -1 means nothing is selected, so there is no type to load.
        If ddLicenseType.SelectedIndex < 0 Then Exit Sub

        ' The fields are cleared first so that values from the previously selected type never
        ' carry over to a type with no stored row.
        LicenseKey = ""
        txtUserName.Text = ""
        txtPassword.Text = ""
        txtCompanyName.Text = ""
        lblResponse.Text = ""

        ' Get Selection
        If TypeOf (ddLicenseType.SelectedValue) Is DataRowView Then
            LicenseType = CType(ddLicenseType.SelectedValue, DataRowView)("LicenseName")
        Else
            LicenseType = ddLicenseType.SelectedValue
        End If

        ' Load Responses
        Dim CurAppLicenses As DataView
        Dim curAppLicense As DataRowView

        ' Single quotes are doubled so that a type name such as O'Neil stays inside the SQL string
        ' literal.
        CurAppLicenses = Repository.LocalRep.Database.DataView("SELECT * FROM AppLicenses " & _
                                    "WHERE LicenseType='" & LicenseType.Replace("'", "''") & "'")
        ' If several rows match, the last row's values win.
        For Each curAppLicense In CurAppLicenses
            If Not Authorization.License Is Nothing Then
                ' The stored key is loaded only when the active authorization already has a
                ' non-empty key; otherwise LicenseKey stays empty and Save stays disabled until a
                ' download succeeds.
                If Not Authorization.License.LicenseKey Is Nothing AndAlso Authorization.License.LicenseKey.Length > 0 AndAlso Not IsDBNull(curAppLicense!LicenseKey) Then
                    LicenseKey = curAppLicense!LicenseKey.ToString
                End If
            End If
            If Not IsDBNull(curAppLicense!UserName) Then
                txtUserName.Text = curAppLicense!UserName.ToString
            End If
            If Not IsDBNull(curAppLicense!CompanyName) Then
                txtCompanyName.Text = curAppLicense!CompanyName.ToString
            End If
        Next
        CurAppLicenses.Dispose()
        CurAppLicenses = Nothing

        If LicenseKey.Length > 0 Then
            butSave.Enabled = True
        Else
            butSave.Enabled = False
        End If

        ' Focus goes to the first field the user still has to fill.
        If txtUserName.Text.Length > 0 Then
            txtPassword.Focus()
        Else
            txtUserName.Focus()
        End If

        Exit Sub

LocalError:
        Call Logging.LogError("frmLicense.ddLicenseType.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLicense.Click
        On Error GoTo LocalError

        Me.Cursor = Cursors.WaitCursor
        ' Cleared up front so that a failed request leaves nothing to prompt about on close.
        Me.HasChanged = False
        lblResponse.Text = "Processing license request... Please wait..."
        ' Lets the wait message and cursor repaint before the blocking web call.
        Application.DoEvents()

        ' Check network
        If My.Computer.Network.IsAvailable Then

            ' Attempt online registration
            Dim objReturn As Object

            If TypeOf (ddLicenseType.SelectedValue) Is DataRowView Then
                LicenseType = CType(ddLicenseType.SelectedValue, DataRowView)("LicenseName")
            Else
                LicenseType = ddLicenseType.SelectedValue
            End If
            objReturn = WebServices.DownloadLicense(Application.ProductName.ToString, Application.ProductVersion.ToString, LicenseType, txtUserName.Text, txtPassword.Text, txtCompanyName.Text)
            ' The service reports failures as fixed strings; anything else is treated as a
            ' candidate key.
            If objReturn = "NotExists" Then
                lblResponse.Text = Translation.Translate("Message.LicenseNotExists", "Your license has not been updated.  No new license keys have been issued for your account.", False)
            ElseIf objReturn = "NotPermitted" Then
                lblResponse.Text = Translation.Translate("Message.LicenseNotPermitted", "Your license has not been updated.  The maximum number of instances for this license have already been issued.", False)
            ElseIf objReturn = "NotAvailable" Then
                lblResponse.Text = Translation.Translate("Message.LicenseNotAvailable", "Your license has not been updated.  No licenses have been issued for this account or the service is temporarily unavailable.", False)
            ElseIf objReturn.Length > 0 And LicenseKey.Length > 0 And objReturn = LicenseKey Then
                lblResponse.Text = Translation.Translate("Message.LicenseNotExists", "Your license has not been updated.  No new license keys have been issued for your account.", False)
            ElseIf LicenseOps.ValidateLicense(Application.ProductName, Application.ProductVersion, txtUserName.Text, txtCompanyName.Text, LicenseType, objReturn) Then
                Me.HasChanged = True
                LicenseKey = objReturn
                lblResponse.Text = Translation.Translate("Message.LicenseValid", "Your license has been updated.  You may now save the license information.", False)
            Else
                lblResponse.Text = Translation.Translate("Message.LicenseInvalid", "Your license has not been updated.  Please verify you have an Internet connection and try again.", False)
            End If

        Else
            lblResponse.Text = Translation.Translate("Message.NoInternet", "No Internet connection could be detected.  Please check your Internet connection and try again.", False)
        End If

        ' Save is enabled whenever some key is held, including a previously stored one after a
        ' failed request.
        If LicenseKey.Length > 0 Then
            butSave.Enabled = True
        Else
            butSave.Enabled = False
        End If
        Me.Cursor = Cursors.Default

        Exit Sub

LocalError:
        ' On any error the cursor is restored and the generic failure message is shown before
        ' logging.
        Me.Cursor = Cursors.Default
        lblResponse.Text = Translation.Translate("Message.LicenseInvalid", "Your license has not been updated.  Please verify you have an Internet connection and try again.", False)
        Call Logging.LogError("frmLicense.butLicense.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo LocalError
        lblResponse.Text = ""
        If ddLicenseType.SelectedIndex < 0 Then Exit Sub

        ' Get Selection
        If TypeOf (ddLicenseType.SelectedValue) Is DataRowView Then
            LicenseType = CType(ddLicenseType.SelectedValue, DataRowView)("LicenseName")
        Else
            LicenseType = ddLicenseType.SelectedValue
        End If

        ' The key is validated again against the current text boxes, so editing the user or
        ' company after a download makes the save do nothing.
        If LicenseOps.ValidateLicense(Application.ProductName, Application.ProductVersion, txtUserName.Text, txtCompanyName.Text, LicenseType, LicenseKey) Then
            ' The OK result is set before the writes, so it remains even if a write below raises
            ' an error.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Dim CurAppLicenses As DataView
            CurAppLicenses = Repository.LocalRep.Database.DataView("SELECT * FROM AppLicenses " & _
                                        "WHERE LicenseType='" & LicenseType.Replace("'", "''") & "'")
            ' AppLicenses keeps one row per LicenseType, so it is updated if a row exists and
            ' inserted otherwise.
            If CurAppLicenses.Count > 0 Then
                Repository.LocalRep.Database.Execute( _
                    "UPDATE AppLicenses " & _
                    "SET LicenseKey='" & LicenseKey.Replace("'", "''") & "'," & _
                        "UserName='" & txtUserName.Text.Replace("'", "''") & "'," & _
                        "CompanyName='" & txtCompanyName.Text.Replace("'", "''") & "' " & _
                    "WHERE LicenseType='" & LicenseType.Replace("'", "''") & "'")
            Else
                Repository.LocalRep.Database.Execute( _
                    "INSERT INTO AppLicenses " & _
                        "(LicenseType," & _
                         "LicenseKey," & _
                         "UserName," & _
                         "CompanyName," & _
                         "ReqLogin) " & _
                    "VALUES " & _
                        "('" & LicenseType.Replace("'", "''") & "'," & _
                         "'" & LicenseKey.Replace("'", "''") & "'," & _
                         "'" & txtUserName.Text.Replace("'", "''") & "'," & _
                         "'" & txtCompanyName.Text.Replace("'", "''") & "'," & _
                         "0)" _
                    )
            End If
            CurAppLicenses.Dispose()
            CurAppLicenses = Nothing

            ' The current computer ID is stored alongside the license type.
            Repository.ComputerID = LicenseOps.GetComputerID()
            ' This statement has no WHERE clause, so it updates every AppSetup row.
            Repository.LocalRep.Database.Execute("UPDATE AppSetup SET LicenseType='" & LicenseType.Replace("'", "''") & "', ComputerID='" & Repository.ComputerID.Replace("'", "''") & "'")
            ' Cleared before Close so that FormClosing does not ask to save again.
            Me.HasChanged = False
            Me.Close()
        End If

        Exit Sub
LocalError:
        Call Logging.LogError("frmLicense.butSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo LocalError

        ' On Exit
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub
LocalError:
        Call Logging.LogError("frmLicense.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadLicenses()
        On Error GoTo LocalError

        ' Each item's value is LicenseName, which the queries match against, and its visible text
        ' is LicenseTrans.
        ddLicenseType.DataSource = Authorization.Licenses.DataTable
        ddLicenseType.ValueMember = "LicenseName"
        ddLicenseType.DisplayMember = "LicenseTrans"

        Exit Sub

LocalError:
        Call Logging.LogError("frmLicense.LoadLicenses Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
