<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMixes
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.gvAppData = New System.Windows.Forms.DataGridView()
        Me.LogUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MixID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostUOM = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.CostAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer()
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.mnuRecord = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuRecordAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecordEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecordDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepRecord = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripButton()
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuOptionsScan = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptionsScan = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptionsPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptions = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton()
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripButton()
        Me.sepSel = New System.Windows.Forms.ToolStripSeparator()
        Me.lblSel = New System.Windows.Forms.ToolStripLabel()
        Me.lblFeedSource = New System.Windows.Forms.ToolStripLabel()
        Me.ddFeedSource = New System.Windows.Forms.ToolStripComboBox()
        Me.toolQuery = New System.Windows.Forms.ToolStrip()
        Me.lblFeedType = New System.Windows.Forms.ToolStripLabel()
        Me.ddFeedType = New System.Windows.Forms.ToolStripComboBox()
        Me.sepClient = New System.Windows.Forms.ToolStripSeparator()
        Me.lblClient = New System.Windows.Forms.ToolStripLabel()
        Me.ddClient = New System.Windows.Forms.ToolStripComboBox()
        Me.sepMill = New System.Windows.Forms.ToolStripSeparator()
        Me.lblMill = New System.Windows.Forms.ToolStripLabel()
        Me.ddMill = New System.Windows.Forms.ToolStripComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
        Me.toolForm.SuspendLayout()
        Me.toolQuery.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoScroll = True
        Me.ContentPanel.Size = New System.Drawing.Size(600, 239)
        '
        'gvAppData
        '
        Me.gvAppData.AllowUserToAddRows = False
        Me.gvAppData.AllowUserToDeleteRows = False
        Me.gvAppData.AllowUserToOrderColumns = True
        Me.gvAppData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvAppData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LogUser, Me.MixID, Me.FeedSource, Me.FeedRef, Me.FeedName, Me.CostUOM, Me.CostAmt})
        Me.gvAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAppData.Location = New System.Drawing.Point(0, 0)
        Me.gvAppData.MultiSelect = False
        Me.gvAppData.Name = "gvAppData"
        Me.gvAppData.ReadOnly = True
        Me.gvAppData.RowHeadersWidth = 20
        Me.gvAppData.Size = New System.Drawing.Size(734, 228)
        Me.gvAppData.TabIndex = 3
        '
        'LogUser
        '
        Me.LogUser.DataPropertyName = "LogUser"
        Me.LogUser.HeaderText = "LogUser"
        Me.LogUser.Name = "LogUser"
        Me.LogUser.ReadOnly = True
        Me.LogUser.Visible = False
        '
        'MixID
        '
        Me.MixID.DataPropertyName = "MixID"
        Me.MixID.HeaderText = "MixID"
        Me.MixID.Name = "MixID"
        Me.MixID.ReadOnly = True
        Me.MixID.Visible = False
        '
        'FeedSource
        '
        Me.FeedSource.DataPropertyName = "FeedSource"
        Me.FeedSource.HeaderText = "Source"
        Me.FeedSource.Name = "FeedSource"
        Me.FeedSource.ReadOnly = True
        Me.FeedSource.Visible = False
        '
        'FeedRef
        '
        Me.FeedRef.DataPropertyName = "FeedRef"
        Me.FeedRef.HeaderText = "Ref"
        Me.FeedRef.MaxInputLength = 50
        Me.FeedRef.Name = "FeedRef"
        Me.FeedRef.ReadOnly = True
        '
        'FeedName
        '
        Me.FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FeedName.DataPropertyName = "FeedName"
        Me.FeedName.HeaderText = "Mix"
        Me.FeedName.MaxInputLength = 100
        Me.FeedName.Name = "FeedName"
        Me.FeedName.ReadOnly = True
        '
        'CostUOM
        '
        Me.CostUOM.DataPropertyName = "CostUOM"
        Me.CostUOM.HeaderText = "Unit"
        Me.CostUOM.Name = "CostUOM"
        Me.CostUOM.ReadOnly = True
        '
        'CostAmt
        '
        Me.CostAmt.DataPropertyName = "CostAmt"
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.CostAmt.DefaultCellStyle = DataGridViewCellStyle1
        Me.CostAmt.HeaderText = "Price"
        Me.CostAmt.Name = "CostAmt"
        Me.CostAmt.ReadOnly = True
        '
        'tscontForm
        '
        '
        'tscontForm.BottomToolStripPanel
        '
        Me.tscontForm.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tscontForm.ContentPanel
        '
        Me.tscontForm.ContentPanel.Controls.Add(Me.gvAppData)
        Me.tscontForm.ContentPanel.Size = New System.Drawing.Size(734, 228)
        Me.tscontForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscontForm.LeftToolStripPanelVisible = False
        Me.tscontForm.Location = New System.Drawing.Point(0, 0)
        Me.tscontForm.Name = "tscontForm"
        Me.tscontForm.RightToolStripPanelVisible = False
        Me.tscontForm.Size = New System.Drawing.Size(734, 278)
        Me.tscontForm.TabIndex = 8
        '
        'tscontForm.TopToolStripPanel
        '
        Me.tscontForm.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.tscontForm.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolForm)
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolQuery)
        Me.tscontForm.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'toolForm
        '
        Me.toolForm.AutoSize = False
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecord, Me.sepRecord, Me.mnuSave, Me.sepSave, Me.mnuOptions, Me.sepOptions, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit, Me.sepSel, Me.lblSel, Me.lblFeedSource, Me.ddFeedSource})
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(734, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 1
        '
        'mnuRecord
        '
        Me.mnuRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecordAdd, Me.mnuRecordEdit, Me.mnuRecordDelete})
        Me.mnuRecord.Image = My.Resources.Resources.feed
        Me.mnuRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuRecord.Name = "mnuRecord"
        Me.mnuRecord.Size = New System.Drawing.Size(66, 22)
        Me.mnuRecord.Tag = "Action.Mixes"
        Me.mnuRecord.Text = "&Mixes"
        '
        'mnuRecordAdd
        '
        Me.mnuRecordAdd.Enabled = False
        Me.mnuRecordAdd.Image = My.Resources.Resources.add
        Me.mnuRecordAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAdd.Name = "mnuRecordAdd"
        Me.mnuRecordAdd.Size = New System.Drawing.Size(176, 22)
        Me.mnuRecordAdd.Tag = "Action.AddMix"
        Me.mnuRecordAdd.Text = "&Add New Mix"
        Me.mnuRecordAdd.ToolTipText = "Create a new mix"
        '
        'mnuRecordEdit
        '
        Me.mnuRecordEdit.Enabled = False
        Me.mnuRecordEdit.Image = My.Resources.Resources.pencil
        Me.mnuRecordEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordEdit.Name = "mnuRecordEdit"
        Me.mnuRecordEdit.Size = New System.Drawing.Size(176, 22)
        Me.mnuRecordEdit.Tag = "Action.EditMix"
        Me.mnuRecordEdit.Text = "&Edit Selected Mix"
        Me.mnuRecordEdit.ToolTipText = "Edit the currently selected mix"
        '
        'mnuRecordDelete
        '
        Me.mnuRecordDelete.Enabled = False
        Me.mnuRecordDelete.Image = My.Resources.Resources.delete
        Me.mnuRecordDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordDelete.Name = "mnuRecordDelete"
        Me.mnuRecordDelete.Size = New System.Drawing.Size(176, 22)
        Me.mnuRecordDelete.Tag = "Action.DeleteMix"
        Me.mnuRecordDelete.Text = "&Delete Selected Mix"
        Me.mnuRecordDelete.ToolTipText = "Delete the currently selected mix"
        '
        'sepRecord
        '
        Me.sepRecord.Name = "sepRecord"
        Me.sepRecord.Size = New System.Drawing.Size(6, 25)
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Image = My.Resources.Resources.save
        Me.mnuSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(48, 22)
        Me.mnuSave.Tag = "Action.Save"
        Me.mnuSave.Text = "&Save"
        Me.mnuSave.ToolTipText = "Save the changes"
        '
        'sepSave
        '
        Me.sepSave.Name = "sepSave"
        Me.sepSave.Size = New System.Drawing.Size(6, 25)
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsScan, Me.sepOptionsScan, Me.mnuOptionsCopy, Me.mnuOptionsExport, Me.mnuOptionsImport, Me.sepOptionsPrint, Me.mnuOptionsPrint})
        Me.mnuOptions.Image = My.Resources.Resources.options
        Me.mnuOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(78, 22)
        Me.mnuOptions.Tag = "Action.Options"
        Me.mnuOptions.Text = "&Options"
        Me.mnuOptions.ToolTipText = "Access additional options"
        '
        'mnuOptionsScan
        '
        Me.mnuOptionsScan.Image = My.Resources.Resources.check
        Me.mnuOptionsScan.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsScan.Name = "mnuOptionsScan"
        Me.mnuOptionsScan.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsScan.Tag = "Action.ScanFeeds"
        Me.mnuOptionsScan.Text = "&Scan Feeds"
        Me.mnuOptionsScan.ToolTipText = "Scans the feeds for legacy problems"
        '
        'sepOptionsScan
        '
        Me.sepOptionsScan.Name = "sepOptionsScan"
        Me.sepOptionsScan.Size = New System.Drawing.Size(129, 6)
        '
        'mnuOptionsCopy
        '
        Me.mnuOptionsCopy.Enabled = False
        Me.mnuOptionsCopy.Image = My.Resources.Resources.version
        Me.mnuOptionsCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsCopy.Name = "mnuOptionsCopy"
        Me.mnuOptionsCopy.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsCopy.Tag = "Action.CopyMix"
        Me.mnuOptionsCopy.Text = "&Copy Mix"
        Me.mnuOptionsCopy.ToolTipText = "Copy mix to user mixes"
        '
        'mnuOptionsExport
        '
        Me.mnuOptionsExport.Enabled = False
        Me.mnuOptionsExport.Image = My.Resources.Resources.export
        Me.mnuOptionsExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsExport.Name = "mnuOptionsExport"
        Me.mnuOptionsExport.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsExport.Tag = "Action.ExportMix"
        Me.mnuOptionsExport.Text = "&Export Mix"
        Me.mnuOptionsExport.ToolTipText = "Exports mix to a text file"
        '
        'mnuOptionsImport
        '
        Me.mnuOptionsImport.Enabled = False
        Me.mnuOptionsImport.Image = My.Resources.Resources.import
        Me.mnuOptionsImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsImport.Name = "mnuOptionsImport"
        Me.mnuOptionsImport.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsImport.Tag = "Action.ImportMix"
        Me.mnuOptionsImport.Text = "&Import Mix"
        Me.mnuOptionsImport.ToolTipText = "Import mixes from a text file"
        '
        'sepOptionsPrint
        '
        Me.sepOptionsPrint.Name = "sepOptionsPrint"
        Me.sepOptionsPrint.Size = New System.Drawing.Size(129, 6)
        '
        'mnuOptionsPrint
        '
        Me.mnuOptionsPrint.Image = My.Resources.Resources.print
        Me.mnuOptionsPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsPrint.Name = "mnuOptionsPrint"
        Me.mnuOptionsPrint.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsPrint.Tag = "Action.PrintMix"
        Me.mnuOptionsPrint.Text = "&Print Mix"
        Me.mnuOptionsPrint.ToolTipText = "Prints the currently selected mix"
        '
        'sepOptions
        '
        Me.sepOptions.Name = "sepOptions"
        Me.sepOptions.Size = New System.Drawing.Size(6, 25)
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Image = My.Resources.Resources.sync
        Me.mnuRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRefresh.Name = "mnuRefresh"
        Me.mnuRefresh.Size = New System.Drawing.Size(66, 22)
        Me.mnuRefresh.Tag = "Action.Refresh"
        Me.mnuRefresh.Text = "&Refresh"
        Me.mnuRefresh.ToolTipText = "Refresh the data"
        '
        'sepRefresh
        '
        Me.sepRefresh.Name = "sepRefresh"
        Me.sepRefresh.Size = New System.Drawing.Size(6, 25)
        '
        'mnuHelp
        '
        Me.mnuHelp.Image = My.Resources.Resources.help
        Me.mnuHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(50, 22)
        Me.mnuHelp.Tag = "Action.Help"
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.ToolTipText = "Access help for this form"
        '
        'sepHelp
        '
        Me.sepHelp.Name = "sepHelp"
        Me.sepHelp.Size = New System.Drawing.Size(6, 25)
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.close
        Me.mnuExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(46, 22)
        Me.mnuExit.Tag = "Action.Exit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuExit.ToolTipText = "Close this form"
        '
        'sepSel
        '
        Me.sepSel.Name = "sepSel"
        Me.sepSel.Size = New System.Drawing.Size(6, 25)
        '
        'lblSel
        '
        Me.lblSel.AutoSize = False
        Me.lblSel.Name = "lblSel"
        Me.lblSel.Size = New System.Drawing.Size(25, 22)
        Me.lblSel.Tag = "-"
        Me.lblSel.Text = " "
        '
        'lblFeedSource
        '
        Me.lblFeedSource.Name = "lblFeedSource"
        Me.lblFeedSource.Size = New System.Drawing.Size(46, 22)
        Me.lblFeedSource.Tag = "Label.Source"
        Me.lblFeedSource.Text = "Source:"
        '
        'ddFeedSource
        '
        Me.ddFeedSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedSource.DropDownWidth = 150
        Me.ddFeedSource.Name = "ddFeedSource"
        Me.ddFeedSource.Size = New System.Drawing.Size(125, 25)
        Me.ddFeedSource.Tag = "-"
        '
        'toolQuery
        '
        Me.toolQuery.Dock = System.Windows.Forms.DockStyle.None
        Me.toolQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblFeedType, Me.ddFeedType, Me.sepClient, Me.lblClient, Me.ddClient, Me.sepMill, Me.lblMill, Me.ddMill})
        Me.toolQuery.Location = New System.Drawing.Point(0, 25)
        Me.toolQuery.Name = "toolQuery"
        Me.toolQuery.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolQuery.Size = New System.Drawing.Size(734, 25)
        Me.toolQuery.Stretch = True
        Me.toolQuery.TabIndex = 2
        '
        'lblFeedType
        '
        Me.lblFeedType.Name = "lblFeedType"
        Me.lblFeedType.Size = New System.Drawing.Size(36, 22)
        Me.lblFeedType.Tag = "Label.Type"
        Me.lblFeedType.Text = "Type:"
        '
        'ddFeedType
        '
        Me.ddFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedType.DropDownWidth = 150
        Me.ddFeedType.Name = "ddFeedType"
        Me.ddFeedType.Size = New System.Drawing.Size(150, 25)
        Me.ddFeedType.Tag = "-"
        '
        'sepClient
        '
        Me.sepClient.Name = "sepClient"
        Me.sepClient.Size = New System.Drawing.Size(6, 25)
        '
        'lblClient
        '
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(41, 22)
        Me.lblClient.Tag = "Label.Client"
        Me.lblClient.Text = "Client:"
        '
        'ddClient
        '
        Me.ddClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddClient.DropDownWidth = 150
        Me.ddClient.Name = "ddClient"
        Me.ddClient.Size = New System.Drawing.Size(150, 25)
        Me.ddClient.Tag = "-"
        '
        'sepMill
        '
        Me.sepMill.Name = "sepMill"
        Me.sepMill.Size = New System.Drawing.Size(6, 25)
        '
        'lblMill
        '
        Me.lblMill.Name = "lblMill"
        Me.lblMill.Size = New System.Drawing.Size(30, 22)
        Me.lblMill.Tag = "Label.Mill"
        Me.lblMill.Text = "Mill:"
        '
        'ddMill
        '
        Me.ddMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddMill.DropDownWidth = 150
        Me.ddMill.Name = "ddMill"
        Me.ddMill.Size = New System.Drawing.Size(150, 25)
        Me.ddMill.Tag = "-"
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(504, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'frmMixes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(734, 278)
        Me.Controls.Add(Me.tscontForm)
        Me.Name = "frmMixes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.MixMixes"
        Me.Text = "Mixes"
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tscontForm.ContentPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.PerformLayout()
        Me.tscontForm.ResumeLayout(False)
        Me.tscontForm.PerformLayout()
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.toolQuery.ResumeLayout(False)
        Me.toolQuery.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents gvAppData As System.Windows.Forms.DataGridView
    Friend WithEvents tscontForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuOptionsImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptionsScan As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptionsPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptions As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolQuery As System.Windows.Forms.ToolStrip
    Friend WithEvents lblClient As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ddClient As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sepClient As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblMill As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ddMill As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sepMill As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblFeedType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ddFeedType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblSel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents sepSel As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblFeedSource As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ddFeedSource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuOptionsCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecord As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRecordAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepRecord As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents LogUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MixID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostUOM As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CostAmt As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
