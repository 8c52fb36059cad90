''' <summary>
''' Applies the current user's permissions to Windows Forms. EnableForm identifies a form by its
''' name, or by its Tag for any form not listed, and then enables menu items, buttons and panels and
''' sets grids read-only from entries in the shared Permissions collection. IsEnabled gives the same
''' lookup for a single permission name. ResetConnection switches the repository connection and then
''' rebuilds the user session and the catalog, client and mill collections. The module-level
''' Permissions and User fields are shared state that these routines read. Each routine catches its
''' own errors and logs them; the functions then return False.
''' </summary>
Module Authorization
    ''' <summary>
    ''' Created when the module is first used, unlike the three fields below, which stay Nothing
    ''' until other code assigns them.
    ''' </summary>
    Friend Licenses As New LicenseDefs
    ''' <summary>
    ''' Indexed by permission-name strings such as "RatCatalogs.Edit". When this is Nothing,
    ''' EnableForm applies nothing and still returns True, while IsEnabled fails into its handler
    ''' and returns False.
    ''' </summary>
    Friend Permissions As PermissionDefs
    Friend License As LicenseObj
    ''' <summary>
    ''' ResetConnection passes this object's own LoginUser and LoginPassword back to its ResetUser,
    ''' so it must be assigned before a connection is reset.
    ''' </summary>
    Friend User As UserObj

    ''' <summary>
    ''' Returns True when it finishes, including when Permissions is Nothing, and False when any
    ''' step raises an error. Parameter picks the permission group for frmFeeds, frmFeed, frmMixes
    ''' and frmMix. For example, Parameter "Mill" turns "SetFeeds." &amp; Parameter &amp; ".Edit"
    ''' into "SetFeeds.Mill.Edit".
    ''' </summary>
    Friend Function EnableForm(ByRef FormRef As Form, Optional ByVal Parameter As String = "") As Boolean
        ' Most named cases below index with (0) or read IsEnabled without checking first. A
        ' missing control, menu item or permission therefore raises an error that jumps to
        ' Err_EnableForm. Settings made before that point stay applied, and the ones after it are
        ' skipped.
        On Error GoTo Err_EnableForm
        If Not Permissions Is Nothing Then
            ' While a grid is read-only, .NET ignores ReadOnly set on its columns (as the designer
            ' files do); Mono keeps it, so those column flags are cleared to the same state.
            For Each iGrid As DataGridView In FormRef.Controls.Find("gvAppData", True)
                ' This loop runs on every form before the Select. On frmFeeds and frmMixes, the
                ' per-column ReadOnly values set further down are therefore applied after this
                ' reset.
                If iGrid.ReadOnly Then
                    For Each iColumn As DataGridViewColumn In iGrid.Columns
                        iColumn.ReadOnly = False
                    Next
                End If
            Next
            ' Select Case True takes only the first Case whose condition is True. The first-time
            ' login, license and settings cases must stay ahead of the name cases and the
            ' Tag-based fallback. A form name not listed here goes to the Tag case, and so does
            ' frmLogin once IsFirstTime is False.
            Select Case True
                ' Controls("panButtons") and then Controls("butOk") look only at direct children.
                ' The button must therefore sit in a panel placed directly on the form, unlike the
                ' recursive Find calls used elsewhere.
                Case Repository.IsFirstTime And FormRef.Name = "frmLogin"
                    FormRef.Enabled = True
                    FormRef.Controls("panButtons").Controls("butOk").Enabled = True
                Case Repository.IsFirstTime And (FormRef.Name = "frmLicense" Or FormRef.Name = "frmSettings")
                    FormRef.Enabled = True
                    FormRef.Controls("panButtons").Controls("butSave").Enabled = True
                ' Only the two buttons change here; the form's own Enabled state is left as it is.
                Case FormRef.Name = "frmUser"
                    FormRef.Controls.Find("butSave", True)(0).Enabled = Permissions("AppUsers.Edit").IsEnabled
                    FormRef.Controls.Find("butDelete", True)(0).Enabled = Permissions("AppUsers.Delete").IsEnabled
                Case FormRef.Name = "frmCatalogs"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        ' FindItems returns top-level matches before drop-down matches, so (0) is
                        ' the top-level item when the same name also appears in a drop-down.
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("RatCatalogs.Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("RatCatalogs.Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("RatCatalogs.Delete").IsEnabled
                        FindItems(.Items, "mnuRecordAccess")(0).Enabled = Permissions("RatCatalogs.Access").IsEnabled
                        ' The rations view item is gated by the top-level RatRations permission,
                        ' not by a RatCatalogs entry.
                        FindItems(.Items, "mnuViewRations")(0).Enabled = Permissions("RatRations").IsEnabled
                        ' Save follows the same Edit permission that decides below whether the
                        ' grid can be edited.
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("RatCatalogs.Edit").IsEnabled
                    End With
                    ' IIf(x, False, True) yields the opposite of x. With RatCatalogs.Edit enabled,
                    ' ReadOnly becomes False and the grid is editable; without it, the grid is
                    ' read-only.
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("RatCatalogs.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmCatalogsUsers"
                    ' Items("...") looks up only top-level items and returns Nothing when the key
                    ' is absent. FindItems also searches drop-downs. Use it if the item moves
                    ' into a submenu.
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("RatCatalogs.Edit").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("RatCatalogs.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmClients"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("SetClients.Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("SetClients.Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("SetClients.Delete").IsEnabled
                        FindItems(.Items, "mnuRecordAccess")(0).Enabled = Permissions("SetClients.Access").IsEnabled
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("SetClients.Edit").IsEnabled
                    End With
                    ' Same pattern as the catalogs case: SetClients.Edit drives Save and the grid,
                    ' while Add, Delete and Access each have their own key.
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetClients.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmClientsUsers"
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("SetClients.Edit").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetClients.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmMills"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("SetMills.Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("SetMills.Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("SetMills.Delete").IsEnabled
                        FindItems(.Items, "mnuRecordAccess")(0).Enabled = Permissions("SetMills.Access").IsEnabled
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("SetMills.Edit").IsEnabled
                    End With
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetMills.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmMillsUsers"
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("SetMills.Edit").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetMills.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmRoles"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("AppRoles.Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("AppRoles.Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("AppRoles.Delete").IsEnabled
                        ' Access here follows AppRoles.Edit. No AppRoles.Access key is read,
                        ' unlike the catalogs, clients and mills cases.
                        FindItems(.Items, "mnuRecordAccess")(0).Enabled = Permissions("AppRoles.Edit").IsEnabled
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("AppRoles.Edit").IsEnabled
                    End With
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("AppRoles.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmRolesPermissions"
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("AppRoles.Edit").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("AppRoles.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmBalnFeeds"
                    ' This form and the Setup menu item in mdiMain use the bare SetBalnFeeds key,
                    ' with no .Edit suffix.
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("SetBalnFeeds").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetBalnFeeds").IsEnabled, False, True)
                Case FormRef.Name = "frmTableData"
                    CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip).Items("mnuSave").Enabled = Permissions("AdmTableData.Edit").IsEnabled
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("AdmTableData.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmFeeds"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Delete").IsEnabled
                        ' Clearing samples is tied to the Delete permission of the same feed
                        ' group.
                        FindItems(.Items, "mnuRecordClearSamples")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Delete").IsEnabled
                        ' Save is on when either Edit or Cost is granted, matching the grid rule
                        ' below that opens the grid for either one.
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled Or Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled
                        ' Copy always checks SetFeeds.User.Add, whatever Parameter holds.
                        FindItems(.Items, "mnuOptionsCopy")(0).Enabled = Permissions("SetFeeds.User.Add").IsEnabled
                        FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExport")(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsLabSamples")(0).Enabled = Permissions("LabSamples").IsEnabled
                    End With
                    ' The grid is editable if Edit or Cost is granted, and the four column lines
                    ' then narrow that. With Cost alone, FeedRef and TransNew stay read-only while
                    ' CostUOM and CostAmt can be edited. With neither permission, the whole grid
                    ' is read-only.
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled Or Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled, False, True)
                    ' Columns("FeedRef") and the other named columns must exist in the grid.
                    ' Otherwise reading ReadOnly on the lookup fails and control goes to the
                    ' handler.
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("FeedRef").ReadOnly = IIf(Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("TransNew").ReadOnly = IIf(Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("CostUOM").ReadOnly = IIf(Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("CostAmt").ReadOnly = IIf(Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled, False, True)
                Case FormRef.Name = "frmFeed"
                    ' When Parameter is "Ration", every check uses RatRations.Edit and Delete
                    ' stays off. Any other value is treated as a feed group name under SetFeeds.
                    If Parameter = "Ration" Then
                        FormRef.Controls.Find("butSave", True)(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FormRef.Controls.Find("butDelete", True)(0).Enabled = False
                        FormRef.Controls.Find("panName", True)(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FormRef.Controls.Find("panClass", True)(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FormRef.Controls.Find("panFactor", True)(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FormRef.Controls.Find("panPrice", True)(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                    Else
                        FormRef.Controls.Find("butSave", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled Or Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled
                        FormRef.Controls.Find("butDelete", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Delete").IsEnabled
                        FormRef.Controls.Find("panName", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled
                        ' The class panel has its own .Class permission, separate from Edit and
                        ' Cost.
                        FormRef.Controls.Find("panClass", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Class").IsEnabled
                        FormRef.Controls.Find("panFactor", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Edit").IsEnabled
                        ' The price panel follows Cost only. A user with Cost but not Edit can
                        ' still save, because Save accepts either, while the name and factor
                        ' panels stay disabled.
                        FormRef.Controls.Find("panPrice", True)(0).Enabled = Permissions("SetFeeds." & Parameter & ".Cost").IsEnabled
                    End If
                Case FormRef.Name = "frmMixes"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("MixMixes." & Parameter & ".Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("MixMixes." & Parameter & ".Delete").IsEnabled
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled Or Permissions("MixMixes." & Parameter & ".Cost").IsEnabled
                        ' Copy checks MixMixes.User.Add regardless of Parameter, just as the feeds
                        ' case does for SetFeeds.
                        FindItems(.Items, "mnuOptionsCopy")(0).Enabled = Permissions("MixMixes.User.Add").IsEnabled
                        FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExport")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled
                    End With
                    ' Same rule as frmFeeds: Edit or Cost opens the grid. Then FeedRef and
                    ' FeedName follow Edit, and CostUOM and CostAmt follow Cost.
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("MixMixes." & Parameter & ".Edit").IsEnabled Or Permissions("MixMixes." & Parameter & ".Cost").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("FeedRef").ReadOnly = IIf(Permissions("MixMixes." & Parameter & ".Edit").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("FeedName").ReadOnly = IIf(Permissions("MixMixes." & Parameter & ".Edit").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("CostUOM").ReadOnly = IIf(Permissions("MixMixes." & Parameter & ".Cost").IsEnabled, False, True)
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).Columns("CostAmt").ReadOnly = IIf(Permissions("MixMixes." & Parameter & ".Cost").IsEnabled, False, True)
                Case FormRef.Name = "frmMix"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        ' frmMix only adjusts toolbar items; no grid or column is touched in this
                        ' case.
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled Or Permissions("MixMixes." & Parameter & ".Cost").IsEnabled
                        ' Adding feeds and adding mixes both use the Add key of the same group,
                        ' and deleting uses its Delete key.
                        FindItems(.Items, "mnuFeedsAdd")(0).Enabled = Permissions("MixMixes." & Parameter & ".Add").IsEnabled
                        FindItems(.Items, "mnuMixesAdd")(0).Enabled = Permissions("MixMixes." & Parameter & ".Add").IsEnabled
                        FindItems(.Items, "mnuFeedsDelete")(0).Enabled = Permissions("MixMixes." & Parameter & ".Delete").IsEnabled
                        FindItems(.Items, "mnuOptionsCopy")(0).Enabled = Permissions("MixMixes.User.Add").IsEnabled
                        FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExport")(0).Enabled = Permissions("MixMixes." & Parameter & ".Edit").IsEnabled
                    End With
                Case FormRef.Name = "frmRations"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions("RatRations.Add").IsEnabled
                        FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions("RatRations.Delete").IsEnabled
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsCopy")(0).Enabled = Permissions("RatRations.Add").IsEnabled
                        FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExport")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        ' The ImportC and ExportC items share the Edit permission with the plain
                        ' import and export items.
                        FindItems(.Items, "mnuOptionsImportC")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExportC")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                    End With
                    CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions("RatRations.Edit").IsEnabled, False, True)
                Case FormRef.Name = "frmRation"
                    With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                        FindItems(.Items, "mnuSave")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        ' Save As needs the same Edit permission as Save.
                        FindItems(.Items, "mnuSaveAs")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuFeedsAdd")(0).Enabled = Permissions("RatRations.Add").IsEnabled
                        FindItems(.Items, "mnuMixesAdd")(0).Enabled = Permissions("RatRations.Add").IsEnabled
                        FindItems(.Items, "mnuFeedsDelete")(0).Enabled = Permissions("RatRations.Delete").IsEnabled
                        ' Balance and Finish are both tied to RatRations.Balance.
                        FindItems(.Items, "mnuOptionsBalance")(0).Enabled = Permissions("RatRations.Balance").IsEnabled
                        FindItems(.Items, "mnuOptionsFinish")(0).Enabled = Permissions("RatRations.Balance").IsEnabled
                        FindItems(.Items, "mnuOptionsCopy")(0).Enabled = Permissions("RatRations.Add").IsEnabled
                        FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                        FindItems(.Items, "mnuOptionsExport")(0).Enabled = Permissions("RatRations.Edit").IsEnabled
                    End With
                Case FormRef.Name = "mdiMain"
                    ' Controls("mnuMain"), Items(...) and DropDownItems(...) each look one level
                    ' down only. If an item moves into a deeper submenu, the lookup returns
                    ' Nothing and setting Enabled sends control to the handler.
                    With CType(FormRef.Controls("mnuMain"), MenuStrip)
                        With CType(.Items("mnuRations"), ToolStripMenuItem)
                            .DropDownItems("mnuRationsCatalogs").Enabled = Permissions("RatCatalogs").IsEnabled
                            .DropDownItems("mnuRationsRations").Enabled = Permissions("RatRations").IsEnabled
                            ' Formulations shares the top-level RatRations permission with the
                            ' rations item.
                            .DropDownItems("mnuRationsFormulations").Enabled = Permissions("RatRations").IsEnabled
                        End With
                        With CType(.Items("mnuFeeds"), ToolStripMenuItem)
                            .DropDownItems("mnuFeedsStandard").Enabled = Permissions("SetFeeds.Standard").IsEnabled
                            .DropDownItems("mnuFeedsCommercial").Enabled = Permissions("SetFeeds.Commercial").IsEnabled
                            .DropDownItems("mnuFeedsMill").Enabled = Permissions("SetFeeds.Mill").IsEnabled
                            .DropDownItems("mnuFeedsUser").Enabled = Permissions("SetFeeds.User").IsEnabled
                            ' The samples item in the feeds menu follows SetFeeds.User, not
                            ' LabSamples.
                            .DropDownItems("mnuFeedsSamples").Enabled = Permissions("SetFeeds.User").IsEnabled
                            .DropDownItems("mnuMixesMill").Enabled = Permissions("MixMixes.Mill").IsEnabled
                            .DropDownItems("mnuMixesUser").Enabled = Permissions("MixMixes.User").IsEnabled
                            .DropDownItems("mnuLabSamples").Enabled = Permissions("LabSamples").IsEnabled
                        End With
                        With CType(.Items("mnuSetup"), ToolStripMenuItem)
                            .DropDownItems("mnuSetupClients").Enabled = Permissions("SetClients").IsEnabled
                            .DropDownItems("mnuSetupMills").Enabled = Permissions("SetMills").IsEnabled
                            .DropDownItems("mnuSetupBreeds").Enabled = Permissions("SetBreeds").IsEnabled
                            .DropDownItems("mnuSetupBalnFeeds").Enabled = Permissions("SetBalnFeeds").IsEnabled
                            .DropDownItems("mnuSetupLogin").Enabled = Permissions("AppLogin").IsEnabled
                            .DropDownItems("mnuSetupConnect").Enabled = Permissions("AppConn").IsEnabled
                            .DropDownItems("mnuSetupApplication").Enabled = Permissions("AppSet").IsEnabled
                            .DropDownItems("mnuSetupNetwork").Enabled = Permissions("NetSet").IsEnabled
                            ' The license item follows network availability at the moment
                            ' EnableForm runs, not a permission. It only changes when EnableForm
                            ' is called again.
                            .DropDownItems("mnuSetupLicense").Enabled = My.Computer.Network.IsAvailable()
                        End With
                        With CType(.Items("mnuAdmin"), ToolStripMenuItem)
                            .DropDownItems("mnuAdminUsers").Enabled = Permissions("AppUsers").IsEnabled
                            .DropDownItems("mnuAdminRoles").Enabled = Permissions("AppRoles").IsEnabled
                            .DropDownItems("mnuAdminResources").Enabled = Permissions("AppRes").IsEnabled
                            .DropDownItems("mnuAdminTranslations").Enabled = Permissions("AppTrans").IsEnabled
                            .DropDownItems("mnuAdminTableData").Enabled = Permissions("AdmTableData").IsEnabled
                        End With
                        With CType(.Items("mnuUtils"), ToolStripMenuItem)
                            .DropDownItems("mnuUtilsDBManager").Enabled = Permissions("UtilsDBManager").IsEnabled
                            .DropDownItems("mnuUtilsCleanup").Enabled = Permissions("UtilsCleanup").IsEnabled
                            .DropDownItems("mnuUtilsZipDB").Enabled = Permissions("UtilsZipDB").IsEnabled
                            .DropDownItems("mnuUtilsBackup").Enabled = Permissions("UtilsBackup").IsEnabled
                            ' Restore shares the UtilsBackup permission with Backup.
                            .DropDownItems("mnuUtilsRestore").Enabled = Permissions("UtilsBackup").IsEnabled
                            .DropDownItems("mnuUtilsExport").Enabled = Permissions("UtilsExport").IsEnabled
                            .DropDownItems("mnuUtilsImport").Enabled = Permissions("UtilsImport").IsEnabled
                            .DropDownItems("mnuUtilsUpdate").Enabled = Permissions("UtilsUpdate").IsEnabled
                            ' The translation utility needs AppTrans.Edit, while the Admin
                            ' translations item needs only AppTrans.
                            .DropDownItems("mnuUtilsTranslation").Enabled = Permissions("AppTrans.Edit").IsEnabled
                        End With
                        With CType(.Items("mnuHelp"), ToolStripMenuItem)
                            .DropDownItems("mnuHelpUpdate").Enabled = My.Computer.Network.IsAvailable()
                        End With
                    End With
                ' Fallback for every other form. Tag must be set and longer than five characters,
                ' and its first five characters are dropped to give the base key, so
                ' "ABCDESetBreeds" yields "SetBreeds". A Tag of Nothing raises an error here that
                ' goes to the handler.
                Case FormRef.Tag.ToString.Length > 5
                    ' Here each permission key is checked for Nothing before use, and each control
                    ' is checked through Length. A form whose group lacks a sub-key, or a missing
                    ' control, is simply left as it is.
                    If Not Permissions(FormRef.Tag.ToString.Remove(0, 5)) Is Nothing Then _
                        FormRef.Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5)).IsEnabled
                    If Not Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Add") Is Nothing Then
                        If FormRef.Controls.Find("toolForm", True).Length > 0 Then
                            With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                                If FindItems(.Items, "mnuRecordAdd").Length > 0 Then _
                                    FindItems(.Items, "mnuRecordAdd")(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Add").IsEnabled
                            End With
                        End If
                    End If
                    ' If an .Edit entry exists, it alone drives OK, Save, the toolbar Save and
                    ' Edit items and the grid's ReadOnly. If it does not, the base permission
                    ' drives only OK and Save, and the grid and toolbar are left alone.
                    If Not Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit") Is Nothing Then
                        If FormRef.Controls.Find("butOk", True).Length > 0 Then _
                            FormRef.Controls.Find("butOk", True)(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit").IsEnabled
                        If FormRef.Controls.Find("butSave", True).Length > 0 Then _
                            FormRef.Controls.Find("butSave", True)(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit").IsEnabled
                        If FormRef.Controls.Find("toolForm", True).Length > 0 Then
                            With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                                If FindItems(.Items, "mnuSave").Length > 0 Then _
                                    FindItems(.Items, "mnuSave")(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit").IsEnabled
                                If FindItems(.Items, "mnuRecordEdit").Length > 0 Then _
                                    FindItems(.Items, "mnuRecordEdit")(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit").IsEnabled
                            End With
                        End If
                        If FormRef.Controls.Find("gvAppData", True).Length > 0 Then _
                            CType(FormRef.Controls.Find("gvAppData", True)(0), DataGridView).ReadOnly = IIf(Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Edit").IsEnabled, False, True)
                    Else
                        If Not Permissions(FormRef.Tag.ToString.Remove(0, 5)) Is Nothing Then
                            If FormRef.Controls.Find("butOk", True).Length > 0 Then _
                                FormRef.Controls.Find("butOk", True)(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5)).IsEnabled
                            If FormRef.Controls.Find("butSave", True).Length > 0 Then _
                                FormRef.Controls.Find("butSave", True)(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5)).IsEnabled
                        End If
                    End If
                    ' Delete applies to a form button and to a toolbar item, each only if present.
                    If Not Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Delete") Is Nothing Then
                        If FormRef.Controls.Find("butDelete", True).Length > 0 Then _
                            FormRef.Controls.Find("butDelete", True)(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Delete").IsEnabled
                        If FormRef.Controls.Find("toolForm", True).Length > 0 Then
                            With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                                If FindItems(.Items, "mnuRecordDelete").Length > 0 Then _
                                    FindItems(.Items, "mnuRecordDelete")(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Delete").IsEnabled
                            End With
                        End If
                    End If
                    ' Only the import item is driven by a group's .Import entry, while the named
                    ' forms above tie import to .Edit instead.
                    If Not Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Import") Is Nothing Then
                        If FormRef.Controls.Find("toolForm", True).Length > 0 Then
                            With CType(FormRef.Controls.Find("toolForm", True)(0), ToolStrip)
                                If FindItems(.Items, "mnuOptionsImport").Length > 0 Then _
                                    FindItems(.Items, "mnuOptionsImport")(0).Enabled = Permissions(FormRef.Tag.ToString.Remove(0, 5) & ".Import").IsEnabled
                            End With
                        End If
                    End If
            End Select
        End If
        ' Reached after a full pass, or at once when Permissions is Nothing. Exit Function keeps
        ' control out of the handler below.
        EnableForm = True
        Exit Function
Err_EnableForm:
        ' The error is logged with its number and description. The False result tells the caller
        ' that some controls may not have been set.
        LogError("Authorization.EnableForm Line " & Err.Erl, Err.Number, Err.Description, True)
        EnableForm = False
    End Function

    ''' <summary>
    ''' Items.Find(ItemName, True) as .NET does it: Mono's Find skips the drop-downs of items whose
    ''' own name differs, so each drop-down is searched here.
    ''' </summary>
    Private Function FindItems(ByVal Items As ToolStripItemCollection, ByVal ItemName As String) As ToolStripItem()
        ' Find with False checks only this collection's own items. The loop then recurses into
        ' every drop-down item, so results list this level's matches first and then each
        ' drop-down's matches in item order. An empty collection gives an empty array.
        Dim iFound As New List(Of ToolStripItem)(Items.Find(ItemName, False))
        For Each iItem As ToolStripItem In Items
            If TypeOf iItem Is ToolStripDropDownItem Then iFound.AddRange(FindItems(CType(iItem, ToolStripDropDownItem).DropDownItems, ItemName))
        Next
        Return iFound.ToArray
    End Function

    ''' <summary>
    ''' Returns the named permission's IsEnabled. A name with no entry, or a Permissions field that
    ''' is Nothing, raises an error that the handler logs, and the result is then False.
    ''' </summary>
    Friend Function IsEnabled(ByVal PermissionName As String) As Boolean
        On Error GoTo Err_IsEnabled
        IsEnabled = Permissions(PermissionName).IsEnabled
        Exit Function
Err_IsEnabled:
        LogError("Authorization.IsEnabled Line " & Err.Erl, Err.Number, Err.Description, True)
        IsEnabled = False
    End Function

    ''' <summary>
    ''' Switches the repository to ConnectTo and rebuilds state tied to the old connection. The
    ''' steps run in the order shown, and if one fails the handler logs it and the remaining steps
    ''' are skipped.
    ''' </summary>
    Friend Sub ResetConnection(ByVal ConnectTo As eConnectMode)
        On Error GoTo Err_ResetConnection
        ' The new mode is stored before the old repository is released and the new one is created
        ' below.
        Repository.Connection = ConnectTo
        ' The earlier repository is released first, so the zip store writes its queued changes.
        If ActiveRep IsNot Nothing Then ActiveRep.Dispose()
        ' A new repository replaces the released one before the user and the cached collections
        ' are reset, so these later steps run against the new connection.
        ActiveRep = New RepositoryObj(False)
        ' The user is reset with its own stored login name and password, and ResetLogin is then
        ' called with Nothing for both arguments.
        User.ResetUser(User.LoginUser, User.LoginPassword)
        User.ResetLogin(Nothing, Nothing)
        ' Catalog, client and mill collections are replaced with new instances, dropping the ones
        ' built while the old connection was active.
        CatalogObj.Catalogs = New CatalogDefs
        ClientObj.Clients = New ClientDefs
        MillObj.Mills = New MillDefs
        ' The status refresh comes last, after every piece of state has been switched.
        UpdateStatus()
        Exit Sub
Err_ResetConnection:
        LogError("Authorization.ResetConnection Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Module
