''' <summary>
''' Hosts the application's main MDI window. On load it runs program initialization, sets each menu
''' item's availability from stored permissions, translates captions when the language is not
''' English, and builds the additional-resources submenu from the AppLinks table. Most menu handlers
''' create a new form, shown either as a non-modal MDI child or as a modal dialog owned by this
''' window; utility items call repository, database or help routines directly. The login, license
''' and zip-database handlers reapply menu access afterwards through Authorization.EnableForm or the
''' private EnableForm. Every method except the Exit handler sends errors through On Error GoTo to
''' Logging.LogError, with a label beginning "mdiMain.".
''' </summary>
Friend Class mdiMain

    ''' <summary>
    ''' Runs once when the window loads, in this order: Initialize, EnableForm, TranslateForm, then
    ''' LoadAdditionalResources. The three private methods each trap and log their own errors, so a
    ''' failure inside one of them does not stop the later steps. An error that Initialize raises
    ''' back to this method jumps straight to the handler below and skips all three.
    ''' </summary>
    Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler

        ' The zip-database handler repeats this Initialize-then-EnableForm pair when the program
        ' is reinitialized.
        Call Initialization.Initialize()

        Call EnableForm()

        Call TranslateForm()

        ' Only Load calls this. The method adds items without clearing mnuHelpRes first, so each
        ' call adds a full set of links.
        Call LoadAdditionalResources()

        Exit Sub
