<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBreeds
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.mnuRecord = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuRecordAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecordEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecordDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepRecord = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripButton()
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton()
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripButton()
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer()
        Me.gvAppData = New System.Windows.Forms.DataGridView()
        Me.BreedID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BreedType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BreedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LactationNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BodyWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MilkProduction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MilkFatPct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MilkProteinPct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mBodyWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mCalfWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toolForm.SuspendLayout()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.toolForm.Size = New System.Drawing.Size(732, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 4
        '
        'mnuRecord
        '
        Me.mnuRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecordAdd, Me.mnuRecordEdit, Me.mnuRecordDelete})
        Me.mnuRecord.Image = My.Resources.Resources.cow
        Me.mnuRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuRecord.Name = "mnuRecord"
        Me.mnuRecord.Size = New System.Drawing.Size(71, 22)
        Me.mnuRecord.Tag = "Action.Breeds"
        Me.mnuRecord.Text = "&Breeds"
        '
        'mnuRecordAdd
        '
        Me.mnuRecordAdd.Enabled = False
        Me.mnuRecordAdd.Image = My.Resources.Resources.add
        Me.mnuRecordAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordAdd.Name = "mnuRecordAdd"
        Me.mnuRecordAdd.Size = New System.Drawing.Size(187, 22)
        Me.mnuRecordAdd.Tag = "Action.AddBreed"
        Me.mnuRecordAdd.Text = "&Add New Breed"
        Me.mnuRecordAdd.ToolTipText = "Create a new breed"
        '
        'mnuRecordEdit
        '
        Me.mnuRecordEdit.Enabled = False
        Me.mnuRecordEdit.Image = My.Resources.Resources.pencil
        Me.mnuRecordEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordEdit.Name = "mnuRecordEdit"
        Me.mnuRecordEdit.Size = New System.Drawing.Size(187, 22)
        Me.mnuRecordEdit.Tag = "Action.EditBreed"
        Me.mnuRecordEdit.Text = "&Edit Selected Breed"
        Me.mnuRecordEdit.ToolTipText = "Edit the currently selected breed"
        '
        'mnuRecordDelete
        '
        Me.mnuRecordDelete.Enabled = False
        Me.mnuRecordDelete.Image = My.Resources.Resources.delete
        Me.mnuRecordDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRecordDelete.Name = "mnuRecordDelete"
        Me.mnuRecordDelete.Size = New System.Drawing.Size(187, 22)
        Me.mnuRecordDelete.Tag = "Action.DeleteBreed"
        Me.mnuRecordDelete.Text = "&Delete Selected Breed"
        Me.mnuRecordDelete.ToolTipText = "Delete the currently selected breed"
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
        'tscontForm
        '
        Me.tscontForm.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tscontForm.ContentPanel
        '
        Me.tscontForm.ContentPanel.Controls.Add(Me.gvAppData)
        Me.tscontForm.ContentPanel.Size = New System.Drawing.Size(732, 239)
        Me.tscontForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscontForm.LeftToolStripPanelVisible = False
        Me.tscontForm.Location = New System.Drawing.Point(0, 0)
        Me.tscontForm.Name = "tscontForm"
        Me.tscontForm.RightToolStripPanelVisible = False
        Me.tscontForm.Size = New System.Drawing.Size(732, 264)
        Me.tscontForm.TabIndex = 8
        '
        'tscontForm.TopToolStripPanel
        '
        Me.tscontForm.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.tscontForm.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolForm)
        Me.tscontForm.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'gvAppData
        '
        Me.gvAppData.AllowUserToAddRows = False
        Me.gvAppData.AllowUserToDeleteRows = False
        Me.gvAppData.AllowUserToOrderColumns = True
        Me.gvAppData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvAppData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BreedID, Me.BreedType, Me.BreedName, Me.LactationNo, Me.BodyWeight, Me.MilkProduction, Me.MilkFatPct, Me.MilkProteinPct, Me.mGain, Me.mBodyWeight, Me.mCalfWeight})
        Me.gvAppData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAppData.Location = New System.Drawing.Point(0, 0)
        Me.gvAppData.MultiSelect = False
        Me.gvAppData.Name = "gvAppData"
        Me.gvAppData.ReadOnly = True
        Me.gvAppData.RowHeadersWidth = 20
        Me.gvAppData.Size = New System.Drawing.Size(732, 239)
        Me.gvAppData.TabIndex = 7
        '
        'BreedID
        '
        Me.BreedID.DataPropertyName = "BreedID"
        Me.BreedID.HeaderText = ""
        Me.BreedID.Name = "BreedID"
        Me.BreedID.ReadOnly = True
        Me.BreedID.Visible = False
        '
        'BreedType
        '
        Me.BreedType.DataPropertyName = "BreedType"
        Me.BreedType.HeaderText = "Type"
        Me.BreedType.Items.AddRange(New Object() {"Dry Cow", "Heifer", "Lactating"})
        Me.BreedType.Name = "BreedType"
        Me.BreedType.ReadOnly = True
        Me.BreedType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BreedType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'BreedName
        '
        Me.BreedName.DataPropertyName = "BreedName"
        Me.BreedName.HeaderText = "BreedName"
        Me.BreedName.MaxInputLength = 50
        Me.BreedName.Name = "BreedName"
        Me.BreedName.ReadOnly = True
        '
        'LactationNo
        '
        Me.LactationNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.LactationNo.DataPropertyName = "LactationNo"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LactationNo.DefaultCellStyle = DataGridViewCellStyle1
        Me.LactationNo.HeaderText = "Lact #"
        Me.LactationNo.Name = "LactationNo"
        Me.LactationNo.ReadOnly = True
        Me.LactationNo.Width = 63
        '
        'BodyWeight
        '
        Me.BodyWeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.BodyWeight.DataPropertyName = "BodyWeight"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BodyWeight.DefaultCellStyle = DataGridViewCellStyle2
        Me.BodyWeight.HeaderText = "Weight"
        Me.BodyWeight.MaxInputLength = 10
        Me.BodyWeight.Name = "BodyWeight"
        Me.BodyWeight.ReadOnly = True
        Me.BodyWeight.Width = 66
        '
        'MilkProduction
        '
        Me.MilkProduction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.MilkProduction.DataPropertyName = "MilkProduction"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MilkProduction.DefaultCellStyle = DataGridViewCellStyle3
        Me.MilkProduction.HeaderText = "Milk Production"
        Me.MilkProduction.Name = "MilkProduction"
        Me.MilkProduction.ReadOnly = True
        Me.MilkProduction.Width = 97
        '
        'MilkFatPct
        '
        Me.MilkFatPct.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.MilkFatPct.DataPropertyName = "MilkFatPct"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MilkFatPct.DefaultCellStyle = DataGridViewCellStyle4
        Me.MilkFatPct.HeaderText = "Milk Fat %"
        Me.MilkFatPct.Name = "MilkFatPct"
        Me.MilkFatPct.ReadOnly = True
        Me.MilkFatPct.Width = 67
        '
        'MilkProteinPct
        '
        Me.MilkProteinPct.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.MilkProteinPct.DataPropertyName = "MilkProteinPct"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MilkProteinPct.DefaultCellStyle = DataGridViewCellStyle5
        Me.MilkProteinPct.HeaderText = "Milk Protein %"
        Me.MilkProteinPct.Name = "MilkProteinPct"
        Me.MilkProteinPct.ReadOnly = True
        Me.MilkProteinPct.Width = 83
        '
        'mGain
        '
        Me.mGain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.mGain.DataPropertyName = "mGain"
        Me.mGain.HeaderText = "multG"
        Me.mGain.Name = "mGain"
        Me.mGain.ReadOnly = True
        Me.mGain.Width = 59
        '
        'mBodyWeight
        '
        Me.mBodyWeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.mBodyWeight.DataPropertyName = "mBodyWeight"
        Me.mBodyWeight.HeaderText = "Body Weight"
        Me.mBodyWeight.Name = "mBodyWeight"
        Me.mBodyWeight.ReadOnly = True
        Me.mBodyWeight.Width = 86
        '
        'mCalfWeight
        '
        Me.mCalfWeight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.mCalfWeight.DataPropertyName = "mCalfWeight"
        Me.mCalfWeight.HeaderText = "Calf Weight"
        Me.mCalfWeight.Name = "mCalfWeight"
        Me.mCalfWeight.ReadOnly = True
        Me.mCalfWeight.Width = 80
        '
        'frmBreeds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(732, 264)
        Me.Controls.Add(Me.tscontForm)
        Me.Name = "frmBreeds"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SetBreeds"
        Me.Text = "Breeds"
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.tscontForm.ContentPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.PerformLayout()
        Me.tscontForm.ResumeLayout(False)
        Me.tscontForm.PerformLayout()
        CType(Me.gvAppData, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents tscontForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RoleLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RoleName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvAppData As System.Windows.Forms.DataGridView
    Friend WithEvents mnuRecord As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRecordAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecordDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepRecord As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BreedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BreedType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents BreedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LactationNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BodyWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MilkProduction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MilkFatPct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MilkProteinPct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mGain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mBodyWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mCalfWeight As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
