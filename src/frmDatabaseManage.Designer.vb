Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'ddBackupMixSource
        '
        Me.ddBackupMixSource.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupMixSource.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Tag = "Label.Source"
        Me.Label23.Text = "Source:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(13, 140)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(231, 24)
        Me.Label24.TabIndex = 17
        Me.Label24.Tag = "Message.FilterInstructions"
        Me.Label24.Text = "Use the following to locate the desired data:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBackupMixSelect
        '
        Me.rbBackupMixSelect.AutoSize = True
        Me.rbBackupMixSelect.Checked = True
        Me.rbBackupMixSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupMixSelect.Name = "rbBackupMixSelect"
        Me.rbBackupMixSelect.Size = New System.Drawing.Size(174, 17)
        Me.rbBackupMixSelect.TabIndex = 1
        Me.rbBackupMixSelect.TabStop = True
        Me.rbBackupMixSelect.Text = "Backup only the selected mixes"
        Me.rbBackupMixSelect.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(13, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(231, 27)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Select the backup options for the mixes."
        '
        'rbBackupMixAll
        '
        Me.rbBackupMixAll.AutoSize = True
        Me.rbBackupMixAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupMixAll.Name = "rbBackupMixAll"
        Me.rbBackupMixAll.Size = New System.Drawing.Size(117, 17)
        Me.rbBackupMixAll.TabIndex = 0
        Me.rbBackupMixAll.Text = "Backup all mix data"
        Me.rbBackupMixAll.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(13, 342)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(231, 34)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Click the Next button to proceed."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(187, 24)
        Me.Label27.TabIndex = 11
        Me.Label27.Tag = "Title.BackupOperations"
        Me.Label27.Text = "Backup Operations"
        '
        'scBackupMixContent
        '
        Me.scBackupMixContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupMixContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupMixContent.Name = "scBackupMixContent"
        Me.scBackupMixContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupMixContent.Panel1
        '
        Me.scBackupMixContent.Panel1.Controls.Add(Me.gvBackupMix)
        '
        'scBackupMixContent.Panel2
        '
        Me.scBackupMixContent.Panel2.Controls.Add(Me.butBackupMixCancel)
        Me.scBackupMixContent.Panel2.Controls.Add(Me.butBackupMixPrev)
        Me.scBackupMixContent.Panel2.Controls.Add(Me.butBackupMixNext)
        Me.scBackupMixContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupMixContent.SplitterDistance = 329
        Me.scBackupMixContent.TabIndex = 11
        '
        'gvBackupMix
        '
        Me.gvBackupMix.AllowUserToAddRows = False
        Me.gvBackupMix.AllowUserToDeleteRows = False
        Me.gvBackupMix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupMix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupMix_MixID, Me.gvBackupMix_Check, Me.gvBackupMix_MixDate, Me.gvBackupMix_MixName})
        Me.gvBackupMix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupMix.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupMix.Name = "gvBackupMix"
        Me.gvBackupMix.RowHeadersWidth = 20
        Me.gvBackupMix.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupMix.TabIndex = 6
        '
        'gvBackupMix_MixID
        '
        Me.gvBackupMix_MixID.DataPropertyName = "MixID"
        Me.gvBackupMix_MixID.HeaderText = "MixID"
        Me.gvBackupMix_MixID.Name = "gvBackupMix_MixID"
        Me.gvBackupMix_MixID.ReadOnly = True
        Me.gvBackupMix_MixID.Visible = False
        '
        'gvBackupMix_Check
        '
        Me.gvBackupMix_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupMix_Check.DataPropertyName = "Checked"
        Me.gvBackupMix_Check.HeaderText = ""
        Me.gvBackupMix_Check.MinimumWidth = 20
        Me.gvBackupMix_Check.Name = "gvBackupMix_Check"
        Me.gvBackupMix_Check.Width = 20
        '
        'gvBackupMix_MixDate
        '
        Me.gvBackupMix_MixDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupMix_MixDate.DataPropertyName = "MixDate"
        Me.gvBackupMix_MixDate.HeaderText = "Date"
        Me.gvBackupMix_MixDate.Name = "gvBackupMix_MixDate"
        Me.gvBackupMix_MixDate.ReadOnly = True
        Me.gvBackupMix_MixDate.Width = 55
        '
        'gvBackupMix_MixName
        '
        Me.gvBackupMix_MixName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupMix_MixName.DataPropertyName = "FeedName"
        Me.gvBackupMix_MixName.HeaderText = "Mix Name"
        Me.gvBackupMix_MixName.Name = "gvBackupMix_MixName"
        Me.gvBackupMix_MixName.ReadOnly = True
        '
        'butBackupMixCancel
        '
        Me.butBackupMixCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupMixCancel.Name = "butBackupMixCancel"
        Me.butBackupMixCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMixCancel.TabIndex = 8
        Me.butBackupMixCancel.Tag = "Action.Cancel"
        Me.butBackupMixCancel.Text = "&Cancel"
        Me.butBackupMixCancel.UseVisualStyleBackColor = True
        '
        'butBackupMixPrev
        '
        Me.butBackupMixPrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupMixPrev.Name = "butBackupMixPrev"
        Me.butBackupMixPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMixPrev.TabIndex = 7
        Me.butBackupMixPrev.Tag = "Action.Prev"
        Me.butBackupMixPrev.Text = "&Previous"
        Me.butBackupMixPrev.UseVisualStyleBackColor = True
        '
        'butBackupMixNext
        '
        Me.butBackupMixNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupMixNext.Name = "butBackupMixNext"
        Me.butBackupMixNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMixNext.TabIndex = 9
        Me.butBackupMixNext.Tag = "Action.Next"
        Me.butBackupMixNext.Text = "&Next"
        Me.butBackupMixNext.UseVisualStyleBackColor = True
        '
        'tpBackupFeed
        '
        Me.tpBackupFeed.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupFeed.Controls.Add(Me.scBackupFeed)
        Me.tpBackupFeed.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupFeed.Name = "tpBackupFeed"
        Me.tpBackupFeed.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupFeed.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupFeed.TabIndex = 4
        Me.tpBackupFeed.Text = "Select Feeds"
        '
        'scBackupFeed
        '
        Me.scBackupFeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupFeed.IsSplitterFixed = True
        Me.scBackupFeed.Location = New System.Drawing.Point(3, 3)
        Me.scBackupFeed.Name = "scBackupFeed"
        '
        'scBackupFeed.Panel1
        '
        Me.scBackupFeed.Panel1.Controls.Add(Me.ddBackupFeedMill)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label28)
        Me.scBackupFeed.Panel1.Controls.Add(Me.ddBackupFeedClient)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label29)
        Me.scBackupFeed.Panel1.Controls.Add(Me.ddBackupFeedType)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label30)
        Me.scBackupFeed.Panel1.Controls.Add(Me.ddBackupFeedSource)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label31)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label32)
        Me.scBackupFeed.Panel1.Controls.Add(Me.rbBackupFeedSelect)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label33)
        Me.scBackupFeed.Panel1.Controls.Add(Me.rbBackupFeedAll)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label34)
        Me.scBackupFeed.Panel1.Controls.Add(Me.Label35)
        '
        'scBackupFeed.Panel2
        '
        Me.scBackupFeed.Panel2.Controls.Add(Me.scBackupFeedContent)
        Me.scBackupFeed.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupFeed.Size = New System.Drawing.Size(771, 386)
        Me.scBackupFeed.SplitterDistance = 257
        Me.scBackupFeed.TabIndex = 2
        '
        'ddBackupFeedMill
        '
        Me.ddBackupFeedMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupFeedMill.FormattingEnabled = True
        Me.ddBackupFeedMill.Location = New System.Drawing.Point(80, 259)
        Me.ddBackupFeedMill.Name = "ddBackupFeedMill"
        Me.ddBackupFeedMill.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupFeedMill.TabIndex = 5
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 262)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(25, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Tag = "Label.Mill"
        Me.Label28.Text = "Mill:"
        '
        'ddBackupFeedClient
        '
        Me.ddBackupFeedClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupFeedClient.FormattingEnabled = True
        Me.ddBackupFeedClient.Location = New System.Drawing.Point(80, 232)
        Me.ddBackupFeedClient.Name = "ddBackupFeedClient"
        Me.ddBackupFeedClient.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupFeedClient.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(13, 235)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 22
        Me.Label29.Tag = "Label.Client"
        Me.Label29.Text = "Client:"
        '
        'ddBackupFeedType
        '
        Me.ddBackupFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupFeedType.FormattingEnabled = True
        Me.ddBackupFeedType.Location = New System.Drawing.Point(80, 205)
        Me.ddBackupFeedType.Name = "ddBackupFeedType"
        Me.ddBackupFeedType.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupFeedType.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 208)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Tag = "Label.Type"
        Me.Label30.Text = "Type:"
        '
        'ddBackupFeedSource
        '
        Me.ddBackupFeedSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupFeedSource.FormattingEnabled = True
        Me.ddBackupFeedSource.Location = New System.Drawing.Point(80, 178)
        Me.ddBackupFeedSource.Name = "ddBackupFeedSource"
        Me.ddBackupFeedSource.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupFeedSource.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(13, 181)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Tag = "Label.Source"
        Me.Label31.Text = "Source:"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(13, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(231, 23)
        Me.Label32.TabIndex = 17
        Me.Label32.Tag = "Message.FilterInstructions"
        Me.Label32.Text = "Use the following to locate the desired data:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBackupFeedSelect
        '
        Me.rbBackupFeedSelect.AutoSize = True
        Me.rbBackupFeedSelect.Checked = True
        Me.rbBackupFeedSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupFeedSelect.Name = "rbBackupFeedSelect"
        Me.rbBackupFeedSelect.Size = New System.Drawing.Size(174, 17)
        Me.rbBackupFeedSelect.TabIndex = 1
        Me.rbBackupFeedSelect.TabStop = True
        Me.rbBackupFeedSelect.Text = "Backup only the selected feeds"
        Me.rbBackupFeedSelect.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(13, 49)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(231, 27)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "Select the backup options for the feeds."
        '
        'rbBackupFeedAll
        '
        Me.rbBackupFeedAll.AutoSize = True
        Me.rbBackupFeedAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupFeedAll.Name = "rbBackupFeedAll"
        Me.rbBackupFeedAll.Size = New System.Drawing.Size(184, 17)
        Me.rbBackupFeedAll.TabIndex = 0
        Me.rbBackupFeedAll.Text = "Backup all user and mill feed data"
        Me.rbBackupFeedAll.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(13, 342)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(231, 34)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "Click the Next button to proceed."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(12, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(187, 24)
        Me.Label35.TabIndex = 11
        Me.Label35.Tag = "Title.BackupOperations"
        Me.Label35.Text = "Backup Operations"
        '
        'scBackupFeedContent
        '
        Me.scBackupFeedContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupFeedContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupFeedContent.Name = "scBackupFeedContent"
        Me.scBackupFeedContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupFeedContent.Panel1
        '
        Me.scBackupFeedContent.Panel1.Controls.Add(Me.gvBackupFeed)
        '
        'scBackupFeedContent.Panel2
        '
        Me.scBackupFeedContent.Panel2.Controls.Add(Me.butBackupFeedCancel)
        Me.scBackupFeedContent.Panel2.Controls.Add(Me.butBackupFeedPrev)
        Me.scBackupFeedContent.Panel2.Controls.Add(Me.butBackupFeedNext)
        Me.scBackupFeedContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupFeedContent.SplitterDistance = 329
        Me.scBackupFeedContent.TabIndex = 11
        '
        'gvBackupFeed
        '
        Me.gvBackupFeed.AllowUserToAddRows = False
        Me.gvBackupFeed.AllowUserToDeleteRows = False
        Me.gvBackupFeed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupFeed.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupFeed_FeedID, Me.gvBackupFeed_Check, Me.gvBackupFeed_FeedType, Me.gvBackupFeed_FeedRef, Me.gvBackupFeed_FeedName})
        Me.gvBackupFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupFeed.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupFeed.Name = "gvBackupFeed"
        Me.gvBackupFeed.RowHeadersWidth = 20
        Me.gvBackupFeed.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupFeed.TabIndex = 6
        '
        'gvBackupFeed_FeedID
        '
        Me.gvBackupFeed_FeedID.DataPropertyName = "FeedID"
        Me.gvBackupFeed_FeedID.HeaderText = "FeedID"
        Me.gvBackupFeed_FeedID.Name = "gvBackupFeed_FeedID"
        Me.gvBackupFeed_FeedID.ReadOnly = True
        Me.gvBackupFeed_FeedID.Visible = False
        '
        'gvBackupFeed_Check
        '
        Me.gvBackupFeed_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupFeed_Check.DataPropertyName = "Checked"
        Me.gvBackupFeed_Check.HeaderText = ""
        Me.gvBackupFeed_Check.MinimumWidth = 20
        Me.gvBackupFeed_Check.Name = "gvBackupFeed_Check"
        Me.gvBackupFeed_Check.Width = 20
        '
        'gvBackupFeed_FeedType
        '
        Me.gvBackupFeed_FeedType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupFeed_FeedType.DataPropertyName = "FeedType"
        Me.gvBackupFeed_FeedType.HeaderText = "Type"
        Me.gvBackupFeed_FeedType.Name = "gvBackupFeed_FeedType"
        Me.gvBackupFeed_FeedType.ReadOnly = True
        Me.gvBackupFeed_FeedType.Width = 56
        '
        'gvBackupFeed_FeedRef
        '
        Me.gvBackupFeed_FeedRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupFeed_FeedRef.DataPropertyName = "FeedRef"
        Me.gvBackupFeed_FeedRef.HeaderText = "Ref"
        Me.gvBackupFeed_FeedRef.Name = "gvBackupFeed_FeedRef"
        Me.gvBackupFeed_FeedRef.ReadOnly = True
        Me.gvBackupFeed_FeedRef.Width = 49
        '
        'gvBackupFeed_FeedName
        '
        Me.gvBackupFeed_FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupFeed_FeedName.DataPropertyName = "FeedName"
        Me.gvBackupFeed_FeedName.HeaderText = "Feed Name"
        Me.gvBackupFeed_FeedName.Name = "gvBackupFeed_FeedName"
        Me.gvBackupFeed_FeedName.ReadOnly = True
        '
        'butBackupFeedCancel
        '
        Me.butBackupFeedCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupFeedCancel.Name = "butBackupFeedCancel"
        Me.butBackupFeedCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFeedCancel.TabIndex = 8
        Me.butBackupFeedCancel.Tag = "Action.Cancel"
        Me.butBackupFeedCancel.Text = "&Cancel"
        Me.butBackupFeedCancel.UseVisualStyleBackColor = True
        '
        'butBackupFeedPrev
        '
        Me.butBackupFeedPrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupFeedPrev.Name = "butBackupFeedPrev"
        Me.butBackupFeedPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFeedPrev.TabIndex = 7
        Me.butBackupFeedPrev.Tag = "Action.Prev"
        Me.butBackupFeedPrev.Text = "&Previous"
        Me.butBackupFeedPrev.UseVisualStyleBackColor = True
        '
        'butBackupFeedNext
        '
        Me.butBackupFeedNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupFeedNext.Name = "butBackupFeedNext"
        Me.butBackupFeedNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFeedNext.TabIndex = 9
        Me.butBackupFeedNext.Tag = "Action.Next"
        Me.butBackupFeedNext.Text = "&Next"
        Me.butBackupFeedNext.UseVisualStyleBackColor = True
        '
        'tpBackupSample
        '
        Me.tpBackupSample.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupSample.Controls.Add(Me.scBackupSample)
        Me.tpBackupSample.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupSample.Name = "tpBackupSample"
        Me.tpBackupSample.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupSample.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupSample.TabIndex = 5
        Me.tpBackupSample.Text = "Select Samples"
        '
        'scBackupSample
        '
        Me.scBackupSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupSample.IsSplitterFixed = True
        Me.scBackupSample.Location = New System.Drawing.Point(3, 3)
        Me.scBackupSample.Name = "scBackupSample"
        '
        'scBackupSample.Panel1
        '
        Me.scBackupSample.Panel1.Controls.Add(Me.ddBackupSampleMill)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label36)
        Me.scBackupSample.Panel1.Controls.Add(Me.ddBackupSampleClient)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label37)
        Me.scBackupSample.Panel1.Controls.Add(Me.ddBackupSampleType)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label38)
        Me.scBackupSample.Panel1.Controls.Add(Me.ddBackupSampleLab)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label39)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label40)
        Me.scBackupSample.Panel1.Controls.Add(Me.rbBackupSampleSelect)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label41)
        Me.scBackupSample.Panel1.Controls.Add(Me.rbBackupSampleAll)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label42)
        Me.scBackupSample.Panel1.Controls.Add(Me.Label43)
        '
        'scBackupSample.Panel2
        '
        Me.scBackupSample.Panel2.Controls.Add(Me.scBackupSampleContent)
        Me.scBackupSample.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupSample.Size = New System.Drawing.Size(771, 386)
        Me.scBackupSample.SplitterDistance = 257
        Me.scBackupSample.TabIndex = 3
        '
        'ddBackupSampleMill
        '
        Me.ddBackupSampleMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupSampleMill.FormattingEnabled = True
        Me.ddBackupSampleMill.Location = New System.Drawing.Point(80, 259)
        Me.ddBackupSampleMill.Name = "ddBackupSampleMill"
        Me.ddBackupSampleMill.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupSampleMill.TabIndex = 5
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(13, 262)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(25, 13)
        Me.Label36.TabIndex = 24
        Me.Label36.Tag = "Label.Mill"
        Me.Label36.Text = "Mill:"
        '
        'ddBackupSampleClient
        '
        Me.ddBackupSampleClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupSampleClient.FormattingEnabled = True
        Me.ddBackupSampleClient.Location = New System.Drawing.Point(80, 232)
        Me.ddBackupSampleClient.Name = "ddBackupSampleClient"
        Me.ddBackupSampleClient.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupSampleClient.TabIndex = 4
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(13, 235)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(36, 13)
        Me.Label37.TabIndex = 22
        Me.Label37.Tag = "Label.Client"
        Me.Label37.Text = "Client:"
        '
        'ddBackupSampleType
        '
        Me.ddBackupSampleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupSampleType.FormattingEnabled = True
        Me.ddBackupSampleType.Location = New System.Drawing.Point(80, 205)
        Me.ddBackupSampleType.Name = "ddBackupSampleType"
        Me.ddBackupSampleType.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupSampleType.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(13, 208)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(34, 13)
        Me.Label38.TabIndex = 18
        Me.Label38.Tag = "Label.Type"
        Me.Label38.Text = "Type:"
        '
        'ddBackupSampleLab
        '
        Me.ddBackupSampleLab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBackupSampleLab.FormattingEnabled = True
        Me.ddBackupSampleLab.Location = New System.Drawing.Point(80, 178)
        Me.ddBackupSampleLab.Name = "ddBackupSampleLab"
        Me.ddBackupSampleLab.Size = New System.Drawing.Size(164, 21)
        Me.ddBackupSampleLab.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(13, 181)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(28, 13)
        Me.Label39.TabIndex = 20
        Me.Label39.Tag = "Label.Lab"
        Me.Label39.Text = "Lab:"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(13, 140)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(231, 26)
        Me.Label40.TabIndex = 17
        Me.Label40.Tag = "Message.FilterInstructions"
        Me.Label40.Text = "Use the following to locate the desired data:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBackupSampleSelect
        '
        Me.rbBackupSampleSelect.AutoSize = True
        Me.rbBackupSampleSelect.Checked = True
        Me.rbBackupSampleSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupSampleSelect.Name = "rbBackupSampleSelect"
        Me.rbBackupSampleSelect.Size = New System.Drawing.Size(203, 17)
        Me.rbBackupSampleSelect.TabIndex = 1
        Me.rbBackupSampleSelect.TabStop = True
        Me.rbBackupSampleSelect.Text = "Backup only the selected lab samples"
        Me.rbBackupSampleSelect.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(13, 49)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(231, 27)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "Select the backup options for the lab samples."
        '
        'rbBackupSampleAll
        '
        Me.rbBackupSampleAll.AutoSize = True
        Me.rbBackupSampleAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupSampleAll.Name = "rbBackupSampleAll"
        Me.rbBackupSampleAll.Size = New System.Drawing.Size(152, 17)
        Me.rbBackupSampleAll.TabIndex = 0
        Me.rbBackupSampleAll.Text = "Backup all lab sample data"
        Me.rbBackupSampleAll.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(13, 342)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(231, 34)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "Click the Next button to proceed."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(12, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(187, 24)
        Me.Label43.TabIndex = 11
        Me.Label43.Tag = "Title.BackupOperations"
        Me.Label43.Text = "Backup Operations"
        '
        'scBackupSampleContent
        '
        Me.scBackupSampleContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupSampleContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupSampleContent.Name = "scBackupSampleContent"
        Me.scBackupSampleContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupSampleContent.Panel1
        '
        Me.scBackupSampleContent.Panel1.Controls.Add(Me.gvBackupSample)
        '
        'scBackupSampleContent.Panel2
        '
        Me.scBackupSampleContent.Panel2.Controls.Add(Me.butBackupSampleCancel)
        Me.scBackupSampleContent.Panel2.Controls.Add(Me.butBackupSamplePrev)
        Me.scBackupSampleContent.Panel2.Controls.Add(Me.butBackupSampleNext)
        Me.scBackupSampleContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupSampleContent.SplitterDistance = 329
        Me.scBackupSampleContent.TabIndex = 11
        '
        'gvBackupSample
        '
        Me.gvBackupSample.AllowUserToAddRows = False
        Me.gvBackupSample.AllowUserToDeleteRows = False
        Me.gvBackupSample.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupSample.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupSample_FeedID, Me.gvBackupSample_Check, Me.gvBackupSample_LabName, Me.gvBackupSample_FeedType, Me.gvBackupSample_FeedName})
        Me.gvBackupSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupSample.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupSample.Name = "gvBackupSample"
        Me.gvBackupSample.RowHeadersWidth = 20
        Me.gvBackupSample.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupSample.TabIndex = 6
        '
        'gvBackupSample_FeedID
        '
        Me.gvBackupSample_FeedID.DataPropertyName = "FeedID"
        Me.gvBackupSample_FeedID.HeaderText = "FeedID"
        Me.gvBackupSample_FeedID.Name = "gvBackupSample_FeedID"
        Me.gvBackupSample_FeedID.ReadOnly = True
        Me.gvBackupSample_FeedID.Visible = False
        '
        'gvBackupSample_Check
        '
        Me.gvBackupSample_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupSample_Check.DataPropertyName = "Checked"
        Me.gvBackupSample_Check.HeaderText = ""
        Me.gvBackupSample_Check.MinimumWidth = 20
        Me.gvBackupSample_Check.Name = "gvBackupSample_Check"
        Me.gvBackupSample_Check.Width = 20
        '
        'gvBackupSample_LabName
        '
        Me.gvBackupSample_LabName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupSample_LabName.DataPropertyName = "LabName"
        Me.gvBackupSample_LabName.HeaderText = "Lab"
        Me.gvBackupSample_LabName.Name = "gvBackupSample_LabName"
        Me.gvBackupSample_LabName.ReadOnly = True
        Me.gvBackupSample_LabName.Width = 50
        '
        'gvBackupSample_FeedType
        '
        Me.gvBackupSample_FeedType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupSample_FeedType.DataPropertyName = "FeedType"
        Me.gvBackupSample_FeedType.HeaderText = "Type"
        Me.gvBackupSample_FeedType.Name = "gvBackupSample_FeedType"
        Me.gvBackupSample_FeedType.ReadOnly = True
        Me.gvBackupSample_FeedType.Width = 56
        '
        'gvBackupSample_FeedName
        '
        Me.gvBackupSample_FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupSample_FeedName.DataPropertyName = "FeedName"
        Me.gvBackupSample_FeedName.HeaderText = "Feed Name"
        Me.gvBackupSample_FeedName.Name = "gvBackupSample_FeedName"
        Me.gvBackupSample_FeedName.ReadOnly = True
        '
        'butBackupSampleCancel
        '
        Me.butBackupSampleCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupSampleCancel.Name = "butBackupSampleCancel"
        Me.butBackupSampleCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupSampleCancel.TabIndex = 8
        Me.butBackupSampleCancel.Tag = "Action.Cancel"
        Me.butBackupSampleCancel.Text = "&Cancel"
        Me.butBackupSampleCancel.UseVisualStyleBackColor = True
        '
        'butBackupSamplePrev
        '
        Me.butBackupSamplePrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupSamplePrev.Name = "butBackupSamplePrev"
        Me.butBackupSamplePrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupSamplePrev.TabIndex = 7
        Me.butBackupSamplePrev.Tag = "Action.Prev"
        Me.butBackupSamplePrev.Text = "&Previous"
        Me.butBackupSamplePrev.UseVisualStyleBackColor = True
        '
        'butBackupSampleNext
        '
        Me.butBackupSampleNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupSampleNext.Name = "butBackupSampleNext"
        Me.butBackupSampleNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupSampleNext.TabIndex = 9
        Me.butBackupSampleNext.Tag = "Action.Next"
        Me.butBackupSampleNext.Text = "&Next"
        Me.butBackupSampleNext.UseVisualStyleBackColor = True
        '
        'tpBackupClient
        '
        Me.tpBackupClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupClient.Controls.Add(Me.scBackupClient)
        Me.tpBackupClient.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupClient.Name = "tpBackupClient"
        Me.tpBackupClient.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupClient.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupClient.TabIndex = 6
        Me.tpBackupClient.Text = "Select Clients"
        '
        'scBackupClient
        '
        Me.scBackupClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupClient.IsSplitterFixed = True
        Me.scBackupClient.Location = New System.Drawing.Point(3, 3)
        Me.scBackupClient.Name = "scBackupClient"
        '
        'scBackupClient.Panel1
        '
        Me.scBackupClient.Panel1.Controls.Add(Me.rbBackupClientSelect)
        Me.scBackupClient.Panel1.Controls.Add(Me.Label49)
        Me.scBackupClient.Panel1.Controls.Add(Me.rbBackupClientAll)
        Me.scBackupClient.Panel1.Controls.Add(Me.Label50)
        Me.scBackupClient.Panel1.Controls.Add(Me.Label51)
        '
        'scBackupClient.Panel2
        '
        Me.scBackupClient.Panel2.Controls.Add(Me.scBackupClientContent)
        Me.scBackupClient.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupClient.Size = New System.Drawing.Size(771, 386)
        Me.scBackupClient.SplitterDistance = 257
        Me.scBackupClient.TabIndex = 4
        '
        'rbBackupClientSelect
        '
        Me.rbBackupClientSelect.AutoSize = True
        Me.rbBackupClientSelect.Checked = True
        Me.rbBackupClientSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupClientSelect.Name = "rbBackupClientSelect"
        Me.rbBackupClientSelect.Size = New System.Drawing.Size(178, 17)
        Me.rbBackupClientSelect.TabIndex = 1
        Me.rbBackupClientSelect.TabStop = True
        Me.rbBackupClientSelect.Text = "Backup only the selected clients"
        Me.rbBackupClientSelect.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(13, 49)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(231, 27)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Select the backup options for the clients."
        '
        'rbBackupClientAll
        '
        Me.rbBackupClientAll.AutoSize = True
        Me.rbBackupClientAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupClientAll.Name = "rbBackupClientAll"
        Me.rbBackupClientAll.Size = New System.Drawing.Size(108, 17)
        Me.rbBackupClientAll.TabIndex = 0
        Me.rbBackupClientAll.Text = "Backup all clients"
        Me.rbBackupClientAll.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(13, 342)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(231, 34)
        Me.Label50.TabIndex = 13
        Me.Label50.Text = "Click the Next button to proceed."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(12, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(187, 24)
        Me.Label51.TabIndex = 11
        Me.Label51.Tag = "Title.BackupOperations"
        Me.Label51.Text = "Backup Operations"
        '
        'scBackupClientContent
        '
        Me.scBackupClientContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupClientContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupClientContent.Name = "scBackupClientContent"
        Me.scBackupClientContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupClientContent.Panel1
        '
        Me.scBackupClientContent.Panel1.Controls.Add(Me.gvBackupClient)
        '
        'scBackupClientContent.Panel2
        '
        Me.scBackupClientContent.Panel2.Controls.Add(Me.butBackupClientCancel)
        Me.scBackupClientContent.Panel2.Controls.Add(Me.butBackupClientPrev)
        Me.scBackupClientContent.Panel2.Controls.Add(Me.butBackupClientNext)
        Me.scBackupClientContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupClientContent.SplitterDistance = 329
        Me.scBackupClientContent.TabIndex = 11
        '
        'gvBackupClient
        '
        Me.gvBackupClient.AllowUserToAddRows = False
        Me.gvBackupClient.AllowUserToDeleteRows = False
        Me.gvBackupClient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupClient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupClient_ClientID, Me.gvBackupClient_Check, Me.gvBackupClient_ClientRef, Me.gvBackupClient_ClientName})
        Me.gvBackupClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupClient.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupClient.Name = "gvBackupClient"
        Me.gvBackupClient.RowHeadersWidth = 20
        Me.gvBackupClient.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupClient.TabIndex = 2
        '
        'gvBackupClient_ClientID
        '
        Me.gvBackupClient_ClientID.DataPropertyName = "ClientID"
        Me.gvBackupClient_ClientID.HeaderText = "ClientID"
        Me.gvBackupClient_ClientID.Name = "gvBackupClient_ClientID"
        Me.gvBackupClient_ClientID.ReadOnly = True
        Me.gvBackupClient_ClientID.Visible = False
        '
        'gvBackupClient_Check
        '
        Me.gvBackupClient_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupClient_Check.DataPropertyName = "Checked"
        Me.gvBackupClient_Check.HeaderText = ""
        Me.gvBackupClient_Check.MinimumWidth = 20
        Me.gvBackupClient_Check.Name = "gvBackupClient_Check"
        Me.gvBackupClient_Check.Width = 20
        '
        'gvBackupClient_ClientRef
        '
        Me.gvBackupClient_ClientRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupClient_ClientRef.DataPropertyName = "ClientRef"
        Me.gvBackupClient_ClientRef.HeaderText = "Ref"
        Me.gvBackupClient_ClientRef.Name = "gvBackupClient_ClientRef"
        Me.gvBackupClient_ClientRef.ReadOnly = True
        Me.gvBackupClient_ClientRef.Width = 49
        '
        'gvBackupClient_ClientName
        '
        Me.gvBackupClient_ClientName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupClient_ClientName.DataPropertyName = "ClientName"
        Me.gvBackupClient_ClientName.HeaderText = "Client Name"
        Me.gvBackupClient_ClientName.Name = "gvBackupClient_ClientName"
        Me.gvBackupClient_ClientName.ReadOnly = True
        '
        'butBackupClientCancel
        '
        Me.butBackupClientCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupClientCancel.Name = "butBackupClientCancel"
        Me.butBackupClientCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupClientCancel.TabIndex = 4
        Me.butBackupClientCancel.Tag = "Action.Cancel"
        Me.butBackupClientCancel.Text = "&Cancel"
        Me.butBackupClientCancel.UseVisualStyleBackColor = True
        '
        'butBackupClientPrev
        '
        Me.butBackupClientPrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupClientPrev.Name = "butBackupClientPrev"
        Me.butBackupClientPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupClientPrev.TabIndex = 3
        Me.butBackupClientPrev.Tag = "Action.Prev"
        Me.butBackupClientPrev.Text = "&Previous"
        Me.butBackupClientPrev.UseVisualStyleBackColor = True
        '
        'butBackupClientNext
        '
        Me.butBackupClientNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupClientNext.Name = "butBackupClientNext"
        Me.butBackupClientNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupClientNext.TabIndex = 5
        Me.butBackupClientNext.Tag = "Action.Next"
        Me.butBackupClientNext.Text = "&Next"
        Me.butBackupClientNext.UseVisualStyleBackColor = True
        '
        'tpBackupMill
        '
        Me.tpBackupMill.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupMill.Controls.Add(Me.scBackupMill)
        Me.tpBackupMill.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupMill.Name = "tpBackupMill"
        Me.tpBackupMill.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupMill.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupMill.TabIndex = 7
        Me.tpBackupMill.Text = "Select Mills"
        '
        'scBackupMill
        '
        Me.scBackupMill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupMill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupMill.IsSplitterFixed = True
        Me.scBackupMill.Location = New System.Drawing.Point(3, 3)
        Me.scBackupMill.Name = "scBackupMill"
        '
        'scBackupMill.Panel1
        '
        Me.scBackupMill.Panel1.Controls.Add(Me.rbBackupMillSelect)
        Me.scBackupMill.Panel1.Controls.Add(Me.Label44)
        Me.scBackupMill.Panel1.Controls.Add(Me.rbBackupMillAll)
        Me.scBackupMill.Panel1.Controls.Add(Me.Label45)
        Me.scBackupMill.Panel1.Controls.Add(Me.Label46)
        '
        'scBackupMill.Panel2
        '
        Me.scBackupMill.Panel2.Controls.Add(Me.scBackupMillContent)
        Me.scBackupMill.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupMill.Size = New System.Drawing.Size(771, 386)
        Me.scBackupMill.SplitterDistance = 257
        Me.scBackupMill.TabIndex = 7
        '
        'rbBackupMillSelect
        '
        Me.rbBackupMillSelect.AutoSize = True
        Me.rbBackupMillSelect.Checked = True
        Me.rbBackupMillSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbBackupMillSelect.Name = "rbBackupMillSelect"
        Me.rbBackupMillSelect.Size = New System.Drawing.Size(167, 17)
        Me.rbBackupMillSelect.TabIndex = 1
        Me.rbBackupMillSelect.TabStop = True
        Me.rbBackupMillSelect.Text = "Backup only the selected mills"
        Me.rbBackupMillSelect.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(13, 49)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(231, 27)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "Select the backup options for the mills."
        '
        'rbBackupMillAll
        '
        Me.rbBackupMillAll.AutoSize = True
        Me.rbBackupMillAll.Location = New System.Drawing.Point(16, 79)
        Me.rbBackupMillAll.Name = "rbBackupMillAll"
        Me.rbBackupMillAll.Size = New System.Drawing.Size(97, 17)
        Me.rbBackupMillAll.TabIndex = 0
        Me.rbBackupMillAll.Text = "Backup all mills"
        Me.rbBackupMillAll.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(13, 342)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(231, 34)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "Click the Next button to proceed."
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(12, 10)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(187, 24)
        Me.Label46.TabIndex = 11
        Me.Label46.Tag = "Title.BackupOperations"
        Me.Label46.Text = "Backup Operations"
        '
        'scBackupMillContent
        '
        Me.scBackupMillContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupMillContent.Location = New System.Drawing.Point(10, 10)
        Me.scBackupMillContent.Name = "scBackupMillContent"
        Me.scBackupMillContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackupMillContent.Panel1
        '
        Me.scBackupMillContent.Panel1.Controls.Add(Me.gvBackupMill)
        '
        'scBackupMillContent.Panel2
        '
        Me.scBackupMillContent.Panel2.Controls.Add(Me.butBackupMillCancel)
        Me.scBackupMillContent.Panel2.Controls.Add(Me.butBackupMillPrev)
        Me.scBackupMillContent.Panel2.Controls.Add(Me.butBackupMillNext)
        Me.scBackupMillContent.Size = New System.Drawing.Size(488, 364)
        Me.scBackupMillContent.SplitterDistance = 329
        Me.scBackupMillContent.TabIndex = 11
        '
        'gvBackupMill
        '
        Me.gvBackupMill.AllowUserToAddRows = False
        Me.gvBackupMill.AllowUserToDeleteRows = False
        Me.gvBackupMill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvBackupMill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvBackupMill_MillID, Me.gvBackupMill_Check, Me.gvBackupMill_MillRef, Me.gvBackupMill_MillName})
        Me.gvBackupMill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBackupMill.Location = New System.Drawing.Point(0, 0)
        Me.gvBackupMill.Name = "gvBackupMill"
        Me.gvBackupMill.RowHeadersWidth = 20
        Me.gvBackupMill.Size = New System.Drawing.Size(488, 329)
        Me.gvBackupMill.TabIndex = 2
        '
        'gvBackupMill_MillID
        '
        Me.gvBackupMill_MillID.DataPropertyName = "MillID"
        Me.gvBackupMill_MillID.HeaderText = "MillID"
        Me.gvBackupMill_MillID.Name = "gvBackupMill_MillID"
        Me.gvBackupMill_MillID.ReadOnly = True
        Me.gvBackupMill_MillID.Visible = False
        '
        'gvBackupMill_Check
        '
        Me.gvBackupMill_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvBackupMill_Check.DataPropertyName = "Checked"
        Me.gvBackupMill_Check.HeaderText = ""
        Me.gvBackupMill_Check.MinimumWidth = 20
        Me.gvBackupMill_Check.Name = "gvBackupMill_Check"
        Me.gvBackupMill_Check.Width = 20
        '
        'gvBackupMill_MillRef
        '
        Me.gvBackupMill_MillRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvBackupMill_MillRef.DataPropertyName = "MillRef"
        Me.gvBackupMill_MillRef.HeaderText = "Ref"
        Me.gvBackupMill_MillRef.Name = "gvBackupMill_MillRef"
        Me.gvBackupMill_MillRef.ReadOnly = True
        Me.gvBackupMill_MillRef.Width = 49
        '
        'gvBackupMill_MillName
        '
        Me.gvBackupMill_MillName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvBackupMill_MillName.DataPropertyName = "MillName"
        Me.gvBackupMill_MillName.HeaderText = "Mill Name"
        Me.gvBackupMill_MillName.Name = "gvBackupMill_MillName"
        Me.gvBackupMill_MillName.ReadOnly = True
        '
        'butBackupMillCancel
        '
        Me.butBackupMillCancel.Location = New System.Drawing.Point(208, 4)
        Me.butBackupMillCancel.Name = "butBackupMillCancel"
        Me.butBackupMillCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMillCancel.TabIndex = 4
        Me.butBackupMillCancel.Tag = "Action.Cancel"
        Me.butBackupMillCancel.Text = "&Cancel"
        Me.butBackupMillCancel.UseVisualStyleBackColor = True
        '
        'butBackupMillPrev
        '
        Me.butBackupMillPrev.Location = New System.Drawing.Point(3, 4)
        Me.butBackupMillPrev.Name = "butBackupMillPrev"
        Me.butBackupMillPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMillPrev.TabIndex = 3
        Me.butBackupMillPrev.Tag = "Action.Prev"
        Me.butBackupMillPrev.Text = "&Previous"
        Me.butBackupMillPrev.UseVisualStyleBackColor = True
        '
        'butBackupMillNext
        '
        Me.butBackupMillNext.Location = New System.Drawing.Point(412, 4)
        Me.butBackupMillNext.Name = "butBackupMillNext"
        Me.butBackupMillNext.Size = New System.Drawing.Size(75, 23)
        Me.butBackupMillNext.TabIndex = 5
        Me.butBackupMillNext.Tag = "Action.Next"
        Me.butBackupMillNext.Text = "&Next"
        Me.butBackupMillNext.UseVisualStyleBackColor = True
        '
        'tpBackupFinal
        '
        Me.tpBackupFinal.BackColor = System.Drawing.SystemColors.Control
        Me.tpBackupFinal.Controls.Add(Me.scBackupFinal)
        Me.tpBackupFinal.Location = New System.Drawing.Point(4, 22)
        Me.tpBackupFinal.Name = "tpBackupFinal"
        Me.tpBackupFinal.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackupFinal.Size = New System.Drawing.Size(777, 392)
        Me.tpBackupFinal.TabIndex = 2
        Me.tpBackupFinal.Text = "Perform Backup"
        '
        'scBackupFinal
        '
        Me.scBackupFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBackupFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackupFinal.IsSplitterFixed = True
        Me.scBackupFinal.Location = New System.Drawing.Point(3, 3)
        Me.scBackupFinal.Name = "scBackupFinal"
        '
        'scBackupFinal.Panel1
        '
        Me.scBackupFinal.Panel1.Controls.Add(Me.Label12)
        Me.scBackupFinal.Panel1.Controls.Add(Me.Label17)
        Me.scBackupFinal.Panel1.Controls.Add(Me.Label18)
        Me.scBackupFinal.Panel1.Controls.Add(Me.Label19)
        Me.scBackupFinal.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'scBackupFinal.Panel2
        '
        Me.scBackupFinal.Panel2.Controls.Add(Me.butBackupFinalCancel)
        Me.scBackupFinal.Panel2.Controls.Add(Me.butBackupFinalPrev)
        Me.scBackupFinal.Panel2.Controls.Add(Me.butBackupFile)
        Me.scBackupFinal.Panel2.Controls.Add(Me.txtBackupFile)
        Me.scBackupFinal.Panel2.Controls.Add(Me.lblArchiveFile)
        Me.scBackupFinal.Panel2.Controls.Add(Me.butBackupFinish)
        Me.scBackupFinal.Panel2.Controls.Add(Me.Label22)
        Me.scBackupFinal.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scBackupFinal.Size = New System.Drawing.Size(771, 386)
        Me.scBackupFinal.SplitterDistance = 257
        Me.scBackupFinal.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(13, 143)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(231, 87)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "* NOTICE:  Depending upon the amount of data selected, this process may take seve" & _
            "ral minutes.  Please be patient.  Do not attempt to perform any other operations" & _
            " until this process is completed."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(13, 310)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(231, 66)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Select the backup file to store the backup data and then click the Finish button " & _
            "to perform the backup operation."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(13, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(231, 42)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "We have all of the information necessary to backup the selected data."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(187, 24)
        Me.Label19.TabIndex = 0
        Me.Label19.Tag = "Title.BackupOperations"
        Me.Label19.Text = "Backup Operations"
        '
        'butBackupFinalCancel
        '
        Me.butBackupFinalCancel.Location = New System.Drawing.Point(218, 350)
        Me.butBackupFinalCancel.Name = "butBackupFinalCancel"
        Me.butBackupFinalCancel.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFinalCancel.TabIndex = 3
    End Sub


End Class
