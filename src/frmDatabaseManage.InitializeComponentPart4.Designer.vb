Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()


        '
        'tpRestoreSample
        '
        Me.tpRestoreSample.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreSample.Controls.Add(Me.scRestoreSample)
        Me.tpRestoreSample.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreSample.Name = "tpRestoreSample"
        Me.tpRestoreSample.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreSample.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreSample.TabIndex = 4
        Me.tpRestoreSample.Text = "Select Samples"
        '
        'scRestoreSample
        '
        Me.scRestoreSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreSample.IsSplitterFixed = True
        Me.scRestoreSample.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreSample.Name = "scRestoreSample"
        '
        'scRestoreSample.Panel1
        '
        Me.scRestoreSample.Panel1.Controls.Add(Me.ddRestoreSampleMill)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label87)
        Me.scRestoreSample.Panel1.Controls.Add(Me.ddRestoreSampleClient)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label88)
        Me.scRestoreSample.Panel1.Controls.Add(Me.ddRestoreSampleType)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label89)
        Me.scRestoreSample.Panel1.Controls.Add(Me.ddRestoreSampleLab)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label90)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label91)
        Me.scRestoreSample.Panel1.Controls.Add(Me.rbRestoreSampleSelect)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label92)
        Me.scRestoreSample.Panel1.Controls.Add(Me.rbRestoreSampleAll)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label93)
        Me.scRestoreSample.Panel1.Controls.Add(Me.Label94)
        '
        'scRestoreSample.Panel2
        '
        Me.scRestoreSample.Panel2.Controls.Add(Me.scRestoreSampleContent)
        Me.scRestoreSample.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreSample.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreSample.SplitterDistance = 257
        Me.scRestoreSample.TabIndex = 4
        '
        'ddRestoreSampleMill
        '
        Me.ddRestoreSampleMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreSampleMill.FormattingEnabled = True
        Me.ddRestoreSampleMill.Location = New System.Drawing.Point(80, 259)
        Me.ddRestoreSampleMill.Name = "ddRestoreSampleMill"
        Me.ddRestoreSampleMill.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreSampleMill.TabIndex = 5
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(13, 262)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(25, 13)
        Me.Label87.TabIndex = 38
        Me.Label87.Tag = "Label.Mill"
        Me.Label87.Text = "Mill:"
        '
        'ddRestoreSampleClient
        '
        Me.ddRestoreSampleClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreSampleClient.FormattingEnabled = True
        Me.ddRestoreSampleClient.Location = New System.Drawing.Point(80, 232)
        Me.ddRestoreSampleClient.Name = "ddRestoreSampleClient"
        Me.ddRestoreSampleClient.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreSampleClient.TabIndex = 4
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(13, 235)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(36, 13)
        Me.Label88.TabIndex = 36
        Me.Label88.Tag = "Label.Client"
        Me.Label88.Text = "Client:"
        '
        'ddRestoreSampleType
        '
        Me.ddRestoreSampleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreSampleType.FormattingEnabled = True
        Me.ddRestoreSampleType.Location = New System.Drawing.Point(80, 205)
        Me.ddRestoreSampleType.Name = "ddRestoreSampleType"
        Me.ddRestoreSampleType.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreSampleType.TabIndex = 3
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(13, 208)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(34, 13)
        Me.Label89.TabIndex = 32
        Me.Label89.Tag = "Label.Type"
        Me.Label89.Text = "Type:"
        '
        'ddRestoreSampleLab
        '
        Me.ddRestoreSampleLab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreSampleLab.FormattingEnabled = True
        Me.ddRestoreSampleLab.Location = New System.Drawing.Point(80, 178)
        Me.ddRestoreSampleLab.Name = "ddRestoreSampleLab"
        Me.ddRestoreSampleLab.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreSampleLab.TabIndex = 2
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(13, 181)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(28, 13)
        Me.Label90.TabIndex = 34
        Me.Label90.Tag = "Label.Lab"
        Me.Label90.Text = "Lab:"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(13, 140)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(231, 26)
        Me.Label91.TabIndex = 31
        Me.Label91.Tag = "Message.FilterInstructions"
        Me.Label91.Text = "Use the following to locate the desired data:"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbRestoreSampleSelect
        '
        Me.rbRestoreSampleSelect.AutoSize = True
        Me.rbRestoreSampleSelect.Checked = True
        Me.rbRestoreSampleSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreSampleSelect.Name = "rbRestoreSampleSelect"
        Me.rbRestoreSampleSelect.Size = New System.Drawing.Size(203, 17)
        Me.rbRestoreSampleSelect.TabIndex = 1
        Me.rbRestoreSampleSelect.TabStop = True
        Me.rbRestoreSampleSelect.Text = "Restore only the selected lab samples"
        Me.rbRestoreSampleSelect.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(13, 49)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(231, 27)
        Me.Label92.TabIndex = 29
        Me.Label92.Text = "Select the restore options for the lab samples."
        '
        'rbRestoreSampleAll
        '
        Me.rbRestoreSampleAll.AutoSize = True
        Me.rbRestoreSampleAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreSampleAll.Name = "rbRestoreSampleAll"
        Me.rbRestoreSampleAll.Size = New System.Drawing.Size(152, 17)
        Me.rbRestoreSampleAll.TabIndex = 0
        Me.rbRestoreSampleAll.Text = "Restore all lab sample data"
        Me.rbRestoreSampleAll.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(13, 342)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(231, 34)
        Me.Label93.TabIndex = 27
        Me.Label93.Text = "Click the Next button to proceed."
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(12, 10)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(190, 24)
        Me.Label94.TabIndex = 26
        Me.Label94.Tag = "Title.RestoreOperations"
        Me.Label94.Text = "Restore Operations"
        '
        'scRestoreSampleContent
        '
        Me.scRestoreSampleContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreSampleContent.Location = New System.Drawing.Point(10, 10)
        Me.scRestoreSampleContent.Name = "scRestoreSampleContent"
        Me.scRestoreSampleContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRestoreSampleContent.Panel1
        '
        Me.scRestoreSampleContent.Panel1.Controls.Add(Me.gvRestoreSample)
        '
        'scRestoreSampleContent.Panel2
        '
        Me.scRestoreSampleContent.Panel2.Controls.Add(Me.butRestoreSampleCancel)
        Me.scRestoreSampleContent.Panel2.Controls.Add(Me.butRestoreSamplePrev)
        Me.scRestoreSampleContent.Panel2.Controls.Add(Me.butRestoreSampleNext)
        Me.scRestoreSampleContent.Size = New System.Drawing.Size(488, 364)
        Me.scRestoreSampleContent.SplitterDistance = 329
        Me.scRestoreSampleContent.TabIndex = 12
        '
        'gvRestoreSample
        '
        Me.gvRestoreSample.AllowUserToAddRows = False
        Me.gvRestoreSample.AllowUserToDeleteRows = False
        Me.gvRestoreSample.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreSample.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreSample_FeedID, Me.gvRestoreSample_Check, Me.gvRestoreSample_LabName, Me.gvRestoreSample_FeedType, Me.gvRestoreSample_FeedName})
        Me.gvRestoreSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreSample.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreSample.Name = "gvRestoreSample"
        Me.gvRestoreSample.RowHeadersWidth = 20
        Me.gvRestoreSample.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreSample.TabIndex = 6
        '
        'gvRestoreSample_FeedID
        '
        Me.gvRestoreSample_FeedID.DataPropertyName = "FeedID"
        Me.gvRestoreSample_FeedID.HeaderText = "FeedID"
        Me.gvRestoreSample_FeedID.Name = "gvRestoreSample_FeedID"
        Me.gvRestoreSample_FeedID.ReadOnly = True
        Me.gvRestoreSample_FeedID.Visible = False
        '
        'gvRestoreSample_Check
        '
        Me.gvRestoreSample_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreSample_Check.DataPropertyName = "Checked"
        Me.gvRestoreSample_Check.HeaderText = ""
        Me.gvRestoreSample_Check.MinimumWidth = 20
        Me.gvRestoreSample_Check.Name = "gvRestoreSample_Check"
        Me.gvRestoreSample_Check.Width = 20
        '
        'gvRestoreSample_LabName
        '
        Me.gvRestoreSample_LabName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreSample_LabName.DataPropertyName = "LabName"
        Me.gvRestoreSample_LabName.HeaderText = "Lab"
        Me.gvRestoreSample_LabName.Name = "gvRestoreSample_LabName"
        Me.gvRestoreSample_LabName.ReadOnly = True
        Me.gvRestoreSample_LabName.Width = 50
        '
        'gvRestoreSample_FeedType
        '
        Me.gvRestoreSample_FeedType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreSample_FeedType.DataPropertyName = "FeedType"
        Me.gvRestoreSample_FeedType.HeaderText = "Type"
        Me.gvRestoreSample_FeedType.Name = "gvRestoreSample_FeedType"
        Me.gvRestoreSample_FeedType.ReadOnly = True
        Me.gvRestoreSample_FeedType.Width = 56
        '
        'gvRestoreSample_FeedName
        '
        Me.gvRestoreSample_FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreSample_FeedName.DataPropertyName = "FeedName"
        Me.gvRestoreSample_FeedName.HeaderText = "Feed Name"
        Me.gvRestoreSample_FeedName.Name = "gvRestoreSample_FeedName"
        Me.gvRestoreSample_FeedName.ReadOnly = True
        '
        'butRestoreSampleCancel
        '
        Me.butRestoreSampleCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreSampleCancel.Name = "butRestoreSampleCancel"
        Me.butRestoreSampleCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreSampleCancel.TabIndex = 8
        Me.butRestoreSampleCancel.Tag = "Action.Cancel"
        Me.butRestoreSampleCancel.Text = "&Cancel"
        Me.butRestoreSampleCancel.UseVisualStyleBackColor = True
        '
        'butRestoreSamplePrev
        '
        Me.butRestoreSamplePrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreSamplePrev.Name = "butRestoreSamplePrev"
        Me.butRestoreSamplePrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreSamplePrev.TabIndex = 7
        Me.butRestoreSamplePrev.Tag = "Action.Prev"
        Me.butRestoreSamplePrev.Text = "&Previous"
        Me.butRestoreSamplePrev.UseVisualStyleBackColor = True
        '
        'butRestoreSampleNext
        '
        Me.butRestoreSampleNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreSampleNext.Name = "butRestoreSampleNext"
        Me.butRestoreSampleNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreSampleNext.TabIndex = 9
        Me.butRestoreSampleNext.Tag = "Action.Next"
        Me.butRestoreSampleNext.Text = "&Next"
        Me.butRestoreSampleNext.UseVisualStyleBackColor = True
        '
        'tpRestoreClient
        '
        Me.tpRestoreClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreClient.Controls.Add(Me.scRestoreClient)
        Me.tpRestoreClient.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreClient.Name = "tpRestoreClient"
        Me.tpRestoreClient.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreClient.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreClient.TabIndex = 5
        Me.tpRestoreClient.Text = "Select Clients"
        '
        'scRestoreClient
        '
        Me.scRestoreClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreClient.IsSplitterFixed = True
        Me.scRestoreClient.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreClient.Name = "scRestoreClient"
        '
        'scRestoreClient.Panel1
        '
        Me.scRestoreClient.Panel1.Controls.Add(Me.rbRestoreClientSelect)
        Me.scRestoreClient.Panel1.Controls.Add(Me.Label95)
        Me.scRestoreClient.Panel1.Controls.Add(Me.rbRestoreClientAll)
        Me.scRestoreClient.Panel1.Controls.Add(Me.Label96)
        Me.scRestoreClient.Panel1.Controls.Add(Me.Label97)
        '
        'scRestoreClient.Panel2
        '
        Me.scRestoreClient.Panel2.Controls.Add(Me.scRestoreClientContent)
        Me.scRestoreClient.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreClient.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreClient.SplitterDistance = 257
        Me.scRestoreClient.TabIndex = 5
        '
        'rbRestoreClientSelect
        '
        Me.rbRestoreClientSelect.AutoSize = True
        Me.rbRestoreClientSelect.Checked = True
        Me.rbRestoreClientSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreClientSelect.Name = "rbRestoreClientSelect"
        Me.rbRestoreClientSelect.Size = New System.Drawing.Size(178, 17)
        Me.rbRestoreClientSelect.TabIndex = 1
        Me.rbRestoreClientSelect.TabStop = True
        Me.rbRestoreClientSelect.Text = "Restore only the selected clients"
        Me.rbRestoreClientSelect.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(13, 49)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(231, 27)
        Me.Label95.TabIndex = 20
        Me.Label95.Text = "Select the restore options for the clients."
        '
        'rbRestoreClientAll
        '
        Me.rbRestoreClientAll.AutoSize = True
        Me.rbRestoreClientAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreClientAll.Name = "rbRestoreClientAll"
        Me.rbRestoreClientAll.Size = New System.Drawing.Size(108, 17)
        Me.rbRestoreClientAll.TabIndex = 0
        Me.rbRestoreClientAll.Text = "Restore all clients"
        Me.rbRestoreClientAll.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(13, 342)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(231, 34)
        Me.Label96.TabIndex = 18
        Me.Label96.Text = "Click the Next button to proceed."
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(12, 10)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(190, 24)
        Me.Label97.TabIndex = 17
        Me.Label97.Tag = "Title.RestoreOperations"
        Me.Label97.Text = "Restore Operations"
        '
        'scRestoreClientContent
        '
        Me.scRestoreClientContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreClientContent.Location = New System.Drawing.Point(10, 10)
        Me.scRestoreClientContent.Name = "scRestoreClientContent"
        Me.scRestoreClientContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRestoreClientContent.Panel1
        '
        Me.scRestoreClientContent.Panel1.Controls.Add(Me.gvRestoreClient)
        '
        'scRestoreClientContent.Panel2
        '
        Me.scRestoreClientContent.Panel2.Controls.Add(Me.butRestoreClientCancel)
        Me.scRestoreClientContent.Panel2.Controls.Add(Me.butRestoreClientPrev)
        Me.scRestoreClientContent.Panel2.Controls.Add(Me.butRestoreClientNext)
        Me.scRestoreClientContent.Size = New System.Drawing.Size(488, 364)
        Me.scRestoreClientContent.SplitterDistance = 329
        Me.scRestoreClientContent.TabIndex = 12
        '
        'gvRestoreClient
        '
        Me.gvRestoreClient.AllowUserToAddRows = False
        Me.gvRestoreClient.AllowUserToDeleteRows = False
        Me.gvRestoreClient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreClient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreClient_ClientID, Me.gvRestoreClient_Check, Me.gvRestoreClient_ClientRef, Me.gvRestoreClient_ClientName})
        Me.gvRestoreClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreClient.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreClient.Name = "gvRestoreClient"
        Me.gvRestoreClient.RowHeadersWidth = 20
        Me.gvRestoreClient.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreClient.TabIndex = 2
        '
        'gvRestoreClient_ClientID
        '
        Me.gvRestoreClient_ClientID.DataPropertyName = "ClientID"
        Me.gvRestoreClient_ClientID.HeaderText = "ClientID"
        Me.gvRestoreClient_ClientID.Name = "gvRestoreClient_ClientID"
        Me.gvRestoreClient_ClientID.ReadOnly = True
        Me.gvRestoreClient_ClientID.Visible = False
        '
        'gvRestoreClient_Check
        '
        Me.gvRestoreClient_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreClient_Check.DataPropertyName = "Checked"
        Me.gvRestoreClient_Check.HeaderText = ""
        Me.gvRestoreClient_Check.MinimumWidth = 20
        Me.gvRestoreClient_Check.Name = "gvRestoreClient_Check"
        Me.gvRestoreClient_Check.Width = 20
        '
        'gvRestoreClient_ClientRef
        '
        Me.gvRestoreClient_ClientRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreClient_ClientRef.DataPropertyName = "ClientRef"
        Me.gvRestoreClient_ClientRef.HeaderText = "Ref"
        Me.gvRestoreClient_ClientRef.Name = "gvRestoreClient_ClientRef"
        Me.gvRestoreClient_ClientRef.ReadOnly = True
        Me.gvRestoreClient_ClientRef.Width = 49
        '
        'gvRestoreClient_ClientName
        '
        Me.gvRestoreClient_ClientName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreClient_ClientName.DataPropertyName = "ClientName"
        Me.gvRestoreClient_ClientName.HeaderText = "Client Name"
        Me.gvRestoreClient_ClientName.Name = "gvRestoreClient_ClientName"
        Me.gvRestoreClient_ClientName.ReadOnly = True
        '
        'butRestoreClientCancel
        '
        Me.butRestoreClientCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreClientCancel.Name = "butRestoreClientCancel"
        Me.butRestoreClientCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreClientCancel.TabIndex = 4
        Me.butRestoreClientCancel.Tag = "Action.Cancel"
        Me.butRestoreClientCancel.Text = "&Cancel"
        Me.butRestoreClientCancel.UseVisualStyleBackColor = True
        '
        'butRestoreClientPrev
        '
        Me.butRestoreClientPrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreClientPrev.Name = "butRestoreClientPrev"
        Me.butRestoreClientPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreClientPrev.TabIndex = 3
        Me.butRestoreClientPrev.Tag = "Action.Prev"
        Me.butRestoreClientPrev.Text = "&Previous"
        Me.butRestoreClientPrev.UseVisualStyleBackColor = True
        '
        'butRestoreClientNext
        '
        Me.butRestoreClientNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreClientNext.Name = "butRestoreClientNext"
        Me.butRestoreClientNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreClientNext.TabIndex = 5
        Me.butRestoreClientNext.Tag = "Action.Next"
        Me.butRestoreClientNext.Text = "&Next"
        Me.butRestoreClientNext.UseVisualStyleBackColor = True
        '
        'tpRestoreMill
        '
        Me.tpRestoreMill.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreMill.Controls.Add(Me.scRestoreMill)
        Me.tpRestoreMill.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreMill.Name = "tpRestoreMill"
        Me.tpRestoreMill.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreMill.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreMill.TabIndex = 6
        Me.tpRestoreMill.Text = "Select Mills"
        '
        'scRestoreMill
        '
        Me.scRestoreMill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreMill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreMill.IsSplitterFixed = True
        Me.scRestoreMill.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreMill.Name = "scRestoreMill"
        '
        'scRestoreMill.Panel1
        '
        Me.scRestoreMill.Panel1.Controls.Add(Me.rbRestoreMillSelect)
        Me.scRestoreMill.Panel1.Controls.Add(Me.Label98)
        Me.scRestoreMill.Panel1.Controls.Add(Me.rbRestoreMillAll)
        Me.scRestoreMill.Panel1.Controls.Add(Me.Label99)
        Me.scRestoreMill.Panel1.Controls.Add(Me.Label100)
        '
        'scRestoreMill.Panel2
        '
        Me.scRestoreMill.Panel2.Controls.Add(Me.scRestoreMillContent)
        Me.scRestoreMill.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreMill.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreMill.SplitterDistance = 257
        Me.scRestoreMill.TabIndex = 8
        '
        'rbRestoreMillSelect
        '
        Me.rbRestoreMillSelect.AutoSize = True
        Me.rbRestoreMillSelect.Checked = True
        Me.rbRestoreMillSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreMillSelect.Name = "rbRestoreMillSelect"
        Me.rbRestoreMillSelect.Size = New System.Drawing.Size(167, 17)
        Me.rbRestoreMillSelect.TabIndex = 1
        Me.rbRestoreMillSelect.TabStop = True
        Me.rbRestoreMillSelect.Text = "Restore only the selected mills"
        Me.rbRestoreMillSelect.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(13, 49)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(231, 27)
        Me.Label98.TabIndex = 20
        Me.Label98.Text = "Select the restore options for the mills."
        '
        'rbRestoreMillAll
        '
        Me.rbRestoreMillAll.AutoSize = True
        Me.rbRestoreMillAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreMillAll.Name = "rbRestoreMillAll"
        Me.rbRestoreMillAll.Size = New System.Drawing.Size(97, 17)
        Me.rbRestoreMillAll.TabIndex = 0
        Me.rbRestoreMillAll.Text = "Restore all mills"
        Me.rbRestoreMillAll.UseVisualStyleBackColor = True
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(13, 342)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(231, 34)
        Me.Label99.TabIndex = 18
        Me.Label99.Text = "Click the Next button to proceed."
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(12, 10)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(190, 24)
        Me.Label100.TabIndex = 17
        Me.Label100.Tag = "Title.RestoreOperations"
        Me.Label100.Text = "Restore Operations"
        '
        'scRestoreMillContent
        '
        Me.scRestoreMillContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreMillContent.Location = New System.Drawing.Point(10, 10)
        Me.scRestoreMillContent.Name = "scRestoreMillContent"
        Me.scRestoreMillContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRestoreMillContent.Panel1
        '
        Me.scRestoreMillContent.Panel1.Controls.Add(Me.gvRestoreMill)
        '
        'scRestoreMillContent.Panel2
        '
        Me.scRestoreMillContent.Panel2.Controls.Add(Me.butRestoreMillCancel)
        Me.scRestoreMillContent.Panel2.Controls.Add(Me.butRestoreMillPrev)
        Me.scRestoreMillContent.Panel2.Controls.Add(Me.butRestoreMillNext)
        Me.scRestoreMillContent.Size = New System.Drawing.Size(488, 364)
        Me.scRestoreMillContent.SplitterDistance = 329
        Me.scRestoreMillContent.TabIndex = 12
        '
        'gvRestoreMill
        '
        Me.gvRestoreMill.AllowUserToAddRows = False
        Me.gvRestoreMill.AllowUserToDeleteRows = False
        Me.gvRestoreMill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreMill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreMill_MillID, Me.gvRestoreMill_Check, Me.gvRestoreMill_MillRef, Me.gvRestoreMill_MillName})
        Me.gvRestoreMill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreMill.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreMill.Name = "gvRestoreMill"
        Me.gvRestoreMill.RowHeadersWidth = 20
        Me.gvRestoreMill.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreMill.TabIndex = 2
        '
        'gvRestoreMill_MillID
        '
        Me.gvRestoreMill_MillID.DataPropertyName = "MillID"
        Me.gvRestoreMill_MillID.HeaderText = "MillID"
        Me.gvRestoreMill_MillID.Name = "gvRestoreMill_MillID"
        Me.gvRestoreMill_MillID.ReadOnly = True
        Me.gvRestoreMill_MillID.Visible = False
        '
        'gvRestoreMill_Check
        '
        Me.gvRestoreMill_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreMill_Check.DataPropertyName = "Checked"
        Me.gvRestoreMill_Check.HeaderText = ""
        Me.gvRestoreMill_Check.MinimumWidth = 20
        Me.gvRestoreMill_Check.Name = "gvRestoreMill_Check"
        Me.gvRestoreMill_Check.Width = 20
        '
        'gvRestoreMill_MillRef
        '
        Me.gvRestoreMill_MillRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreMill_MillRef.DataPropertyName = "MillRef"
        Me.gvRestoreMill_MillRef.HeaderText = "Ref"
        Me.gvRestoreMill_MillRef.Name = "gvRestoreMill_MillRef"
        Me.gvRestoreMill_MillRef.ReadOnly = True
        Me.gvRestoreMill_MillRef.Width = 49
        '
        'gvRestoreMill_MillName
        '
        Me.gvRestoreMill_MillName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreMill_MillName.DataPropertyName = "MillName"
        Me.gvRestoreMill_MillName.HeaderText = "Mill Name"
        Me.gvRestoreMill_MillName.Name = "gvRestoreMill_MillName"
        Me.gvRestoreMill_MillName.ReadOnly = True
        '
        'butRestoreMillCancel
        '
        Me.butRestoreMillCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreMillCancel.Name = "butRestoreMillCancel"
        Me.butRestoreMillCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMillCancel.TabIndex = 4
        Me.butRestoreMillCancel.Tag = "Action.Cancel"
        Me.butRestoreMillCancel.Text = "&Cancel"
        Me.butRestoreMillCancel.UseVisualStyleBackColor = True
        '
        'butRestoreMillPrev
        '
        Me.butRestoreMillPrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreMillPrev.Name = "butRestoreMillPrev"
        Me.butRestoreMillPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMillPrev.TabIndex = 3
        Me.butRestoreMillPrev.Tag = "Action.Prev"
        Me.butRestoreMillPrev.Text = "&Previous"
        Me.butRestoreMillPrev.UseVisualStyleBackColor = True
        '
        'butRestoreMillNext
        '
        Me.butRestoreMillNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreMillNext.Name = "butRestoreMillNext"
        Me.butRestoreMillNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMillNext.TabIndex = 5
        Me.butRestoreMillNext.Tag = "Action.Next"
        Me.butRestoreMillNext.Text = "&Next"
        Me.butRestoreMillNext.UseVisualStyleBackColor = True
        '
        'tpRestoreFinal
        '
        Me.tpRestoreFinal.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreFinal.Controls.Add(Me.scRestoreFinal)
        Me.tpRestoreFinal.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreFinal.Name = "tpRestoreFinal"
        Me.tpRestoreFinal.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreFinal.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreFinal.TabIndex = 7
        Me.tpRestoreFinal.Text = "Perform Restore"
        '
        'scRestoreFinal
        '
        Me.scRestoreFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreFinal.IsSplitterFixed = True
        Me.scRestoreFinal.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreFinal.Name = "scRestoreFinal"
        '
        'scRestoreFinal.Panel1
        '
        Me.scRestoreFinal.Panel1.Controls.Add(Me.Label101)
        Me.scRestoreFinal.Panel1.Controls.Add(Me.Label102)
        Me.scRestoreFinal.Panel1.Controls.Add(Me.Label103)
        Me.scRestoreFinal.Panel1.Controls.Add(Me.Label104)
        Me.scRestoreFinal.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'scRestoreFinal.Panel2
        '
        Me.scRestoreFinal.Panel2.Controls.Add(Me.butRestoreFinalCancel)
        Me.scRestoreFinal.Panel2.Controls.Add(Me.butRestoreFinalPrev)
        Me.scRestoreFinal.Panel2.Controls.Add(Me.butRestoreFinish)
        Me.scRestoreFinal.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreFinal.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreFinal.SplitterDistance = 257
        Me.scRestoreFinal.TabIndex = 4
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(13, 143)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(231, 87)
        Me.Label101.TabIndex = 3
        Me.Label101.Text = "* NOTICE:  Depending upon the amount of data selected, this process may take seve" & _
    "ral minutes.  Please be patient.  Do not attempt to perform any other operations" & _
    " until this process is completed."
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(13, 310)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(231, 66)
        Me.Label102.TabIndex = 2
        Me.Label102.Text = "Select the backup file to store the backup data and then click the Finish button " & _
    "to perform the backup operation."
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(13, 47)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(231, 42)
        Me.Label103.TabIndex = 1
        Me.Label103.Text = "We have all of the information necessary to restore the selected data."
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(12, 10)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(190, 24)
        Me.Label104.TabIndex = 0
        Me.Label104.Tag = "Title.RestoreOperations"
        Me.Label104.Text = "Restore Operations"
        '
        'butRestoreFinalCancel
        '
        Me.butRestoreFinalCancel.Location = New System.Drawing.Point(218, 350)
        Me.butRestoreFinalCancel.Name = "butRestoreFinalCancel"
        Me.butRestoreFinalCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFinalCancel.TabIndex = 1
        Me.butRestoreFinalCancel.Tag = "Action.Cancel"
        Me.butRestoreFinalCancel.Text = "&Cancel"
        Me.butRestoreFinalCancel.UseVisualStyleBackColor = True
        '
        'butRestoreFinalPrev
        '
        Me.butRestoreFinalPrev.Location = New System.Drawing.Point(13, 350)
        Me.butRestoreFinalPrev.Name = "butRestoreFinalPrev"
        Me.butRestoreFinalPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFinalPrev.TabIndex = 0
        Me.butRestoreFinalPrev.Tag = "Action.Prev"
        Me.butRestoreFinalPrev.Text = "&Previous"
        Me.butRestoreFinalPrev.UseVisualStyleBackColor = True
        '
        'butRestoreFinish
        '
        Me.butRestoreFinish.Location = New System.Drawing.Point(422, 350)
        Me.butRestoreFinish.Name = "butRestoreFinish"
        Me.butRestoreFinish.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFinish.TabIndex = 2
        Me.butRestoreFinish.Tag = "Action.Finish"
        Me.butRestoreFinish.Text = "&Finish"
        Me.butRestoreFinish.UseVisualStyleBackColor = True
        '
        'tpConvert
        '
        Me.tpConvert.BackColor = System.Drawing.SystemColors.Control
        Me.tpConvert.Controls.Add(Me.butCleanUp)
        Me.tpConvert.Controls.Add(Me.butConvertSQL)
        Me.tpConvert.Location = New System.Drawing.Point(4, 4)
        Me.tpConvert.Name = "tpConvert"
        Me.tpConvert.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConvert.Size = New System.Drawing.Size(791, 424)
        Me.tpConvert.TabIndex = 2
        Me.tpConvert.Tag = "Title.Convert"
        Me.tpConvert.Text = "Convert"
        '
        'butConvertSQL
        '
        Me.butConvertSQL.Location = New System.Drawing.Point(268, 145)
        Me.butConvertSQL.Name = "butConvertSQL"
        Me.butConvertSQL.Size = New System.Drawing.Size(221, 23)
        Me.butConvertSQL.TabIndex = 0
        Me.butConvertSQL.Text = "Convert SQL to NCDB Database"
        Me.butConvertSQL.UseVisualStyleBackColor = True
        '
        'butCleanUp
        '
        Me.butCleanUp.Location = New System.Drawing.Point(268, 175)
        Me.butCleanUp.Name = "butCleanUp"
        Me.butCleanUp.Size = New System.Drawing.Size(221, 23)
        Me.butCleanUp.TabIndex = 1
        Me.butCleanUp.Text = "Clean-up NCDB Database"
        Me.butCleanUp.UseVisualStyleBackColor = True
        '
        'frmDatabaseManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 450)
        Me.Controls.Add(Me.tabMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmDatabaseManage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.DBManage"
        Me.Text = "Database Management"
        Me.tabMain.ResumeLayout(False)
        Me.tpBackup.ResumeLayout(False)
        Me.tabBackup.ResumeLayout(False)
        Me.tpBackupBegin.ResumeLayout(False)
        Me.scBackupBegin.Panel1.ResumeLayout(False)
        Me.scBackupBegin.Panel1.PerformLayout()
        Me.scBackupBegin.Panel2.ResumeLayout(False)
        Me.scBackupBegin.Panel2.PerformLayout()
        Me.scBackupBegin.ResumeLayout(False)
        Me.tpBackupRation.ResumeLayout(False)
        Me.scBackupRation.Panel1.ResumeLayout(False)
        Me.scBackupRation.Panel1.PerformLayout()
        Me.scBackupRation.Panel2.ResumeLayout(False)
        Me.scBackupRation.ResumeLayout(False)
        Me.scBackupRationContent.Panel1.ResumeLayout(False)
        Me.scBackupRationContent.Panel2.ResumeLayout(False)
        Me.scBackupRationContent.ResumeLayout(False)
        CType(Me.gvBackupRation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupMix.ResumeLayout(False)
        Me.scBackupMix.Panel1.ResumeLayout(False)
        Me.scBackupMix.Panel1.PerformLayout()
        Me.scBackupMix.Panel2.ResumeLayout(False)
        Me.scBackupMix.ResumeLayout(False)
        Me.scBackupMixContent.Panel1.ResumeLayout(False)
        Me.scBackupMixContent.Panel2.ResumeLayout(False)
        Me.scBackupMixContent.ResumeLayout(False)
        CType(Me.gvBackupMix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupFeed.ResumeLayout(False)
        Me.scBackupFeed.Panel1.ResumeLayout(False)
        Me.scBackupFeed.Panel1.PerformLayout()
        Me.scBackupFeed.Panel2.ResumeLayout(False)
        Me.scBackupFeed.ResumeLayout(False)
        Me.scBackupFeedContent.Panel1.ResumeLayout(False)
        Me.scBackupFeedContent.Panel2.ResumeLayout(False)
        Me.scBackupFeedContent.ResumeLayout(False)
        CType(Me.gvBackupFeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupSample.ResumeLayout(False)
        Me.scBackupSample.Panel1.ResumeLayout(False)
        Me.scBackupSample.Panel1.PerformLayout()
        Me.scBackupSample.Panel2.ResumeLayout(False)
        Me.scBackupSample.ResumeLayout(False)
        Me.scBackupSampleContent.Panel1.ResumeLayout(False)
        Me.scBackupSampleContent.Panel2.ResumeLayout(False)
        Me.scBackupSampleContent.ResumeLayout(False)
        CType(Me.gvBackupSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupClient.ResumeLayout(False)
        Me.scBackupClient.Panel1.ResumeLayout(False)
        Me.scBackupClient.Panel1.PerformLayout()
        Me.scBackupClient.Panel2.ResumeLayout(False)
        Me.scBackupClient.ResumeLayout(False)
        Me.scBackupClientContent.Panel1.ResumeLayout(False)
        Me.scBackupClientContent.Panel2.ResumeLayout(False)
        Me.scBackupClientContent.ResumeLayout(False)
        CType(Me.gvBackupClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupMill.ResumeLayout(False)
        Me.scBackupMill.Panel1.ResumeLayout(False)
        Me.scBackupMill.Panel1.PerformLayout()
        Me.scBackupMill.Panel2.ResumeLayout(False)
        Me.scBackupMill.ResumeLayout(False)
        Me.scBackupMillContent.Panel1.ResumeLayout(False)
        Me.scBackupMillContent.Panel2.ResumeLayout(False)
        Me.scBackupMillContent.ResumeLayout(False)
        CType(Me.gvBackupMill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackupFinal.ResumeLayout(False)
        Me.scBackupFinal.Panel1.ResumeLayout(False)
        Me.scBackupFinal.Panel1.PerformLayout()
        Me.scBackupFinal.Panel2.ResumeLayout(False)
        Me.scBackupFinal.Panel2.PerformLayout()
        Me.scBackupFinal.ResumeLayout(False)
        Me.tpRestore.ResumeLayout(False)
        Me.tabRestore.ResumeLayout(False)
        Me.tpRestoreBegin.ResumeLayout(False)
        Me.scRestoreBegin.Panel1.ResumeLayout(False)
        Me.scRestoreBegin.Panel1.PerformLayout()
        Me.scRestoreBegin.Panel2.ResumeLayout(False)
        Me.scRestoreBegin.Panel2.PerformLayout()
        Me.scRestoreBegin.ResumeLayout(False)
        Me.tpRestoreRation.ResumeLayout(False)
        Me.scRestoreRation.Panel1.ResumeLayout(False)
        Me.scRestoreRation.Panel1.PerformLayout()
        Me.scRestoreRation.Panel2.ResumeLayout(False)
        Me.scRestoreRation.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.gvRestoreRation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreMix.ResumeLayout(False)
        Me.scRestoreMix.Panel1.ResumeLayout(False)
        Me.scRestoreMix.Panel1.PerformLayout()
        Me.scRestoreMix.Panel2.ResumeLayout(False)
        Me.scRestoreMix.ResumeLayout(False)
        Me.scRestoreMixContent.Panel1.ResumeLayout(False)
        Me.scRestoreMixContent.Panel2.ResumeLayout(False)
        Me.scRestoreMixContent.ResumeLayout(False)
        CType(Me.gvRestoreMix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreFeed.ResumeLayout(False)
        Me.scRestoreFeed.Panel1.ResumeLayout(False)
        Me.scRestoreFeed.Panel1.PerformLayout()
        Me.scRestoreFeed.Panel2.ResumeLayout(False)
        Me.scRestoreFeed.ResumeLayout(False)
        Me.scRestoreFeedContent.Panel1.ResumeLayout(False)
        Me.scRestoreFeedContent.Panel2.ResumeLayout(False)
        Me.scRestoreFeedContent.ResumeLayout(False)
        CType(Me.gvRestoreFeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreSample.ResumeLayout(False)
        Me.scRestoreSample.Panel1.ResumeLayout(False)
        Me.scRestoreSample.Panel1.PerformLayout()
        Me.scRestoreSample.Panel2.ResumeLayout(False)
        Me.scRestoreSample.ResumeLayout(False)
        Me.scRestoreSampleContent.Panel1.ResumeLayout(False)
        Me.scRestoreSampleContent.Panel2.ResumeLayout(False)
        Me.scRestoreSampleContent.ResumeLayout(False)
        CType(Me.gvRestoreSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreClient.ResumeLayout(False)
        Me.scRestoreClient.Panel1.ResumeLayout(False)
        Me.scRestoreClient.Panel1.PerformLayout()
        Me.scRestoreClient.Panel2.ResumeLayout(False)
        Me.scRestoreClient.ResumeLayout(False)
        Me.scRestoreClientContent.Panel1.ResumeLayout(False)
        Me.scRestoreClientContent.Panel2.ResumeLayout(False)
        Me.scRestoreClientContent.ResumeLayout(False)
        CType(Me.gvRestoreClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreMill.ResumeLayout(False)
        Me.scRestoreMill.Panel1.ResumeLayout(False)
        Me.scRestoreMill.Panel1.PerformLayout()
        Me.scRestoreMill.Panel2.ResumeLayout(False)
        Me.scRestoreMill.ResumeLayout(False)
        Me.scRestoreMillContent.Panel1.ResumeLayout(False)
        Me.scRestoreMillContent.Panel2.ResumeLayout(False)
        Me.scRestoreMillContent.ResumeLayout(False)
        CType(Me.gvRestoreMill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRestoreFinal.ResumeLayout(False)
        Me.scRestoreFinal.Panel1.ResumeLayout(False)
        Me.scRestoreFinal.Panel1.PerformLayout()
        Me.scRestoreFinal.Panel2.ResumeLayout(False)
        Me.scRestoreFinal.ResumeLayout(False)
        Me.tpConvert.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
