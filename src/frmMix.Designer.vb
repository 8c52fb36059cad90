<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMix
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
        Me.components = New System.ComponentModel.Container()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer()
        Me.toolStatus = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabNutrients = New System.Windows.Forms.TabControl()
        Me.tpMix = New System.Windows.Forms.TabPage()
        Me.panPrice = New System.Windows.Forms.Panel()
        Me.ddCostUOM = New System.Windows.Forms.ComboBox()
        Me.lblCostAmt = New System.Windows.Forms.Label()
        Me.txtCostAmt = New System.Windows.Forms.TextBox()
        Me.lblCostUOM = New System.Windows.Forms.Label()
        Me.panClass = New System.Windows.Forms.Panel()
        Me.ddFeedType = New System.Windows.Forms.ComboBox()
        Me.lblTypeClass = New System.Windows.Forms.Label()
        Me.ddFeedClass = New System.Windows.Forms.ComboBox()
        Me.panOptions = New System.Windows.Forms.Panel()
        Me.ddEnergyUOM = New System.Windows.Forms.ComboBox()
        Me.lblEnergyUOM = New System.Windows.Forms.Label()
        Me.ddAmountUOM = New System.Windows.Forms.ComboBox()
        Me.lblAmountUOM = New System.Windows.Forms.Label()
        Me.panCategory = New System.Windows.Forms.Panel()
        Me.ddClientRef = New System.Windows.Forms.ComboBox()
        Me.lblPreparedFor = New System.Windows.Forms.Label()
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.txtPreparedFor = New System.Windows.Forms.TextBox()
        Me.ddMillRef = New System.Windows.Forms.ComboBox()
        Me.lblPreparedBy = New System.Windows.Forms.Label()
        Me.lblMillRef = New System.Windows.Forms.Label()
        Me.txtPreparedBy = New System.Windows.Forms.TextBox()
        Me.panName = New System.Windows.Forms.Panel()
        Me.txtFeedSource = New System.Windows.Forms.TextBox()
        Me.chkStocked = New System.Windows.Forms.CheckBox()
        Me.lblFeedName = New System.Windows.Forms.Label()
        Me.txtFeedName = New System.Windows.Forms.TextBox()
        Me.lblFeedRef = New System.Windows.Forms.Label()
        Me.txtFeedRef = New System.Windows.Forms.TextBox()
        Me.dtMixDate = New System.Windows.Forms.DateTimePicker()
        Me.lblMixDate = New System.Windows.Forms.Label()
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.mnuSave = New System.Windows.Forms.ToolStripButton()
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFeeds = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFeedsAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMixesAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepFeeds = New System.Windows.Forms.ToolStripSeparator()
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
        Me.cmsFeedMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsFeedMenu_RecalcFeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFeedMenu_RecalcAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFeedMenu_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsFeedMenu_UseManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFeedMenu_UseCalculated = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFeedMenu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsFeedMenu_RenameCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSummMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsSummMenu_RecalcAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSummMenu_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsSummMenu_UseManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSummMenu_UseCalculated = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSummMenu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsSummMenu_RenameCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscontForm.BottomToolStripPanel.SuspendLayout()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
        Me.toolStatus.SuspendLayout()
        Me.tabNutrients.SuspendLayout()
        Me.tpMix.SuspendLayout()
        Me.panPrice.SuspendLayout()
        Me.panClass.SuspendLayout()
        Me.panOptions.SuspendLayout()
        Me.panCategory.SuspendLayout()
        Me.panName.SuspendLayout()
        Me.toolForm.SuspendLayout()
        Me.cmsFeedMenu.SuspendLayout()
        Me.cmsSummMenu.SuspendLayout()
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
        'tscontForm
        '
        '
        'tscontForm.BottomToolStripPanel
        '
        Me.tscontForm.BottomToolStripPanel.Controls.Add(Me.toolStatus)
        Me.tscontForm.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tscontForm.ContentPanel
        '
        Me.tscontForm.ContentPanel.Controls.Add(Me.tabNutrients)
        Me.tscontForm.ContentPanel.Size = New System.Drawing.Size(734, 492)
        Me.tscontForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscontForm.LeftToolStripPanelVisible = False
        Me.tscontForm.Location = New System.Drawing.Point(0, 0)
        Me.tscontForm.Name = "tscontForm"
        Me.tscontForm.RightToolStripPanelVisible = False
        Me.tscontForm.Size = New System.Drawing.Size(734, 539)
        Me.tscontForm.TabIndex = 8
        '
        'tscontForm.TopToolStripPanel
        '
        Me.tscontForm.TopToolStripPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.tscontForm.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tscontForm.TopToolStripPanel.Controls.Add(Me.toolForm)
        Me.tscontForm.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'toolStatus
        '
        Me.toolStatus.Dock = System.Windows.Forms.DockStyle.None
        Me.toolStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.toolStatus.Location = New System.Drawing.Point(0, 0)
        Me.toolStatus.Name = "toolStatus"
        Me.toolStatus.Size = New System.Drawing.Size(734, 22)
        Me.toolStatus.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(719, 17)
        Me.lblStatus.Spring = True
        '
        'tabNutrients
        '
        Me.tabNutrients.Controls.Add(Me.tpMix)
        Me.tabNutrients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabNutrients.Location = New System.Drawing.Point(0, 0)
        Me.tabNutrients.Name = "tabNutrients"
        Me.tabNutrients.SelectedIndex = 0
        Me.tabNutrients.Size = New System.Drawing.Size(734, 492)
        Me.tabNutrients.TabIndex = 0
        Me.tabNutrients.Tag = ""
        '
        'tpMix
        '
        Me.tpMix.BackColor = System.Drawing.SystemColors.Control
        Me.tpMix.Controls.Add(Me.panPrice)
        Me.tpMix.Controls.Add(Me.panClass)
        Me.tpMix.Controls.Add(Me.panOptions)
        Me.tpMix.Controls.Add(Me.panCategory)
        Me.tpMix.Controls.Add(Me.panName)
        Me.tpMix.Location = New System.Drawing.Point(4, 22)
        Me.tpMix.Name = "tpMix"
        Me.tpMix.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMix.Size = New System.Drawing.Size(726, 466)
        Me.tpMix.TabIndex = 0
        Me.tpMix.Tag = "Title.Mix"
        Me.tpMix.Text = "Mix"
        '
        'panPrice
        '
        Me.panPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPrice.Controls.Add(Me.ddCostUOM)
        Me.panPrice.Controls.Add(Me.lblCostAmt)
        Me.panPrice.Controls.Add(Me.txtCostAmt)
        Me.panPrice.Controls.Add(Me.lblCostUOM)
        Me.panPrice.Location = New System.Drawing.Point(368, 53)
        Me.panPrice.Name = "panPrice"
        Me.panPrice.Padding = New System.Windows.Forms.Padding(6)
        Me.panPrice.Size = New System.Drawing.Size(350, 40)
        Me.panPrice.TabIndex = 4
        '
        'ddCostUOM
        '
        Me.ddCostUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCostUOM.FormattingEnabled = True
        Me.ddCostUOM.Location = New System.Drawing.Point(190, 9)
        Me.ddCostUOM.Name = "ddCostUOM"
        Me.ddCostUOM.Size = New System.Drawing.Size(100, 21)
        Me.ddCostUOM.TabIndex = 4
        '
        'lblCostAmt
        '
        Me.lblCostAmt.AutoSize = True
        Me.lblCostAmt.Location = New System.Drawing.Point(9, 12)
        Me.lblCostAmt.Name = "lblCostAmt"
        Me.lblCostAmt.Size = New System.Drawing.Size(34, 13)
        Me.lblCostAmt.TabIndex = 1
        Me.lblCostAmt.Tag = "Label.CostAmt"
        Me.lblCostAmt.Text = "Price:"
        Me.lblCostAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCostAmt
        '
        Me.txtCostAmt.Location = New System.Drawing.Point(59, 9)
        Me.txtCostAmt.MaxLength = 10
        Me.txtCostAmt.Name = "txtCostAmt"
        Me.txtCostAmt.Size = New System.Drawing.Size(64, 20)
        Me.txtCostAmt.TabIndex = 2
        Me.txtCostAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCostUOM
        '
        Me.lblCostUOM.AutoSize = True
        Me.lblCostUOM.Location = New System.Drawing.Point(149, 12)
        Me.lblCostUOM.Name = "lblCostUOM"
        Me.lblCostUOM.Size = New System.Drawing.Size(35, 13)
        Me.lblCostUOM.TabIndex = 3
        Me.lblCostUOM.Tag = "Label.UOM"
        Me.lblCostUOM.Text = "UOM:"
        '
        'panClass
        '
        Me.panClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panClass.Controls.Add(Me.ddFeedType)
        Me.panClass.Controls.Add(Me.lblTypeClass)
        Me.panClass.Controls.Add(Me.ddFeedClass)
        Me.panClass.Location = New System.Drawing.Point(368, 7)
        Me.panClass.Name = "panClass"
        Me.panClass.Padding = New System.Windows.Forms.Padding(6)
        Me.panClass.Size = New System.Drawing.Size(350, 40)
        Me.panClass.TabIndex = 3
        '
        'ddFeedType
        '
        Me.ddFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedType.FormattingEnabled = True
        Me.ddFeedType.Location = New System.Drawing.Point(89, 9)
        Me.ddFeedType.Name = "ddFeedType"
        Me.ddFeedType.Size = New System.Drawing.Size(100, 21)
        Me.ddFeedType.TabIndex = 2
        '
        'lblTypeClass
        '
        Me.lblTypeClass.AutoSize = True
        Me.lblTypeClass.Location = New System.Drawing.Point(9, 12)
        Me.lblTypeClass.Name = "lblTypeClass"
        Me.lblTypeClass.Size = New System.Drawing.Size(64, 13)
        Me.lblTypeClass.TabIndex = 1
        Me.lblTypeClass.Tag = "Label.TypeClass"
        Me.lblTypeClass.Text = "Type/Class:"
        '
        'ddFeedClass
        '
        Me.ddFeedClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedClass.FormattingEnabled = True
        Me.ddFeedClass.Location = New System.Drawing.Point(190, 9)
        Me.ddFeedClass.Name = "ddFeedClass"
        Me.ddFeedClass.Size = New System.Drawing.Size(149, 21)
        Me.ddFeedClass.TabIndex = 3
        '
        'panOptions
        '
        Me.panOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOptions.Controls.Add(Me.ddEnergyUOM)
        Me.panOptions.Controls.Add(Me.lblEnergyUOM)
        Me.panOptions.Controls.Add(Me.ddAmountUOM)
        Me.panOptions.Controls.Add(Me.lblAmountUOM)
        Me.panOptions.Location = New System.Drawing.Point(368, 99)
        Me.panOptions.Name = "panOptions"
        Me.panOptions.Size = New System.Drawing.Size(350, 40)
        Me.panOptions.TabIndex = 5
        '
        'ddEnergyUOM
        '
        Me.ddEnergyUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddEnergyUOM.FormattingEnabled = True
        Me.ddEnergyUOM.Location = New System.Drawing.Point(226, 9)
        Me.ddEnergyUOM.Name = "ddEnergyUOM"
        Me.ddEnergyUOM.Size = New System.Drawing.Size(104, 21)
        Me.ddEnergyUOM.Sorted = True
        Me.ddEnergyUOM.TabIndex = 4
        '
        'lblEnergyUOM
        '
        Me.lblEnergyUOM.AutoSize = True
        Me.lblEnergyUOM.Location = New System.Drawing.Point(177, 12)
        Me.lblEnergyUOM.Name = "lblEnergyUOM"
        Me.lblEnergyUOM.Size = New System.Drawing.Size(43, 13)
        Me.lblEnergyUOM.TabIndex = 3
        Me.lblEnergyUOM.Tag = "Label.Energy"
        Me.lblEnergyUOM.Text = "Energy:"
        '
        'ddAmountUOM
        '
        Me.ddAmountUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddAmountUOM.FormattingEnabled = True
        Me.ddAmountUOM.Location = New System.Drawing.Point(59, 9)
        Me.ddAmountUOM.Name = "ddAmountUOM"
        Me.ddAmountUOM.Size = New System.Drawing.Size(104, 21)
        Me.ddAmountUOM.Sorted = True
        Me.ddAmountUOM.TabIndex = 2
        '
        'lblAmountUOM
        '
        Me.lblAmountUOM.AutoSize = True
        Me.lblAmountUOM.Location = New System.Drawing.Point(9, 12)
        Me.lblAmountUOM.Name = "lblAmountUOM"
        Me.lblAmountUOM.Size = New System.Drawing.Size(44, 13)
        Me.lblAmountUOM.TabIndex = 1
        Me.lblAmountUOM.Tag = "Label.Weight"
        Me.lblAmountUOM.Text = "Weight:"
        '
        'panCategory
        '
        Me.panCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCategory.Controls.Add(Me.ddClientRef)
        Me.panCategory.Controls.Add(Me.lblPreparedFor)
        Me.panCategory.Controls.Add(Me.lblClientRef)
        Me.panCategory.Controls.Add(Me.txtPreparedFor)
        Me.panCategory.Controls.Add(Me.ddMillRef)
        Me.panCategory.Controls.Add(Me.lblPreparedBy)
        Me.panCategory.Controls.Add(Me.lblMillRef)
        Me.panCategory.Controls.Add(Me.txtPreparedBy)
        Me.panCategory.Location = New System.Drawing.Point(10, 104)
        Me.panCategory.Name = "panCategory"
        Me.panCategory.Padding = New System.Windows.Forms.Padding(6)
        Me.panCategory.Size = New System.Drawing.Size(350, 119)
        Me.panCategory.TabIndex = 2
        '
        'ddClientRef
        '
        Me.ddClientRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddClientRef.FormattingEnabled = True
        Me.ddClientRef.Items.AddRange(New Object() {"All"})
        Me.ddClientRef.Location = New System.Drawing.Point(89, 9)
        Me.ddClientRef.Name = "ddClientRef"
        Me.ddClientRef.Size = New System.Drawing.Size(250, 21)
        Me.ddClientRef.TabIndex = 2
        Me.ddClientRef.Tag = "-"
        '
        'lblPreparedFor
        '
        Me.lblPreparedFor.AutoSize = True
        Me.lblPreparedFor.Location = New System.Drawing.Point(9, 92)
        Me.lblPreparedFor.Name = "lblPreparedFor"
        Me.lblPreparedFor.Size = New System.Drawing.Size(71, 13)
        Me.lblPreparedFor.TabIndex = 7
        Me.lblPreparedFor.Tag = "Label.PreparedFor"
        Me.lblPreparedFor.Text = "Prepared For:"
        '
        'lblClientRef
        '
        Me.lblClientRef.AutoSize = True
        Me.lblClientRef.Location = New System.Drawing.Point(9, 12)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(54, 13)
        Me.lblClientRef.TabIndex = 1
        Me.lblClientRef.Tag = "Label.ClientFor"
        Me.lblClientRef.Text = "For Client:"
        '
        'txtPreparedFor
        '
        Me.txtPreparedFor.Location = New System.Drawing.Point(89, 89)
        Me.txtPreparedFor.MaxLength = 100
        Me.txtPreparedFor.Name = "txtPreparedFor"
        Me.txtPreparedFor.Size = New System.Drawing.Size(250, 20)
        Me.txtPreparedFor.TabIndex = 8
        Me.txtPreparedFor.Tag = "-"
        '
        'ddMillRef
        '
        Me.ddMillRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddMillRef.FormattingEnabled = True
        Me.ddMillRef.Items.AddRange(New Object() {"All"})
        Me.ddMillRef.Location = New System.Drawing.Point(89, 36)
        Me.ddMillRef.Name = "ddMillRef"
        Me.ddMillRef.Size = New System.Drawing.Size(250, 21)
        Me.ddMillRef.TabIndex = 4
        Me.ddMillRef.Tag = "-"
        '
        'lblPreparedBy
        '
        Me.lblPreparedBy.AutoSize = True
        Me.lblPreparedBy.Location = New System.Drawing.Point(9, 66)
        Me.lblPreparedBy.Name = "lblPreparedBy"
        Me.lblPreparedBy.Size = New System.Drawing.Size(68, 13)
        Me.lblPreparedBy.TabIndex = 5
        Me.lblPreparedBy.Tag = "Label.PreparedBy"
        Me.lblPreparedBy.Text = "Prepared By:"
        '
        'lblMillRef
        '
        Me.lblMillRef.AutoSize = True
        Me.lblMillRef.Location = New System.Drawing.Point(9, 39)
        Me.lblMillRef.Name = "lblMillRef"
        Me.lblMillRef.Size = New System.Drawing.Size(71, 13)
        Me.lblMillRef.TabIndex = 3
        Me.lblMillRef.Tag = "Label.MillAssigned"
        Me.lblMillRef.Text = "Assigned Mill:"
        '
        'txtPreparedBy
        '
        Me.txtPreparedBy.Location = New System.Drawing.Point(89, 63)
        Me.txtPreparedBy.MaxLength = 100
        Me.txtPreparedBy.Name = "txtPreparedBy"
        Me.txtPreparedBy.Size = New System.Drawing.Size(250, 20)
        Me.txtPreparedBy.TabIndex = 6
        Me.txtPreparedBy.Tag = "-"
        '
        'panName
        '
        Me.panName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panName.Controls.Add(Me.txtFeedSource)
        Me.panName.Controls.Add(Me.chkStocked)
        Me.panName.Controls.Add(Me.lblFeedName)
        Me.panName.Controls.Add(Me.txtFeedName)
        Me.panName.Controls.Add(Me.lblFeedRef)
        Me.panName.Controls.Add(Me.txtFeedRef)
        Me.panName.Controls.Add(Me.dtMixDate)
        Me.panName.Controls.Add(Me.lblMixDate)
        Me.panName.Location = New System.Drawing.Point(10, 7)
        Me.panName.Name = "panName"
        Me.panName.Padding = New System.Windows.Forms.Padding(6)
        Me.panName.Size = New System.Drawing.Size(350, 91)
        Me.panName.TabIndex = 1
        '
        'txtFeedSource
        '
        Me.txtFeedSource.Location = New System.Drawing.Point(274, 6)
        Me.txtFeedSource.MaxLength = 10
        Me.txtFeedSource.Name = "txtFeedSource"
        Me.txtFeedSource.Size = New System.Drawing.Size(56, 20)
        Me.txtFeedSource.TabIndex = 3
        Me.txtFeedSource.Visible = False
        '
        'chkStocked
        '
        Me.chkStocked.AutoSize = True
        Me.chkStocked.Location = New System.Drawing.Point(264, 60)
        Me.chkStocked.Name = "chkStocked"
        Me.chkStocked.Size = New System.Drawing.Size(66, 17)
        Me.chkStocked.TabIndex = 8
        Me.chkStocked.Tag = "Title.Stocked"
        Me.chkStocked.Text = "Stocked"
        Me.chkStocked.UseVisualStyleBackColor = True
        '
        'lblFeedName
        '
        Me.lblFeedName.AutoSize = True
        Me.lblFeedName.Location = New System.Drawing.Point(9, 35)
        Me.lblFeedName.Name = "lblFeedName"
        Me.lblFeedName.Size = New System.Drawing.Size(57, 13)
        Me.lblFeedName.TabIndex = 4
        Me.lblFeedName.Tag = "Label.MixName"
        Me.lblFeedName.Text = "Mix Name:"
        '
        'txtFeedName
        '
        Me.txtFeedName.Location = New System.Drawing.Point(81, 32)
        Me.txtFeedName.MaxLength = 100
        Me.txtFeedName.Name = "txtFeedName"
        Me.txtFeedName.Size = New System.Drawing.Size(249, 20)
        Me.txtFeedName.TabIndex = 5
        '
        'lblFeedRef
        '
        Me.lblFeedRef.AutoSize = True
        Me.lblFeedRef.Location = New System.Drawing.Point(9, 61)
        Me.lblFeedRef.Name = "lblFeedRef"
        Me.lblFeedRef.Size = New System.Drawing.Size(54, 13)
        Me.lblFeedRef.TabIndex = 6
        Me.lblFeedRef.Tag = "Label.MixRef"
        Me.lblFeedRef.Text = "Mix Code:"
        '
        'txtFeedRef
        '
        Me.txtFeedRef.Location = New System.Drawing.Point(81, 58)
        Me.txtFeedRef.MaxLength = 50
        Me.txtFeedRef.Name = "txtFeedRef"
        Me.txtFeedRef.Size = New System.Drawing.Size(172, 20)
        Me.txtFeedRef.TabIndex = 7
        '
        'dtMixDate
        '
        Me.dtMixDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtMixDate.Location = New System.Drawing.Point(81, 6)
        Me.dtMixDate.Name = "dtMixDate"
        Me.dtMixDate.Size = New System.Drawing.Size(110, 20)
        Me.dtMixDate.TabIndex = 2
        Me.dtMixDate.Tag = "-"
        '
        'lblMixDate
        '
        Me.lblMixDate.AutoSize = True
        Me.lblMixDate.Location = New System.Drawing.Point(9, 12)
        Me.lblMixDate.Name = "lblMixDate"
        Me.lblMixDate.Size = New System.Drawing.Size(52, 13)
        Me.lblMixDate.TabIndex = 1
        Me.lblMixDate.Tag = "Label.MixDate"
        Me.lblMixDate.Text = "Mix Date:"
        '
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.sepSave, Me.mnuFeeds, Me.sepFeeds, Me.mnuOptions, Me.sepOptions, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit})
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(734, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 1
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
        'mnuFeeds
        '
        Me.mnuFeeds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeedsAdd, Me.mnuMixesAdd, Me.mnuFeedsDelete})
        Me.mnuFeeds.Image = My.Resources.Resources.feed
        Me.mnuFeeds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeeds.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFeeds.Name = "mnuFeeds"
        Me.mnuFeeds.Size = New System.Drawing.Size(66, 22)
        Me.mnuFeeds.Tag = "Action.Feeds"
        Me.mnuFeeds.Text = "&Feeds"
        Me.mnuFeeds.ToolTipText = "Manage ration feeds"
        '
        'mnuFeedsAdd
        '
        Me.mnuFeedsAdd.Enabled = False
        Me.mnuFeedsAdd.Image = My.Resources.Resources.add
        Me.mnuFeedsAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsAdd.Name = "mnuFeedsAdd"
        Me.mnuFeedsAdd.Size = New System.Drawing.Size(135, 22)
        Me.mnuFeedsAdd.Tag = "Action.AddFeed"
        Me.mnuFeedsAdd.Text = "&Add Feed"
        Me.mnuFeedsAdd.ToolTipText = "Add a new feed to the ration"
        '
        'mnuMixesAdd
        '
        Me.mnuMixesAdd.Enabled = False
        Me.mnuMixesAdd.Image = My.Resources.Resources.add
        Me.mnuMixesAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuMixesAdd.Name = "mnuMixesAdd"
        Me.mnuMixesAdd.Size = New System.Drawing.Size(135, 22)
        Me.mnuMixesAdd.Tag = "Action.AddMix"
        Me.mnuMixesAdd.Text = "&Add Mix"
        Me.mnuMixesAdd.ToolTipText = "Add a new mix to the ration"
        '
        'mnuFeedsDelete
        '
        Me.mnuFeedsDelete.Enabled = False
        Me.mnuFeedsDelete.Image = My.Resources.Resources.delete
        Me.mnuFeedsDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsDelete.Name = "mnuFeedsDelete"
        Me.mnuFeedsDelete.Size = New System.Drawing.Size(135, 22)
        Me.mnuFeedsDelete.Tag = "Action.DeleteFeed"
        Me.mnuFeedsDelete.Text = "&Delete Feed"
        Me.mnuFeedsDelete.ToolTipText = "Delete a feed"
        '
        'sepFeeds
        '
        Me.sepFeeds.Name = "sepFeeds"
        Me.sepFeeds.Size = New System.Drawing.Size(6, 25)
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
        Me.mnuOptionsExport.Image = My.Resources.Resources.[export]
        Me.mnuOptionsExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsExport.Name = "mnuOptionsExport"
        Me.mnuOptionsExport.Size = New System.Drawing.Size(132, 22)
        Me.mnuOptionsExport.Tag = "Action.ExportMix"
        Me.mnuOptionsExport.Text = "&Export Mix"
        Me.mnuOptionsExport.ToolTipText = "Exports mixes to a text file"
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
        Me.mnuOptionsImport.ToolTipText = "Imports mixes from a text file"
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
        Me.mnuOptionsPrint.ToolTipText = "Prints the current mix"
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
        'cmsFeedMenu
        '
        Me.cmsFeedMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsFeedMenu_RecalcFeed, Me.cmsFeedMenu_RecalcAll, Me.cmsFeedMenu_sep1, Me.cmsFeedMenu_UseManual, Me.cmsFeedMenu_UseCalculated, Me.cmsFeedMenu_sep2, Me.cmsFeedMenu_RenameCol})
        Me.cmsFeedMenu.Name = "cmsForm"
        Me.cmsFeedMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmsFeedMenu.ShowItemToolTips = False
        Me.cmsFeedMenu.Size = New System.Drawing.Size(185, 126)
        '
        'cmsFeedMenu_RecalcFeed
        '
        Me.cmsFeedMenu_RecalcFeed.Name = "cmsFeedMenu_RecalcFeed"
        Me.cmsFeedMenu_RecalcFeed.Size = New System.Drawing.Size(184, 22)
        Me.cmsFeedMenu_RecalcFeed.Tag = "Action.RecalcFeed"
        Me.cmsFeedMenu_RecalcFeed.Text = "Recalculate Feed"
        '
        'cmsFeedMenu_RecalcAll
        '
        Me.cmsFeedMenu_RecalcAll.Name = "cmsFeedMenu_RecalcAll"
        Me.cmsFeedMenu_RecalcAll.Size = New System.Drawing.Size(184, 22)
        Me.cmsFeedMenu_RecalcAll.Tag = "Action.RecalcAll"
        Me.cmsFeedMenu_RecalcAll.Text = "Recalculate All"
        '
        'cmsFeedMenu_sep1
        '
        Me.cmsFeedMenu_sep1.Name = "cmsFeedMenu_sep1"
        Me.cmsFeedMenu_sep1.Size = New System.Drawing.Size(181, 6)
        Me.cmsFeedMenu_sep1.Tag = "-"
        '
        'cmsFeedMenu_UseManual
        '
        Me.cmsFeedMenu_UseManual.Name = "cmsFeedMenu_UseManual"
        Me.cmsFeedMenu_UseManual.Size = New System.Drawing.Size(184, 22)
        Me.cmsFeedMenu_UseManual.Tag = "Action.UseManual"
        Me.cmsFeedMenu_UseManual.Text = "Use Entered Value"
        '
        'cmsFeedMenu_UseCalculated
        '
        Me.cmsFeedMenu_UseCalculated.Name = "cmsFeedMenu_UseCalculated"
        Me.cmsFeedMenu_UseCalculated.Size = New System.Drawing.Size(184, 22)
        Me.cmsFeedMenu_UseCalculated.Tag = "Action.UseCalculated"
        Me.cmsFeedMenu_UseCalculated.Text = "Use Calculated Value"
        '
        'cmsFeedMenu_sep2
        '
        Me.cmsFeedMenu_sep2.Name = "cmsFeedMenu_sep2"
        Me.cmsFeedMenu_sep2.Size = New System.Drawing.Size(181, 6)
        '
        'cmsFeedMenu_RenameCol
        '
        Me.cmsFeedMenu_RenameCol.Name = "cmsFeedMenu_RenameCol"
        Me.cmsFeedMenu_RenameCol.Size = New System.Drawing.Size(184, 22)
        Me.cmsFeedMenu_RenameCol.Tag = "Action.RenameCol"
        Me.cmsFeedMenu_RenameCol.Text = "Rename Column"
        '
        'cmsSummMenu
        '
        Me.cmsSummMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsSummMenu_RecalcAll, Me.cmsSummMenu_sep1, Me.cmsSummMenu_UseManual, Me.cmsSummMenu_UseCalculated, Me.cmsSummMenu_sep2, Me.cmsSummMenu_RenameCol})
        Me.cmsSummMenu.Name = "cmsForm"
        Me.cmsSummMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmsSummMenu.ShowItemToolTips = False
        Me.cmsSummMenu.Size = New System.Drawing.Size(185, 104)
        '
        'cmsSummMenu_RecalcAll
        '
        Me.cmsSummMenu_RecalcAll.Name = "cmsSummMenu_RecalcAll"
        Me.cmsSummMenu_RecalcAll.Size = New System.Drawing.Size(184, 22)
        Me.cmsSummMenu_RecalcAll.Tag = "Action.RecalcAll"
        Me.cmsSummMenu_RecalcAll.Text = "Recalculate All"
        '
        'cmsSummMenu_sep1
        '
        Me.cmsSummMenu_sep1.Name = "cmsSummMenu_sep1"
        Me.cmsSummMenu_sep1.Size = New System.Drawing.Size(181, 6)
        Me.cmsSummMenu_sep1.Tag = "-"
        '
        'cmsSummMenu_UseManual
        '
        Me.cmsSummMenu_UseManual.Name = "cmsSummMenu_UseManual"
        Me.cmsSummMenu_UseManual.Size = New System.Drawing.Size(184, 22)
        Me.cmsSummMenu_UseManual.Tag = "Action.UseManual"
        Me.cmsSummMenu_UseManual.Text = "Use Manual Value"
        '
        'cmsSummMenu_UseCalculated
        '
        Me.cmsSummMenu_UseCalculated.Name = "cmsSummMenu_UseCalculated"
        Me.cmsSummMenu_UseCalculated.Size = New System.Drawing.Size(184, 22)
        Me.cmsSummMenu_UseCalculated.Tag = "Action.UseCalculated"
        Me.cmsSummMenu_UseCalculated.Text = "Use Calculated Value"
        '
        'cmsSummMenu_sep2
        '
        Me.cmsSummMenu_sep2.Name = "cmsSummMenu_sep2"
        Me.cmsSummMenu_sep2.Size = New System.Drawing.Size(181, 6)
        '
        'cmsSummMenu_RenameCol
        '
        Me.cmsSummMenu_RenameCol.Name = "cmsSummMenu_RenameCol"
        Me.cmsSummMenu_RenameCol.Size = New System.Drawing.Size(184, 22)
        Me.cmsSummMenu_RenameCol.Tag = "Action.RenameCol"
        Me.cmsSummMenu_RenameCol.Text = "Rename Column"
        '
        'frmMix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(734, 539)
        Me.Controls.Add(Me.tscontForm)
        Me.Name = "frmMix"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.MixInfo"
        Me.Text = "Mix Information"
        Me.tscontForm.BottomToolStripPanel.ResumeLayout(False)
        Me.tscontForm.BottomToolStripPanel.PerformLayout()
        Me.tscontForm.ContentPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.ResumeLayout(False)
        Me.tscontForm.TopToolStripPanel.PerformLayout()
        Me.tscontForm.ResumeLayout(False)
        Me.tscontForm.PerformLayout()
        Me.toolStatus.ResumeLayout(False)
        Me.toolStatus.PerformLayout()
        Me.tabNutrients.ResumeLayout(False)
        Me.tpMix.ResumeLayout(False)
        Me.panPrice.ResumeLayout(False)
        Me.panPrice.PerformLayout()
        Me.panClass.ResumeLayout(False)
        Me.panClass.PerformLayout()
        Me.panOptions.ResumeLayout(False)
        Me.panOptions.PerformLayout()
        Me.panCategory.ResumeLayout(False)
        Me.panCategory.PerformLayout()
        Me.panName.ResumeLayout(False)
        Me.panName.PerformLayout()
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.cmsFeedMenu.ResumeLayout(False)
        Me.cmsSummMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents tscontForm As System.Windows.Forms.ToolStripContainer
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepOptions As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuOptionsImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptionsPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpMix As System.Windows.Forms.TabPage
    Friend WithEvents panName As System.Windows.Forms.Panel
    Friend WithEvents ddClientRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents ddMillRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillRef As System.Windows.Forms.Label
    Friend WithEvents panCategory As System.Windows.Forms.Panel
    Friend WithEvents lblMixDate As System.Windows.Forms.Label
    Friend WithEvents lblPreparedBy As System.Windows.Forms.Label
    Friend WithEvents txtPreparedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblPreparedFor As System.Windows.Forms.Label
    Friend WithEvents txtPreparedFor As System.Windows.Forms.TextBox
    Friend WithEvents panOptions As System.Windows.Forms.Panel
    Friend WithEvents dtMixDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ddEnergyUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnergyUOM As System.Windows.Forms.Label
    Friend WithEvents ddAmountUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmountUOM As System.Windows.Forms.Label
    Friend WithEvents sepFeeds As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFeeds As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuFeedsAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents toolStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmsFeedMenu_RecalcFeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFeedMenu_RecalcAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSummMenu_RecalcAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFeedMenu_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsFeedMenu_UseManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFeedMenu_UseCalculated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSummMenu_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsSummMenu_UseManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSummMenu_UseCalculated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabNutrients As System.Windows.Forms.TabControl
    Friend WithEvents cmsFeedMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSummMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsFeedMenu_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsFeedMenu_RenameCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSummMenu_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsSummMenu_RenameCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkStocked As System.Windows.Forms.CheckBox
    Friend WithEvents lblFeedName As System.Windows.Forms.Label
    Friend WithEvents txtFeedName As System.Windows.Forms.TextBox
    Friend WithEvents lblFeedRef As System.Windows.Forms.Label
    Friend WithEvents txtFeedRef As System.Windows.Forms.TextBox
    Friend WithEvents panClass As System.Windows.Forms.Panel
    Friend WithEvents ddFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypeClass As System.Windows.Forms.Label
    Friend WithEvents ddFeedClass As System.Windows.Forms.ComboBox
    Friend WithEvents txtFeedSource As System.Windows.Forms.TextBox
    Friend WithEvents panPrice As System.Windows.Forms.Panel
    Friend WithEvents ddCostUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblCostAmt As System.Windows.Forms.Label
    Friend WithEvents txtCostAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblCostUOM As System.Windows.Forms.Label
    Friend WithEvents mnuOptionsCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptionsScan As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMixesAdd As System.Windows.Forms.ToolStripMenuItem

End Class
