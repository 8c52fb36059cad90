Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the controls first, then gives each record kind (ration, mix, feed, sample, client,
    ''' mill) and each filter list separate backup and restore instances, so the two wizards never
    ''' share selections.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The selections and filter lists start empty and fill as the user works through the
        ' pages.
        selBackupRation = New Collection
        selBackupMix = New Collection
        selBackupFeed = New Collection
        selBackupSample = New Collection
        selBackupClient = New Collection
        selBackupMill = New Collection
        lstBackupMixSource = New ArrayList
        lstBackupFeedSource = New ArrayList
        lstBackupMixType = New ArrayList
        lstBackupFeedType = New ArrayList
        lstBackupSampleType = New ArrayList

        ' The restore fields mirror the backup ones one for one, so adding a record kind needs a
        ' new field in both groups.
        selRestoreRation = New Collection
        selRestoreMix = New Collection
        selRestoreFeed = New Collection
        selRestoreSample = New Collection
        selRestoreClient = New Collection
        selRestoreMill = New Collection
        lstRestoreMixSource = New ArrayList
        lstRestoreFeedSource = New ArrayList
        lstRestoreMixType = New ArrayList
        lstRestoreFeedType = New ArrayList
        lstRestoreSampleType = New ArrayList

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpBackup = New System.Windows.Forms.TabPage
        Me.tpRestore = New System.Windows.Forms.TabPage
        Me.tabBackup = New System.Windows.Forms.TabControl
        Me.tpBackupBegin = New System.Windows.Forms.TabPage
        Me.tpBackupRation = New System.Windows.Forms.TabPage
        Me.scBackupBegin = New System.Windows.Forms.SplitContainer
        Me.scBackupFinal = New System.Windows.Forms.SplitContainer
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.butBackupFinish = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.tpBackupFinal = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.butBackupFile = New System.Windows.Forms.Button
        Me.txtBackupFile = New System.Windows.Forms.TextBox
        Me.lblArchiveFile = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.rbBackupSelect = New System.Windows.Forms.RadioButton
        Me.butBackupBegin = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbBackupAll = New System.Windows.Forms.RadioButton
        Me.scBackupRation = New System.Windows.Forms.SplitContainer
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.butBackupRationPrev = New System.Windows.Forms.Button
        Me.butBackupRationNext = New System.Windows.Forms.Button
        Me.butBackupFinalPrev = New System.Windows.Forms.Button
        Me.rbBackupRationAll = New System.Windows.Forms.RadioButton
        Me.rbBackupRationSelect = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.ddBackupRationMill = New System.Windows.Forms.ComboBox
        Me.lblMillRef = New System.Windows.Forms.Label
        Me.ddBackupRationClient = New System.Windows.Forms.ComboBox
        Me.lblClientRef = New System.Windows.Forms.Label
        Me.ddBackupRationType = New System.Windows.Forms.ComboBox
        Me.lblRationType = New System.Windows.Forms.Label
        Me.ddBackupRationCatalog = New System.Windows.Forms.ComboBox
        Me.lblCatalog = New System.Windows.Forms.Label
        Me.lblFilterInstructions = New System.Windows.Forms.Label
        Me.scBackupRationContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupRation = New System.Windows.Forms.DataGridView
        Me.tpBackupMix = New System.Windows.Forms.TabPage
        Me.scBackupMix = New System.Windows.Forms.SplitContainer
        Me.ddBackupMixMill = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ddBackupMixClient = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ddBackupMixType = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ddBackupMixSource = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.rbBackupMixSelect = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.rbBackupMixAll = New System.Windows.Forms.RadioButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.scBackupMixContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupMix = New System.Windows.Forms.DataGridView
        Me.butBackupMixPrev = New System.Windows.Forms.Button
        Me.butBackupMixNext = New System.Windows.Forms.Button
        Me.gvBackupRation_RationID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupRation_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupRation_RationDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupRation_RationName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupRation_CatalogName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupMix_MixID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupMix_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupMix_MixDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupMix_MixName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpBackupFeed = New System.Windows.Forms.TabPage
        Me.scBackupFeed = New System.Windows.Forms.SplitContainer
        Me.ddBackupFeedMill = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.ddBackupFeedClient = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.ddBackupFeedType = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ddBackupFeedSource = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.rbBackupFeedSelect = New System.Windows.Forms.RadioButton
        Me.Label33 = New System.Windows.Forms.Label
        Me.rbBackupFeedAll = New System.Windows.Forms.RadioButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.scBackupFeedContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupFeed = New System.Windows.Forms.DataGridView
        Me.butBackupFeedPrev = New System.Windows.Forms.Button
        Me.butBackupFeedNext = New System.Windows.Forms.Button
        Me.tpBackupSample = New System.Windows.Forms.TabPage
        Me.scBackupSample = New System.Windows.Forms.SplitContainer
        Me.ddBackupSampleMill = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.ddBackupSampleClient = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.ddBackupSampleType = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.ddBackupSampleLab = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.rbBackupSampleSelect = New System.Windows.Forms.RadioButton
        Me.Label41 = New System.Windows.Forms.Label
        Me.rbBackupSampleAll = New System.Windows.Forms.RadioButton
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.scBackupSampleContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupSample = New System.Windows.Forms.DataGridView
        Me.butBackupSamplePrev = New System.Windows.Forms.Button
        Me.butBackupSampleNext = New System.Windows.Forms.Button
        Me.gvBackupFeed_FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupFeed_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupFeed_FeedType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupFeed_FeedRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupFeed_FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupSample_FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupSample_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupSample_LabName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupSample_FeedType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupSample_FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpBackupClient = New System.Windows.Forms.TabPage
        Me.tpBackupMill = New System.Windows.Forms.TabPage
        Me.scBackupClient = New System.Windows.Forms.SplitContainer
        Me.rbBackupClientSelect = New System.Windows.Forms.RadioButton
        Me.Label49 = New System.Windows.Forms.Label
        Me.rbBackupClientAll = New System.Windows.Forms.RadioButton
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.scBackupClientContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupClient = New System.Windows.Forms.DataGridView
        Me.gvBackupClient_ClientID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupClient_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupClient_ClientRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupClient_ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.butBackupClientPrev = New System.Windows.Forms.Button
        Me.butBackupClientNext = New System.Windows.Forms.Button
        Me.scBackupMill = New System.Windows.Forms.SplitContainer
        Me.rbBackupMillSelect = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.rbBackupMillAll = New System.Windows.Forms.RadioButton
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.scBackupMillContent = New System.Windows.Forms.SplitContainer
        Me.gvBackupMill = New System.Windows.Forms.DataGridView
        Me.gvBackupMill_MillID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupMill_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvBackupMill_MillRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvBackupMill_MillName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.butBackupMillPrev = New System.Windows.Forms.Button
        Me.butBackupMillNext = New System.Windows.Forms.Button
        Me.butBackupCancel = New System.Windows.Forms.Button
        Me.butBackupRationCancel = New System.Windows.Forms.Button
        Me.butBackupMixCancel = New System.Windows.Forms.Button
        Me.butBackupFeedCancel = New System.Windows.Forms.Button
        Me.butBackupSampleCancel = New System.Windows.Forms.Button
        Me.butBackupClientCancel = New System.Windows.Forms.Button
        Me.butBackupMillCancel = New System.Windows.Forms.Button
        Me.butBackupFinalCancel = New System.Windows.Forms.Button
        Me.tabRestore = New System.Windows.Forms.TabControl
        Me.tpRestoreBegin = New System.Windows.Forms.TabPage
        Me.tpRestoreRation = New System.Windows.Forms.TabPage
        Me.scRestoreBegin = New System.Windows.Forms.SplitContainer
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.butRestoreCancel = New System.Windows.Forms.Button
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.rbRestoreSelect = New System.Windows.Forms.RadioButton
        Me.butRestoreBegin = New System.Windows.Forms.Button
        Me.Label60 = New System.Windows.Forms.Label
        Me.rbRestoreAll = New System.Windows.Forms.RadioButton
        Me.butRestoreFile = New System.Windows.Forms.Button
        Me.txtRestoreFile = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.tpRestoreMix = New System.Windows.Forms.TabPage
        Me.tpRestoreFeed = New System.Windows.Forms.TabPage
        Me.tpRestoreSample = New System.Windows.Forms.TabPage
        Me.tpRestoreClient = New System.Windows.Forms.TabPage
        Me.tpRestoreMill = New System.Windows.Forms.TabPage
        Me.tpRestoreFinal = New System.Windows.Forms.TabPage
        Me.scRestoreRation = New System.Windows.Forms.SplitContainer
        Me.ddRestoreRationMill = New System.Windows.Forms.ComboBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.ddRestoreRationClient = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.ddRestoreRationType = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.ddRestoreRationCatalog = New System.Windows.Forms.ComboBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.rbRestoreRationSelect = New System.Windows.Forms.RadioButton
        Me.Label68 = New System.Windows.Forms.Label
        Me.rbRestoreRationAll = New System.Windows.Forms.RadioButton
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.gvRestoreRation = New System.Windows.Forms.DataGridView
        Me.butRestoreRationCancel = New System.Windows.Forms.Button
        Me.butRestoreRationPrev = New System.Windows.Forms.Button
        Me.butRestoreRationNext = New System.Windows.Forms.Button
        Me.scRestoreMix = New System.Windows.Forms.SplitContainer
        Me.scRestoreFeed = New System.Windows.Forms.SplitContainer
        Me.scRestoreSample = New System.Windows.Forms.SplitContainer
        Me.scRestoreClient = New System.Windows.Forms.SplitContainer
        Me.scRestoreMill = New System.Windows.Forms.SplitContainer
        Me.scRestoreFinal = New System.Windows.Forms.SplitContainer
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.butRestoreFinalCancel = New System.Windows.Forms.Button
        Me.butRestoreFinalPrev = New System.Windows.Forms.Button
        Me.butRestoreFinish = New System.Windows.Forms.Button
        Me.Label75 = New System.Windows.Forms.Label
        Me.ddRestoreMixMill = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.ddRestoreMixClient = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.ddRestoreMixType = New System.Windows.Forms.ComboBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.ddRestoreMixSource = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.rbRestoreMixSelect = New System.Windows.Forms.RadioButton
        Me.Label76 = New System.Windows.Forms.Label
        Me.rbRestoreMixAll = New System.Windows.Forms.RadioButton
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.scRestoreMixContent = New System.Windows.Forms.SplitContainer
        Me.gvRestoreMix = New System.Windows.Forms.DataGridView
        Me.butRestoreMixCancel = New System.Windows.Forms.Button
        Me.butRestoreMixPrev = New System.Windows.Forms.Button
        Me.butRestoreMixNext = New System.Windows.Forms.Button
        Me.ddRestoreFeedMill = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.ddRestoreFeedClient = New System.Windows.Forms.ComboBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.ddRestoreFeedType = New System.Windows.Forms.ComboBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.ddRestoreFeedSource = New System.Windows.Forms.ComboBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.rbRestoreFeedSelect = New System.Windows.Forms.RadioButton
        Me.Label84 = New System.Windows.Forms.Label
        Me.rbRestoreFeedAll = New System.Windows.Forms.RadioButton
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.scRestoreFeedContent = New System.Windows.Forms.SplitContainer
        Me.gvRestoreFeed = New System.Windows.Forms.DataGridView
        Me.butRestoreFeedCancel = New System.Windows.Forms.Button
        Me.butRestoreFeedPrev = New System.Windows.Forms.Button
        Me.butRestoreFeedNext = New System.Windows.Forms.Button
        Me.ddRestoreSampleMill = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.ddRestoreSampleClient = New System.Windows.Forms.ComboBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.ddRestoreSampleType = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.ddRestoreSampleLab = New System.Windows.Forms.ComboBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.rbRestoreSampleSelect = New System.Windows.Forms.RadioButton
        Me.Label92 = New System.Windows.Forms.Label
        Me.rbRestoreSampleAll = New System.Windows.Forms.RadioButton
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.scRestoreSampleContent = New System.Windows.Forms.SplitContainer
        Me.gvRestoreSample = New System.Windows.Forms.DataGridView
        Me.butRestoreSampleCancel = New System.Windows.Forms.Button
        Me.butRestoreSamplePrev = New System.Windows.Forms.Button
        Me.butRestoreSampleNext = New System.Windows.Forms.Button
        Me.rbRestoreClientSelect = New System.Windows.Forms.RadioButton
        Me.Label95 = New System.Windows.Forms.Label
        Me.rbRestoreClientAll = New System.Windows.Forms.RadioButton
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.rbRestoreMillSelect = New System.Windows.Forms.RadioButton
        Me.Label98 = New System.Windows.Forms.Label
        Me.rbRestoreMillAll = New System.Windows.Forms.RadioButton
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.scRestoreClientContent = New System.Windows.Forms.SplitContainer
        Me.gvRestoreClient = New System.Windows.Forms.DataGridView
        Me.butRestoreClientCancel = New System.Windows.Forms.Button
        Me.butRestoreClientPrev = New System.Windows.Forms.Button
        Me.butRestoreClientNext = New System.Windows.Forms.Button
        Me.scRestoreMillContent = New System.Windows.Forms.SplitContainer
        Me.gvRestoreMill = New System.Windows.Forms.DataGridView
        Me.butRestoreMillCancel = New System.Windows.Forms.Button
        Me.butRestoreMillPrev = New System.Windows.Forms.Button
        Me.butRestoreMillNext = New System.Windows.Forms.Button
        Me.gvRestoreRation_RationID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreRation_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreRation_RationDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreRation_RationName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreRation_CatalogName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMix_MixID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMix_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreMix_MixDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMix_MixName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreFeed_FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreFeed_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreFeed_FeedType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreFeed_FeedRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreFeed_FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreSample_FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreSample_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreSample_LabName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreSample_FeedType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreSample_FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreClient_ClientID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreClient_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreClient_ClientRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreClient_ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMill_MillID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMill_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gvRestoreMill_MillRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gvRestoreMill_MillName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpConvert = New System.Windows.Forms.TabPage
        Me.butConvertSQL = New System.Windows.Forms.Button
        Me.butCleanUp = New System.Windows.Forms.Button
        Me.tabMain.SuspendLayout()
        Me.tpBackup.SuspendLayout()
        Me.tabBackup.SuspendLayout()
        Me.tpBackupBegin.SuspendLayout()
        Me.scBackupBegin.Panel1.SuspendLayout()
        Me.scBackupBegin.Panel2.SuspendLayout()
        Me.scBackupBegin.SuspendLayout()
        Me.tpBackupRation.SuspendLayout()
        Me.scBackupRation.Panel1.SuspendLayout()
        Me.scBackupRation.Panel2.SuspendLayout()
        Me.scBackupRation.SuspendLayout()
        Me.scBackupRationContent.Panel1.SuspendLayout()
        Me.scBackupRationContent.Panel2.SuspendLayout()
        Me.scBackupRationContent.SuspendLayout()
        CType(Me.gvBackupRation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupMix.SuspendLayout()
        Me.scBackupMix.Panel1.SuspendLayout()
        Me.scBackupMix.Panel2.SuspendLayout()
        Me.scBackupMix.SuspendLayout()
        Me.scBackupMixContent.Panel1.SuspendLayout()
        Me.scBackupMixContent.Panel2.SuspendLayout()
        Me.scBackupMixContent.SuspendLayout()
        CType(Me.gvBackupMix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupFeed.SuspendLayout()
        Me.scBackupFeed.Panel1.SuspendLayout()
        Me.scBackupFeed.Panel2.SuspendLayout()
        Me.scBackupFeed.SuspendLayout()
        Me.scBackupFeedContent.Panel1.SuspendLayout()
        Me.scBackupFeedContent.Panel2.SuspendLayout()
        Me.scBackupFeedContent.SuspendLayout()
        CType(Me.gvBackupFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupSample.SuspendLayout()
        Me.scBackupSample.Panel1.SuspendLayout()
        Me.scBackupSample.Panel2.SuspendLayout()
        Me.scBackupSample.SuspendLayout()
        Me.scBackupSampleContent.Panel1.SuspendLayout()
        Me.scBackupSampleContent.Panel2.SuspendLayout()
        Me.scBackupSampleContent.SuspendLayout()
        CType(Me.gvBackupSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupClient.SuspendLayout()
        Me.scBackupClient.Panel1.SuspendLayout()
        Me.scBackupClient.Panel2.SuspendLayout()
        Me.scBackupClient.SuspendLayout()
        Me.scBackupClientContent.Panel1.SuspendLayout()
        Me.scBackupClientContent.Panel2.SuspendLayout()
        Me.scBackupClientContent.SuspendLayout()
        CType(Me.gvBackupClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupMill.SuspendLayout()
        Me.scBackupMill.Panel1.SuspendLayout()
        Me.scBackupMill.Panel2.SuspendLayout()
        Me.scBackupMill.SuspendLayout()
        Me.scBackupMillContent.Panel1.SuspendLayout()
        Me.scBackupMillContent.Panel2.SuspendLayout()
        Me.scBackupMillContent.SuspendLayout()
        CType(Me.gvBackupMill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackupFinal.SuspendLayout()
        Me.scBackupFinal.Panel1.SuspendLayout()
        Me.scBackupFinal.Panel2.SuspendLayout()
        Me.scBackupFinal.SuspendLayout()
        Me.tpRestore.SuspendLayout()
        Me.tabRestore.SuspendLayout()
        Me.tpRestoreBegin.SuspendLayout()
        Me.scRestoreBegin.Panel1.SuspendLayout()
        Me.scRestoreBegin.Panel2.SuspendLayout()
        Me.scRestoreBegin.SuspendLayout()
        Me.tpRestoreRation.SuspendLayout()
        Me.scRestoreRation.Panel1.SuspendLayout()
        Me.scRestoreRation.Panel2.SuspendLayout()
        Me.scRestoreRation.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.gvRestoreRation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreMix.SuspendLayout()
        Me.scRestoreMix.Panel1.SuspendLayout()
        Me.scRestoreMix.Panel2.SuspendLayout()
        Me.scRestoreMix.SuspendLayout()
        Me.scRestoreMixContent.Panel1.SuspendLayout()
        Me.scRestoreMixContent.Panel2.SuspendLayout()
        Me.scRestoreMixContent.SuspendLayout()
        CType(Me.gvRestoreMix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreFeed.SuspendLayout()
        Me.scRestoreFeed.Panel1.SuspendLayout()
        Me.scRestoreFeed.Panel2.SuspendLayout()
        Me.scRestoreFeed.SuspendLayout()
        Me.scRestoreFeedContent.Panel1.SuspendLayout()
        Me.scRestoreFeedContent.Panel2.SuspendLayout()
        Me.scRestoreFeedContent.SuspendLayout()
        CType(Me.gvRestoreFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreSample.SuspendLayout()
        Me.scRestoreSample.Panel1.SuspendLayout()
        Me.scRestoreSample.Panel2.SuspendLayout()
        Me.scRestoreSample.SuspendLayout()
        Me.scRestoreSampleContent.Panel1.SuspendLayout()
        Me.scRestoreSampleContent.Panel2.SuspendLayout()
        Me.scRestoreSampleContent.SuspendLayout()
        CType(Me.gvRestoreSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreClient.SuspendLayout()
        Me.scRestoreClient.Panel1.SuspendLayout()
        Me.scRestoreClient.Panel2.SuspendLayout()
        Me.scRestoreClient.SuspendLayout()
        Me.scRestoreClientContent.Panel1.SuspendLayout()
        Me.scRestoreClientContent.Panel2.SuspendLayout()
        Me.scRestoreClientContent.SuspendLayout()
        CType(Me.gvRestoreClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreMill.SuspendLayout()
        Me.scRestoreMill.Panel1.SuspendLayout()
        Me.scRestoreMill.Panel2.SuspendLayout()
        Me.scRestoreMill.SuspendLayout()
        Me.scRestoreMillContent.Panel1.SuspendLayout()
        Me.scRestoreMillContent.Panel2.SuspendLayout()
        Me.scRestoreMillContent.SuspendLayout()
        CType(Me.gvRestoreMill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRestoreFinal.SuspendLayout()
        Me.scRestoreFinal.Panel1.SuspendLayout()
        Me.scRestoreFinal.Panel2.SuspendLayout()
        Me.scRestoreFinal.SuspendLayout()
        Me.tpConvert.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabMain.Controls.Add(Me.tpBackup)
        Me.tabMain.Controls.Add(Me.tpRestore)
        Me.tabMain.Controls.Add(Me.tpConvert)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(799, 450)
        Me.tabMain.TabIndex = 0
        '
        'tpBackup
        '
        Me.tpBackup.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackup.Controls.Add(Me.tabBackup)
        Me.tpBackup.Location = New System.Drawing.Point(4, 4)
        Me.tpBackup.Name = "tpBackup"
        Me.tpBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackup.Size = New System.Drawing.Size(791, 424)
        Me.tpBackup.TabIndex = 0
        Me.tpBackup.Tag = "Title.Backup"
        Me.tpBackup.Text = "Backup"
        '
        'tabBackup
        '
        Me.tabBackup.Controls.Add(Me.tpBackupBegin)
        Me.tabBackup.Controls.Add(Me.tpBackupRation)
        Me.tabBackup.Controls.Add(Me.tpBackupMix)
        Me.tabBackup.Controls.Add(Me.tpBackupFeed)
        Me.tabBackup.Controls.Add(Me.tpBackupSample)
        Me.tabBackup.Controls.Add(Me.tpBackupClient)
        Me.tabBackup.Controls.Add(Me.tpBackupMill)
        Me.tabBackup.Controls.Add(Me.tpBackupFinal)
        Me.tabBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabBackup.Location = New System.Drawing.Point(3, 3)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.SelectedIndex = 0
        Me.tabBackup.Size = New System.Drawing.Size(785, 418)
        Me.tabBackup.TabIndex = 0
        '
        'tpBackupBegin
        '
        Me.tpBackupBegin.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupBegin.Controls.Add(Me.scBackupBegin)
        Me.tpBackupBegin.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupBegin.Name = "tpBackupBegin"
        Me.tpBackupBegin.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupBegin.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupBegin.TabIndex = 0
        Me.tpBackupBegin.Text = "Backup Operation"
        '
        'scBackupBegin
        '
        Me.scBackupBegin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupBegin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupBegin.IsSplitterFixed = True
        Me.scBackupBegin.Location = New System.Drawing.Point(3, 3)
        Me.scBackupBegin.Name = "scBackupBegin"
        '
        'scBackupBegin.Panel1
        '
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label9)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label8)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label7)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label6)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label5)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label4)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label3)
        Me.scBackupBegin.Panel1.Controls.Add(Me.Label2)
        '
        'scBackupBegin.Panel2
        '
        Me.scBackupBegin.Panel2.Controls.Add(Me.butBackupCancel)
        Me.scBackupBegin.Panel2.Controls.Add(Me.Label11)
        Me.scBackupBegin.Panel2.Controls.Add(Me.Label10)
        Me.scBackupBegin.Panel2.Controls.Add(Me.rbBackupSelect)
        Me.scBackupBegin.Panel2.Controls.Add(Me.butBackupBegin)
        Me.scBackupBegin.Panel2.Controls.Add(Me.Label1)
        Me.scBackupBegin.Panel2.Controls.Add(Me.rbBackupAll)
        Me.scBackupBegin.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupBegin.Size = New System.Drawing.Size(771, 386)
        Me.scBackupBegin.SplitterDistance = 257
        Me.scBackupBegin.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 228)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "* Share data with a colleague"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(166, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "* Migrate data to another database"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(197, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "* Archive data that is no longer needed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(204, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "* Protect your data from a computer crash"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 43)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Use the backup operations wizard for the following purposes:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(13, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(231, 69)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "The backup operations wizard will walk you through the steps to backup your data." & _
            "  Select the desired operation to the right and click the Next button to procee" & _
            "d to the next step."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 72)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Backup operations can be performed to protect your data or to archive data that i" & _
            "s no longer needed.  You can backup all or selected parts of your database."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Tag = "Title.BackupOperations"
        Me.Label2.Text = "Backup Operations"
        '
        'butBackupCancel
        '
        Me.butBackupCancel.Location = New System.Drawing.Point(218, 350)
        Me.butBackupCancel.Name = "butBackupCancel"
        Me.butBackupCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupCancel.TabIndex = 2
        Me.butBackupCancel.Tag = "Action.Cancel"
        Me.butBackupCancel.Text = "&Cancel"
        Me.butBackupCancel.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(42, 140)
        Me.Label11.MaximumSize = New System.Drawing.Size(465, 50)
        Me.Label11.MinimumSize = New System.Drawing.Size(260, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(317, 50)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Backup only select tables or records.  You will be prompted to select the data to" & _
            " backup in subsequent tabs."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(42, 67)
        Me.Label10.MaximumSize = New System.Drawing.Size(465, 50)
        Me.Label10.MinimumSize = New System.Drawing.Size(260, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(317, 50)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Copy the current database to a backup file, including all information in the cur" & _
            "rent repository."
        '
        'rbBackupSelect
        '
        Me.rbBackupSelect.AutoSize = True
        Me.rbBackupSelect.Checked = True
        Me.rbBackupSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBackupSelect.Location = New System.Drawing.Point(26, 120)
        Me.rbBackupSelect.Name = "rbBackupSelect"
        Me.rbBackupSelect.Size = New System.Drawing.Size(165, 17)
        Me.rbBackupSelect.TabIndex = 1
        Me.rbBackupSelect.TabStop = True
        Me.rbBackupSelect.Text = "Select the data to backup"
        Me.rbBackupSelect.UseVisualStyleBackColor = True
        '
        'butBackupBegin
        '
        Me.butBackupBegin.Location = New System.Drawing.Point(422, 350)
        Me.butBackupBegin.Name = "butBackupBegin"
        Me.butBackupBegin.Size = New System.Drawing.Size(75, 23)
        Me.butBackupBegin.TabIndex = 3
        Me.butBackupBegin.Tag = "Action.Next"
        Me.butBackupBegin.Text = "&Next"
        Me.butBackupBegin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select the type of backup operation you would like to perform"
        '
        'rbBackupAll
        '
        Me.rbBackupAll.AutoSize = True
        Me.rbBackupAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBackupAll.Location = New System.Drawing.Point(26, 47)
        Me.rbBackupAll.Name = "rbBackupAll"
        Me.rbBackupAll.Size = New System.Drawing.Size(174, 17)
        Me.rbBackupAll.TabIndex = 0
        Me.rbBackupAll.Text = "Backup the entire database"
        Me.rbBackupAll.UseVisualStyleBackColor = True
        '
        'tpBackupRation
        '
        Me.tpBackupRation.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupRation.Controls.Add(Me.scBackupRation)
        Me.tpBackupRation.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupRation.Name = "tpBackupRation"
        Me.tpBackupRation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupRation.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupRation.TabIndex = 1
        Me.tpBackupRation.Text = "Select Rations"
        '
        'scBackupRation
        '
        Me.scBackupRation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupRation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupRation.IsSplitterFixed = True
        Me.scBackupRation.Location = New System.Drawing.Point(3, 3)
        Me.scBackupRation.Name = "scBackupRation"
        '
        'scBackupRation.Panel1
        '
        Me.scBackupRation.Panel1.Controls.Add(Me.ddBackupRationMill)
        Me.scBackupRation.Panel1.Controls.Add(Me.lblMillRef)
        Me.scBackupRation.Panel1.Controls.Add(Me.ddBackupRationClient)
        Me.scBackupRation.Panel1.Controls.Add(Me.lblClientRef)
        Me.scBackupRation.Panel1.Controls.Add(Me.ddBackupRationType)
        Me.scBackupRation.Panel1.Controls.Add(Me.lblRationType)
        Me.scBackupRation.Panel1.Controls.Add(Me.ddBackupRationCatalog)
        Me.scBackupRation.Panel1.Controls.Add(Me.lblCatalog)
        Me.scBackupRation.Panel1.Controls.Add(Me.lblFilterInstructions)
        Me.scBackupRation.Panel1.Controls.Add(Me.rbBackupRationSelect)
        Me.scBackupRation.Panel1.Controls.Add(Me.Label13)
        Me.scBackupRation.Panel1.Controls.Add(Me.rbBackupRationAll)
        Me.scBackupRation.Panel1.Controls.Add(Me.Label14)
        Me.scBackupRation.Panel1.Controls.Add(Me.Label15)
        '
        'scBackupRation.Panel2
        '
        Me.scBackupRation.Panel2.Controls.Add(Me.scBackupRationContent)
        Me.scBackupRation.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupRation.Size = New System.Drawing.Size(771, 386)
        Me.scBackupRation.SplitterDistance = 257
        Me.scBackupRation.TabIndex = 1
        '
        'ddBackupRationMill
        '
        Me.ddBackupRationMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupRationMill.FormattingEnabled = True
        Me.ddBackupRationMill.Location = New System.Drawing.Point(80, 259)
        Me.ddBackupRationMill.Name = "ddBackupRationMill"
        Me.ddBackupRationMill.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupRationMill.TabIndex = 5
        '
        'lblMillRef
        '
        Me.lblMillRef.AutoSize = True
        Me.lblMillRef.Location = New System.Drawing.Point(13, 262)
        Me.lblMillRef.Name = "lblMillRef"
        Me.lblMillRef.Size = New System.Drawing.Size(25, 13)
        Me.lblMillRef.TabIndex = 24
        Me.lblMillRef.Tag = "Label.Mill"
        Me.lblMillRef.Text = "Mill:"
        '
        'ddBackupRationClient
        '
        Me.ddBackupRationClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupRationClient.FormattingEnabled = True
        Me.ddBackupRationClient.Location = New System.Drawing.Point(80, 232)
        Me.ddBackupRationClient.Name = "ddBackupRationClient"
        Me.ddBackupRationClient.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupRationClient.TabIndex = 4
        '
        'lblClientRef
        '
        Me.lblClientRef.AutoSize = True
        Me.lblClientRef.Location = New System.Drawing.Point(13, 235)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(36, 13)
        Me.lblClientRef.TabIndex = 22
        Me.lblClientRef.Tag = "Label.Client"
        Me.lblClientRef.Text = "Client:"
        '
        'ddBackupRationType
        '
        Me.ddBackupRationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupRationType.FormattingEnabled = True
        Me.ddBackupRationType.Location = New System.Drawing.Point(80, 178)
        Me.ddBackupRationType.Name = "ddBackupRationType"
        Me.ddBackupRationType.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupRationType.TabIndex = 2
        '
        'lblRationType
        '
        Me.lblRationType.AutoSize = True
        Me.lblRationType.Location = New System.Drawing.Point(13, 181)
        Me.lblRationType.Name = "lblRationType"
        Me.lblRationType.Size = New System.Drawing.Size(34, 13)
        Me.lblRationType.TabIndex = 18
        Me.lblRationType.Tag = "Label.Type"
        Me.lblRationType.Text = "Type:"
        '
        'ddBackupRationCatalog
        '
        Me.ddBackupRationCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupRationCatalog.FormattingEnabled = True
        Me.ddBackupRationCatalog.Location = New System.Drawing.Point(80, 205)
        Me.ddBackupRationCatalog.Name = "ddBackupRationCatalog"
        Me.ddBackupRationCatalog.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupRationCatalog.TabIndex = 3
        '
        'lblCatalog
        '
        Me.lblCatalog.AutoSize = True
        Me.lblCatalog.Location = New System.Drawing.Point(13, 208)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(46, 13)
        Me.lblCatalog.TabIndex = 20
        Me.lblCatalog.Tag = "Label.Catalog"
        Me.lblCatalog.Text = "Catalog:"
        '
        'lblFilterInstructions
        '
        Me.lblFilterInstructions.Location = New System.Drawing.Point(13, 140)
        Me.lblFilterInstructions.Name = "lblFilterInstructions"
        Me.lblFilterInstructions.Size = New System.Drawing.Size(231, 26)
        Me.lblFilterInstructions.TabIndex = 17
        Me.lblFilterInstructions.Tag = "Message.FilterInstructions"
        Me.lblFilterInstructions.Text = "Use the following to locate the desired data:"
        Me.lblFilterInstructions.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBackupRationSelect
        '
        Me.rbBackupRationSelect.AutoSize = True
        Me.rbBackupRationSelect.Checked = True
        Me.rbBackupRationSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupRationSelect.Name = "rbBackupRationSelect"
        Me.rbBackupRationSelect.Size = New System.Drawing.Size(179, 17)
        Me.rbBackupRationSelect.TabIndex = 1
        Me.rbBackupRationSelect.TabStop = True
        Me.rbBackupRationSelect.Text = "Backup only the selected rations"
        Me.rbBackupRationSelect.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(13, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(231, 27)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Select the backup options for the rations."
        '
        'rbBackupRationAll
        '
        Me.rbBackupRationAll.AutoSize = True
        Me.rbBackupRationAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupRationAll.Name = "rbBackupRationAll"
        Me.rbBackupRationAll.Size = New System.Drawing.Size(128, 17)
        Me.rbBackupRationAll.TabIndex = 0
        Me.rbBackupRationAll.Text = "Backup all ration data"
        Me.rbBackupRationAll.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(13, 342)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(231, 34)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Click the Next button to proceed."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(187, 24)
        Me.Label15.TabIndex = 11
        Me.Label15.Tag = "Title.BackupOperations"
        Me.Label15.Text = "Backup Operations"
        '
        'scBackupRationContent
        '
        Me.scBackupRationContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupRationContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupRationContent.Name = "scBackupRationContent"
        Me.scBackupRationContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupRationContent.Panel1
        '
        Me.scBackupRationContent.Panel1.Controls.Add(Me.gvBackupRation)
        '
        'scBackupRationContent.Panel2
        '
        Me.scBackupRationContent.Panel2.Controls.Add(Me.butBackupRationCancel)
        Me.scBackupRationContent.Panel2.Controls.Add(Me.butBackupRationPrev)
        Me.scBackupRationContent.Panel2.Controls.Add(Me.butBackupRationNext)
        Me.scBackupRationContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupRationContent.SplitterDistance = 329
        Me.scBackupRationContent.TabIndex = 11
        '
        'gvBackupRation
        '
        Me.gvBackupRation.AllowUserToAddRows = False
        Me.gvBackupRation.AllowUserToDeleteRows = False
        Me.gvBackupRation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupRation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupRation_RationID, Me.gvBackupRation_Check, Me.gvBackupRation_RationDate, Me.gvBackupRation_RationName, Me.gvBackupRation_CatalogName})
        Me.gvBackupRation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupRation.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupRation.Name = "gvBackupRation"
        Me.gvBackupRation.RowHeadersWidth = 20
        Me.gvBackupRation.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupRation.TabIndex = 6
        '
        'gvBackupRation_RationID
        '
        Me.gvBackupRation_RationID.DataPropertyName = "RationID"
        Me.gvBackupRation_RationID.HeaderText = "RationID"
        Me.gvBackupRation_RationID.Name = "gvBackupRation_RationID"
        Me.gvBackupRation_RationID.ReadOnly = True
        Me.gvBackupRation_RationID.Visible = False
        '
        'gvBackupRation_Check
        '
        Me.gvBackupRation_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupRation_Check.DataPropertyName = "Checked"
        Me.gvBackupRation_Check.HeaderText = ""
        Me.gvBackupRation_Check.MinimumWidth = 20
        Me.gvBackupRation_Check.Name = "gvBackupRation_Check"
        Me.gvBackupRation_Check.Width = 20
        '
        'gvBackupRation_RationDate
        '
        Me.gvBackupRation_RationDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupRation_RationDate.DataPropertyName = "RationDate"
        Me.gvBackupRation_RationDate.HeaderText = "Date"
        Me.gvBackupRation_RationDate.Name = "gvBackupRation_RationDate"
        Me.gvBackupRation_RationDate.ReadOnly = True
        Me.gvBackupRation_RationDate.Width = 55
        '
        'gvBackupRation_RationName
        '
        Me.gvBackupRation_RationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupRation_RationName.DataPropertyName = "RationName"
        Me.gvBackupRation_RationName.HeaderText = "Ration Name"
        Me.gvBackupRation_RationName.Name = "gvBackupRation_RationName"
        Me.gvBackupRation_RationName.ReadOnly = True
        '
        'gvBackupRation_CatalogName
        '
        Me.gvBackupRation_CatalogName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupRation_CatalogName.DataPropertyName = "CatalogName"
        Me.gvBackupRation_CatalogName.HeaderText = "Catalog"
        Me.gvBackupRation_CatalogName.Name = "gvBackupRation_CatalogName"
        Me.gvBackupRation_CatalogName.ReadOnly = True
        Me.gvBackupRation_CatalogName.Width = 68
        '
        'butBackupRationCancel
        '
        Me.butBackupRationCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupRationCancel.Name = "butBackupRationCancel"
        Me.butBackupRationCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupRationCancel.TabIndex = 8
        Me.butBackupRationCancel.Tag = "Action.Cancel"
        Me.butBackupRationCancel.Text = "&Cancel"
        Me.butBackupRationCancel.UseVisualStyleBackColor = True
        '
        'butBackupRationPrev
        '
        Me.butBackupRationPrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupRationPrev.Name = "butBackupRationPrev"
        Me.butBackupRationPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupRationPrev.TabIndex = 7
        Me.butBackupRationPrev.Tag = "Action.Prev"
        Me.butBackupRationPrev.Text = "&Previous"
        Me.butBackupRationPrev.UseVisualStyleBackColor = True
        '
        'butBackupRationNext
        '
        Me.butBackupRationNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupRationNext.Name = "butBackupRationNext"
        Me.butBackupRationNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupRationNext.TabIndex = 9
        Me.butBackupRationNext.Tag = "Action.Next"
        Me.butBackupRationNext.Text = "&Next"
        Me.butBackupRationNext.UseVisualStyleBackColor = True
        '
        'tpBackupMix
        '
        Me.tpBackupMix.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupMix.Controls.Add(Me.scBackupMix)
        Me.tpBackupMix.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupMix.Name = "tpBackupMix"
        Me.tpBackupMix.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupMix.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupMix.TabIndex = 3
        Me.tpBackupMix.Text = "Select Mixes"
        '
        'scBackupMix
        '
        Me.scBackupMix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupMix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupMix.IsSplitterFixed = True
        Me.scBackupMix.Location = New System.Drawing.Point(3, 3)
        Me.scBackupMix.Name = "scBackupMix"
        '
        'scBackupMix.Panel1
        '
        Me.scBackupMix.Panel1.Controls.Add(Me.ddBackupMixMill)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label16)
        Me.scBackupMix.Panel1.Controls.Add(Me.ddBackupMixClient)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label20)
        Me.scBackupMix.Panel1.Controls.Add(Me.ddBackupMixType)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label21)
        Me.scBackupMix.Panel1.Controls.Add(Me.ddBackupMixSource)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label23)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label24)
        Me.scBackupMix.Panel1.Controls.Add(Me.rbBackupMixSelect)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label25)
        Me.scBackupMix.Panel1.Controls.Add(Me.rbBackupMixAll)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label26)
        Me.scBackupMix.Panel1.Controls.Add(Me.Label27)
        '
        'scBackupMix.Panel2
        '
        Me.scBackupMix.Panel2.Controls.Add(Me.scBackupMixContent)
        Me.scBackupMix.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupMix.Size = New System.Drawing.Size(771, 386)
        Me.scBackupMix.SplitterDistance = 257
        Me.scBackupMix.TabIndex = 2
        '
        'ddBackupMixMill
        '
        Me.ddBackupMixMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupMixMill.FormattingEnabled = True
        Me.ddBackupMixMill.Location = New System.Drawing.Point(80, 259)
        Me.ddBackupMixMill.Name = "ddBackupMixMill"
        Me.ddBackupMixMill.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupMixMill.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 262)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Tag = "Label.Mill"
        Me.Label16.Text = "Mill:"
        '
        'ddBackupMixClient
        '
        Me.ddBackupMixClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupMixClient.FormattingEnabled = True
        Me.ddBackupMixClient.Location = New System.Drawing.Point(80, 232)
        Me.ddBackupMixClient.Name = "ddBackupMixClient"
        Me.ddBackupMixClient.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupMixClient.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 235)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Tag = "Label.Client"
        Me.Label20.Text = "Client:"
        '
        'ddBackupMixType
        '
        Me.ddBackupMixType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupMixType.FormattingEnabled = True
        Me.ddBackupMixType.Location = New System.Drawing.Point(80, 205)
        Me.ddBackupMixType.Name = "ddBackupMixType"
        Me.ddBackupMixType.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupMixType.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 208)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Tag = "Label.Type"
        Me.Label21.Text = "Type:"
        '
        'ddBackupMixSource
        '
        Me.ddBackupMixSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupMixSource.FormattingEnabled = True
        Me.ddBackupMixSource.Location = New System.Drawing.Point(80, 178)
        Me.ddBackupMixSource.Name = "ddBackupMixSource"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
