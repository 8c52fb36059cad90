<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClients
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
        Me.toolForm = New System.Windows.Forms.ToolStrip
        Me.mnuRecord = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuRecordAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecordEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecordDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRecordAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.sepRecord = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSave = New System.Windows.Forms.ToolStripButton
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripButton
        Me.gvAppData = New System.Windows.Forms.DataGridView
        Me.ClientID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ClientRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PreparedBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PreparedFor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer
        Me.toolForm.SuspendLayout()
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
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
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecord, Me.sepRecord, Me.mnuSave, Me.sepSave, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit})
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(600, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 4
        '
        'mnuRecord
        '
        Me.mnuRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecordAdd, Me.mnuRecordEdit, Me.mnuRecordDelete, Me.ToolStripSeparator1, Me.mnuRecordAccess})
        Me.mnuRecord.Image = Global.TorroVik.My.Resources.Resources.users
        Me.mnuRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuRecord.Name = "mnuRecord"
        Me.mnuRecord.Size = New System.Drawing.Size(61, 22)
        Me.mnuRecord.Tag = "Action.Clients"
        Me.mnuRecord.Text = "&Clients"
        '
        'mnuRecordAdd
        '
        Me.mnuRecordAdd.Enabled = False
        Me.mnuRecordAdd.Image = Global.TorroVik.My.Resources.Resources.add
        Me.mnuRecordAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAdd.Name = "mnuRecordAdd"
        Me.mnuRecordAdd.Size = New System.Drawing.Size(177, 22)
        Me.mnuRecordAdd.Tag = "Action.AddClient"
        Me.mnuRecordAdd.Text = "&Add New Client"
        Me.mnuRecordAdd.ToolTipText = "Create a new client"
        '
        'mnuRecordEdit
        '
        Me.mnuRecordEdit.Enabled = False
        Me.mnuRecordEdit.Image = Global.TorroVik.My.Resources.Resources.pencil
        Me.mnuRecordEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordEdit.Name = "mnuRecordEdit"
        Me.mnuRecordEdit.Size = New System.Drawing.Size(177, 22)
        Me.mnuRecordEdit.Tag = "Action.EditClient"
        Me.mnuRecordEdit.Text = "&Edit Selected Client"
        Me.mnuRecordEdit.ToolTipText = "Edit the currently selected client"
        '
        'mnuRecordDelete
        '
        Me.mnuRecordDelete.Enabled = False
        Me.mnuRecordDelete.Image = Global.TorroVik.My.Resources.Resources.delete
        Me.mnuRecordDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordDelete.Name = "mnuRecordDelete"
        Me.mnuRecordDelete.Size = New System.Drawing.Size(177, 22)
        Me.mnuRecordDelete.Tag = "Action.DeleteClient"
        Me.mnuRecordDelete.Text = "&Delete Selected Client"
        Me.mnuRecordDelete.ToolTipText = "Delete the currently selected client"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'mnuRecordAccess
        '
        Me.mnuRecordAccess.Enabled = False
        Me.mnuRecordAccess.Image = Global.TorroVik.My.Resources.Resources.permission
        Me.mnuRecordAccess.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAccess.Name = "mnuRecordAccess"
        Me.mnuRecordAccess.Size = New System.Drawing.Size(177, 22)
        Me.mnuRecordAccess.Tag = "Action.GrantAccess"
        Me.mnuRecordAccess.Text = "&Grant Access"
        Me.mnuRecordAccess.ToolTipText = "Grant access to selected item"
        '
        'sepRecord
        '
        Me.sepRecord.Name = "sepRecord"
        Me.sepRecord.Size = New System.Drawing.Size(6, 25)
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Image = Global.TorroVik.My.Resources.Resources.save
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
        Me.mnuRefresh.Image = Global.TorroVik.My.Resources.Resources.sync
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
        Me.mnuHelp.Image = Global.TorroVik.My.Resources.Resources.help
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
        Me.mnuExit.Image = Global.TorroVik.My.Resources.Resources.close
        Me.mnuExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(46, 22)
        Me.mnuExit.Tag = "Action.Exit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuExit.ToolTipText = "Close this form"
        '
        'gvAppData
        '
        Me.gvAppData.AllowUserToAddRows = False
        Me.gvAppData.AllowUserToDeleteRows = False
        Me.gvAppData.AllowUserToOrderColumns = True
        Me.gvAppData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvAppData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClientID, Me.ClientRef, Me.ClientName, Me.PreparedBy, Me.PreparedFor})
        Me.gvAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAppData.Location = New System.Drawing.Point(0, 0)
        Me.gvAppData.MultiSelect = False
        Me.gvAppData.Name = "gvAppData"
        Me.gvAppData.ReadOnly = True
        Me.gvAppData.RowHeadersWidth = 20
        Me.gvAppData.Size = New System.Drawing.Size(600, 239)
        Me.gvAppData.TabIndex = 6
        '
        'ClientID
        '
        Me.ClientID.DataPropertyName = "ClientID"
        Me.ClientID.HeaderText = "ClientID"
        Me.ClientID.Name = "ClientID"
        Me.ClientID.ReadOnly = True
        Me.ClientID.Visible = False
        '
        'ClientRef
        '
        Me.ClientRef.DataPropertyName = "ClientRef"
        Me.ClientRef.HeaderText = "Ref"
        Me.ClientRef.MaxInputLength = 50
        Me.ClientRef.Name = "ClientRef"
        Me.ClientRef.ReadOnly = True
        '
        'ClientName
        '
        Me.ClientName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ClientName.DataPropertyName = "ClientName"
        Me.ClientName.HeaderText = "Client"
        Me.ClientName.MaxInputLength = 100
        Me.ClientName.Name = "ClientName"
        Me.ClientName.ReadOnly = True
        '
        'PreparedBy
        '
        Me.PreparedBy.DataPropertyName = "PreparedBy"
        Me.PreparedBy.HeaderText = "Prepared By"
        Me.PreparedBy.MaxInputLength = 100
        Me.PreparedBy.Name = "PreparedBy"
        Me.PreparedBy.ReadOnly = True
        Me.PreparedBy.Width = 140
        '
        'PreparedFor
        '
        Me.PreparedFor.DataPropertyName = "PreparedFor"
        Me.PreparedFor.HeaderText = "Prepared For"
        Me.PreparedFor.MaxInputLength = 100
        Me.PreparedFor.Name = "PreparedFor"
        Me.PreparedFor.ReadOnly = True
        Me.PreparedFor.Width = 140
        '
        'tscontForm
        '
        Me.tscontForm.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tscontForm.ContentPanel
        '
        Me.tscontForm.ContentPanel.Controls.Add(Me.gvAppData)
        Me.tscontForm.ContentPanel.Size = New System.Drawing.Size(600, 239)
        Me.tscontForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscontForm.LeftToolStripPanelVisible = False
        Me.tscontForm.Location = New System.Drawing.Point(0, 0)
        Me.tscontForm.Name = "tscontForm"
        Me.tscontForm.RightToolStripPanelVisible = False
        Me.tscontForm.Size = New System.Drawing.Size(600, 264)
        Me.tscontForm.TabIndex = 8
        '
        'tscontForm.TopToolStripPanel
        '
        Me.tscontForm.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.tscontForm.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolForm)
        Me.tscontForm.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'frmClients
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(600, 264)
        Me.Controls.Add(Me.tscontForm)
        Me.Name = "frmClients"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SetClients"
        Me.Text = "Clients"
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tscontForm.ContentPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.PerformLayout()
        Me.tscontForm.ResumeLayout(False)
        Me.tscontForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents gvAppData As System.Windows.Forms.DataGridView
    Friend WithEvents tscontForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ClientID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PreparedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PreparedFor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuRecord As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRecordAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepRecord As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecordAccess As System.Windows.Forms.ToolStripMenuItem
End Class
