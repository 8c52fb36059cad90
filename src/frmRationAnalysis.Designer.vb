<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRationAnalysis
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
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.mnuPrint = New System.Windows.Forms.ToolStripButton()
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton()
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.toolStatus = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabForm = New System.Windows.Forms.TabControl()
        Me.tpRumenHealth = New System.Windows.Forms.TabPage()
        Me.gvRumenHealth = New System.Windows.Forms.DataGridView()
        Me.NutName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NutValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NutReq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpNitrogenEfficiency = New System.Windows.Forms.TabPage()
        Me.gvNitrogenEfficiency = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpEnvironmentalImpact = New System.Windows.Forms.TabPage()
        Me.gvEnvironmentalImpact = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpMineralAnalysis = New System.Windows.Forms.TabPage()
        Me.gvMineralAnalysis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpFattyAcidAnalysis = New System.Windows.Forms.TabPage()
        Me.gvFattyAcidAnalysis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpAminoAcidAnalysis = New System.Windows.Forms.TabPage()
        Me.gvAminoAcidAnalysis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpProductivityAnalysis = New System.Windows.Forms.TabPage()
        Me.gvProductivityAnalysis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpMycotoxinAnalysis = New System.Windows.Forms.TabPage()
        Me.gvMycotoxinAnalysis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toolForm.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.toolStatus.SuspendLayout()
        Me.tabForm.SuspendLayout()
        Me.tpRumenHealth.SuspendLayout()
        CType(Me.gvRumenHealth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNitrogenEfficiency.SuspendLayout()
        CType(Me.gvNitrogenEfficiency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEnvironmentalImpact.SuspendLayout()
        CType(Me.gvEnvironmentalImpact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMineralAnalysis.SuspendLayout()
        CType(Me.gvMineralAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFattyAcidAnalysis.SuspendLayout()
        CType(Me.gvFattyAcidAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAminoAcidAnalysis.SuspendLayout()
        CType(Me.gvAminoAcidAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpProductivityAnalysis.SuspendLayout()
        CType(Me.gvProductivityAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMycotoxinAnalysis.SuspendLayout()
        CType(Me.gvMycotoxinAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.sepSave, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit})
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(802, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 2
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = Global.TorroVik.My.Resources.Resources.print
        Me.mnuPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(51, 22)
        Me.mnuPrint.Tag = "Action.Print"
        Me.mnuPrint.Text = "&Print"
        Me.mnuPrint.ToolTipText = "Print the selected report"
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
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(46, 22)
        Me.mnuExit.Tag = "Action.Exit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuExit.ToolTipText = "Close this form"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.toolStatus)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.tabForm)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(802, 327)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(802, 374)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolForm)
        '
        'toolStatus
        '
        Me.toolStatus.Dock = System.Windows.Forms.DockStyle.None
        Me.toolStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.toolStatus.Location = New System.Drawing.Point(0, 0)
        Me.toolStatus.Name = "toolStatus"
        Me.toolStatus.Size = New System.Drawing.Size(802, 22)
        Me.toolStatus.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(787, 17)
        Me.lblStatus.Spring = True
        '
        'tabForm
        '
        Me.tabForm.Controls.Add(Me.tpRumenHealth)
        Me.tabForm.Controls.Add(Me.tpNitrogenEfficiency)
        Me.tabForm.Controls.Add(Me.tpEnvironmentalImpact)
        Me.tabForm.Controls.Add(Me.tpMineralAnalysis)
        Me.tabForm.Controls.Add(Me.tpFattyAcidAnalysis)
        Me.tabForm.Controls.Add(Me.tpAminoAcidAnalysis)
        Me.tabForm.Controls.Add(Me.tpProductivityAnalysis)
        Me.tabForm.Controls.Add(Me.tpMycotoxinAnalysis)
        Me.tabForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabForm.Location = New System.Drawing.Point(0, 0)
        Me.tabForm.Name = "tabForm"
        Me.tabForm.SelectedIndex = 0
        Me.tabForm.Size = New System.Drawing.Size(802, 327)
        Me.tabForm.TabIndex = 0
        '
        'tpRumenHealth
        '
        Me.tpRumenHealth.Controls.Add(Me.gvRumenHealth)
        Me.tpRumenHealth.Location = New System.Drawing.Point(4, 22)
        Me.tpRumenHealth.Name = "tpRumenHealth"
        Me.tpRumenHealth.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRumenHealth.Size = New System.Drawing.Size(794, 301)
        Me.tpRumenHealth.TabIndex = 1
        Me.tpRumenHealth.Tag = "RumenHealth"
        Me.tpRumenHealth.Text = "Rumen Health"
        Me.tpRumenHealth.UseVisualStyleBackColor = True
        '
        'gvRumenHealth
        '
        Me.gvRumenHealth.AllowUserToAddRows = False
        Me.gvRumenHealth.AllowUserToDeleteRows = False
        Me.gvRumenHealth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRumenHealth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NutName, Me.NutValue, Me.NutReq})
        Me.gvRumenHealth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRumenHealth.Location = New System.Drawing.Point(3, 3)
        Me.gvRumenHealth.MultiSelect = False
        Me.gvRumenHealth.Name = "gvRumenHealth"
        Me.gvRumenHealth.ReadOnly = True
        Me.gvRumenHealth.RowHeadersWidth = 20
        Me.gvRumenHealth.Size = New System.Drawing.Size(788, 295)
        Me.gvRumenHealth.TabIndex = 4
        Me.gvRumenHealth.Tag = "-"
        '
        'NutName
        '
        Me.NutName.DataPropertyName = "NutName"
        Me.NutName.HeaderText = "Nutrient"
        Me.NutName.Name = "NutName"
        Me.NutName.ReadOnly = True
        Me.NutName.Width = 450
        '
        'NutValue
        '
        Me.NutValue.DataPropertyName = "NutValue"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = "0"
        Me.NutValue.DefaultCellStyle = DataGridViewCellStyle25
        Me.NutValue.HeaderText = "Value"
        Me.NutValue.Name = "NutValue"
        Me.NutValue.ReadOnly = True
        '
        'NutReq
        '
        Me.NutReq.DataPropertyName = "NutReq"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.NutReq.DefaultCellStyle = DataGridViewCellStyle26
        Me.NutReq.HeaderText = "Recommended"
        Me.NutReq.Name = "NutReq"
        Me.NutReq.ReadOnly = True
        '
        'tpNitrogenEfficiency
        '
        Me.tpNitrogenEfficiency.Controls.Add(Me.gvNitrogenEfficiency)
        Me.tpNitrogenEfficiency.Location = New System.Drawing.Point(4, 22)
        Me.tpNitrogenEfficiency.Name = "tpNitrogenEfficiency"
        Me.tpNitrogenEfficiency.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNitrogenEfficiency.Size = New System.Drawing.Size(794, 301)
        Me.tpNitrogenEfficiency.TabIndex = 2
        Me.tpNitrogenEfficiency.Tag = "NitrogenEfficiency"
        Me.tpNitrogenEfficiency.Text = "Nitrogen Efficiency"
        Me.tpNitrogenEfficiency.UseVisualStyleBackColor = True
        '
        'gvNitrogenEfficiency
        '
        Me.gvNitrogenEfficiency.AllowUserToAddRows = False
        Me.gvNitrogenEfficiency.AllowUserToDeleteRows = False
        Me.gvNitrogenEfficiency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvNitrogenEfficiency.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.gvNitrogenEfficiency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvNitrogenEfficiency.Location = New System.Drawing.Point(3, 3)
        Me.gvNitrogenEfficiency.MultiSelect = False
        Me.gvNitrogenEfficiency.Name = "gvNitrogenEfficiency"
        Me.gvNitrogenEfficiency.ReadOnly = True
        Me.gvNitrogenEfficiency.RowHeadersWidth = 20
        Me.gvNitrogenEfficiency.Size = New System.Drawing.Size(788, 295)
        Me.gvNitrogenEfficiency.TabIndex = 5
        Me.gvNitrogenEfficiency.Tag = "-"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 550
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NutValue"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = "0"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn2.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'tpEnvironmentalImpact
        '
        Me.tpEnvironmentalImpact.Controls.Add(Me.gvEnvironmentalImpact)
        Me.tpEnvironmentalImpact.Location = New System.Drawing.Point(4, 22)
        Me.tpEnvironmentalImpact.Name = "tpEnvironmentalImpact"
        Me.tpEnvironmentalImpact.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEnvironmentalImpact.Size = New System.Drawing.Size(794, 301)
        Me.tpEnvironmentalImpact.TabIndex = 0
        Me.tpEnvironmentalImpact.Tag = "EnvironmentalImpact"
        Me.tpEnvironmentalImpact.Text = "Environmental Impact"
        Me.tpEnvironmentalImpact.UseVisualStyleBackColor = True
        '
        'gvEnvironmentalImpact
        '
        Me.gvEnvironmentalImpact.AllowUserToAddRows = False
        Me.gvEnvironmentalImpact.AllowUserToDeleteRows = False
        Me.gvEnvironmentalImpact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvEnvironmentalImpact.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.gvEnvironmentalImpact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvEnvironmentalImpact.Location = New System.Drawing.Point(3, 3)
        Me.gvEnvironmentalImpact.MultiSelect = False
        Me.gvEnvironmentalImpact.Name = "gvEnvironmentalImpact"
        Me.gvEnvironmentalImpact.ReadOnly = True
        Me.gvEnvironmentalImpact.RowHeadersWidth = 20
        Me.gvEnvironmentalImpact.Size = New System.Drawing.Size(788, 295)
        Me.gvEnvironmentalImpact.TabIndex = 6
        Me.gvEnvironmentalImpact.Tag = "-"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 550
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "NutValue"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = "0"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn4.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'tpMineralAnalysis
        '
        Me.tpMineralAnalysis.Controls.Add(Me.gvMineralAnalysis)
        Me.tpMineralAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tpMineralAnalysis.Name = "tpMineralAnalysis"
        Me.tpMineralAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMineralAnalysis.Size = New System.Drawing.Size(794, 301)
        Me.tpMineralAnalysis.TabIndex = 3
        Me.tpMineralAnalysis.Tag = "MineralAnalysis"
        Me.tpMineralAnalysis.Text = "Mineral Analysis"
        Me.tpMineralAnalysis.UseVisualStyleBackColor = True
        '
        'gvMineralAnalysis
        '
        Me.gvMineralAnalysis.AllowUserToAddRows = False
        Me.gvMineralAnalysis.AllowUserToDeleteRows = False
        Me.gvMineralAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvMineralAnalysis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.gvMineralAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvMineralAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.gvMineralAnalysis.MultiSelect = False
        Me.gvMineralAnalysis.Name = "gvMineralAnalysis"
        Me.gvMineralAnalysis.ReadOnly = True
        Me.gvMineralAnalysis.RowHeadersWidth = 20
        Me.gvMineralAnalysis.Size = New System.Drawing.Size(788, 295)
        Me.gvMineralAnalysis.TabIndex = 6
        Me.gvMineralAnalysis.Tag = "-"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 550
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "NutValue"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn6.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'tpFattyAcidAnalysis
        '
        Me.tpFattyAcidAnalysis.Controls.Add(Me.gvFattyAcidAnalysis)
        Me.tpFattyAcidAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tpFattyAcidAnalysis.Name = "tpFattyAcidAnalysis"
        Me.tpFattyAcidAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFattyAcidAnalysis.Size = New System.Drawing.Size(794, 301)
        Me.tpFattyAcidAnalysis.TabIndex = 4
        Me.tpFattyAcidAnalysis.Tag = "FattyAcidAnalysis"
        Me.tpFattyAcidAnalysis.Text = "Fatty Acid Analysis"
        Me.tpFattyAcidAnalysis.UseVisualStyleBackColor = True
        '
        'gvFattyAcidAnalysis
        '
        Me.gvFattyAcidAnalysis.AllowUserToAddRows = False
        Me.gvFattyAcidAnalysis.AllowUserToDeleteRows = False
        Me.gvFattyAcidAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvFattyAcidAnalysis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.gvFattyAcidAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvFattyAcidAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.gvFattyAcidAnalysis.MultiSelect = False
        Me.gvFattyAcidAnalysis.Name = "gvFattyAcidAnalysis"
        Me.gvFattyAcidAnalysis.ReadOnly = True
        Me.gvFattyAcidAnalysis.RowHeadersWidth = 20
        Me.gvFattyAcidAnalysis.Size = New System.Drawing.Size(788, 295)
        Me.gvFattyAcidAnalysis.TabIndex = 6
        Me.gvFattyAcidAnalysis.Tag = "-"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 550
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "NutValue"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn8.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'tpAminoAcidAnalysis
        '
        Me.tpAminoAcidAnalysis.Controls.Add(Me.gvAminoAcidAnalysis)
        Me.tpAminoAcidAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tpAminoAcidAnalysis.Name = "tpAminoAcidAnalysis"
        Me.tpAminoAcidAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAminoAcidAnalysis.Size = New System.Drawing.Size(794, 301)
        Me.tpAminoAcidAnalysis.TabIndex = 7
        Me.tpAminoAcidAnalysis.Tag = "AminoAcidAnalysis"
        Me.tpAminoAcidAnalysis.Text = "Amino Acid Analysis"
        Me.tpAminoAcidAnalysis.UseVisualStyleBackColor = True
        '
        'gvAminoAcidAnalysis
        '
        Me.gvAminoAcidAnalysis.AllowUserToAddRows = False
        Me.gvAminoAcidAnalysis.AllowUserToDeleteRows = False
        Me.gvAminoAcidAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvAminoAcidAnalysis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.gvAminoAcidAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAminoAcidAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.gvAminoAcidAnalysis.MultiSelect = False
        Me.gvAminoAcidAnalysis.Name = "gvAminoAcidAnalysis"
        Me.gvAminoAcidAnalysis.ReadOnly = True
        Me.gvAminoAcidAnalysis.RowHeadersWidth = 20
        Me.gvAminoAcidAnalysis.Size = New System.Drawing.Size(788, 295)
        Me.gvAminoAcidAnalysis.TabIndex = 7
        Me.gvAminoAcidAnalysis.Tag = "-"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 550
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "NutValue"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn14.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'tpProductivityAnalysis
        '
        Me.tpProductivityAnalysis.Controls.Add(Me.gvProductivityAnalysis)
        Me.tpProductivityAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tpProductivityAnalysis.Name = "tpProductivityAnalysis"
        Me.tpProductivityAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProductivityAnalysis.Size = New System.Drawing.Size(794, 301)
        Me.tpProductivityAnalysis.TabIndex = 5
        Me.tpProductivityAnalysis.Tag = "ProductivityAnalysis"
        Me.tpProductivityAnalysis.Text = "Productivity Analysis"
        Me.tpProductivityAnalysis.UseVisualStyleBackColor = True
        '
        'gvProductivityAnalysis
        '
        Me.gvProductivityAnalysis.AllowUserToAddRows = False
        Me.gvProductivityAnalysis.AllowUserToDeleteRows = False
        Me.gvProductivityAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvProductivityAnalysis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.gvProductivityAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvProductivityAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.gvProductivityAnalysis.MultiSelect = False
        Me.gvProductivityAnalysis.Name = "gvProductivityAnalysis"
        Me.gvProductivityAnalysis.ReadOnly = True
        Me.gvProductivityAnalysis.RowHeadersWidth = 20
        Me.gvProductivityAnalysis.Size = New System.Drawing.Size(788, 295)
        Me.gvProductivityAnalysis.TabIndex = 6
        Me.gvProductivityAnalysis.Tag = "-"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 550
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "NutValue"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn10.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'tpMycotoxinAnalysis
        '
        Me.tpMycotoxinAnalysis.Controls.Add(Me.gvMycotoxinAnalysis)
        Me.tpMycotoxinAnalysis.Location = New System.Drawing.Point(4, 22)
        Me.tpMycotoxinAnalysis.Name = "tpMycotoxinAnalysis"
        Me.tpMycotoxinAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMycotoxinAnalysis.Size = New System.Drawing.Size(794, 301)
        Me.tpMycotoxinAnalysis.TabIndex = 6
        Me.tpMycotoxinAnalysis.Tag = "MycotoxinAnalysis"
        Me.tpMycotoxinAnalysis.Text = "Mycotoxin Analysis"
        Me.tpMycotoxinAnalysis.UseVisualStyleBackColor = True
        '
        'gvMycotoxinAnalysis
        '
        Me.gvMycotoxinAnalysis.AllowUserToAddRows = False
        Me.gvMycotoxinAnalysis.AllowUserToDeleteRows = False
        Me.gvMycotoxinAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvMycotoxinAnalysis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.gvMycotoxinAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvMycotoxinAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.gvMycotoxinAnalysis.MultiSelect = False
        Me.gvMycotoxinAnalysis.Name = "gvMycotoxinAnalysis"
        Me.gvMycotoxinAnalysis.ReadOnly = True
        Me.gvMycotoxinAnalysis.RowHeadersWidth = 20
        Me.gvMycotoxinAnalysis.Size = New System.Drawing.Size(788, 295)
        Me.gvMycotoxinAnalysis.TabIndex = 7
        Me.gvMycotoxinAnalysis.Tag = "-"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "NutName"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Nutrient"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 550
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "NutValue"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn12.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'frmRationAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 374)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRationAnalysis"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.RationAnalysis"
        Me.Text = "Ration Analysis"
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.toolStatus.ResumeLayout(False)
        Me.toolStatus.PerformLayout()
        Me.tabForm.ResumeLayout(False)
        Me.tpRumenHealth.ResumeLayout(False)
        CType(Me.gvRumenHealth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNitrogenEfficiency.ResumeLayout(False)
        CType(Me.gvNitrogenEfficiency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEnvironmentalImpact.ResumeLayout(False)
        CType(Me.gvEnvironmentalImpact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMineralAnalysis.ResumeLayout(False)
        CType(Me.gvMineralAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFattyAcidAnalysis.ResumeLayout(False)
        CType(Me.gvFattyAcidAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAminoAcidAnalysis.ResumeLayout(False)
        CType(Me.gvAminoAcidAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpProductivityAnalysis.ResumeLayout(False)
        CType(Me.gvProductivityAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMycotoxinAnalysis.ResumeLayout(False)
        CType(Me.gvMycotoxinAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tabForm As System.Windows.Forms.TabControl
    Friend WithEvents tpEnvironmentalImpact As System.Windows.Forms.TabPage
    Friend WithEvents tpRumenHealth As System.Windows.Forms.TabPage
    Friend WithEvents gvRumenHealth As System.Windows.Forms.DataGridView
    Friend WithEvents toolStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tpNitrogenEfficiency As System.Windows.Forms.TabPage
    Friend WithEvents gvNitrogenEfficiency As System.Windows.Forms.DataGridView
    Friend WithEvents tpMineralAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents tpFattyAcidAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents gvEnvironmentalImpact As System.Windows.Forms.DataGridView
    Friend WithEvents gvMineralAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents gvFattyAcidAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents tpProductivityAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents gvProductivityAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents tpMycotoxinAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents gvMycotoxinAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NutName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NutValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NutReq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpAminoAcidAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents gvAminoAcidAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
