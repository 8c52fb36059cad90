<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuRations = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRationsCatalogs = New System.Windows.Forms.ToolStripMenuItem
        Me.sepRationsRations = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRationsRations = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRationsFormulations = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeeds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeedsStandard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeedsCommercial = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeedsMill = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeedsUser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFeedsSamples = New System.Windows.Forms.ToolStripMenuItem
        Me.sepFeedsMixes = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMixesMill = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMixesUser = New System.Windows.Forms.ToolStripMenuItem
        Me.sepFeedsLabSamples = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLabSamples = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupClients = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupMills = New System.Windows.Forms.ToolStripMenuItem
        Me.sepSetupBreeds = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSetupBreeds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupBalnFeeds = New System.Windows.Forms.ToolStripMenuItem
        Me.sepSetupAccess = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSetupLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.sepSetupSets = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSetupApplication = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupNetwork = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSetupLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdmin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdminUsers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdminRoles = New System.Windows.Forms.ToolStripMenuItem
        Me.sepAdminRes = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAdminResources = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdminTranslations = New System.Windows.Forms.ToolStripMenuItem
        Me.sepAdminTables = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAdminTableData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtils = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilsCleanup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilsZipDB = New System.Windows.Forms.ToolStripMenuItem
        Me.sepUtilsBackup = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUtilsBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilsRestore = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUtilsExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilsImport = New System.Windows.Forms.ToolStripMenuItem
        Me.sepUtilsImport = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUtilsUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilsTranslation = New System.Windows.Forms.ToolStripMenuItem
        Me.sepUtilsSettings = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUtilsSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpTOC = New System.Windows.Forms.ToolStripMenuItem
        Me.sepHelpRes = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpRes = New System.Windows.Forms.ToolStripMenuItem
        Me.sepHelpLicense = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpDisclaim = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpImprove = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAcknow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.sepHelpUpdate = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStatus = New System.Windows.Forms.StatusStrip
        Me.statSpace0 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.statVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.statSpace1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblConnection = New System.Windows.Forms.ToolStripStatusLabel
        Me.statConnection = New System.Windows.Forms.ToolStripStatusLabel
        Me.statSpace2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblUser = New System.Windows.Forms.ToolStripStatusLabel
        Me.statUser = New System.Windows.Forms.ToolStripStatusLabel
        Me.statSpace3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblLicense = New System.Windows.Forms.ToolStripStatusLabel
        Me.statLicense = New System.Windows.Forms.ToolStripStatusLabel
        Me.statSpace4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblExpire = New System.Windows.Forms.ToolStripStatusLabel
        Me.statExpire = New System.Windows.Forms.ToolStripStatusLabel
        Me.mnuUtilsDBManager = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMain.SuspendLayout()
        Me.mnuStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.AllowMerge = False
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRations, Me.mnuFeeds, Me.mnuSetup, Me.mnuAdmin, Me.mnuUtils, Me.mnuHelp, Me.mnuExit, Me.mnuWindow})
        Me.mnuMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.MdiWindowListItem = Me.mnuWindow
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuMain.ShowItemToolTips = True
        Me.mnuMain.Size = New System.Drawing.Size(784, 24)
        Me.mnuMain.TabIndex = 1
        '
        'mnuRations
        '
        Me.mnuRations.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRationsCatalogs, Me.sepRationsRations, Me.mnuRationsRations, Me.mnuRationsFormulations})
        Me.mnuRations.Image = My.Resources.Resources.rations
        Me.mnuRations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRations.Name = "mnuRations"
        Me.mnuRations.Size = New System.Drawing.Size(120, 20)
        Me.mnuRations.Tag = "Action.ManageRations"
        Me.mnuRations.Text = "Manage &Rations"
        Me.mnuRations.ToolTipText = "View/Edit rations"
        '
        'mnuRationsCatalogs
        '
        Me.mnuRationsCatalogs.Enabled = False
        Me.mnuRationsCatalogs.Image = My.Resources.Resources.folder
        Me.mnuRationsCatalogs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRationsCatalogs.Name = "mnuRationsCatalogs"
        Me.mnuRationsCatalogs.Size = New System.Drawing.Size(190, 22)
        Me.mnuRationsCatalogs.Tag = "Action.ManageCatalogs"
        Me.mnuRationsCatalogs.Text = "&Manage Catalogs"
        Me.mnuRationsCatalogs.ToolTipText = "View/edit the list of available ration catalogs"
        '
        'sepRationsRations
        '
        Me.sepRationsRations.Name = "sepRationsRations"
        Me.sepRationsRations.Size = New System.Drawing.Size(187, 6)
        '
        'mnuRationsRations
        '
        Me.mnuRationsRations.Enabled = False
        Me.mnuRationsRations.Image = My.Resources.Resources.rations
        Me.mnuRationsRations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRationsRations.Name = "mnuRationsRations"
        Me.mnuRationsRations.Size = New System.Drawing.Size(190, 22)
        Me.mnuRationsRations.Tag = "Action.ManageRations"
        Me.mnuRationsRations.Text = "Manage &Rations"
        Me.mnuRationsRations.ToolTipText = "View/edit the list of available rations"
        '
        'mnuRationsFormulations
        '
        Me.mnuRationsFormulations.Enabled = False
        Me.mnuRationsFormulations.Image = My.Resources.Resources.calculator
        Me.mnuRationsFormulations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRationsFormulations.Name = "mnuRationsFormulations"
        Me.mnuRationsFormulations.Size = New System.Drawing.Size(190, 22)
        Me.mnuRationsFormulations.Tag = "Action.ManageFormulations"
        Me.mnuRationsFormulations.Text = "Manage &Formulations"
        Me.mnuRationsFormulations.ToolTipText = "View/edit the list of available formulation rations"
        '
        'mnuFeeds
        '
        Me.mnuFeeds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeedsStandard, Me.mnuFeedsCommercial, Me.mnuFeedsMill, Me.mnuFeedsUser, Me.mnuFeedsSamples, Me.sepFeedsMixes, Me.mnuMixesMill, Me.mnuMixesUser, Me.sepFeedsLabSamples, Me.mnuLabSamples})
        Me.mnuFeeds.Image = My.Resources.Resources.feed
        Me.mnuFeeds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeeds.Name = "mnuFeeds"
        Me.mnuFeeds.Size = New System.Drawing.Size(111, 20)
        Me.mnuFeeds.Tag = "Action.ManageFeeds"
        Me.mnuFeeds.Text = "Manage &Feeds"
        Me.mnuFeeds.ToolTipText = "Edit the feed information"
        '
        'mnuFeedsStandard
        '
        Me.mnuFeedsStandard.Enabled = False
        Me.mnuFeedsStandard.Image = My.Resources.Resources.cow
        Me.mnuFeedsStandard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsStandard.Name = "mnuFeedsStandard"
        Me.mnuFeedsStandard.Size = New System.Drawing.Size(174, 22)
        Me.mnuFeedsStandard.Tag = "Action.StandardFeeds"
        Me.mnuFeedsStandard.Text = "&Standard Feeds"
        Me.mnuFeedsStandard.ToolTipText = "View/edit the list of available feeds"
        '
        'mnuFeedsCommercial
        '
        Me.mnuFeedsCommercial.Enabled = False
        Me.mnuFeedsCommercial.Image = My.Resources.Resources.feed
        Me.mnuFeedsCommercial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsCommercial.Name = "mnuFeedsCommercial"
        Me.mnuFeedsCommercial.Size = New System.Drawing.Size(174, 22)
        Me.mnuFeedsCommercial.Tag = "Action.CommercialFeeds"
        Me.mnuFeedsCommercial.Text = "&Commercial Feeds"
        Me.mnuFeedsCommercial.ToolTipText = "View/edit the list of available feeds"
        '
        'mnuFeedsMill
        '
        Me.mnuFeedsMill.Enabled = False
        Me.mnuFeedsMill.Image = My.Resources.Resources.mill
        Me.mnuFeedsMill.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsMill.Name = "mnuFeedsMill"
        Me.mnuFeedsMill.Size = New System.Drawing.Size(174, 22)
        Me.mnuFeedsMill.Tag = "Action.MillFeeds"
        Me.mnuFeedsMill.Text = "&Mill Feeds"
        Me.mnuFeedsMill.ToolTipText = "View/edit the list of available feeds"
        '
        'mnuFeedsUser
        '
        Me.mnuFeedsUser.Enabled = False
        Me.mnuFeedsUser.Image = My.Resources.Resources.users
        Me.mnuFeedsUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsUser.Name = "mnuFeedsUser"
        Me.mnuFeedsUser.Size = New System.Drawing.Size(174, 22)
        Me.mnuFeedsUser.Tag = "Action.UserFeeds"
        Me.mnuFeedsUser.Text = "&User Feeds"
        Me.mnuFeedsUser.ToolTipText = "View/edit the list of available feeds"
        '
        'mnuFeedsSamples
        '
        Me.mnuFeedsSamples.Enabled = False
        Me.mnuFeedsSamples.Image = My.Resources.Resources.labratory
        Me.mnuFeedsSamples.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsSamples.Name = "mnuFeedsSamples"
        Me.mnuFeedsSamples.Size = New System.Drawing.Size(174, 22)
        Me.mnuFeedsSamples.Tag = "Action.LabSamples"
        Me.mnuFeedsSamples.Text = "&Lab Samples"
        Me.mnuFeedsSamples.ToolTipText = "View/edit the list of lab samples"
        '
        'sepFeedsMixes
        '
        Me.sepFeedsMixes.Name = "sepFeedsMixes"
        Me.sepFeedsMixes.Size = New System.Drawing.Size(171, 6)
        '
        'mnuMixesMill
        '
        Me.mnuMixesMill.Enabled = False
        Me.mnuMixesMill.Image = My.Resources.Resources.mill
        Me.mnuMixesMill.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuMixesMill.Name = "mnuMixesMill"
        Me.mnuMixesMill.Size = New System.Drawing.Size(174, 22)
        Me.mnuMixesMill.Tag = "Action.MillMixes"
        Me.mnuMixesMill.Text = "&Mill Mixes"
        Me.mnuMixesMill.ToolTipText = "View/edit the list of available mixes"
        '
        'mnuMixesUser
        '
        Me.mnuMixesUser.Enabled = False
        Me.mnuMixesUser.Image = My.Resources.Resources.users
        Me.mnuMixesUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuMixesUser.Name = "mnuMixesUser"
        Me.mnuMixesUser.Size = New System.Drawing.Size(174, 22)
        Me.mnuMixesUser.Tag = "Action.UserMixes"
        Me.mnuMixesUser.Text = "&User Mixes"
        Me.mnuMixesUser.ToolTipText = "View/edit the list of available mixes"
        '
        'sepFeedsLabSamples
        '
        Me.sepFeedsLabSamples.Name = "sepFeedsLabSamples"
        Me.sepFeedsLabSamples.Size = New System.Drawing.Size(171, 6)
        '
        'mnuLabSamples
        '
        Me.mnuLabSamples.Enabled = False
        Me.mnuLabSamples.Image = My.Resources.Resources.import
        Me.mnuLabSamples.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuLabSamples.Name = "mnuLabSamples"
        Me.mnuLabSamples.Size = New System.Drawing.Size(174, 22)
        Me.mnuLabSamples.Tag = "Action.ImportSamples"
        Me.mnuLabSamples.Text = "&Import Lab Sample"
        Me.mnuLabSamples.ToolTipText = "Import lab sample file"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupClients, Me.mnuSetupMills, Me.sepSetupBreeds, Me.mnuSetupBreeds, Me.mnuSetupBalnFeeds, Me.sepSetupAccess, Me.mnuSetupLogin, Me.mnuSetupConnect, Me.sepSetupSets, Me.mnuSetupApplication, Me.mnuSetupNetwork, Me.ToolStripSeparator1, Me.mnuSetupLicense})
        Me.mnuSetup.Image = My.Resources.Resources.version
        Me.mnuSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(64, 20)
        Me.mnuSetup.Tag = "Action.Setup"
        Me.mnuSetup.Text = "&Setup"
        Me.mnuSetup.ToolTipText = "Edit the application setup"
        '
        'mnuSetupClients
        '
        Me.mnuSetupClients.Enabled = False
        Me.mnuSetupClients.Image = My.Resources.Resources.users
        Me.mnuSetupClients.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupClients.Name = "mnuSetupClients"
        Me.mnuSetupClients.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupClients.Tag = "Action.Clients"
        Me.mnuSetupClients.Text = "&Clients"
        Me.mnuSetupClients.ToolTipText = "Edit the list of available clients"
        '
        'mnuSetupMills
        '
        Me.mnuSetupMills.Enabled = False
        Me.mnuSetupMills.Image = My.Resources.Resources.mill
        Me.mnuSetupMills.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupMills.Name = "mnuSetupMills"
        Me.mnuSetupMills.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupMills.Tag = "Action.Mills"
        Me.mnuSetupMills.Text = "&Mills"
        Me.mnuSetupMills.ToolTipText = "Edit the list of available mills"
        '
        'sepSetupBreeds
        '
        Me.sepSetupBreeds.Name = "sepSetupBreeds"
        Me.sepSetupBreeds.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSetupBreeds
        '
        Me.mnuSetupBreeds.Enabled = False
        Me.mnuSetupBreeds.Image = My.Resources.Resources.cow
        Me.mnuSetupBreeds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupBreeds.Name = "mnuSetupBreeds"
        Me.mnuSetupBreeds.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupBreeds.Tag = "Action.Breeds"
        Me.mnuSetupBreeds.Text = "&Breeds"
        Me.mnuSetupBreeds.ToolTipText = "Edit the list of breeds"
        '
        'mnuSetupBalnFeeds
        '
        Me.mnuSetupBalnFeeds.Enabled = False
        Me.mnuSetupBalnFeeds.Image = My.Resources.Resources.calculator
        Me.mnuSetupBalnFeeds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupBalnFeeds.Name = "mnuSetupBalnFeeds"
        Me.mnuSetupBalnFeeds.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupBalnFeeds.Tag = "Action.BalnFeeds"
        Me.mnuSetupBalnFeeds.Text = "Balancer &Feeds"
        Me.mnuSetupBalnFeeds.ToolTipText = "Edit the list of balancer feeds"
        '
        'sepSetupAccess
        '
        Me.sepSetupAccess.Name = "sepSetupAccess"
        Me.sepSetupAccess.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSetupLogin
        '
        Me.mnuSetupLogin.Enabled = False
        Me.mnuSetupLogin.Image = My.Resources.Resources.login
        Me.mnuSetupLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupLogin.Name = "mnuSetupLogin"
        Me.mnuSetupLogin.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupLogin.Tag = "Action.Login"
        Me.mnuSetupLogin.Text = "Log&in"
        Me.mnuSetupLogin.ToolTipText = "Chnage your login information"
        '
        'mnuSetupConnect
        '
        Me.mnuSetupConnect.Enabled = False
        Me.mnuSetupConnect.Image = My.Resources.Resources.connect
        Me.mnuSetupConnect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupConnect.Name = "mnuSetupConnect"
        Me.mnuSetupConnect.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupConnect.Tag = "Action.Connection"
        Me.mnuSetupConnect.Text = "Connec&tion"
        Me.mnuSetupConnect.ToolTipText = "Select the database connection"
        '
        'sepSetupSets
        '
        Me.sepSetupSets.Name = "sepSetupSets"
        Me.sepSetupSets.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSetupApplication
        '
        Me.mnuSetupApplication.Enabled = False
        Me.mnuSetupApplication.Image = My.Resources.Resources.settings
        Me.mnuSetupApplication.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupApplication.Name = "mnuSetupApplication"
        Me.mnuSetupApplication.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupApplication.Tag = "Action.Settings"
        Me.mnuSetupApplication.Text = "&Settings"
        Me.mnuSetupApplication.ToolTipText = "Edit the application settings"
        '
        'mnuSetupNetwork
        '
        Me.mnuSetupNetwork.Enabled = False
        Me.mnuSetupNetwork.Image = My.Resources.Resources.network
        Me.mnuSetupNetwork.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupNetwork.Name = "mnuSetupNetwork"
        Me.mnuSetupNetwork.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupNetwork.Tag = "Action.Network"
        Me.mnuSetupNetwork.Text = "&Network"
        Me.mnuSetupNetwork.ToolTipText = "Edit the network setup"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSetupLicense
        '
        Me.mnuSetupLicense.Image = My.Resources.Resources.license
        Me.mnuSetupLicense.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSetupLicense.Name = "mnuSetupLicense"
        Me.mnuSetupLicense.Size = New System.Drawing.Size(152, 22)
        Me.mnuSetupLicense.Tag = "Action.License"
        Me.mnuSetupLicense.Text = "License"
        Me.mnuSetupLicense.ToolTipText = "Update your user license"
        '
        'mnuAdmin
        '
        Me.mnuAdmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdminUsers, Me.mnuAdminRoles, Me.sepAdminRes, Me.mnuAdminResources, Me.mnuAdminTranslations, Me.sepAdminTables, Me.mnuAdminTableData})
        Me.mnuAdmin.Image = My.Resources.Resources.admin
        Me.mnuAdmin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdmin.Name = "mnuAdmin"
        Me.mnuAdmin.Size = New System.Drawing.Size(69, 20)
        Me.mnuAdmin.Tag = "Action.Admin"
        Me.mnuAdmin.Text = "&Admin"
        Me.mnuAdmin.ToolTipText = "Administer the application"
        '
        'mnuAdminUsers
        '
        Me.mnuAdminUsers.Enabled = False
        Me.mnuAdminUsers.Image = My.Resources.Resources.users
        Me.mnuAdminUsers.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdminUsers.Name = "mnuAdminUsers"
        Me.mnuAdminUsers.Size = New System.Drawing.Size(138, 22)
        Me.mnuAdminUsers.Tag = "Action.Users"
        Me.mnuAdminUsers.Text = "&Users"
        Me.mnuAdminUsers.ToolTipText = "Manage the available user accounts"
        '
        'mnuAdminRoles
        '
        Me.mnuAdminRoles.Enabled = False
        Me.mnuAdminRoles.Image = My.Resources.Resources.roles
        Me.mnuAdminRoles.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdminRoles.Name = "mnuAdminRoles"
        Me.mnuAdminRoles.Size = New System.Drawing.Size(138, 22)
        Me.mnuAdminRoles.Tag = "Action.Roles"
        Me.mnuAdminRoles.Text = "&Roles"
        Me.mnuAdminRoles.ToolTipText = "Manage the list of available roles"
        '
        'sepAdminRes
        '
        Me.sepAdminRes.Name = "sepAdminRes"
        Me.sepAdminRes.Size = New System.Drawing.Size(135, 6)
        '
        'mnuAdminResources
        '
        Me.mnuAdminResources.Enabled = False
        Me.mnuAdminResources.Image = My.Resources.Resources.links
        Me.mnuAdminResources.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdminResources.Name = "mnuAdminResources"
        Me.mnuAdminResources.Size = New System.Drawing.Size(138, 22)
        Me.mnuAdminResources.Tag = "Action.Resources"
        Me.mnuAdminResources.Text = "Re&sources"
        Me.mnuAdminResources.ToolTipText = "View/edit the list of additional resources"
        '
        'mnuAdminTranslations
        '
        Me.mnuAdminTranslations.Enabled = False
        Me.mnuAdminTranslations.Image = My.Resources.Resources.translate
        Me.mnuAdminTranslations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdminTranslations.Name = "mnuAdminTranslations"
        Me.mnuAdminTranslations.Size = New System.Drawing.Size(138, 22)
        Me.mnuAdminTranslations.Tag = "Action.Translations"
        Me.mnuAdminTranslations.Text = "&Translations"
        Me.mnuAdminTranslations.ToolTipText = "Edit the list of translations"
        '
        'sepAdminTables
        '
        Me.sepAdminTables.Name = "sepAdminTables"
        Me.sepAdminTables.Size = New System.Drawing.Size(135, 6)
        Me.sepAdminTables.Visible = False
        '
        'mnuAdminTableData
        '
        Me.mnuAdminTableData.Enabled = False
        Me.mnuAdminTableData.Image = My.Resources.Resources.data
        Me.mnuAdminTableData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAdminTableData.Name = "mnuAdminTableData"
        Me.mnuAdminTableData.Size = New System.Drawing.Size(138, 22)
        Me.mnuAdminTableData.Tag = "Action.TableData"
        Me.mnuAdminTableData.Text = "&Table Data"
        Me.mnuAdminTableData.ToolTipText = "View/Edit the table data"
        Me.mnuAdminTableData.Visible = False
        '
        'mnuUtils
        '
        Me.mnuUtils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilsDBManager, Me.mnuUtilsCleanup, Me.mnuUtilsZipDB, Me.sepUtilsBackup, Me.mnuUtilsBackup, Me.mnuUtilsRestore, Me.ToolStripSeparator2, Me.mnuUtilsExport, Me.mnuUtilsImport, Me.sepUtilsImport, Me.mnuUtilsUpdate, Me.mnuUtilsTranslation, Me.sepUtilsSettings, Me.mnuUtilsSettings})
        Me.mnuUtils.Image = My.Resources.Resources.settings
        Me.mnuUtils.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtils.Name = "mnuUtils"
        Me.mnuUtils.Size = New System.Drawing.Size(74, 20)
        Me.mnuUtils.Tag = "Action.Utilities"
        Me.mnuUtils.Text = "&Utilities"
        Me.mnuUtils.ToolTipText = "Access common utilities"
        '
        'mnuUtilsCleanup
        '
        Me.mnuUtilsCleanup.Enabled = False
        Me.mnuUtilsCleanup.Image = My.Resources.Resources.backup
        Me.mnuUtilsCleanup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsCleanup.Name = "mnuUtilsCleanup"
        Me.mnuUtilsCleanup.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsCleanup.Tag = "Action.CleanupDatabase"
        Me.mnuUtilsCleanup.Text = "&Clean-up Database"
        Me.mnuUtilsCleanup.ToolTipText = "Clean-up and compact your local database"
        '
        'mnuUtilsZipDB
        '
        Me.mnuUtilsZipDB.Enabled = False
        Me.mnuUtilsZipDB.Image = My.Resources.Resources.backup
        Me.mnuUtilsZipDB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsZipDB.Name = "mnuUtilsZipDB"
        Me.mnuUtilsZipDB.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsZipDB.Tag = "Action.ExportZipDB"
        Me.mnuUtilsZipDB.Text = "Export to NCDB Database"
        Me.mnuUtilsZipDB.ToolTipText = "Creates a custom Zip database from the existing SQL database"
        '
        'sepUtilsBackup
        '
        Me.sepUtilsBackup.Name = "sepUtilsBackup"
        Me.sepUtilsBackup.Size = New System.Drawing.Size(204, 6)
        '
        'mnuUtilsBackup
        '
        Me.mnuUtilsBackup.Enabled = False
        Me.mnuUtilsBackup.Image = My.Resources.Resources.export
        Me.mnuUtilsBackup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsBackup.Name = "mnuUtilsBackup"
        Me.mnuUtilsBackup.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsBackup.Tag = "Action.BackupDatabase"
        Me.mnuUtilsBackup.Text = "&Back-up Database"
        Me.mnuUtilsBackup.ToolTipText = "Backup your local database"
        '
        'mnuUtilsRestore
        '
        Me.mnuUtilsRestore.Enabled = False
        Me.mnuUtilsRestore.Image = My.Resources.Resources.import
        Me.mnuUtilsRestore.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsRestore.Name = "mnuUtilsRestore"
        Me.mnuUtilsRestore.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsRestore.Tag = "Action.RestoreDatabase"
        Me.mnuUtilsRestore.Text = "&Restore Database"
        Me.mnuUtilsRestore.ToolTipText = "Restore your local database from a back-up file"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(204, 6)
        '
        'mnuUtilsExport
        '
        Me.mnuUtilsExport.Enabled = False
        Me.mnuUtilsExport.Image = My.Resources.Resources.export
        Me.mnuUtilsExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsExport.Name = "mnuUtilsExport"
        Me.mnuUtilsExport.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsExport.Tag = "Action.ExportDatabase"
        Me.mnuUtilsExport.Text = "&Export Database"
        Me.mnuUtilsExport.ToolTipText = "Export your data to an export file"
        '
        'mnuUtilsImport
        '
        Me.mnuUtilsImport.Enabled = False
        Me.mnuUtilsImport.Image = My.Resources.Resources.import
        Me.mnuUtilsImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsImport.Name = "mnuUtilsImport"
        Me.mnuUtilsImport.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsImport.Tag = "Action.ImportDatabase"
        Me.mnuUtilsImport.Text = "&Import Database"
        Me.mnuUtilsImport.ToolTipText = "Import data files into your database"
        '
        'sepUtilsImport
        '
        Me.sepUtilsImport.Name = "sepUtilsImport"
        Me.sepUtilsImport.Size = New System.Drawing.Size(204, 6)
        '
        'mnuUtilsUpdate
        '
        Me.mnuUtilsUpdate.Enabled = False
        Me.mnuUtilsUpdate.Image = My.Resources.Resources.import
        Me.mnuUtilsUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsUpdate.Name = "mnuUtilsUpdate"
        Me.mnuUtilsUpdate.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsUpdate.Tag = "Action.ImportUpdates"
        Me.mnuUtilsUpdate.Text = "Import &Data Updates"
        Me.mnuUtilsUpdate.ToolTipText = "Imports a selected data update"
        '
        'mnuUtilsTranslation
        '
        Me.mnuUtilsTranslation.Enabled = False
        Me.mnuUtilsTranslation.Image = My.Resources.Resources.import
        Me.mnuUtilsTranslation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsTranslation.Name = "mnuUtilsTranslation"
        Me.mnuUtilsTranslation.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsTranslation.Tag = "Action.ImportTranslation"
        Me.mnuUtilsTranslation.Text = "Import &Language Pack"
        Me.mnuUtilsTranslation.ToolTipText = "Imports a selected language pack"
        '
        'sepUtilsSettings
        '
        Me.sepUtilsSettings.Name = "sepUtilsSettings"
        Me.sepUtilsSettings.Size = New System.Drawing.Size(204, 6)
        '
        'mnuUtilsSettings
        '
        Me.mnuUtilsSettings.Image = My.Resources.Resources.paper
        Me.mnuUtilsSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsSettings.Name = "mnuUtilsSettings"
        Me.mnuUtilsSettings.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsSettings.Tag = "Action.ExportSettings"
        Me.mnuUtilsSettings.Text = "Export &Settings"
        Me.mnuUtilsSettings.ToolTipText = "Exports the local settings to a distributable settings file"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpTOC, Me.sepHelpRes, Me.mnuHelpRes, Me.sepHelpLicense, Me.mnuHelpDisclaim, Me.mnuHelpImprove, Me.mnuHelpAcknow, Me.mnuHelpSupport, Me.mnuHelpVersion, Me.sepHelpUpdate, Me.mnuHelpUpdate})
        Me.mnuHelp.Image = My.Resources.Resources.help
        Me.mnuHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(58, 20)
        Me.mnuHelp.Tag = "Action.Help"
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.ToolTipText = "Access help for this form"
        '
        'mnuHelpTOC
        '
        Me.mnuHelpTOC.Image = My.Resources.Resources.help
        Me.mnuHelpTOC.Name = "mnuHelpTOC"
        Me.mnuHelpTOC.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpTOC.Tag = "Action.TOC"
        Me.mnuHelpTOC.Text = "&Table of Contents"
        Me.mnuHelpTOC.ToolTipText = "Access the Help table of contents"
        '
        'sepHelpRes
        '
        Me.sepHelpRes.Name = "sepHelpRes"
        Me.sepHelpRes.Size = New System.Drawing.Size(192, 6)
        '
        'mnuHelpRes
        '
        Me.mnuHelpRes.Image = My.Resources.Resources.links
        Me.mnuHelpRes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpRes.Name = "mnuHelpRes"
        Me.mnuHelpRes.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpRes.Tag = "Action.AddRes"
        Me.mnuHelpRes.Text = "Additional &Resources"
        Me.mnuHelpRes.ToolTipText = "Access the additional resources"
        '
        'sepHelpLicense
        '
        Me.sepHelpLicense.Name = "sepHelpLicense"
        Me.sepHelpLicense.Size = New System.Drawing.Size(192, 6)
        '
        'mnuHelpDisclaim
        '
        Me.mnuHelpDisclaim.Image = My.Resources.Resources.paper
        Me.mnuHelpDisclaim.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpDisclaim.Name = "mnuHelpDisclaim"
        Me.mnuHelpDisclaim.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpDisclaim.Tag = "Action.Disclaimer"
        Me.mnuHelpDisclaim.Text = "&Disclaimer and Terms"
        Me.mnuHelpDisclaim.ToolTipText = "View the disclaimer and terms of use"
        '
        'mnuHelpImprove
        '
        Me.mnuHelpImprove.Image = My.Resources.Resources.improve
        Me.mnuHelpImprove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpImprove.Name = "mnuHelpImprove"
        Me.mnuHelpImprove.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpImprove.Tag = "Action.ImproveProg"
        Me.mnuHelpImprove.Text = "&Improvement Program"
        Me.mnuHelpImprove.ToolTipText = "Participate in the Application Improvement Program"
        '
        'mnuHelpAcknow
        '
        Me.mnuHelpAcknow.Image = My.Resources.Resources.users
        Me.mnuHelpAcknow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpAcknow.Name = "mnuHelpAcknow"
        Me.mnuHelpAcknow.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpAcknow.Tag = "Action.Acknowledgements"
        Me.mnuHelpAcknow.Text = "&Acknowledgements"
        Me.mnuHelpAcknow.ToolTipText = "View the acknowledgements"
        '
        'mnuHelpSupport
        '
        Me.mnuHelpSupport.Image = My.Resources.Resources.support
        Me.mnuHelpSupport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpSupport.Name = "mnuHelpSupport"
        Me.mnuHelpSupport.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpSupport.Tag = "Action.SupportInfo"
        Me.mnuHelpSupport.Text = "&Support Information"
        Me.mnuHelpSupport.ToolTipText = "View the support contact information"
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Image = My.Resources.Resources.cow
        Me.mnuHelpVersion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpVersion.Tag = "Action.VersionInfo"
        Me.mnuHelpVersion.Text = "&Version Information"
        Me.mnuHelpVersion.ToolTipText = "View the version information" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'sepHelpUpdate
        '
        Me.sepHelpUpdate.Name = "sepHelpUpdate"
        Me.sepHelpUpdate.Size = New System.Drawing.Size(192, 6)
        '
        'mnuHelpUpdate
        '
        Me.mnuHelpUpdate.Image = My.Resources.Resources.cow
        Me.mnuHelpUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelpUpdate.Name = "mnuHelpUpdate"
        Me.mnuHelpUpdate.Size = New System.Drawing.Size(195, 22)
        Me.mnuHelpUpdate.Tag = "Action.CheckUpdates"
        Me.mnuHelpUpdate.Text = "Check for &Updates"
        Me.mnuHelpUpdate.ToolTipText = "Check for program updates (Internet connection required)"
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.close
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(53, 20)
        Me.mnuExit.Tag = "Action.Exit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuExit.ToolTipText = "Exit the application"
        '
        'mnuWindow
        '
        Me.mnuWindow.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.mnuWindow.Size = New System.Drawing.Size(63, 20)
        Me.mnuWindow.Tag = "Action.Window"
        Me.mnuWindow.Text = "&Window"
        Me.mnuWindow.ToolTipText = "View the list of open forms"
        '
        'mnuStatus
        '
        Me.mnuStatus.AllowMerge = False
        Me.mnuStatus.AutoSize = False
        Me.mnuStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statSpace0, Me.lblVersion, Me.statVersion, Me.statSpace1, Me.lblConnection, Me.statConnection, Me.statSpace2, Me.lblUser, Me.statUser, Me.statSpace3, Me.lblLicense, Me.statLicense, Me.statSpace4, Me.lblExpire, Me.statExpire})
        Me.mnuStatus.Location = New System.Drawing.Point(0, 313)
        Me.mnuStatus.Name = "mnuStatus"
        Me.mnuStatus.Size = New System.Drawing.Size(784, 22)
        Me.mnuStatus.SizingGrip = False
        Me.mnuStatus.TabIndex = 3
        '
        'statSpace0
        '
        Me.statSpace0.AutoSize = False
        Me.statSpace0.Name = "statSpace0"
        Me.statSpace0.Size = New System.Drawing.Size(10, 17)
        '
        'lblVersion
        '
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(49, 17)
        Me.lblVersion.Tag = "Label.Version"
        Me.lblVersion.Text = "Version:"
        '
        'statVersion
        '
        Me.statVersion.Name = "statVersion"
        Me.statVersion.Size = New System.Drawing.Size(88, 17)
        Me.statVersion.Text = "$APPVERSION$"
        '
        'statSpace1
        '
        Me.statSpace1.AutoSize = False
        Me.statSpace1.Name = "statSpace1"
        Me.statSpace1.Size = New System.Drawing.Size(10, 17)
        '
        'lblConnection
        '
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(72, 17)
        Me.lblConnection.Tag = "Label.Connection"
        Me.lblConnection.Text = "Connection:"
        '
        'statConnection
        '
        Me.statConnection.Name = "statConnection"
        Me.statConnection.Size = New System.Drawing.Size(96, 17)
        Me.statConnection.Text = "$CONNECTION$"
        '
        'statSpace2
        '
        Me.statSpace2.AutoSize = False
        Me.statSpace2.Name = "statSpace2"
        Me.statSpace2.Size = New System.Drawing.Size(10, 17)
        '
        'lblUser
        '
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(68, 17)
        Me.lblUser.Tag = "Label.UserName"
        Me.lblUser.Text = "User Name:"
        '
        'statUser
        '
        Me.statUser.Name = "statUser"
        Me.statUser.Size = New System.Drawing.Size(68, 17)
        Me.statUser.Text = "$APPUSER$"
        '
        'statSpace3
        '
        Me.statSpace3.AutoSize = False
        Me.statSpace3.Name = "statSpace3"
        Me.statSpace3.Size = New System.Drawing.Size(10, 17)
        '
        'lblLicense
        '
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(49, 17)
        Me.lblLicense.Tag = "Label.License"
        Me.lblLicense.Text = "License:"
        '
        'statLicense
        '
        Me.statLicense.Name = "statLicense"
        Me.statLicense.Size = New System.Drawing.Size(90, 17)
        Me.statLicense.Text = "$LICENSETYPE$"
        '
        'statSpace4
        '
        Me.statSpace4.AutoSize = False
        Me.statSpace4.Name = "statSpace4"
        Me.statSpace4.Size = New System.Drawing.Size(10, 17)
        '
        'lblExpire
        '
        Me.lblExpire.Name = "lblExpire"
        Me.lblExpire.Size = New System.Drawing.Size(65, 17)
        Me.lblExpire.Tag = "Label.Expires"
        Me.lblExpire.Text = "Expires On:"
        '
        'statExpire
        '
        Me.statExpire.Name = "statExpire"
        Me.statExpire.Size = New System.Drawing.Size(99, 17)
        Me.statExpire.Text = "$LICENSEEXPIRE$"
        '
        'mnuUtilsDBManager
        '
        Me.mnuUtilsDBManager.Enabled = False
        Me.mnuUtilsDBManager.Image = My.Resources.Resources.backup
        Me.mnuUtilsDBManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUtilsDBManager.Name = "mnuUtilsDBManager"
        Me.mnuUtilsDBManager.Size = New System.Drawing.Size(207, 22)
        Me.mnuUtilsDBManager.Tag = "Action.DatabaseManager"
        Me.mnuUtilsDBManager.Text = "Database &Manager"
        Me.mnuUtilsDBManager.ToolTipText = "Clean-up and compact your local database"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(784, 335)
        Me.Controls.Add(Me.mnuStatus)
        Me.Controls.Add(Me.mnuMain)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "mdiMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Title.AppName"
        Me.Text = "NittanyCow"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.mnuStatus.ResumeLayout(False)
        Me.mnuStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupNetwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdminTranslations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupApplication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepSetupSets As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAdminUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdminRoles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpImprove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTOC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepHelpLicense As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpDisclaim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAcknow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepHelpRes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepSetupAccess As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSetupClients As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupMills As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtils As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsCleanup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statSpace2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblConnection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statConnection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sepUtilsImport As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtilsUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsTranslation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statSpace1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblLicense As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statLicense As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statSpace3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statSpace0 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuAdminTableData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeeds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsMill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsCommercial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepAdminTables As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepUtilsSettings As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtilsSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepAdminRes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAdminResources As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRationsCatalogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRationsRations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepRationsRations As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSetupBreeds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepFeedsMixes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMixesUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMixesMill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepSetupBreeds As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSetupBalnFeeds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepFeedsLabSamples As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLabSamples As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRationsFormulations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsSamples As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSetupLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepHelpUpdate As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statSpace4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statExpire As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblExpire As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sepUtilsBackup As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtilsBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtilsZipDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilsDBManager As System.Windows.Forms.ToolStripMenuItem


End Class
