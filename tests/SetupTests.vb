Imports System.Windows.Forms

' The Setup and Admin jobs, driven through their forms as the menus open them; each modal dialog
' the job opens is answered as a user would. The evaluation licence keeps Login, Roles, Users,
' Connection, Network and Grant Access off, so those forms are opened directly, with the
' permissions a Network licence grants (no key is made).
Public Class SetupTests
    ''' <summary>
    ''' xUnit makes a new instance of the class for each Fact, so this runs before every test. The
    ''' previous run is stopped, the pause lets its late saves finish, and StartFresh then gives the
    ''' test a new start.
    ''' </summary>
    Public Sub New()
        ' The last test's background table saves can outlive StopProgram for a moment.
        StopProgram()
        Threading.Thread.Sleep(1000)
        StartFresh()
        Repository.Improvement = True
    End Sub

    <Fact>
    Public Sub Clients_SavedAndReadBack_GrantAccessKeepsOneDefault()
        Dim F As New frmClients
        Dialogs(Sub() F.Show())
        ' The table is empty after the fresh start, so the added record is the grid's row 0. The
        ' single stored row checked below bears this out.
        F.mnuRecordAdd.PerformClick()
        F.gvAppData.Rows(0).Cells("ClientRef").Value = "C1"
        F.gvAppData.Rows(0).Cells("ClientName").Value = "Smith Farm"
        F.mnuSave.PerformClick()
        ' Stored returns the chosen columns as text, joined with | within a row and ; between
        ' rows, and "" when no row matches, as the expected values throughout show.
        Assert.Equal("C1|Smith Farm", Stored("SELECT * FROM SetClients", "ClientRef", "ClientName"))
        ' Save also updates the in-memory client list, not only the table, so later lookups see
        ' the new name.
        Assert.Equal("Smith Farm", ClientObj.Clients("C1").ClientName)
        ' Delete asks for confirmation, which Press answers. The table is empty only after the
        ' Save on the next line.
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuSave.PerformClick()
        Assert.Equal("", Stored("SELECT * FROM SetClients", "ClientRef"))
        F.Close()

        ' Ticking a second user's default unticks the first one's.
        AddUser("ann", "pw", -1)
        AddUser("bob", "pw", -1)
        ' The form lists one row per user, so the two users just added are rows 0 and 1.
        Dim U As New frmClientsUsers("C1")
        Dialogs(Sub() U.Show())
        ' Tick moves the current cell off the check box each time, so the first tick is committed
        ' before the second one clears it.
        Tick(U.gvAppData.Rows(0).Cells("IsDefault"))
        Tick(U.gvAppData.Rows(1).Cells("IsDefault"))
        U.mnuSave.PerformClick()
        U.Close()
        ' ORDER BY fixes the row order, so the expected text does not depend on the order in which
        ' the table returns its rows.
        Assert.Equal("ann|False;bob|True", Stored("SELECT * FROM SetClientsUsers ORDER BY UserName", "UserName", "IsDefault"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Mills_SavedAndReadBack_GrantAccessOpensMillsUsers()
        ' Grant Access is off under the evaluation licence, so the menu item would not open the
        ' access form without these permissions.
        FullPermissions()
        AddUser("ann", "pw", -1)
        Dim F As New frmMills
        Dialogs(Sub() F.Show())
        F.mnuRecordAdd.PerformClick()
        F.gvAppData.Rows(0).Cells("MillRef").Value = "M1"
        F.gvAppData.Rows(0).Cells("MillName").Value = "North Mill"
        F.mnuSave.PerformClick()
        Assert.Equal("M1|North Mill", Stored("SELECT * FROM SetMills", "MillRef", "MillName"))
        Assert.Equal("North Mill", MillObj.Mills("M1").MillName)
        ' Grant Access opens frmMillsUsers modally. The answer ticks row 0, the only user, then
        ' saves and closes, so the click returns and the test can go on.
        Dialogs(Sub() F.mnuRecordAccess.PerformClick(),
                Sub(D)
                    With CType(D, frmMillsUsers)
                        .gvAppData.Rows(0).Cells("IsEnabled").Value = True
                        .mnuSave.PerformClick()
                        .Close()
                    End With
                End Sub)
        F.Close()
        Assert.Equal("M1|ann|True", Stored("SELECT * FROM SetMillsUsers", "MillRef", "UserName", "IsEnabled"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Breeds_NewBreed_SavedWithItsTranslation()
        Dim F As New frmBreeds
        Dialogs(Sub() F.Show())
        F.mnuRecordAdd.PerformClick()
        ' The cell made current by Add is the name cell. BreedType and LactationNo are left to the
        ' form, so the check below is on the values it fills in itself.
        F.gvAppData.CurrentCell.Value = "Normande"
        F.mnuSave.PerformClick()
        F.Close()
        Assert.Equal("Lactating|1", Stored("SELECT * FROM SetBreeds WHERE BreedName='Normande'", "BreedType", "LactationNo"))
        ' Saving a breed also writes a translation row whose reference is "Title." followed by the
        ' breed name.
        Assert.Equal("Normande", Stored("SELECT * FROM AppTranslations WHERE TransRef='Title.Normande'", "TransEnglish"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Settings_Save_ClosesTheDialogAndChangesTheProgram()
        ' Call lets a statement begin with New. The dialog is modal, so the answer runs while
        ' ShowDialog is still waiting.
        Dialogs(Sub() Call New frmSettings().ShowDialog(),
                Sub(D)
                    With CType(D, frmSettings)
                        .ddAmountUOM.SelectedValue = "lb"
                        .txtDisclaimerText.Text = "Check with your vet"
                        ' The bound boxes write to the row when the focus leaves them for Save.
                        .ValidateChildren()
                        ' Save also closes the dialog, so ShowDialog returns without the answer
                        ' closing it.
                        .butSave.PerformClick()
                    End With
                End Sub)
        ' The settings are read back from the local repository's AppSetup row, not from the active
        ' repository.
        Dim S As DataRowView = Repository.LocalRep.Database.DataView("SELECT * FROM AppSetup")(0)
        Assert.Equal("lb|Check with your vet", S("AmountUOM") & "|" & S("DisclaimerText"))
        ' The change also reaches the running program, with no restart needed.
        Assert.Equal("lb", Repository.AmountUOM)
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Login_RightPasswordAccepted_WrongOneRefused()
        ' The Admin role's ID is looked up by name rather than fixed, so the first user gets
        ' whatever ID that role has in the fresh data.
        AddUser("ann", "secret", CInt(Repository.ActiveRep.Database.DataValue("SELECT RoleID FROM AppRoles WHERE RoleName='Admin'", -1)))
        AddUser("dora", "pw", -1)
        ' The second user gets enabled, non-default access to one new catalog, while the first
        ' user is given none.
        Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogs (CatalogName) VALUES ('Spring Herd')")
        Dim Catalog As String = Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs", "").ToString
        Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogsUsers (CatalogID,UserName,IsEnabled,IsDefault) VALUES ('" & Catalog & "','dora',1,0)")
        Dialogs(Sub() Call New frmLogin().ShowDialog(),
                Sub(D)
                    With CType(D, frmLogin)
                        .txtUserName.Text = "ann"
                        .txtPassword.Text = "secret"
                        .butOk.PerformClick()
                    End With
                End Sub)
        Assert.Equal("ann", Authorization.User.LoginUser)
        Assert.Equal(eLoginLevel.Admin, Authorization.User.LoginLevel)
        ' A failed login returns False and also drops the level to User, so the earlier Admin
        ' login does not carry over.
        Assert.False(Authorization.User.ResetUser("ann", "guess"))
        Assert.Equal(eLoginLevel.User, Authorization.User.LoginLevel)
        ' The catalog list is the one of the user who logs in.
        Assert.Equal("", CatalogObj.Catalogs.List)
        ' After the second user logs in, the list becomes that user's single catalog ID, compared
        ' here as text.
        Assert.True(Authorization.User.ResetUser("dora", "pw"))
        Assert.Equal(Catalog, CatalogObj.Catalogs.List)
        ' The evaluation licence still holds whoever logs in.
        Assert.False(Authorization.IsEnabled("AppUsers"))
    End Sub

    <Fact>
    Public Sub Licence_UpdateRefused_AndWrongKeyRefused()
        ' The response text is captured inside the answer, because the dialog is closed by the
        ' time Dialogs returns.
        Dim Response As String = ""
        Dialogs(Sub() Call New frmLicense().ShowDialog(),
                Sub(D)
                    With CType(D, frmLicense)
                        .ddLicenseType.SelectedValue = "Standard"
                        .txtUserName.Text = "jdoe"
                        .txtCompanyName.Text = "Acme Dairy"
                        .butLicense.PerformClick()
                        Response = .lblResponse.Text
                        ' Save stays disabled because no key came back.
                        Assert.False(.butSave.Enabled)
                        .butClose.PerformClick()
                    End With
                End Sub)
        ' The service refuses, or cannot be reached.
        Assert.Matches("has not been updated|No Internet", Response)
        ' The same key is checked directly against the program's name and version and the typed
        ' details, and it is refused.
        Assert.False(LicenseOps.ValidateLicense(Application.ProductName, Application.ProductVersion, "jdoe", "Acme Dairy", "Standard", "1234-5678-9012-3456-7890123"))
        ' A wrong key stored for the chosen type is refused when the licence is read back.
        Repository.LocalRep.Database.Execute("INSERT INTO AppLicenses (LicenseType,LicenseKey,UserName,CompanyName,ReqLogin) VALUES ('Standard','1234-5678-9012-3456-7890123','jdoe','Acme Dairy',0)")
        ' Pointing AppSetup at the Standard type makes LoadInfo pick up the row just inserted.
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET LicenseType='Standard'")
        ' LoadInfo must run first, because ValidateLicenseKey checks the values it has loaded.
        Authorization.License.LoadInfo()
        Assert.False(Authorization.License.ValidateLicenseKey)
    End Sub

    <Fact>
    Public Sub Users_AccessGrantedThenUserDeleted_RemovesTheAccess()
        FullPermissions()
        Dim F As New frmUsers
        Dialogs(Sub() F.Show())
        ' Add opens frmUser modally. ValidateChildren pushes the bound text boxes into the row
        ' before Save.
        Dialogs(Sub() F.mnuRecordAdd.PerformClick(),
                Sub(D)
                    With CType(D, frmUser)
                        .txtUserName.Text = "ann"
                        .txtPassword.Text = "pw"
                        .txtFirstName.Text = "Ann"
                        .ValidateChildren()
                        .butSave.PerformClick()
                    End With
                End Sub)
        Assert.Equal("ann|Ann", Stored("SELECT * FROM AppUsers", "UserName", "FirstName"))
        ' One record goes straight into each of the three parent tables, so each access form has
        ' exactly one user row to tick.
        Repository.ActiveRep.Database.Execute("INSERT INTO SetClients (ClientRef,ClientName) VALUES ('C1','Smith Farm')")
        Repository.ActiveRep.Database.Execute("INSERT INTO SetMills (MillRef,MillName) VALUES ('M1','North Mill')")
        Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogs (CatalogName) VALUES ('Herd')")
        Dim Catalog As String = Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs WHERE CatalogName='Herd'", "").ToString
        ' All three forms use the control names gvAppData and toolForm, so they are handled as
        ' plain Forms, and Controls.Find with True searches nested containers.
        For Each A As Form In {New frmCatalogsUsers(Catalog), New frmClientsUsers("C1"), New frmMillsUsers("M1")}
            Dialogs(Sub() A.Show())
            Dim G As DataGridView = A.Controls.Find("gvAppData", True)(0)
            G.Rows(0).Cells("IsEnabled").Value = True
            CType(A.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").PerformClick()
            ' The saved tick is what the form reads back.
            CType(A.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuRefresh").PerformClick()
            ' The form's name is the failure message, so a failing assert shows which of the three
            ' forms did not keep the tick.
            Assert.True(CBool(G.Rows(0).Cells("IsEnabled").Value), A.Name)
            A.Close()
        Next
        ' Access is a function so it can be read again after the delete. It gives one user name
        ' per table, or ";;" when all three tables are empty.
        Dim Access As Func(Of String) = Function() String.Join(";", {"RatCatalogsUsers", "SetClientsUsers", "SetMillsUsers"}.Select(Function(T) Stored("SELECT * FROM " & T, "UserName")))
        Assert.Equal("ann;ann;ann", Access())

        ' Deleting the user and saving also clears that user's rows in all three access tables, as
        ' the check after it shows.
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuSave.PerformClick()
        F.Close()
        Assert.Equal("", Stored("SELECT * FROM AppUsers", "UserName"))
        Assert.Equal(";;", Access())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Roles_PermissionsUnticked_AreOffForTheRolesUser()
        FullPermissions()
        Dim F As New frmRoles
        Dialogs(Sub() F.Show())
        F.mnuRecordAdd.PerformClick()
        ' Unlike the other grids, the added role is the last row, so its index is RowCount - 1.
        ' TransNew holds the name, saved as RoleName and as the Title.Clerk translation.
        F.gvAppData.Rows(F.gvAppData.RowCount - 1).Cells("TransNew").Value = "Clerk"
        F.mnuSave.PerformClick()
        F.Close()
        Dim Role As Integer = CInt(Repository.ActiveRep.Database.DataValue("SELECT RoleID FROM AppRoles WHERE RoleName='Clerk'", -1))
        Assert.Equal("Clerk", Translation.Translate("Title.Clerk", "", True))

        Dim P As New frmRolesPermissions(Role)
        Dialogs(Sub() P.Show())
        ' Every permission is ticked except SetClients.Edit. The comparison yields the Boolean
        ' written into each cell.
        For Each R As DataGridViewRow In P.gvAppData.Rows
            R.Cells("IsEnabled").Value = R.Cells("PermRef").Value <> "SetClients.Edit"
        Next
        P.mnuSave.PerformClick()
        P.Close()
        ' A user with the new role logs in, so IsEnabled reflects that role's saved permissions.
        AddUser("ann", "pw", Role)
        Assert.True(Authorization.User.ResetUser("ann", "pw"))
        Assert.False(Authorization.IsEnabled("SetClients.Edit"))
        Assert.True(Authorization.IsEnabled("SetClients.Add"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Resources_SavedWithTheirTitles_ForTheHelpMenu()
        Dim F As New frmResources
        Dialogs(Sub() F.Show())
        F.mnuRecordAdd.PerformClick()
        ' The table starts empty, so row 0 is the added link.
        With F.gvAppData.Rows(0)
            .Cells("LinkOrder").Value = 1
            .Cells("TransNew").Value = "Dairy Guide"
            .Cells("LinkType").Value = "Web"
            .Cells("LinkURL").Value = "http://example.org/guide"
        End With
        F.mnuSave.PerformClick()
        F.Close()
        ' The Help menu reads them from the local repository as the program starts.
        StopProgram()
        Repository.LocalRep = New RepositoryObj(True)
        ' The text typed into TransNew is saved as LinkName.
        Assert.Equal("Dairy Guide|Web|http://example.org/guide", String.Join(";", Repository.LocalRep.Database.DataView("SELECT * FROM AppLinks").Cast(Of DataRowView).Select(Function(R) R("LinkName") & "|" & R("LinkType") & "|" & R("LinkURL"))))
        Assert.Equal("Dairy Guide", Translation.Translate("Title.Dairy Guide", "", True))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Translations_AddEditDelete_AndLanguagePackImported()
        Dim F As New frmTranslations
        Dialogs(Sub() F.Show())
        ' Add opens frmTranslation modally, and Translate fills in its English tab.
        Dialogs(Sub() F.mnuRecordAdd.PerformClick(), Translate("Title.Barn", "Barn"))
        Dim Id As Integer = CInt(Repository.ActiveRep.Database.DataValue("SELECT TransID FROM AppTranslations WHERE TransRef='Title.Barn'", 0))
        ' The row is found by TransID, not by position, because the test does not know where the
        ' grid places it.
        F.gvAppData.CurrentCell = F.gvAppData.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells("TransID").Value = Id).Cells("TransEnglish")
        ' Edit opens the same dialog on the current row, so the reference stays the same and only
        ' the English text changes.
        Dialogs(Sub() F.mnuRecordEdit.PerformClick(), Translate("Title.Barn", "Cow Barn"))
        Assert.Equal("Cow Barn", Translation.Translate("Title.Barn", "", True))

        Dim Pack As String = Path.Combine(Repository.LocalRep.DataFolder, "updates", "es.nct")
        ' The pack's first line names the language. Each later line is reference, English and
        ' translation, separated by tabs.
        File.WriteAllText(Pack, "Spanish" & vbCrLf & "Title.Barn" & vbTab & "Cow Barn" & vbTab & "Establo" & vbCrLf & "Title.Silo" & vbTab & "Silo" & vbTab & "Silo ES" & vbCrLf)
        ' Import asks for the file, which PickFile chooses, and then shows a message that OK
        ' closes.
        Dialogs(Sub() F.mnuOptionsImport.PerformClick(), PickFile(Pack), Press("OK"))
        ' The existing Barn row gains only its Spanish text. Silo is not yet in the table, so it
        ' is added with both texts.
        Assert.Equal("Cow Barn|Establo;Silo|Silo ES", Stored("SELECT * FROM AppTranslations WHERE TransRef IN ('Title.Barn','Title.Silo') ORDER BY TransRef", "TransEnglish", "TransSpanish"))
        ' The pack moves out of the updates folder, so the next start does not import it again.
        Assert.False(File.Exists(Pack))

        ' The grid is refreshed after the import, so the row is looked up again by its ID before
        ' the delete.
        F.mnuRefresh.PerformClick()
        F.gvAppData.CurrentCell = F.gvAppData.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells("TransID").Value = Id).Cells("TransEnglish")
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuSave.PerformClick()
        F.Close()
        Assert.Equal("", Stored("SELECT * FROM AppTranslations WHERE TransRef='Title.Barn'", "TransID"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ConnectionAndNetwork_SavedInAppSetup()
        FullPermissions()
        Dim Before As RepositoryObj = Repository.ActiveRep
        ' The OK click is queued with BeginInvoke, so it runs from the dialog's message loop once
        ' the dialog is showing. Its confirmation is then answered Yes.
        Dialogs(Sub() Call New frmConnect().ShowDialog(), Sub(D) D.BeginInvoke(New Action(AddressOf CType(D, frmConnect).butOk.PerformClick)), Press("Yes"))
        ' NotSame shows that OK built a new repository object rather than keeping the old one.
        Assert.NotSame(Before, Repository.ActiveRep)
        Assert.Equal(eConnectMode.Local, Repository.Connection)
        ' Reconnecting applies the licence's permissions again.
        Assert.False(Authorization.IsEnabled("NetSet"))
        ' Reconnecting reset the permissions, so they are granted again before the Network form is
        ' opened.
        FullPermissions()
        Dialogs(Sub() Call New frmNetwork().ShowDialog(),
                Sub(D)
                    With CType(D, frmNetwork)
                        .txtNetDbHost.Text = "dbserver"
                        .txtNetDbName.Text = "herd"
                        .chkReqLogin.Checked = True
                        .ValidateChildren()
                        .butSave.PerformClick()
                    End With
                End Sub)
        ' The four AppSetup columns are read from the local repository and joined with |, in the
        ' order listed.
        Assert.Equal("0|dbserver|herd|True", String.Join("|", {"Connection", "NetDbHost", "NetDbName", "ReqLogin"}.Select(Function(C) Repository.LocalRep.Database.DataView("SELECT * FROM AppSetup")(0)(C).ToString)))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub BalancerFeeds_SaveFollowsTheBalancerFeedsPermission()
        FullPermissions()
        ' With SetClients.Edit off, the form stays editable, so its Save does not depend on that
        ' permission.
        Authorization.Permissions("SetClients.Edit").IsEnabled = False
        Dim F As New frmBalnFeeds
        Dialogs(Sub() F.Show())
        Assert.True(F.mnuSave.Enabled)
        Assert.False(F.gvAppData.ReadOnly)
        F.Close()
        Authorization.Permissions("SetClients.Edit").IsEnabled = True
        Authorization.Permissions("SetBalnFeeds").IsEnabled = False
        ' A new form is needed because the first one is closed. The permissions are checked when
        ' the form opens.
        F = New frmBalnFeeds
        Dialogs(Sub() F.Show())
        Assert.False(F.mnuSave.Enabled)
        Assert.True(F.gvAppData.ReadOnly)
        F.Close()
    End Sub

    <Fact>
    Public Sub User_DeletedAfterNameTyped_RemovesOnlyItsOwnAccess()
        FullPermissions()
        AddUser("ann", "pw", -1)
        AddUser("bob", "pw", -1)
        For Each T As String In {"RatCatalogsUsers", "SetClientsUsers", "SetMillsUsers"}
            Repository.ActiveRep.Database.Execute("INSERT INTO " & T & " (UserName,IsEnabled) VALUES ('ann',1)")
            Repository.ActiveRep.Database.Execute("INSERT INTO " & T & " (UserName,IsEnabled) VALUES ('bob',1)")
        Next
        ' The first user's ID is looked up, so the form opens on that record whatever name is
        ' typed into it.
        Dim Ann As Integer = CInt(Repository.ActiveRep.Database.DataValue("SELECT UserID FROM AppUsers WHERE UserName='ann'", 0))
        ' The form is opened on the first user's record, but the name box is changed to the second
        ' user's name before Delete is pressed.
        Dialogs(Sub() Call New frmUser(Ann).ShowDialog(),
                Sub(D)
                    With CType(D, frmUser)
                        .txtUserName.Text = "bob"
                        ' Delete asks to confirm, and closing then asks to save the typed name.
                        .BeginInvoke(New Action(AddressOf .butDelete.PerformClick))
                    End With
                End Sub, Press("Yes"), Press("No"))
        ' Only the record the form was opened on is gone. The typed name did not pick which user
        ' was deleted.
        Assert.Equal("bob", Stored("SELECT * FROM AppUsers", "UserName"))
        ' Each access table keeps only the second user's row.
        Assert.Equal("bob;bob;bob", String.Join(";", {"RatCatalogsUsers", "SetClientsUsers", "SetMillsUsers"}.Select(Function(T) Stored("SELECT * FROM " & T, "UserName"))))
    End Sub

    <Fact>
    Public Sub RolesPermissions_TickStillInTheCell_IsOfferedForSavingOnClose()
        FullPermissions()
        Dim Role As Integer = CInt(Repository.ActiveRep.Database.DataValue("SELECT RoleID FROM AppRoles WHERE RoleName='Admin'", -1))
        Dim P As New frmRolesPermissions(Role)
        Dialogs(Sub() P.Show())
        Dim Cell As DataGridViewCell = P.gvAppData.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells("PermRef").Value = "SetClients.Edit").Cells("IsEnabled")
        ' The new value is the opposite of the stored one, so the save changes something whatever
        ' the fresh data holds.
        Dim Ticked As Boolean = Not CBool(Cell.Value)
        P.gvAppData.CurrentCell = Cell
        ' The edit is made dirty but left uncommitted in the cell. Closing the form then asks
        ' whether to save, and Yes is the answer.
        P.gvAppData.BeginEdit(True)
        CType(Cell, IDataGridViewEditingCell).EditingCellFormattedValue = Ticked
        P.gvAppData.NotifyCurrentCellDirty(True)
        Dialogs(Sub() P.Close(), Press("Yes"))
        ' The stored value is compared as text with Boolean.ToString, which gives "True" or
        ' "False".
        Assert.Equal(Ticked.ToString, Stored("SELECT * FROM AppRolesPermissions WHERE RoleID=" & Role & " AND PermRef='SetClients.Edit'", "IsEnabled"))
    End Sub

    <Fact>
    Public Sub Translation_NewRowWithAnExistingText_KeepsItsOwnId()
        ' An existing row already has the English text Barn, so the new row with the same text
        ' must not be merged into it.
        Repository.ActiveRep.Database.Execute("INSERT INTO AppTranslations (TransRef,TransEnglish) VALUES ('Title.Barn','Barn')")
        ' An ID of 0 opens the dialog on a new record.
        Dialogs(Sub() Call New frmTranslation(0).ShowDialog(),
                Sub(D)
                    With CType(D, frmTranslation)
                        .tabTrans.SelectedTab = .tabTrans.TabPages("English")
                        .txtEnglish.Text = "Title.Shed"
                        .txtTranslation.Text = "Barn"
                        ' Leaving the tab saves the new row; the Spanish tab then edits that row.
                        .tabTrans.SelectedTab = .tabTrans.TabPages("Spanish")
                        .txtTranslation.Text = "Cobertizo"
                        .butSave.PerformClick()
                    End With
                End Sub)
        ' Both rows remain. The existing row has no Spanish text, and the new one keeps its own
        ' reference and the Spanish text typed on the second tab.
        Assert.Equal("Title.Barn|Barn|;Title.Shed|Barn|Cobertizo", Stored("SELECT * FROM AppTranslations WHERE TransRef IN ('Title.Barn','Title.Shed') ORDER BY TransRef", "TransRef", "TransEnglish", "TransSpanish"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    ''' <summary>The permissions a Network licence grants, as PermissionDefs.Update gives them; the licence is not changed.</summary>
    Private Sub FullPermissions()
        Authorization.Permissions.Update("Network", -1, eLoginLevel.User)
    End Sub

    ''' <summary>A click on a check box cell and then on the next cell, as the grid validates it.</summary>
    Private Sub Tick(ByVal Cell As DataGridViewCell)
        Cell.DataGridView.CurrentCell = Cell
        Cell.DataGridView.BeginEdit(True)
        CType(Cell, IDataGridViewEditingCell).EditingCellFormattedValue = True
        Cell.DataGridView.NotifyCurrentCellDirty(True)
        ' Moving to the UserName cell commits the edit, so Tick only suits grids that have a
        ' UserName column.
        Cell.DataGridView.CurrentCell = Cell.OwningRow.Cells("UserName")
    End Sub

    Private Sub AddUser(ByVal Name As String, ByVal Password As String, ByVal RoleID As Integer)
        ' The row is written straight into AppUsers in the active repository, without going
        ' through frmUser.
        Repository.ActiveRep.Database.Execute("INSERT INTO AppUsers (UserName,Password,RoleID) VALUES ('" & Name & "','" & Password & "'," & RoleID & ")")
    End Sub

    ''' <summary>Answers frmTranslation on its English tab: reference and text, then Save.</summary>
    Private Function Translate(ByVal Ref As String, ByVal Text As String) As Action(Of Form)
        ' The returned action is what Dialogs runs on the opened form. The English tab is selected
        ' first because txtTranslation edits whichever tab is selected.
        Return Sub(D)
                   With CType(D, frmTranslation)
                       .tabTrans.SelectedTab = .tabTrans.TabPages("English")
                       .txtEnglish.Text = Ref
                       .txtTranslation.Text = Text
                       .butSave.PerformClick()
                   End With
               End Sub
    End Function

End Class
