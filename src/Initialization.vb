''' <summary>
''' Start and end of the program. Initialize builds the repositories, the permissions, the user,
''' the licence and the catalog, client and mill lists in the order their readers need, and may
''' run again after the connection or the database changes.
''' </summary>
Module Initialization

    Friend Sub Initialize()
        On Error GoTo ErrorHandler

        'Release the repositories of an earlier run, writing their queued changes
        If Repository.ActiveRep IsNot Nothing Then Repository.ActiveRep.Dispose()
        If Repository.LocalRep IsNot Nothing Then Repository.LocalRep.Dispose()
        Repository.ActiveRep = Nothing
        Repository.LocalRep = Nothing

        'Local repository and the saved connection mode
        Repository.LocalRep = New RepositoryObj(True)
        Dim iConnection As String = Repository.LocalRep.Database.DataValue("SELECT Connection FROM AppSetup", "0").ToString
        If IsNumeric(iConnection) Then Repository.Connection = CInt(iConnection) Else Repository.Connection = eConnectMode.Local
        'A network start sets whether the network repository is available; a local start tries it
        If Repository.Connection = eConnectMode.Local Then Repository.IsNetRepAvail = NetRepAnswers()

        'Active repository, then permissions, user and licence
        Repository.ActiveRep = New RepositoryObj(False)
        Authorization.Permissions = New PermissionDefs
        Authorization.User = New UserObj
        Authorization.License = New LicenseObj

        'Lists that depend on the user
        CatalogObj.Catalogs = New CatalogDefs
        ClientObj.Clients = New ClientDefs
        MillObj.Mills = New MillDefs

        If Repository.LocalRep.ReqLogin Then
            Dim iLogin As New frmLogin
            iLogin.ShowDialog()
        End If

        If Repository.Disclaimer = False Then
            Dim iDisclaimer As New frmDisclaimer
            iDisclaimer.ShowDialog()
        End If

        UpdateStatus()
        Exit Sub
ErrorHandler:
        LogError("Initialization.Initialize Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' True when the SQL Server database saved in Setup → Network takes a login, so Setup →
    ''' Connection can offer it. Nothing is logged; an unreachable host gives False within seconds.
    ''' </summary>
    Private Function NetRepAnswers() As Boolean
        On Error GoTo NotAvailable
        Dim iSetup As DataRowView = Repository.LocalRep.Database.DataView("SELECT * FROM AppSetup")(0)
        If iSetup("NetDbHost").ToString.Trim.Length = 0 Or iSetup("NetDbName").ToString.Trim.Length = 0 Then Return False
        Dim iConn As New SqlClient.SqlConnection("Data Source=" & iSetup("NetDbHost").ToString & ";Database=" & iSetup("NetDbName").ToString & ";UID=" & iSetup("NetDbUID").ToString & ";PWD=" & iSetup("NetDbPWD").ToString & ";Integrated Security=False;User Instance=False;Connect Timeout=5")
        iConn.Open()
        iConn.Dispose()
        Return True
NotAvailable:
        Return False
    End Function

    ''' <summary>
    ''' Disposes the active, then the local repository, so the zip store writes its queued changes,
    ''' and ends the program.
    ''' </summary>
    Friend Sub CloseProgram()
        On Error Resume Next
        If Repository.ActiveRep IsNot Nothing Then Repository.ActiveRep.Dispose()
        Repository.ActiveRep = Nothing
        If Repository.LocalRep IsNot Nothing Then Repository.LocalRep.Dispose()
        Repository.LocalRep = Nothing
        End
    End Sub

    ''' <summary>
    ''' Closes the open child forms, except the one named, and returns False if one refuses.
    ''' </summary>
    Friend Function CloseOpenForms(ByVal KeepForm As String) As Boolean
        On Error GoTo ErrorHandler
        Dim iForms As New List(Of Form)
        For Each iForm As Form In Application.OpenForms
            If iForm.IsMdiChild AndAlso iForm.Name <> KeepForm Then iForms.Add(iForm)
        Next
        For Each iForm As Form In iForms
            iForm.Close()
            If Not iForm.IsDisposed AndAlso iForm.Visible Then Return False
        Next
        Return True
ErrorHandler:
        LogError("Initialization.CloseOpenForms Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Fills the main window's status bar from its tokens.
    ''' </summary>
    Friend Sub UpdateStatus()
        On Error GoTo ErrorHandler
        Dim iMain As mdiMain = TryCast(Application.OpenForms("mdiMain"), mdiMain)
        If iMain Is Nothing Then Exit Sub
        iMain.statVersion.Text = Translation.Translate("", "$APPVERSION$", True)
        iMain.statConnection.Text = Translation.Translate("", "$CONNECTION$", True)
        iMain.statUser.Text = Translation.Translate("", "$APPUSER$", True)
        iMain.statLicense.Text = Translation.Translate("", "$LICENSETYPE$", True)
        iMain.statExpire.Text = Translation.Translate("", "$LICENSEEXPIRE$", True)
        Exit Sub
ErrorHandler:
        LogError("Initialization.UpdateStatus Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' Help, Check for Updates. Reports the running version and asks the versioning service for a
    ''' newer one. Its package is downloaded into the updates folder and unpacked there; the program
    ''' then starts again as an UPDATE run, whose start imports the update files without the licence
    ''' prompts, and this run ends.
    ''' </summary>
    Friend Sub UpdateProgram()
        On Error GoTo ErrorHandler
        Dim iZipFile As String = ""
        Dim iUpdates As String = Repository.LocalRep.DataFolder & "\updates"
        WebServices.LogVersion(Application.ProductName, Application.ProductVersion, Authorization.License.LicenseUser, Authorization.License.LicenseCompany)
        If Not WebServices.CheckForUpdates(Application.ProductVersion, iZipFile) Then
            MsgBox(Translation.Translate("Message.Update.None", "No newer version of the program is available.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Update", "Check for Updates", False))
            Exit Sub
        End If
        If MsgBox(Translation.Translate("Message.Update.Found", "A newer version of the program is available. Download and install it now? The program will restart.", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Update", "Check for Updates", False)) = MsgBoxResult.No Then Exit Sub
        If Not WebServices.DownloadUpdates(iZipFile, iUpdates) Then
            MsgBox(Translation.Translate("Error.Update.Download", "The update could not be downloaded. Please check your Internet connection and try again.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Failed", "Failed", False))
            Exit Sub
        End If
        Dim iZip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(iUpdates & "\" & iZipFile)
        iZip.ExtractAll(iUpdates, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        iZip.Dispose()
        Process.Start(Application.ExecutablePath, "UPDATE")
        CloseProgram()
        Exit Sub
ErrorHandler:
        LogError("Initialization.UpdateProgram Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Module