' Err.Erl is appended to the label so the log shows where the error arose; any steps after the
' failing one are not run.
ErrorHandler:
        Call Logging.LogError("mdiMain.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Asks for confirmation on every close request, including the one raised by mnuExit's
    ''' Me.Close. Answering No cancels the close and nothing else runs. Answering Yes sends the
    ''' usage files first and only then calls CloseProgram.
    ''' </summary>
    Private Sub mdiMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' The prompt text comes from the Error.ExitProgram key, with the English sentence given as
        ' the second argument.
        If MsgBox(Translation.Translate("Error.ExitProgram", "Are you sure you want to exit?", False), MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
            ' Setting e.Cancel keeps the window open; the usage upload and CloseProgram are
            ' skipped.
            e.Cancel = True
            Exit Sub
        End If

        'Send the usage data
        Call Logging.SendImproveFiles()

        'Initiate the closing of the program
        Call Initialization.CloseProgram()

        Exit Sub
' The handler does not set e.Cancel, so after a logged error the close still goes ahead, even if
' SendImproveFiles or CloseProgram did not run.
ErrorHandler:
        Call Logging.LogError("mdiMain.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Opens a new catalogs window as an MDI child on every click, so repeated clicks give separate
    ''' windows rather than reusing one. The wait cursor covers construction and Show, and the error
    ''' path resets it as well.
    ''' </summary>
    Private Sub mnuRationsCatalogs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRationsCatalogs.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim frm As New frmCatalogs

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuRationsCatalogs.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Opens the rations window as an MDI child. The constructor gets 0 and eRationType.Ration, and
    ''' RationType is then assigned explicitly.
    ''' </summary>
    Private Sub mnuRationsRations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRationsRations.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim frm As Form
        Dim formDef As New frmRations(0, eRationType.Ration)
        formDef.RationType = eRationType.Ration

        frm = formDef

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuRationsRations.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRationsFormulations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRationsFormulations.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim frm As Form
        Dim formDef As New frmRations(0, eRationType.Ration)
        ' The constructor arguments are the same as in the rations handler. In these two handlers,
        ' this later RationType assignment is the only difference.
        formDef.RationType = eRationType.Formulation

        frm = formDef

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuRationsFormulations.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' One handler serves all five feed menu items. The clicked item's Name picks the category
    ''' string passed to frmFeeds. The sender.Name lookup is late-bound because sender is typed
    ''' Object.
    ''' </summary>
    Private Sub mnuFeeds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFeedsCommercial.Click, _
                                                                                            mnuFeedsMill.Click, _
                                                                                            mnuFeedsStandard.Click, _
                                                                                            mnuFeedsUser.Click, _
                                                                                            mnuFeedsSamples.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        ' Every Select branch, including Case Else, assigns a new form, so frm is never Nothing
        ' when MdiParent is set.
        Dim frm As frmFeeds = Nothing

        Select Case sender.Name
            Case "mnuFeedsStandard"
                frm = New frmFeeds("Standard")

            Case "mnuFeedsCommercial"
                frm = New frmFeeds("Commercial")

            Case "mnuFeedsMill"
                frm = New frmFeeds("Mill")

            Case "mnuFeedsUser"
                frm = New frmFeeds("User")

            ' The Samples menu item opens frmFeeds with the category Lab. For example, clicking
            ' mnuFeedsSamples creates frmFeeds("Lab").
            Case "mnuFeedsSamples"
                frm = New frmFeeds("Lab")

            ' Any name not listed above falls back to the User category.
            Case Else
                frm = New frmFeeds("User")

        End Select

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuFeeds.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Shared handler for both mix menu items, chosen by the clicked item's Name as in the feeds
    ''' handler. mnuMixesMill gives frmMixes("Mill"); mnuMixesUser and any unmatched name give
    ''' "User".
    ''' </summary>
    Private Sub mnuMixes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMixesMill.Click, _
                                                                                            mnuMixesUser.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim frm As frmMixes = Nothing

        Select Case sender.Name
            Case "mnuMixesUser"
                frm = New frmMixes("User")

            Case "mnuMixesMill"
                frm = New frmMixes("Mill")

            Case Else
                frm = New frmMixes("User")

        End Select

        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuMixes.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Runs the lab sample import directly. No form is opened here and the menus are not refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub mnuLabSamples_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLabSamples.Click
        On Error GoTo ErrorHandler

        Call LabSampleImport.ImportLabSample()
        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuLabSamples.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The clients, mills, breeds and BalnFeeds setup windows open as non-modal MDI children, a new
    ''' instance per click. Of these four handlers, only the breeds handler switches to the wait
    ''' cursor.
    ''' </summary>
    Private Sub mnuSetupClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupClients.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmClients
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupClients.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSetupMills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupMills.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmMills
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupMills.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSetupBreeds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupBreeds.Click
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor

        Dim frm = New frmBreeds
        frm.MdiParent = Me
        frm.Show()

        Me.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuSetupBreeds.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSetupBalnFeeds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupBalnFeeds.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmBalnFeeds
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupBalnFeeds.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Shows the login dialog modally, owned by this window. It then reapplies menu permissions
    ''' through Authorization.EnableForm, whatever result the dialog returned. This is the
    ''' Authorization module's EnableForm, called with this form and an empty string, not this
    ''' class's private EnableForm.
    ''' </summary>
    Private Sub mnuSetupLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupLogin.Click
        On Error GoTo ErrorHandler

        Dim frm As New frmLogin
        frm.ShowDialog(Me)

        Call Authorization.EnableForm(Me, "")

        ' The dialog is disposed explicitly because a form shown with ShowDialog is hidden, not
        ' disposed, when it closes.
        frm.Dispose()
        frm = Nothing

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupLogin.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The connection dialog opens only when CloseOpenForms returns True; if it returns False, the
    ''' click does nothing more. The dialog is modal and owned by this window.
    ''' </summary>
    Private Sub mnuSetupConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupConnect.Click
        On Error GoTo ErrorHandler

        'Close any open forms before making this change
        If Initialization.CloseOpenForms("") Then
            Dim frm = New frmConnect
            frm.ShowDialog(Me)
        End If

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupNetwork.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The settings, network, database manager, export and import windows are modal dialogs owned
    ''' by this window, so the main window is blocked until they close. None of these handlers
    ''' refreshes the menus afterwards.
    ''' </summary>
    Private Sub mnuSetupApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupApplication.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmSettings
        frm.ShowDialog(Me)

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupApplication.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSetupNetwork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetupNetwork.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmNetwork
        frm.ShowDialog(Me)

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupNetwork.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Keeps showing a fresh license dialog until the loaded license key validates. Cancelling at
    ''' any pass leaves at once, with the license state and menu permissions untouched. The license
    ''' is reset and permissions reapplied only after a key passes ValidateLicenseKey.
    ''' </summary>
    Private Sub mnuSetupLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupLicense.Click
        On Error GoTo ErrorHandler

        Dim satisfied As Boolean = False
        Dim frm As frmLicense

        ' satisfied starts False and the loop tests it at the top, so the dialog is always shown
        ' at least once.
        Do Until satisfied = True
            frm = New frmLicense

            ' Only Cancel ends the loop early. Any other result leads to LoadInfo and a validation
            ' attempt, and a failed validation shows a new dialog.
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Authorization.License.LoadInfo()
            satisfied = Authorization.License.ValidateLicenseKey
        Loop

        'Load the new permissions
        Authorization.License.ResetLicense(Nothing, Nothing)
        ' Like the login handler, this uses Authorization.EnableForm. The license menu item's own
        ' enabled state, set in the private EnableForm, depends on network availability rather
        ' than a permission.
        Call Authorization.EnableForm(Me, "")

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuSetupLicense.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The users, roles, resources and translations editors open as non-modal MDI children without
    ''' a wait cursor.
    ''' </summary>
    Private Sub mnuAdminUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminUsers.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmUsers
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdminUsers.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuAdminRoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminRoles.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmRoles
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdminRoles.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuAdminResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminResources.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmResources
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdminResources.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuAdminTranslations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminTranslations.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmTranslations
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdminTranslations.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuAdminTableData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminTableData.Click
        On Error GoTo ErrorHandler

        ' Only shows a not-available message. Both the text and the title go through
        ' Translation.Translate, with English text as the second argument.
        MsgBox(Translation.Translate("Message.FunctionNotAvailable", "This functionality is not yet available", False), MsgBoxStyle.OkOnly, Translation.Translate("Error.NotAvailable", "Not Available", False))
        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdminTableData.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsDBManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsDBManager.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmDatabaseManage
        frm.ShowDialog(Me)
        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsDBManager.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Cleanup, backup and restore call Repository.ActiveRep.Database directly. This class shows no
    ''' prompt and makes no cursor change around them.
    ''' </summary>
    Private Sub mnuUtilsCleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsCleanup.Click
        On Error GoTo ErrorHandler

        'Clean up the database
        Call Repository.ActiveRep.Database.CleanupDatabase()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsCleanup.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsBackup.Click
        On Error GoTo ErrorHandler

        'Backup the database
        Call Repository.ActiveRep.Database.BackupDatabase()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsBackup.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsRestore.Click
        On Error GoTo ErrorHandler

        'Restore the database
        Call Repository.ActiveRep.Database.RestoreDatabase()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsRestore.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsExport.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmDatabaseExport
        frm.ShowDialog(Me)

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsExport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsImport.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmDatabaseImport
        frm.ShowDialog(Me)

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsImport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsUpdate.Click
        On Error GoTo ErrorHandler

        ' Both repository import items pass an empty string. Afterwards neither EnableForm nor
        ' TranslateForm is called, so the menus keep their current state and captions.
        Call Repository.ActiveRep.ImportUpdateFile("")

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsUpdate.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuUtilsTranslation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsTranslation.Click
        On Error GoTo ErrorHandler

        Call Repository.ActiveRep.ImportLanguageFile("")

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsTranslation.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Unlike the other export and import items, the settings export opens as a non-modal MDI
    ''' child.
    ''' </summary>
    Private Sub mnuUtilsSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsSettings.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmSettingsExport
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuUtilsSettings.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Reinitializes the program only when ZipToDatabase and then ZipToConfig both return True.
    ''' ZipToConfig is not called unless ZipToDatabase succeeds.
    ''' </summary>
    Private Sub mnuUtilsZipDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsZipDB.Click
        On Error GoTo ErrorHandler

        If ZipDatabase.ZipToDatabase Then
            If ZipDatabase.ZipToConfig Then
                Me.Cursor = Cursors.WaitCursor

                'Reinitialize the program
                Call Initialization.Initialize()
                ' Only EnableForm is rerun, so permissions are reread after Initialize. Translated
                ' captions and the resource links built at load time stay as they were.
                Call EnableForm()

                Me.Cursor = Cursors.Default
            End If
        End If

        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default

        Call Logging.LogError("mdiMain.mnuUtilsZipDB.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Passes an empty topic to LoadHelp. The resource links instead pass the text after the bar in
    ''' their tag.
    ''' </summary>
    Private Sub mnuHelpTOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTOC.Click
        On Error GoTo ErrorHandler

        'Call the help
        Call Assistance.LoadHelp("")

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpTOC.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The disclaimer, acknowledgements, improvement, support and version windows open as non-modal
    ''' MDI children, a new one per click.
    ''' </summary>
    Private Sub mnuHelpDisclaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpDisclaim.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmDisclaimer
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpDisclaim.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelpAcknow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAcknow.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmAcknowledge
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpAcknow.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelpImprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpImprove.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmImprove
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpImprove.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelpSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSupport.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmSupport
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpSupport.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelpVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVersion.Click
        On Error GoTo ErrorHandler

        Dim frm = New frmVersion
        frm.MdiParent = Me
        frm.Show()

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuHelpVersion.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Runs UpdateProgram only after CloseOpenForms returns True, with the wait cursor shown while
    ''' it runs; the error path also resets the cursor. EnableForm enables this item only when the
    ''' network was available at that time.
    ''' </summary>
    Private Sub mnuHelpUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpUpdate.Click
        On Error GoTo ErrorHandler

        'Close any open forms before making this change
        If Initialization.CloseOpenForms("") Then
            Me.Cursor = Cursors.WaitCursor

            Call Initialization.UpdateProgram()

            Me.Cursor = Cursors.Default
        End If
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        Call Logging.LogError("mdiMain.mnuHelpUpdate.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosing, so the exit confirmation, the usage upload and CloseProgram all
    ''' happen in that handler, not here. With On Error Resume Next, any error from the close is
    ''' ignored and not logged.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        On Error Resume Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' Has no Handles clause: LoadAdditionalResources attaches it with AddHandler to every link
    ''' item it creates. Each item's Tag holds "type|target" as built there.
    ''' </summary>
    Private Sub mnuAdditionalResource_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler

        ' The sender is cast to ToolStripMenuItem. A missing Tag raises an error here, which the
        ' handler below logs.
        Dim tagValue As String = CType(sender, Windows.Forms.ToolStripMenuItem).Tag.ToString
        Dim settings() As String = tagValue.Split("|"c)

        ' Exactly two parts are required. A tag with no bar gives one part, and a target that
        ' itself contains a bar, such as "web|a|b", gives three; in both cases the click does
        ' nothing.
        If settings.Length <> 2 Then
            Exit Sub
        End If

        ' Only the type "help", in any letter case, goes to the help system. Every other type is
        ' passed to Assistance.OpenTarget, which opens the target with the shell's default handler. For
        ' example the tag "HELP|Rations" calls LoadHelp("Rations").
        Select Case settings(0).ToString.ToLower
            Case "help"
                Call Assistance.LoadHelp(settings(1).ToString)

            Case Else
                Call Assistance.OpenTarget(settings(1).ToString)

        End Select

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.mnuAdditionalResource.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Builds the items under mnuHelpRes from the AppLinks table, sorted by LinkOrder and then
    ''' LinkName, so links with the same order appear alphabetically.
    ''' </summary>
    Private Sub LoadAdditionalResources()
        On Error GoTo ErrorHandler

        Dim rowItem As Data.DataRowView
        Dim resLink As Windows.Forms.ToolStripMenuItem

        ' Reads from Repository.LocalRep, whereas the database utilities in this class work on
        ' Repository.ActiveRep.
        For Each rowItem In Repository.LocalRep.Database.DataView("SELECT * FROM AppLinks ORDER BY LinkOrder,LinkName")
            'Add the resource
            resLink = New Windows.Forms.ToolStripMenuItem

            ' A row becomes a menu item only when LinkName, LinkType and LinkURL are all non-null
            ' and non-blank after trimming. VB's And does not short-circuit, so ToString also runs
            ' on DBNull values. DBNull.ToString returns an empty string, so such rows fail the
            ' length test instead of raising an error.
            If Not IsDBNull(rowItem("LinkName")) And rowItem("LinkName").ToString.Trim.Length > 0 And _
                    Not IsDBNull(rowItem("LinkType")) And rowItem("LinkType").ToString.Trim.Length > 0 And _
                    Not IsDBNull(rowItem("LinkURL")) And rowItem("LinkURL").ToString.Trim.Length > 0 Then

                ' The caption is looked up under "Title." plus the link name, with the raw name as
                ' the second argument. For example, a LinkName of Manual gives the key
                ' Title.Manual.
                resLink.Text = Translation.Translate("Title." & rowItem("LinkName").ToString, rowItem("LinkName").ToString, False)
                ' Joins the untrimmed type and URL with a bar; LinkType help and LinkURL Rations
                ' give "help|Rations", which the click handler splits apart again. Spaces are
                ' kept, so a type of " help" does not match the help case and goes to OpenTarget
                ' instead.
                resLink.Tag = rowItem("LinkType").ToString & "|" & rowItem("LinkURL").ToString
                Me.mnuHelpRes.DropDownItems.Add(resLink)
                ' All link items share one click handler and are told apart only by their Tag.
                AddHandler resLink.Click, AddressOf mnuAdditionalResource_Click
            End If
        Next

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.LoadAdditionalResources Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub


#Region " Form Functions "

    ''' <summary>
    ''' Sets each menu item's Enabled flag from the IsEnabled value of a named entry in
    ''' Authorization.Permissions. Called at load and after a zip-database reinitialize, so the
    ''' values reflect the permissions at those moments only.
    ''' </summary>
    Private Sub EnableForm()
        On Error GoTo ErrorHandler

        'Set the permissions for the form
        Me.mnuRationsCatalogs.Enabled = Authorization.Permissions("RatCatalogs").IsEnabled
        Me.mnuRationsRations.Enabled = Authorization.Permissions("RatRations").IsEnabled
        ' Formulations reads the same RatRations key as Rations, so the two items are always
        ' enabled together.
        Me.mnuRationsFormulations.Enabled = Authorization.Permissions("RatRations").IsEnabled

        Me.mnuFeedsStandard.Enabled = Authorization.Permissions("SetFeeds.Standard").IsEnabled
        Me.mnuFeedsCommercial.Enabled = Authorization.Permissions("SetFeeds.Commercial").IsEnabled
        Me.mnuFeedsMill.Enabled = Authorization.Permissions("SetFeeds.Mill").IsEnabled
        Me.mnuFeedsUser.Enabled = Authorization.Permissions("SetFeeds.User").IsEnabled
        ' The lab samples feed list is gated by SetFeeds.User, the same key as user feeds. The
        ' LabSamples key gates the import item below instead.
        Me.mnuFeedsSamples.Enabled = Authorization.Permissions("SetFeeds.User").IsEnabled

        Me.mnuMixesMill.Enabled = Authorization.Permissions("MixMixes.Mill").IsEnabled
        Me.mnuMixesUser.Enabled = Authorization.Permissions("MixMixes.User").IsEnabled
        Me.mnuLabSamples.Enabled = Authorization.Permissions("LabSamples").IsEnabled

        Me.mnuSetupClients.Enabled = Authorization.Permissions("SetClients").IsEnabled
        Me.mnuSetupMills.Enabled = Authorization.Permissions("SetMills").IsEnabled
        Me.mnuSetupBreeds.Enabled = Authorization.Permissions("SetBreeds").IsEnabled
        Me.mnuSetupBalnFeeds.Enabled = Authorization.Permissions("SetBalnFeeds").IsEnabled

        Me.mnuSetupLogin.Enabled = Authorization.Permissions("AppLogin").IsEnabled
        Me.mnuSetupConnect.Enabled = Authorization.Permissions("AppConn").IsEnabled
        Me.mnuSetupApplication.Enabled = Authorization.Permissions("AppSet").IsEnabled
        Me.mnuSetupNetwork.Enabled = Authorization.Permissions("NetSet").IsEnabled
        ' Follows network availability as read when this method runs, not a permission. The value
        ' is not rechecked until EnableForm runs again.
        Me.mnuSetupLicense.Enabled = My.Computer.Network.IsAvailable

        Me.mnuAdminUsers.Enabled = Authorization.Permissions("AppUsers").IsEnabled
        Me.mnuAdminRoles.Enabled = Authorization.Permissions("AppRoles").IsEnabled
        Me.mnuAdminResources.Enabled = Authorization.Permissions("AppRes").IsEnabled
        Me.mnuAdminTranslations.Enabled = Authorization.Permissions("AppTrans").IsEnabled
        Me.mnuAdminTableData.Enabled = Authorization.Permissions("AdmTableData").IsEnabled

        Me.mnuUtilsDBManager.Enabled = Authorization.Permissions("UtilsDBManager").IsEnabled
        Me.mnuUtilsCleanup.Enabled = Authorization.Permissions("UtilsCleanup").IsEnabled
        Me.mnuUtilsZipDB.Enabled = Authorization.Permissions("UtilsZipDB").IsEnabled
        Me.mnuUtilsBackup.Enabled = Authorization.Permissions("UtilsBackup").IsEnabled
        ' Restore reads the UtilsBackup key, the same key as Backup.
        Me.mnuUtilsRestore.Enabled = Authorization.Permissions("UtilsBackup").IsEnabled
        Me.mnuUtilsExport.Enabled = Authorization.Permissions("UtilsExport").IsEnabled
        Me.mnuUtilsImport.Enabled = Authorization.Permissions("UtilsImport").IsEnabled
        Me.mnuUtilsUpdate.Enabled = Authorization.Permissions("UtilsUpdate").IsEnabled
        Me.mnuUtilsTranslation.Enabled = Authorization.Permissions("AppTrans.Edit").IsEnabled

        Me.mnuHelpUpdate.Enabled = My.Computer.Network.IsAvailable

        'Make the database maintenance utilities invisible to make cleaner screens, unless specifically assigned
        Me.mnuUtilsDBManager.Visible = Authorization.Permissions("UtilsDBManager").IsEnabled
        Me.mnuUtilsCleanup.Visible = Authorization.Permissions("UtilsCleanup").IsEnabled
        Me.mnuUtilsZipDB.Visible = Authorization.Permissions("UtilsZipDB").IsEnabled
        ' The separator above backup follows UtilsBackup too, so it hides along with the backup
        ' and restore items. The Visible settings reuse the same keys as Enabled, so these items
        ' disappear rather than turn grey when the permission is off.
        Me.sepUtilsBackup.Visible = Authorization.Permissions("UtilsBackup").IsEnabled
        Me.mnuUtilsBackup.Visible = Authorization.Permissions("UtilsBackup").IsEnabled
        Me.mnuUtilsRestore.Visible = Authorization.Permissions("UtilsBackup").IsEnabled

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.EnableForm Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Replaces window, label and menu captions and tooltips with text from Translation.Translate,
    ''' one key per caption, passing the control's current text as the second argument. Only Load
    ''' calls this, so an imported or changed language shows only when the window is loaded again.
    ''' </summary>
    Private Sub TranslateForm()
        On Error GoTo ErrorHandler

        ' The comparison ignores case, so "English" or "ENGLISH" also skip translation.
        If Repository.LanguageName.ToLower = "english" Then
            'Nothing to translate here since the stock form text is in English
            Exit Sub
        End If

        'Translate the screen
        Me.Text = Translation.Translate("Title.AppName", Me.Text, False)

        ' Status labels use Label. keys, menu captions Action. keys and tooltips ToolTip. keys.
        ' Each menu item's Action and ToolTip keys share the same suffix, for example
        ' Action.BackupDatabase and ToolTip.BackupDatabase.
        Me.lblVersion.Text = Translation.Translate("Label.Version", Me.lblVersion.Text, False)
        Me.lblConnection.Text = Translation.Translate("Label.Connection", Me.lblConnection.Text, False)
        Me.lblUser.Text = Translation.Translate("Label.UserName", Me.lblUser.Text, False)
        Me.lblLicense.Text = Translation.Translate("Label.License", Me.lblLicense.Text, False)
        Me.lblExpire.Text = Translation.Translate("Label.Expires", Me.lblExpire.Text, False)

        ' The top Rations menu and its Rations item both use the ManageRations keys, so they
        ' always show the same text.
        Me.mnuRations.Text = Translation.Translate("Action.ManageRations", Me.mnuRations.Text, False)
        Me.mnuRations.ToolTipText = Translation.Translate("ToolTip.ManageRations", Me.mnuRations.ToolTipText, False)
        Me.mnuRationsCatalogs.Text = Translation.Translate("Action.ManageCatalogs", Me.mnuRationsCatalogs.Text, False)
        Me.mnuRationsCatalogs.ToolTipText = Translation.Translate("ToolTip.ManageCatalogs", Me.mnuRationsCatalogs.ToolTipText, False)
        Me.mnuRationsRations.Text = Translation.Translate("Action.ManageRations", Me.mnuRationsRations.Text, False)
        Me.mnuRationsRations.ToolTipText = Translation.Translate("ToolTip.ManageRations", Me.mnuRationsRations.ToolTipText, False)
        Me.mnuRationsFormulations.Text = Translation.Translate("Action.ManageFormulations", Me.mnuRationsFormulations.Text, False)
        Me.mnuRationsFormulations.ToolTipText = Translation.Translate("ToolTip.ManageFormulations", Me.mnuRationsFormulations.ToolTipText, False)

        Me.mnuFeeds.Text = Translation.Translate("Action.ManageFeeds", Me.mnuFeeds.Text, False)
        Me.mnuFeeds.ToolTipText = Translation.Translate("ToolTip.ManageFeeds", Me.mnuFeeds.ToolTipText, False)
        Me.mnuFeedsStandard.Text = Translation.Translate("Action.StandardFeeds", Me.mnuFeedsStandard.Text, False)
        Me.mnuFeedsStandard.ToolTipText = Translation.Translate("ToolTip.StandardFeeds", Me.mnuFeedsStandard.ToolTipText, False)
        Me.mnuFeedsCommercial.Text = Translation.Translate("Action.CommercialFeeds", Me.mnuFeedsCommercial.Text, False)
        Me.mnuFeedsCommercial.ToolTipText = Translation.Translate("ToolTip.CommercialFeeds", Me.mnuFeedsCommercial.ToolTipText, False)
        Me.mnuFeedsMill.Text = Translation.Translate("Action.MillFeeds", Me.mnuFeedsMill.Text, False)
        Me.mnuFeedsMill.ToolTipText = Translation.Translate("ToolTip.MillFeeds", Me.mnuFeedsMill.ToolTipText, False)
        Me.mnuFeedsUser.Text = Translation.Translate("Action.UserFeeds", Me.mnuFeedsUser.Text, False)
        Me.mnuFeedsUser.ToolTipText = Translation.Translate("ToolTip.UserFeeds", Me.mnuFeedsUser.ToolTipText, False)
        ' The feed samples item uses the LabSamples keys. The import item, mnuLabSamples, uses the
        ' ImportSamples keys.
        Me.mnuFeedsSamples.Text = Translation.Translate("Action.LabSamples", Me.mnuFeedsSamples.Text, False)
        Me.mnuFeedsSamples.ToolTipText = Translation.Translate("ToolTip.LabSamples", Me.mnuFeedsSamples.ToolTipText, False)
        Me.mnuMixesMill.Text = Translation.Translate("Action.MillMixes", Me.mnuMixesMill.Text, False)
        Me.mnuMixesMill.ToolTipText = Translation.Translate("ToolTip.MillMixes", Me.mnuMixesMill.ToolTipText, False)
        Me.mnuMixesUser.Text = Translation.Translate("Action.UserMixes", Me.mnuMixesUser.Text, False)
        Me.mnuMixesUser.ToolTipText = Translation.Translate("ToolTip.UserMixes", Me.mnuMixesUser.ToolTipText, False)
        Me.mnuLabSamples.Text = Translation.Translate("Action.ImportSamples", Me.mnuLabSamples.Text, False)
        Me.mnuLabSamples.ToolTipText = Translation.Translate("ToolTip.ImportSamples", Me.mnuLabSamples.ToolTipText, False)

        Me.mnuSetup.Text = Translation.Translate("Action.Setup", Me.mnuSetup.Text, False)
        Me.mnuSetup.ToolTipText = Translation.Translate("ToolTip.Setup", Me.mnuSetup.ToolTipText, False)
        Me.mnuSetupClients.Text = Translation.Translate("Action.Clients", Me.mnuSetupClients.Text, False)
        Me.mnuSetupClients.ToolTipText = Translation.Translate("ToolTip.Clients", Me.mnuSetupClients.ToolTipText, False)
        Me.mnuSetupMills.Text = Translation.Translate("Action.Mills", Me.mnuSetupMills.Text, False)
        Me.mnuSetupMills.ToolTipText = Translation.Translate("ToolTip.Mills", Me.mnuSetupMills.ToolTipText, False)
        Me.mnuSetupBreeds.Text = Translation.Translate("Action.Breeds", Me.mnuSetupBreeds.Text, False)
        Me.mnuSetupBreeds.ToolTipText = Translation.Translate("ToolTip.Breeds", Me.mnuSetupBreeds.ToolTipText, False)
        Me.mnuSetupBalnFeeds.Text = Translation.Translate("Action.BalnFeeds", Me.mnuSetupBalnFeeds.Text, False)
        Me.mnuSetupBalnFeeds.ToolTipText = Translation.Translate("ToolTip.BalnFeeds", Me.mnuSetupBalnFeeds.ToolTipText, False)

        Me.mnuSetupLogin.Text = Translation.Translate("Action.Login", Me.mnuSetupLogin.Text, False)
        Me.mnuSetupLogin.ToolTipText = Translation.Translate("ToolTip.Login", Me.mnuSetupLogin.ToolTipText, False)
        Me.mnuSetupConnect.Text = Translation.Translate("Action.Connection", Me.mnuSetupConnect.Text, False)
        Me.mnuSetupConnect.ToolTipText = Translation.Translate("ToolTip.Connection", Me.mnuSetupConnect.ToolTipText, False)
        Me.mnuSetupApplication.Text = Translation.Translate("Action.Settings", Me.mnuSetupApplication.Text, False)
        Me.mnuSetupApplication.ToolTipText = Translation.Translate("ToolTip.Settings", Me.mnuSetupApplication.ToolTipText, False)
        Me.mnuSetupNetwork.Text = Translation.Translate("Action.Network", Me.mnuSetupNetwork.Text, False)
        Me.mnuSetupNetwork.ToolTipText = Translation.Translate("ToolTip.Network", Me.mnuSetupNetwork.ToolTipText, False)
        Me.mnuSetupLicense.Text = Translation.Translate("Action.License", Me.mnuSetupLicense.Text, False)
        Me.mnuSetupLicense.ToolTipText = Translation.Translate("ToolTip.License", Me.mnuSetupLicense.ToolTipText, False)

        Me.mnuAdmin.Text = Translation.Translate("Action.Admin", Me.mnuAdmin.Text, False)
        Me.mnuAdmin.ToolTipText = Translation.Translate("ToolTip.Admin", Me.mnuAdmin.ToolTipText, False)
        Me.mnuAdminUsers.Text = Translation.Translate("Action.Users", Me.mnuAdminUsers.Text, False)
        Me.mnuAdminUsers.ToolTipText = Translation.Translate("ToolTip.Users", Me.mnuAdminUsers.ToolTipText, False)
        Me.mnuAdminRoles.Text = Translation.Translate("Action.Roles", Me.mnuAdminRoles.Text, False)
        Me.mnuAdminRoles.ToolTipText = Translation.Translate("ToolTip.Roles", Me.mnuAdminRoles.ToolTipText, False)
        Me.mnuAdminResources.Text = Translation.Translate("Action.Resources", Me.mnuAdminResources.Text, False)
        Me.mnuAdminResources.ToolTipText = Translation.Translate("ToolTip.Resources", Me.mnuAdminResources.ToolTipText, False)
        Me.mnuAdminTranslations.Text = Translation.Translate("Action.Translations", Me.mnuAdminTranslations.Text, False)
        Me.mnuAdminTranslations.ToolTipText = Translation.Translate("ToolTip.Translations", Me.mnuAdminTranslations.ToolTipText, False)
        Me.mnuAdminTableData.Text = Translation.Translate("Action.TableData", Me.mnuAdminTableData.Text, False)
        Me.mnuAdminTableData.ToolTipText = Translation.Translate("ToolTip.TableData", Me.mnuAdminTableData.ToolTipText, False)

        Me.mnuUtils.Text = Translation.Translate("Action.Utilities", Me.mnuUtils.Text, False)
        Me.mnuUtils.ToolTipText = Translation.Translate("ToolTip.Utilities", Me.mnuUtils.ToolTipText, False)
        Me.mnuUtilsDBManager.Text = Translation.Translate("Action.DatabaseManager", Me.mnuUtilsDBManager.Text, False)
        Me.mnuUtilsDBManager.ToolTipText = Translation.Translate("ToolTip.DatabaseManager", Me.mnuUtilsDBManager.ToolTipText, False)
        Me.mnuUtilsCleanup.Text = Translation.Translate("Action.CleanupDatabase", Me.mnuUtilsCleanup.Text, False)
        Me.mnuUtilsCleanup.ToolTipText = Translation.Translate("ToolTip.CleanupDatabase", Me.mnuUtilsCleanup.ToolTipText, False)
        Me.mnuUtilsZipDB.Text = Translation.Translate("Action.ExportZipDB", Me.mnuUtilsZipDB.Text, False)
        Me.mnuUtilsZipDB.ToolTipText = Translation.Translate("ToolTip.ExportZipDB", Me.mnuUtilsZipDB.ToolTipText, False)
        Me.mnuUtilsBackup.Text = Translation.Translate("Action.BackupDatabase", Me.mnuUtilsBackup.Text, False)
        Me.mnuUtilsBackup.ToolTipText = Translation.Translate("ToolTip.BackupDatabase", Me.mnuUtilsBackup.ToolTipText, False)
        Me.mnuUtilsRestore.Text = Translation.Translate("Action.RestoreDatabase", Me.mnuUtilsRestore.Text, False)
        Me.mnuUtilsRestore.ToolTipText = Translation.Translate("ToolTip.RestoreDatabase", Me.mnuUtilsRestore.ToolTipText, False)
        Me.mnuUtilsExport.Text = Translation.Translate("Action.ExportDatabase", Me.mnuUtilsExport.Text, False)
        Me.mnuUtilsExport.ToolTipText = Translation.Translate("ToolTip.ExportDatabase", Me.mnuUtilsExport.ToolTipText, False)
        Me.mnuUtilsImport.Text = Translation.Translate("Action.ImportDatabase", Me.mnuUtilsImport.Text, False)
        Me.mnuUtilsImport.ToolTipText = Translation.Translate("ToolTip.ImportDatabase", Me.mnuUtilsImport.ToolTipText, False)
        Me.mnuUtilsUpdate.Text = Translation.Translate("Action.ImportUpdates", Me.mnuUtilsUpdate.Text, False)
        Me.mnuUtilsUpdate.ToolTipText = Translation.Translate("ToolTip.ImportUpdates", Me.mnuUtilsUpdate.ToolTipText, False)
        Me.mnuUtilsTranslation.Text = Translation.Translate("Action.ImportTranslation", Me.mnuUtilsTranslation.Text, False)
        Me.mnuUtilsTranslation.ToolTipText = Translation.Translate("ToolTip.ImportTranslation", Me.mnuUtilsTranslation.ToolTipText, False)
        Me.mnuUtilsSettings.Text = Translation.Translate("Action.ExportSettings", Me.mnuUtilsSettings.Text, False)
        Me.mnuUtilsSettings.ToolTipText = Translation.Translate("ToolTip.ExportSettings", Me.mnuUtilsSettings.ToolTipText, False)

        Me.mnuHelp.Text = Translation.Translate("Action.Help", Me.mnuHelp.Text, False)
        Me.mnuHelp.ToolTipText = Translation.Translate("ToolTip.Help", Me.mnuHelp.ToolTipText, False)
        Me.mnuHelpTOC.Text = Translation.Translate("Action.TOC", Me.mnuHelpTOC.Text, False)
        Me.mnuHelpTOC.ToolTipText = Translation.Translate("ToolTip.TOC", Me.mnuHelpTOC.ToolTipText, False)
        ' Only the mnuHelpRes caption is translated here. The link items under it take their
        ' captions from Title. keys in LoadAdditionalResources.
        Me.mnuHelpRes.Text = Translation.Translate("Action.AddRes", Me.mnuHelpRes.Text, False)
        Me.mnuHelpRes.ToolTipText = Translation.Translate("ToolTip.AddRes", Me.mnuHelpRes.ToolTipText, False)
        Me.mnuHelpDisclaim.Text = Translation.Translate("Action.Disclaimer", Me.mnuHelpDisclaim.Text, False)
        Me.mnuHelpDisclaim.ToolTipText = Translation.Translate("ToolTip.Disclaimer", Me.mnuHelpDisclaim.ToolTipText, False)
        Me.mnuHelpImprove.Text = Translation.Translate("Action.ImproveProg", Me.mnuHelpImprove.Text, False)
        Me.mnuHelpImprove.ToolTipText = Translation.Translate("ToolTip.ImproveProg", Me.mnuHelpImprove.ToolTipText, False)
        Me.mnuHelpAcknow.Text = Translation.Translate("Action.Acknowledgements", Me.mnuHelpAcknow.Text, False)
        Me.mnuHelpAcknow.ToolTipText = Translation.Translate("ToolTip.Acknowledgements", Me.mnuHelpAcknow.ToolTipText, False)
        Me.mnuHelpSupport.Text = Translation.Translate("Action.SupportInfo", Me.mnuHelpSupport.Text, False)
        Me.mnuHelpSupport.ToolTipText = Translation.Translate("ToolTip.SupportInfo", Me.mnuHelpSupport.ToolTipText, False)
        Me.mnuHelpVersion.Text = Translation.Translate("Action.VersionInfo", Me.mnuHelpVersion.Text, False)
        Me.mnuHelpVersion.ToolTipText = Translation.Translate("ToolTip.VersionInfo", Me.mnuHelpVersion.ToolTipText, False)
        Me.mnuHelpUpdate.Text = Translation.Translate("Action.CheckUpdates", Me.mnuHelpUpdate.Text, False)
        Me.mnuHelpUpdate.ToolTipText = Translation.Translate("ToolTip.CheckUpdates", Me.mnuHelpUpdate.ToolTipText, False)

        Me.mnuExit.Text = Translation.Translate("Action.Exit", Me.mnuExit.Text, False)
        Me.mnuExit.ToolTipText = Translation.Translate("ToolTip.Exit", Me.mnuExit.ToolTipText, False)
        ' mnuWindow has no click handler in this class; only its caption and tooltip are set here.
        Me.mnuWindow.Text = Translation.Translate("Action.Window", Me.mnuWindow.Text, False)
        Me.mnuWindow.ToolTipText = Translation.Translate("ToolTip.Window", Me.mnuWindow.ToolTipText, False)

        Exit Sub
ErrorHandler:
        Call Logging.LogError("mdiMain.TranslateForm Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class
