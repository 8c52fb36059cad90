Partial Class frmRation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.tscontForm = New System.Windows.Forms.ToolStripContainer()
        Me.toolStatus = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabNutrients = New System.Windows.Forms.TabControl()
        Me.tpRatRations = New System.Windows.Forms.TabPage()
        Me.panOptions = New System.Windows.Forms.Panel()
        Me.lblPricePer = New System.Windows.Forms.Label()
        Me.lblMilkPrice = New System.Windows.Forms.Label()
        Me.txtMilkPrice = New System.Windows.Forms.TextBox()
        Me.ddRequirement = New System.Windows.Forms.ComboBox()
        Me.lblRequirement = New System.Windows.Forms.Label()
        Me.chkCalculateNel = New System.Windows.Forms.CheckBox()
        Me.ddCurrencySymbol = New System.Windows.Forms.ComboBox()
        Me.lblCurrencySymbol = New System.Windows.Forms.Label()
        Me.ddEnergyUOM = New System.Windows.Forms.ComboBox()
        Me.lblEnergyUOM = New System.Windows.Forms.Label()
        Me.ddAmountUOM = New System.Windows.Forms.ComboBox()
        Me.lblAmountUOM = New System.Windows.Forms.Label()
        Me.chkAdjustMP = New System.Windows.Forms.CheckBox()
        Me.panBreed = New System.Windows.Forms.Panel()
        Me.lblAgeAtFresh = New System.Windows.Forms.Label()
        Me.txtAgeAtFresh = New System.Windows.Forms.TextBox()
        Me.lblAgeInMonths = New System.Windows.Forms.Label()
        Me.txtAgeInMonths = New System.Windows.Forms.TextBox()
        Me.lblDaysToCalf = New System.Windows.Forms.Label()
        Me.txtDaysToCalf = New System.Windows.Forms.TextBox()
        Me.lblDaysInMilk = New System.Windows.Forms.Label()
        Me.txtDaysInMilk = New System.Windows.Forms.TextBox()
        Me.lblMilkProteinPct = New System.Windows.Forms.Label()
        Me.txtMilkProteinPct = New System.Windows.Forms.TextBox()
        Me.lblMilkFatPct = New System.Windows.Forms.Label()
        Me.txtMilkFatPct = New System.Windows.Forms.TextBox()
        Me.lblMilkProduction = New System.Windows.Forms.Label()
        Me.txtMilkProduction = New System.Windows.Forms.TextBox()
        Me.ddLactationNo = New System.Windows.Forms.ComboBox()
        Me.lblLactationNo = New System.Windows.Forms.Label()
        Me.lblBodyCondScore = New System.Windows.Forms.Label()
        Me.txtBodyCondScore = New System.Windows.Forms.TextBox()
        Me.lblBodyWeight = New System.Windows.Forms.Label()
        Me.txtBodyWeight = New System.Windows.Forms.TextBox()
        Me.ddBreedName = New System.Windows.Forms.ComboBox()
        Me.ddBreedType = New System.Windows.Forms.ComboBox()
        Me.lblBreedType = New System.Windows.Forms.Label()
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
        Me.dtRationDate = New System.Windows.Forms.DateTimePicker()
        Me.lblRationName = New System.Windows.Forms.Label()
        Me.txtRationName = New System.Windows.Forms.TextBox()
        Me.lblRationComment = New System.Windows.Forms.Label()
        Me.txtRationComment = New System.Windows.Forms.TextBox()
        Me.lblRationDate = New System.Windows.Forms.Label()
        Me.lblCatalogID = New System.Windows.Forms.Label()
        Me.ddCatalogID = New System.Windows.Forms.ComboBox()
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.mnuSave = New System.Windows.Forms.ToolStripButton()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.sepSave = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFeeds = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFeedsAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMixesAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedsEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepFeeds = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuOptionsScan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsRecalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptionsScan = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsFinish = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsAnalysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptionsAnalysis = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptionsPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOptions = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sepRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripButton()
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripButton()
        Me.tscontForm.BottomToolStripPanel.SuspendLayout()
        Me.tscontForm.ContentPanel.SuspendLayout()
        Me.tscontForm.TopToolStripPanel.SuspendLayout()
        Me.tscontForm.SuspendLayout()
        Me.toolStatus.SuspendLayout()
        Me.tabNutrients.SuspendLayout()
        Me.tpRatRations.SuspendLayout()
        Me.panOptions.SuspendLayout()
        Me.panBreed.SuspendLayout()
        Me.panCategory.SuspendLayout()
        Me.panName.SuspendLayout()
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
        Me.tabNutrients.Controls.Add(Me.tpRatRations)
        Me.tabNutrients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabNutrients.Location = New System.Drawing.Point(0, 0)
        Me.tabNutrients.Name = "tabNutrients"
        Me.tabNutrients.SelectedIndex = 0
        Me.tabNutrients.Size = New System.Drawing.Size(734, 492)
        Me.tabNutrients.TabIndex = 0
        '
        'tpRatRations
        '
        Me.tpRatRations.BackColor = System.Drawing.SystemColors.Control
        Me.tpRatRations.Controls.Add(Me.panOptions)
        Me.tpRatRations.Controls.Add(Me.panBreed)
        Me.tpRatRations.Controls.Add(Me.panCategory)
        Me.tpRatRations.Controls.Add(Me.panName)
        Me.tpRatRations.Location = New System.Drawing.Point(4, 22)
        Me.tpRatRations.Name = "tpRatRations"
        Me.tpRatRations.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRatRations.Size = New System.Drawing.Size(726, 466)
        Me.tpRatRations.TabIndex = 0
        Me.tpRatRations.Tag = "Title.Cow"
        Me.tpRatRations.Text = "Cow"
        '
        'panOptions
        '
        Me.panOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOptions.Controls.Add(Me.lblPricePer)
        Me.panOptions.Controls.Add(Me.lblMilkPrice)
        Me.panOptions.Controls.Add(Me.txtMilkPrice)
        Me.panOptions.Controls.Add(Me.ddRequirement)
        Me.panOptions.Controls.Add(Me.lblRequirement)
        Me.panOptions.Controls.Add(Me.chkCalculateNel)
        Me.panOptions.Controls.Add(Me.ddCurrencySymbol)
        Me.panOptions.Controls.Add(Me.lblCurrencySymbol)
        Me.panOptions.Controls.Add(Me.ddEnergyUOM)
        Me.panOptions.Controls.Add(Me.lblEnergyUOM)
        Me.panOptions.Controls.Add(Me.ddAmountUOM)
        Me.panOptions.Controls.Add(Me.lblAmountUOM)
        Me.panOptions.Controls.Add(Me.chkAdjustMP)
        Me.panOptions.Location = New System.Drawing.Point(10, 148)
        Me.panOptions.Name = "panOptions"
        Me.panOptions.Size = New System.Drawing.Size(350, 158)
        Me.panOptions.TabIndex = 3
        '
        'lblPricePer
        '
        Me.lblPricePer.AutoSize = True
        Me.lblPricePer.Location = New System.Drawing.Point(172, 125)
        Me.lblPricePer.Name = "lblPricePer"
        Me.lblPricePer.Size = New System.Drawing.Size(69, 13)
        Me.lblPricePer.TabIndex = 14
        Me.lblPricePer.Tag = "Label.PricePer"
        Me.lblPricePer.Text = "(price per kg)"
        '
        'lblMilkPrice
        '
        Me.lblMilkPrice.AutoSize = True
        Me.lblMilkPrice.Location = New System.Drawing.Point(9, 125)
        Me.lblMilkPrice.Name = "lblMilkPrice"
        Me.lblMilkPrice.Size = New System.Drawing.Size(68, 13)
        Me.lblMilkPrice.TabIndex = 12
        Me.lblMilkPrice.Tag = "Label.MilkPrice"
        Me.lblMilkPrice.Text = "Price of Milk:"
        '
        'txtMilkPrice
        '
        Me.txtMilkPrice.Location = New System.Drawing.Point(89, 122)
        Me.txtMilkPrice.MaxLength = 100
        Me.txtMilkPrice.Name = "txtMilkPrice"
        Me.txtMilkPrice.Size = New System.Drawing.Size(77, 20)
        Me.txtMilkPrice.TabIndex = 13
        Me.txtMilkPrice.Tag = "-"
        '
        'ddRequirement
        '
        Me.ddRequirement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRequirement.FormattingEnabled = True
        Me.ddRequirement.Location = New System.Drawing.Point(67, 10)
        Me.ddRequirement.Name = "ddRequirement"
        Me.ddRequirement.Size = New System.Drawing.Size(99, 21)
        Me.ddRequirement.Sorted = True
        Me.ddRequirement.TabIndex = 2
        '
        'lblRequirement
        '
        Me.lblRequirement.AutoSize = True
        Me.lblRequirement.Location = New System.Drawing.Point(9, 13)
        Me.lblRequirement.Name = "lblRequirement"
        Me.lblRequirement.Size = New System.Drawing.Size(47, 13)
        Me.lblRequirement.TabIndex = 1
        Me.lblRequirement.Tag = "Label.Requirement"
        Me.lblRequirement.Text = "Require:"
        '
        'chkCalculateNel
        '
        Me.chkCalculateNel.AutoSize = True
        Me.chkCalculateNel.Location = New System.Drawing.Point(12, 72)
        Me.chkCalculateNel.Name = "chkCalculateNel"
        Me.chkCalculateNel.Size = New System.Drawing.Size(143, 17)
        Me.chkCalculateNel.TabIndex = 9
        Me.chkCalculateNel.Tag = "Title.CalculateNel"
        Me.chkCalculateNel.Text = "Calculate Nel, Nem, Neg"
        Me.chkCalculateNel.UseVisualStyleBackColor = True
        '
        'ddCurrencySymbol
        '
        Me.ddCurrencySymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCurrencySymbol.FormattingEnabled = True
        Me.ddCurrencySymbol.Location = New System.Drawing.Point(67, 37)
        Me.ddCurrencySymbol.Name = "ddCurrencySymbol"
        Me.ddCurrencySymbol.Size = New System.Drawing.Size(99, 21)
        Me.ddCurrencySymbol.Sorted = True
        Me.ddCurrencySymbol.TabIndex = 4
        '
        'lblCurrencySymbol
        '
        Me.lblCurrencySymbol.AutoSize = True
        Me.lblCurrencySymbol.Location = New System.Drawing.Point(9, 40)
        Me.lblCurrencySymbol.Name = "lblCurrencySymbol"
        Me.lblCurrencySymbol.Size = New System.Drawing.Size(52, 13)
        Me.lblCurrencySymbol.TabIndex = 3
        Me.lblCurrencySymbol.Tag = "Label.Currency"
        Me.lblCurrencySymbol.Text = "Currency:"
        '
        'ddEnergyUOM
        '
        Me.ddEnergyUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddEnergyUOM.FormattingEnabled = True
        Me.ddEnergyUOM.Location = New System.Drawing.Point(235, 37)
        Me.ddEnergyUOM.Name = "ddEnergyUOM"
        Me.ddEnergyUOM.Size = New System.Drawing.Size(104, 21)
        Me.ddEnergyUOM.Sorted = True
        Me.ddEnergyUOM.TabIndex = 8
        '
        'lblEnergyUOM
        '
        Me.lblEnergyUOM.AutoSize = True
        Me.lblEnergyUOM.Location = New System.Drawing.Point(186, 40)
        Me.lblEnergyUOM.Name = "lblEnergyUOM"
        Me.lblEnergyUOM.Size = New System.Drawing.Size(43, 13)
        Me.lblEnergyUOM.TabIndex = 7
        Me.lblEnergyUOM.Tag = "Label.Energy"
        Me.lblEnergyUOM.Text = "Energy:"
        '
        'ddAmountUOM
        '
        Me.ddAmountUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddAmountUOM.FormattingEnabled = True
        Me.ddAmountUOM.Location = New System.Drawing.Point(235, 10)
        Me.ddAmountUOM.Name = "ddAmountUOM"
        Me.ddAmountUOM.Size = New System.Drawing.Size(104, 21)
        Me.ddAmountUOM.Sorted = True
        Me.ddAmountUOM.TabIndex = 6
        '
        'lblAmountUOM
        '
        Me.lblAmountUOM.AutoSize = True
        Me.lblAmountUOM.Location = New System.Drawing.Point(185, 13)
        Me.lblAmountUOM.Name = "lblAmountUOM"
        Me.lblAmountUOM.Size = New System.Drawing.Size(44, 13)
        Me.lblAmountUOM.TabIndex = 5
        Me.lblAmountUOM.Tag = "Label.Weight"
        Me.lblAmountUOM.Text = "Weight:"
        '
        'chkAdjustMP
        '
        Me.chkAdjustMP.AutoSize = True
        Me.chkAdjustMP.Location = New System.Drawing.Point(12, 95)
        Me.chkAdjustMP.Name = "chkAdjustMP"
        Me.chkAdjustMP.Size = New System.Drawing.Size(196, 17)
        Me.chkAdjustMP.TabIndex = 11
        Me.chkAdjustMP.Tag = "Title.MilkProtein"
        Me.chkAdjustMP.Text = "Express Milk Protein as True Protein"
        Me.chkAdjustMP.UseVisualStyleBackColor = True
        '
        'panBreed
        '
        Me.panBreed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panBreed.Controls.Add(Me.lblAgeAtFresh)
        Me.panBreed.Controls.Add(Me.txtAgeAtFresh)
        Me.panBreed.Controls.Add(Me.lblAgeInMonths)
        Me.panBreed.Controls.Add(Me.txtAgeInMonths)
        Me.panBreed.Controls.Add(Me.lblDaysToCalf)
        Me.panBreed.Controls.Add(Me.txtDaysToCalf)
        Me.panBreed.Controls.Add(Me.lblDaysInMilk)
        Me.panBreed.Controls.Add(Me.txtDaysInMilk)
        Me.panBreed.Controls.Add(Me.lblMilkProteinPct)
        Me.panBreed.Controls.Add(Me.txtMilkProteinPct)
        Me.panBreed.Controls.Add(Me.lblMilkFatPct)
        Me.panBreed.Controls.Add(Me.txtMilkFatPct)
        Me.panBreed.Controls.Add(Me.lblMilkProduction)
        Me.panBreed.Controls.Add(Me.txtMilkProduction)
        Me.panBreed.Controls.Add(Me.ddLactationNo)
        Me.panBreed.Controls.Add(Me.lblLactationNo)
        Me.panBreed.Controls.Add(Me.lblBodyCondScore)
        Me.panBreed.Controls.Add(Me.txtBodyCondScore)
        Me.panBreed.Controls.Add(Me.lblBodyWeight)
        Me.panBreed.Controls.Add(Me.txtBodyWeight)
        Me.panBreed.Controls.Add(Me.ddBreedName)
        Me.panBreed.Controls.Add(Me.ddBreedType)
        Me.panBreed.Controls.Add(Me.lblBreedType)
        Me.panBreed.Location = New System.Drawing.Point(366, 132)
        Me.panBreed.Name = "panBreed"
        Me.panBreed.Size = New System.Drawing.Size(350, 174)
        Me.panBreed.TabIndex = 4
        '
        'lblAgeAtFresh
        '
        Me.lblAgeAtFresh.AutoSize = True
        Me.lblAgeAtFresh.Location = New System.Drawing.Point(190, 144)
        Me.lblAgeAtFresh.Name = "lblAgeAtFresh"
        Me.lblAgeAtFresh.Size = New System.Drawing.Size(71, 13)
        Me.lblAgeAtFresh.TabIndex = 22
        Me.lblAgeAtFresh.Tag = "Label.AgeAtFresh"
        Me.lblAgeAtFresh.Text = "Age At Fresh:"
        '
        'txtAgeAtFresh
        '
        Me.txtAgeAtFresh.Location = New System.Drawing.Point(279, 141)
        Me.txtAgeAtFresh.MaxLength = 10
        Me.txtAgeAtFresh.Name = "txtAgeAtFresh"
        Me.txtAgeAtFresh.Size = New System.Drawing.Size(60, 20)
        Me.txtAgeAtFresh.TabIndex = 23
        Me.txtAgeAtFresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAgeInMonths
        '
        Me.lblAgeInMonths.AutoSize = True
        Me.lblAgeInMonths.Location = New System.Drawing.Point(190, 118)
        Me.lblAgeInMonths.Name = "lblAgeInMonths"
        Me.lblAgeInMonths.Size = New System.Drawing.Size(79, 13)
        Me.lblAgeInMonths.TabIndex = 20
        Me.lblAgeInMonths.Tag = "Label.AgeInMonths"
        Me.lblAgeInMonths.Text = "Age In Months:"
        '
        'txtAgeInMonths
        '
        Me.txtAgeInMonths.Location = New System.Drawing.Point(279, 115)
        Me.txtAgeInMonths.MaxLength = 10
        Me.txtAgeInMonths.Name = "txtAgeInMonths"
        Me.txtAgeInMonths.Size = New System.Drawing.Size(60, 20)
        Me.txtAgeInMonths.TabIndex = 21
        Me.txtAgeInMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDaysToCalf
        '
        Me.lblDaysToCalf.AutoSize = True
        Me.lblDaysToCalf.Location = New System.Drawing.Point(190, 92)
        Me.lblDaysToCalf.Name = "lblDaysToCalf"
        Me.lblDaysToCalf.Size = New System.Drawing.Size(71, 13)
        Me.lblDaysToCalf.TabIndex = 18
        Me.lblDaysToCalf.Tag = "Label.DaysToCalf"
        Me.lblDaysToCalf.Text = "Days To Calf:"
        '
        'txtDaysToCalf
        '
        Me.txtDaysToCalf.Location = New System.Drawing.Point(279, 89)
        Me.txtDaysToCalf.MaxLength = 10
        Me.txtDaysToCalf.Name = "txtDaysToCalf"
        Me.txtDaysToCalf.Size = New System.Drawing.Size(60, 20)
        Me.txtDaysToCalf.TabIndex = 19
        Me.txtDaysToCalf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDaysInMilk
        '
        Me.lblDaysInMilk.AutoSize = True
        Me.lblDaysInMilk.Location = New System.Drawing.Point(190, 66)
        Me.lblDaysInMilk.Name = "lblDaysInMilk"
        Me.lblDaysInMilk.Size = New System.Drawing.Size(68, 13)
        Me.lblDaysInMilk.TabIndex = 16
        Me.lblDaysInMilk.Tag = "Label.DaysInMilk"
        Me.lblDaysInMilk.Text = "Days In Milk:"
        '
        'txtDaysInMilk
        '
        Me.txtDaysInMilk.Location = New System.Drawing.Point(279, 63)
        Me.txtDaysInMilk.MaxLength = 10
        Me.txtDaysInMilk.Name = "txtDaysInMilk"
        Me.txtDaysInMilk.Size = New System.Drawing.Size(60, 20)
        Me.txtDaysInMilk.TabIndex = 17
        Me.txtDaysInMilk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMilkProteinPct
        '
        Me.lblMilkProteinPct.AutoSize = True
        Me.lblMilkProteinPct.Location = New System.Drawing.Point(9, 145)
        Me.lblMilkProteinPct.Name = "lblMilkProteinPct"
        Me.lblMilkProteinPct.Size = New System.Drawing.Size(65, 13)
        Me.lblMilkProteinPct.TabIndex = 14
        Me.lblMilkProteinPct.Tag = "Label.MilkProtein"
        Me.lblMilkProteinPct.Text = "Milk Protein:"
        '
        'txtMilkProteinPct
        '
        Me.txtMilkProteinPct.Location = New System.Drawing.Point(89, 142)
        Me.txtMilkProteinPct.MaxLength = 10
        Me.txtMilkProteinPct.Name = "txtMilkProteinPct"
        Me.txtMilkProteinPct.Size = New System.Drawing.Size(60, 20)
        Me.txtMilkProteinPct.TabIndex = 15
        Me.txtMilkProteinPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMilkFatPct
        '
        Me.lblMilkFatPct.AutoSize = True
        Me.lblMilkFatPct.Location = New System.Drawing.Point(9, 119)
        Me.lblMilkFatPct.Name = "lblMilkFatPct"
        Me.lblMilkFatPct.Size = New System.Drawing.Size(47, 13)
        Me.lblMilkFatPct.TabIndex = 12
        Me.lblMilkFatPct.Tag = "Label.MilkFat"
        Me.lblMilkFatPct.Text = "Milk Fat:"
        '
        'txtMilkFatPct
        '
        Me.txtMilkFatPct.Location = New System.Drawing.Point(89, 116)
        Me.txtMilkFatPct.MaxLength = 10
        Me.txtMilkFatPct.Name = "txtMilkFatPct"
        Me.txtMilkFatPct.Size = New System.Drawing.Size(60, 20)
        Me.txtMilkFatPct.TabIndex = 13
        Me.txtMilkFatPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMilkProduction
        '
        Me.lblMilkProduction.AutoSize = True
        Me.lblMilkProduction.Location = New System.Drawing.Point(9, 93)
        Me.lblMilkProduction.Name = "lblMilkProduction"
        Me.lblMilkProduction.Size = New System.Drawing.Size(54, 13)
        Me.lblMilkProduction.TabIndex = 10
        Me.lblMilkProduction.Tag = "Label.MilkProduction"
        Me.lblMilkProduction.Text = "Milk Prod:"
        '
        'txtMilkProduction
        '
        Me.txtMilkProduction.Location = New System.Drawing.Point(89, 90)
        Me.txtMilkProduction.MaxLength = 10
        Me.txtMilkProduction.Name = "txtMilkProduction"
        Me.txtMilkProduction.Size = New System.Drawing.Size(60, 20)
        Me.txtMilkProduction.TabIndex = 11
        Me.txtMilkProduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ddLactationNo
        '
        Me.ddLactationNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddLactationNo.FormattingEnabled = True
        Me.ddLactationNo.Items.AddRange(New Object() {"All"})
        Me.ddLactationNo.Location = New System.Drawing.Point(89, 37)
        Me.ddLactationNo.Name = "ddLactationNo"
        Me.ddLactationNo.Size = New System.Drawing.Size(60, 21)
        Me.ddLactationNo.TabIndex = 5
        '
        'lblLactationNo
        '
        Me.lblLactationNo.AutoSize = True
        Me.lblLactationNo.Location = New System.Drawing.Point(9, 40)
        Me.lblLactationNo.Name = "lblLactationNo"
        Me.lblLactationNo.Size = New System.Drawing.Size(64, 13)
        Me.lblLactationNo.TabIndex = 4
        Me.lblLactationNo.Tag = "Label.LactationNo"
        Me.lblLactationNo.Text = "Lactation #:"
        '
        'lblBodyCondScore
        '
        Me.lblBodyCondScore.AutoSize = True
        Me.lblBodyCondScore.Location = New System.Drawing.Point(190, 40)
        Me.lblBodyCondScore.Name = "lblBodyCondScore"
        Me.lblBodyCondScore.Size = New System.Drawing.Size(65, 13)
        Me.lblBodyCondScore.TabIndex = 6
        Me.lblBodyCondScore.Tag = "Label.BodyScore"
        Me.lblBodyCondScore.Text = "Body Score:"
        '
        'txtBodyCondScore
        '
        Me.txtBodyCondScore.Location = New System.Drawing.Point(279, 37)
        Me.txtBodyCondScore.MaxLength = 10
        Me.txtBodyCondScore.Name = "txtBodyCondScore"
        Me.txtBodyCondScore.Size = New System.Drawing.Size(60, 20)
        Me.txtBodyCondScore.TabIndex = 7
        Me.txtBodyCondScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBodyWeight
        '
        Me.lblBodyWeight.AutoSize = True
        Me.lblBodyWeight.Location = New System.Drawing.Point(9, 67)
        Me.lblBodyWeight.Name = "lblBodyWeight"
        Me.lblBodyWeight.Size = New System.Drawing.Size(71, 13)
        Me.lblBodyWeight.TabIndex = 8
        Me.lblBodyWeight.Tag = "Label.BodyWeight"
        Me.lblBodyWeight.Text = "Body Weight:"
        '
        'txtBodyWeight
        '
        Me.txtBodyWeight.Location = New System.Drawing.Point(89, 64)
        Me.txtBodyWeight.MaxLength = 10
        Me.txtBodyWeight.Name = "txtBodyWeight"
        Me.txtBodyWeight.Size = New System.Drawing.Size(60, 20)
        Me.txtBodyWeight.TabIndex = 9
        Me.txtBodyWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ddBreedName
        '
        Me.ddBreedName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBreedName.FormattingEnabled = True
        Me.ddBreedName.Items.AddRange(New Object() {"All"})
        Me.ddBreedName.Location = New System.Drawing.Point(193, 10)
        Me.ddBreedName.Name = "ddBreedName"
        Me.ddBreedName.Size = New System.Drawing.Size(146, 21)
        Me.ddBreedName.TabIndex = 3
        '
        'ddBreedType
        '
        Me.ddBreedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBreedType.FormattingEnabled = True
        Me.ddBreedType.Items.AddRange(New Object() {"All"})
        Me.ddBreedType.Location = New System.Drawing.Point(89, 10)
        Me.ddBreedType.Name = "ddBreedType"
        Me.ddBreedType.Size = New System.Drawing.Size(102, 21)
        Me.ddBreedType.TabIndex = 2
        '
        'lblBreedType
        '
        Me.lblBreedType.AutoSize = True
        Me.lblBreedType.Location = New System.Drawing.Point(9, 13)
        Me.lblBreedType.Name = "lblBreedType"
        Me.lblBreedType.Size = New System.Drawing.Size(67, 13)
        Me.lblBreedType.TabIndex = 1
        Me.lblBreedType.Tag = "Label.TypeBreed"
        Me.lblBreedType.Text = "Type/Breed:"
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
        Me.panCategory.Location = New System.Drawing.Point(366, 7)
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
        Me.panName.Controls.Add(Me.dtRationDate)
        Me.panName.Controls.Add(Me.lblRationName)
        Me.panName.Controls.Add(Me.txtRationName)
        Me.panName.Controls.Add(Me.lblRationComment)
        Me.panName.Controls.Add(Me.txtRationComment)
        Me.panName.Controls.Add(Me.lblRationDate)
        Me.panName.Controls.Add(Me.lblCatalogID)
        Me.panName.Controls.Add(Me.ddCatalogID)
        Me.panName.Location = New System.Drawing.Point(10, 7)
        Me.panName.Name = "panName"
        Me.panName.Padding = New System.Windows.Forms.Padding(6)
        Me.panName.Size = New System.Drawing.Size(350, 135)
        Me.panName.TabIndex = 1
        '
        'dtRationDate
        '
        Me.dtRationDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtRationDate.Location = New System.Drawing.Point(89, 9)
        Me.dtRationDate.Name = "dtRationDate"
        Me.dtRationDate.Size = New System.Drawing.Size(110, 20)
        Me.dtRationDate.TabIndex = 2
        Me.dtRationDate.Tag = "-"
        '
        'lblRationName
        '
        Me.lblRationName.AutoSize = True
        Me.lblRationName.Location = New System.Drawing.Point(9, 65)
        Me.lblRationName.Name = "lblRationName"
        Me.lblRationName.Size = New System.Drawing.Size(72, 13)
        Me.lblRationName.TabIndex = 6
        Me.lblRationName.Tag = "Label.RationName"
        Me.lblRationName.Text = "Ration Name:"
        '
        'txtRationName
        '
        Me.txtRationName.Location = New System.Drawing.Point(89, 62)
        Me.txtRationName.MaxLength = 100
        Me.txtRationName.Name = "txtRationName"
        Me.txtRationName.Size = New System.Drawing.Size(250, 20)
        Me.txtRationName.TabIndex = 7
        Me.txtRationName.Tag = "-"
        '
        'lblRationComment
        '
        Me.lblRationComment.AutoSize = True
        Me.lblRationComment.Location = New System.Drawing.Point(9, 91)
        Me.lblRationComment.Name = "lblRationComment"
        Me.lblRationComment.Size = New System.Drawing.Size(63, 13)
        Me.lblRationComment.TabIndex = 8
        Me.lblRationComment.Tag = "Label.Description"
        Me.lblRationComment.Text = "Description:"
        '
        'txtRationComment
        '
        Me.txtRationComment.Location = New System.Drawing.Point(89, 88)
        Me.txtRationComment.MaxLength = 8000
        Me.txtRationComment.Multiline = True
        Me.txtRationComment.Name = "txtRationComment"
        Me.txtRationComment.Size = New System.Drawing.Size(250, 34)
        Me.txtRationComment.TabIndex = 9
        Me.txtRationComment.Tag = "-"
        '
        'lblRationDate
        '
        Me.lblRationDate.AutoSize = True
        Me.lblRationDate.Location = New System.Drawing.Point(9, 12)
        Me.lblRationDate.Name = "lblRationDate"
        Me.lblRationDate.Size = New System.Drawing.Size(67, 13)
        Me.lblRationDate.TabIndex = 1
        Me.lblRationDate.Tag = "Label.RationDate"
        Me.lblRationDate.Text = "Ration Date:"
        '
        'lblCatalogID
        '
        Me.lblCatalogID.AutoSize = True
        Me.lblCatalogID.Location = New System.Drawing.Point(9, 38)
        Me.lblCatalogID.Name = "lblCatalogID"
        Me.lblCatalogID.Size = New System.Drawing.Size(46, 13)
        Me.lblCatalogID.TabIndex = 4
        Me.lblCatalogID.Tag = "Label.Catalog"
        Me.lblCatalogID.Text = "Catalog:"
        '
        'ddCatalogID
        '
        Me.ddCatalogID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCatalogID.FormattingEnabled = True
        Me.ddCatalogID.Items.AddRange(New Object() {"All"})
        Me.ddCatalogID.Location = New System.Drawing.Point(89, 35)
        Me.ddCatalogID.Name = "ddCatalogID"
        Me.ddCatalogID.Size = New System.Drawing.Size(250, 21)
        Me.ddCatalogID.TabIndex = 5
        Me.ddCatalogID.Tag = "-"
        '
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveAs, Me.sepSave, Me.mnuFeeds, Me.sepFeeds, Me.mnuOptions, Me.sepOptions, Me.mnuRefresh, Me.sepRefresh, Me.mnuHelp, Me.sepHelp, Me.mnuExit})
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
        'mnuSaveAs
        '
        Me.mnuSaveAs.Enabled = False
        Me.mnuSaveAs.Image = My.Resources.Resources.saveas
        Me.mnuSaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(65, 22)
        Me.mnuSaveAs.Tag = "Action.SaveAs"
        Me.mnuSaveAs.Text = "Save &As"
        Me.mnuSaveAs.ToolTipText = "Save copy"
        '
        'sepSave
        '
        Me.sepSave.Name = "sepSave"
        Me.sepSave.Size = New System.Drawing.Size(6, 25)
        '
        'mnuFeeds
        '
        Me.mnuFeeds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeedsAdd, Me.mnuMixesAdd, Me.mnuFeedsEdit, Me.mnuFeedsDelete})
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
        'mnuFeedsEdit
        '
        Me.mnuFeedsEdit.Enabled = False
        Me.mnuFeedsEdit.Image = My.Resources.Resources.pencil
        Me.mnuFeedsEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFeedsEdit.Name = "mnuFeedsEdit"
        Me.mnuFeedsEdit.Size = New System.Drawing.Size(135, 22)
        Me.mnuFeedsEdit.Tag = "Action.EditFeed"
        Me.mnuFeedsEdit.Text = "&Edit Feed"
        Me.mnuFeedsEdit.ToolTipText = "Edit the selected feed"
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
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsScan, Me.mnuOptionsRecalc, Me.mnuOptionsReset, Me.sepOptionsScan, Me.mnuOptionsBalance, Me.mnuOptionsFinish, Me.mnuOptionsAnalysis, Me.sepOptionsAnalysis, Me.mnuOptionsCopy, Me.mnuOptionsExport, Me.mnuOptionsImport, Me.sepOptionsPrint, Me.mnuOptionsPrint, Me.mnuOptionsExcel})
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
        Me.mnuOptionsScan.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsScan.Tag = "Action.ScanFeeds"
        Me.mnuOptionsScan.Text = "&Scan Feeds"
        Me.mnuOptionsScan.ToolTipText = "Scans the feeds for legacy problems"
        '
        'mnuOptionsRecalc
        '
        Me.mnuOptionsRecalc.Image = My.Resources.Resources.calculator
        Me.mnuOptionsRecalc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsRecalc.Name = "mnuOptionsRecalc"
        Me.mnuOptionsRecalc.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsRecalc.Tag = "Action.RecalcAll"
        Me.mnuOptionsRecalc.Text = "&Recalculate Everything"
        Me.mnuOptionsRecalc.ToolTipText = "Recalculate the entire ration"
        '
        'mnuOptionsReset
        '
        Me.mnuOptionsReset.Image = My.Resources.Resources.refresh
        Me.mnuOptionsReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsReset.Name = "mnuOptionsReset"
        Me.mnuOptionsReset.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsReset.Tag = "Action.ResetAll"
        Me.mnuOptionsReset.Text = "&Reset Calculations"
        Me.mnuOptionsReset.ToolTipText = "Reset all fields to their calculated value, removing all entered values"
        '
        'sepOptionsScan
        '
        Me.sepOptionsScan.Name = "sepOptionsScan"
        Me.sepOptionsScan.Size = New System.Drawing.Size(205, 6)
        '
        'mnuOptionsBalance
        '
        Me.mnuOptionsBalance.Enabled = False
        Me.mnuOptionsBalance.Image = My.Resources.Resources.options
        Me.mnuOptionsBalance.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsBalance.Name = "mnuOptionsBalance"
        Me.mnuOptionsBalance.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsBalance.Tag = "Action.AutoBalance"
        Me.mnuOptionsBalance.Text = "Auto-&Balancer"
        Me.mnuOptionsBalance.ToolTipText = "Calculates the best combination of feeds to meet requirements"
        '
        'mnuOptionsFinish
        '
        Me.mnuOptionsFinish.Enabled = False
        Me.mnuOptionsFinish.Image = My.Resources.Resources.options
        Me.mnuOptionsFinish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsFinish.Name = "mnuOptionsFinish"
        Me.mnuOptionsFinish.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsFinish.Tag = "Action.VitMinBalance"
        Me.mnuOptionsFinish.Text = "Vitamin/Mineral Balancer"
        Me.mnuOptionsFinish.ToolTipText = "Adds balancer list feeds to meet requirements of final nutrients"
        '
        'mnuOptionsAnalysis
        '
        Me.mnuOptionsAnalysis.Image = My.Resources.Resources.options
        Me.mnuOptionsAnalysis.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsAnalysis.Name = "mnuOptionsAnalysis"
        Me.mnuOptionsAnalysis.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsAnalysis.Tag = "Action.Analysis"
        Me.mnuOptionsAnalysis.Text = "&Analysis"
        Me.mnuOptionsAnalysis.ToolTipText = "Analyze the ration"
        '
        'sepOptionsAnalysis
        '
        Me.sepOptionsAnalysis.Name = "sepOptionsAnalysis"
        Me.sepOptionsAnalysis.Size = New System.Drawing.Size(205, 6)
        '
        'mnuOptionsCopy
        '
        Me.mnuOptionsCopy.Enabled = False
        Me.mnuOptionsCopy.Image = My.Resources.Resources.version
        Me.mnuOptionsCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsCopy.Name = "mnuOptionsCopy"
        Me.mnuOptionsCopy.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsCopy.Tag = "Action.CopyRation"
        Me.mnuOptionsCopy.Text = "&Copy Ration"
        Me.mnuOptionsCopy.ToolTipText = "Copy ration between catalogs"
        '
        'mnuOptionsExport
        '
        Me.mnuOptionsExport.Enabled = False
        Me.mnuOptionsExport.Image = My.Resources.Resources.export
        Me.mnuOptionsExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsExport.Name = "mnuOptionsExport"
        Me.mnuOptionsExport.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsExport.Tag = "Action.ExportRation"
        Me.mnuOptionsExport.Text = "&Export Ration"
        Me.mnuOptionsExport.ToolTipText = "Exports ration to a text file"
        '
        'mnuOptionsImport
        '
        Me.mnuOptionsImport.Enabled = False
        Me.mnuOptionsImport.Image = My.Resources.Resources.import
        Me.mnuOptionsImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsImport.Name = "mnuOptionsImport"
        Me.mnuOptionsImport.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsImport.Tag = "Action.ImportRation"
        Me.mnuOptionsImport.Text = "&Import Ration"
        Me.mnuOptionsImport.ToolTipText = "Imports ration from a text file"
        '
        'sepOptionsPrint
        '
        Me.sepOptionsPrint.Name = "sepOptionsPrint"
        Me.sepOptionsPrint.Size = New System.Drawing.Size(205, 6)
        '
        'mnuOptionsPrint
        '
        Me.mnuOptionsPrint.Image = My.Resources.Resources.print
        Me.mnuOptionsPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsPrint.Name = "mnuOptionsPrint"
        Me.mnuOptionsPrint.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsPrint.Tag = "Action.PrintRation"
        Me.mnuOptionsPrint.Text = "&Print Ration"
        Me.mnuOptionsPrint.ToolTipText = "Prints the current ration"
        '
        'mnuOptionsExcel
        '
        Me.mnuOptionsExcel.Image = My.Resources.Resources.excel
        Me.mnuOptionsExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOptionsExcel.Name = "mnuOptionsExcel"
        Me.mnuOptionsExcel.Size = New System.Drawing.Size(208, 22)
        Me.mnuOptionsExcel.Tag = "Action.ExportExcel"
        Me.mnuOptionsExcel.Text = "&Send to Excel"
        Me.mnuOptionsExcel.ToolTipText = "Creates an Excel spreadsheet file"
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
        'frmRation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(734, 539)
        Me.Controls.Add(Me.tscontForm)
        Me.DoubleBuffered = True
        Me.Name = "frmRation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.RatRation"
        Me.Text = "Ration Information"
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
        Me.tpRatRations.ResumeLayout(False)
        Me.panOptions.ResumeLayout(False)
        Me.panOptions.PerformLayout()
        Me.panBreed.ResumeLayout(False)
        Me.panBreed.PerformLayout()
        Me.panCategory.ResumeLayout(False)
        Me.panCategory.PerformLayout()
        Me.panName.ResumeLayout(False)
        Me.panName.PerformLayout()
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
