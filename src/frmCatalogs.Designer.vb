<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatalogs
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
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.gvAppData = New System.Windows.Forms.DataGridView
        Me.LogUser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CatalogID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CatalogName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CatalogComment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer
        Me.toolForm = New System.Windows.Forms.ToolStrip
        Me.mnuRecord = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuRecordAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecordEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecordDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRecordAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.sepViewRations = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewRations = New System.Windows.Forms.ToolStripMenuItem
        Me.sepRecord = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSave = New System.Windows.Forms.ToolStripButton
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripButton
        Me.TabPage1 = New System.Windows.Forms.TabPage
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
        Me.toolForm.SuspendLayout()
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
        Me.gvAppData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LogUser, Me.CatalogID, Me.CatalogName, Me.CatalogComment})
        Me.gvAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAppData.Location = New System.Drawing.Point(0, 0)
        Me.gvAppData.MultiSelect = False
        Me.gvAppData.Name = "gvAppData"
        Me.gvAppData.ReadOnly = True
        Me.gvAppData.RowHeadersWidth = 20
        Me.gvAppData.Size = New System.Drawing.Size(644, 253)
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
        'CatalogID
        '
        Me.CatalogID.DataPropertyName = "CatalogID"
        Me.CatalogID.HeaderText = "CatalogID"
        Me.CatalogID.Name = "CatalogID"
        Me.CatalogID.ReadOnly = True
        Me.CatalogID.Visible = False
        '
        'CatalogName
        '
        Me.CatalogName.DataPropertyName = "CatalogName"
        Me.CatalogName.HeaderText = "Catalog"
        Me.CatalogName.MaxInputLength = 100
        Me.CatalogName.Name = "CatalogName"
        Me.CatalogName.ReadOnly = True
        Me.CatalogName.Width = 200
        '
        'CatalogComment
        '
        Me.CatalogComment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CatalogComment.DataPropertyName = "CatalogComment"
        Me.CatalogComment.HeaderText = "Description"
        Me.CatalogComment.MaxInputLength = 8000
        Me.CatalogComment.Name = "CatalogComment"
        Me.CatalogComment.ReadOnly = True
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
        Me.tscontForm.ContentPanel.Size = New System.Drawing.Size(644, 253)
        Me.tscontForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscontForm.LeftToolStripPanelVisible = False
        Me.tscontForm.Location = New System.Drawing.Point(0, 0)
        Me.tscontForm.Name = "tscontForm"
        Me.tscontForm.RightToolStripPanelVisible = False
        Me.tscontForm.Size = New System.Drawing.Size(644, 278)
        Me.tscontForm.TabIndex = 8
        '
        'tscontForm.TopToolStripPanel
        '
        Me.tscontForm.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.tscontForm.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolForm)
        Me.tscontForm.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecord, Me.sepRecord, Me.mnuSave, Me.sepSave, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit})
        Me.toolForm.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(644, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 1
        '
        'mnuRecord
        '
        Me.mnuRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecordAdd, Me.mnuRecordEdit, Me.mnuRecordDelete, Me.ToolStripSeparator1, Me.mnuRecordAccess, Me.sepViewRations, Me.mnuViewRations})
        Me.mnuRecord.Image = My.Resources.Resources.folder
        Me.mnuRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuRecord.Name = "mnuRecord"
        Me.mnuRecord.Size = New System.Drawing.Size(79, 22)
        Me.mnuRecord.Tag = "Action.Catalogs"
        Me.mnuRecord.Text = "&Catalogs"
        '
        'mnuRecordAdd
        '
        Me.mnuRecordAdd.Enabled = False
        Me.mnuRecordAdd.Image = My.Resources.Resources.add
        Me.mnuRecordAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAdd.Name = "mnuRecordAdd"
        Me.mnuRecordAdd.Size = New System.Drawing.Size(198, 22)
        Me.mnuRecordAdd.Tag = "Action.AddCatalog"
        Me.mnuRecordAdd.Text = "&Add New Catalog"
        Me.mnuRecordAdd.ToolTipText = "Create a new ration catalog"
        '
        'mnuRecordEdit
        '
        Me.mnuRecordEdit.Enabled = False
        Me.mnuRecordEdit.Image = My.Resources.Resources.pencil
        Me.mnuRecordEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordEdit.Name = "mnuRecordEdit"
        Me.mnuRecordEdit.Size = New System.Drawing.Size(198, 22)
        Me.mnuRecordEdit.Tag = "Action.EditCatalog"
        Me.mnuRecordEdit.Text = "&Edit Selected Catalog"
        Me.mnuRecordEdit.ToolTipText = "Edit the currently selected ration catalog"
        '
        'mnuRecordDelete
        '
        Me.mnuRecordDelete.Enabled = False
        Me.mnuRecordDelete.Image = My.Resources.Resources.delete
        Me.mnuRecordDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordDelete.Name = "mnuRecordDelete"
        Me.mnuRecordDelete.Size = New System.Drawing.Size(198, 22)
        Me.mnuRecordDelete.Tag = "Action.DeleteCatalog"
        Me.mnuRecordDelete.Text = "&Delete Selected Catalog"
        Me.mnuRecordDelete.ToolTipText = "Delete the currently selected ration catalog"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'mnuRecordAccess
        '
        Me.mnuRecordAccess.Enabled = False
        Me.mnuRecordAccess.Image = My.Resources.Resources.permission
        Me.mnuRecordAccess.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAccess.Name = "mnuRecordAccess"
        Me.mnuRecordAccess.Size = New System.Drawing.Size(198, 22)
        Me.mnuRecordAccess.Tag = "Action.GrantAccess"
        Me.mnuRecordAccess.Text = "&Grant Access"
        Me.mnuRecordAccess.ToolTipText = "Grant access to selected item"
        '
        'sepViewRations
        '
        Me.sepViewRations.Name = "sepViewRations"
        Me.sepViewRations.Size = New System.Drawing.Size(195, 6)
        '
        'mnuViewRations
        '
        Me.mnuViewRations.Enabled = False
        Me.mnuViewRations.Image = My.Resources.Resources.rations
        Me.mnuViewRations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuViewRations.Name = "mnuViewRations"
        Me.mnuViewRations.Size = New System.Drawing.Size(198, 22)
        Me.mnuViewRations.Tag = "Action.ViewRations"
        Me.mnuViewRations.Text = "&View Rations"
        Me.mnuViewRations.ToolTipText = "View rations in this catalog"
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
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(504, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'frmCatalogs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(644, 278)
        Me.Controls.Add(Me.tscontForm)
        Me.Name = "frmCatalogs"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.RatCatalogs"
        Me.Text = "Ration Catalogs"
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tscontForm.ContentPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.PerformLayout()
        Me.tscontForm.ResumeLayout(False)
        Me.tscontForm.PerformLayout()
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents gvAppData As System.Windows.Forms.DataGridView
    Friend WithEvents tscontForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents LogUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CatalogID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CatalogName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CatalogComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuRecord As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRecordAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepRecord As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepViewRations As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewRations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecordAccess As System.Windows.Forms.ToolStripMenuItem
End Class
