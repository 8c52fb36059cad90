Partial Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'butBackupFinalCancel
        '
        Me.butBackupFinalCancel.Tag = "Action.Cancel"
        Me.butBackupFinalCancel.Text = "&Cancel"
        Me.butBackupFinalCancel.UseVisualStyleBackColor = True
        '
        'butBackupFinalPrev
        '
        Me.butBackupFinalPrev.Location = New System.Drawing.Point(13, 350)
        Me.butBackupFinalPrev.Name = "butBackupFinalPrev"
        Me.butBackupFinalPrev.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFinalPrev.TabIndex = 2
        Me.butBackupFinalPrev.Tag = "Action.Prev"
        Me.butBackupFinalPrev.Text = "&Previous"
        Me.butBackupFinalPrev.UseVisualStyleBackColor = True
        '
        'butBackupFile
        '
        Me.butBackupFile.Image = My.Resources.Resources.open
        Me.butBackupFile.Location = New System.Drawing.Point(476, 64)
        Me.butBackupFile.Name = "butBackupFile"
        Me.butBackupFile.Size = New System.Drawing.Size(21, 19)
        Me.butBackupFile.TabIndex = 1
        Me.butBackupFile.UseVisualStyleBackColor = True
        '
        'txtBackupFile
        '
        Me.txtBackupFile.Location = New System.Drawing.Point(13, 63)
        Me.txtBackupFile.MaxLength = 8000
        Me.txtBackupFile.Name = "txtBackupFile"
        Me.txtBackupFile.Size = New System.Drawing.Size(457, 20)
        Me.txtBackupFile.TabIndex = 0
        '
        'lblArchiveFile
        '
        Me.lblArchiveFile.AutoSize = True
        Me.lblArchiveFile.Location = New System.Drawing.Point(13, 47)
        Me.lblArchiveFile.Name = "lblArchiveFile"
        Me.lblArchiveFile.Size = New System.Drawing.Size(66, 13)
        Me.lblArchiveFile.TabIndex = 7
        Me.lblArchiveFile.Tag = "Label.BackupFile"
        Me.lblArchiveFile.Text = "Backup File:"
        '
        'butBackupFinish
        '
        Me.butBackupFinish.Location = New System.Drawing.Point(422, 350)
        Me.butBackupFinish.Name = "butBackupFinish"
        Me.butBackupFinish.Size = New System.Drawing.Size(75, 23)
        Me.butBackupFinish.TabIndex = 4
        Me.butBackupFinish.Tag = "Action.Finish"
        Me.butBackupFinish.Text = "&Finish"
        Me.butBackupFinish.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(191, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Select the location for your backup file."
        '
        'tpRestore
        '
        Me.tpRestore.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestore.Controls.Add(Me.tabRestore)
        Me.tpRestore.Location = New System.Drawing.Point(4, 4)
        Me.tpRestore.Name = "tpRestore"
        Me.tpRestore.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestore.Size = New System.Drawing.Size(791, 424)
        Me.tpRestore.TabIndex = 1
        Me.tpRestore.Tag = "Title.Restore"
        Me.tpRestore.Text = "Restore"
        '
        'tabRestore
        '
        Me.tabRestore.Controls.Add(Me.tpRestoreBegin)
        Me.tabRestore.Controls.Add(Me.tpRestoreRation)
        Me.tabRestore.Controls.Add(Me.tpRestoreMix)
        Me.tabRestore.Controls.Add(Me.tpRestoreFeed)
        Me.tabRestore.Controls.Add(Me.tpRestoreSample)
        Me.tabRestore.Controls.Add(Me.tpRestoreClient)
        Me.tabRestore.Controls.Add(Me.tpRestoreMill)
        Me.tabRestore.Controls.Add(Me.tpRestoreFinal)
        Me.tabRestore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRestore.Location = New System.Drawing.Point(3, 3)
        Me.tabRestore.Name = "tabRestore"
        Me.tabRestore.SelectedIndex = 0
        Me.tabRestore.Size = New System.Drawing.Size(785, 418)
        Me.tabRestore.TabIndex = 0
        '
        'tpRestoreBegin
        '
        Me.tpRestoreBegin.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreBegin.Controls.Add(Me.scRestoreBegin)
        Me.tpRestoreBegin.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreBegin.Name = "tpRestoreBegin"
        Me.tpRestoreBegin.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreBegin.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreBegin.TabIndex = 0
        Me.tpRestoreBegin.Text = "Restore Operation"
        '
        'scRestoreBegin
        '
        Me.scRestoreBegin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreBegin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreBegin.IsSplitterFixed = True
        Me.scRestoreBegin.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreBegin.Name = "scRestoreBegin"
        '
        'scRestoreBegin.Panel1
        '
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label47)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label48)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label52)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label53)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label54)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label55)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label56)
        Me.scRestoreBegin.Panel1.Controls.Add(Me.Label57)
        '
        'scRestoreBegin.Panel2
        '
        Me.scRestoreBegin.Panel2.Controls.Add(Me.butRestoreFile)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.txtRestoreFile)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.Label61)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.Label62)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.butRestoreCancel)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.Label58)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.Label59)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.rbRestoreSelect)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.butRestoreBegin)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.Label60)
        Me.scRestoreBegin.Panel2.Controls.Add(Me.rbRestoreAll)
        Me.scRestoreBegin.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreBegin.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreBegin.SplitterDistance = 257
        Me.scRestoreBegin.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(24, 228)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(148, 13)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "* Import data from a colleague"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(24, 206)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(182, 13)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "* Migrate data from another database"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(24, 184)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(221, 13)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "* Retrieve archived data that is again needed"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(24, 162)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(183, 13)
        Me.Label53.TabIndex = 12
        Me.Label53.Text = "* Restore data from a computer crash"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(13, 119)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(231, 43)
        Me.Label54.TabIndex = 11
        Me.Label54.Text = "Use the restore operations wizard for the following purposes:"
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(13, 304)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(231, 69)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "The restore operations wizard will walk you through the steps to restore your dat" & _
            "a.  Select the desired operation to the right and click the Next button to proce" & _
            "ed to the next step."
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(13, 47)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(231, 72)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Restore operations can be performed to restore data from a previous backup operat" & _
            "ion.  You can restore all or selected parts of a previous backup set."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(12, 10)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(190, 24)
        Me.Label57.TabIndex = 8
        Me.Label57.Tag = "Title.RestoreOperations"
        Me.Label57.Text = "Restore Operations"
        '
        'butRestoreFile
        '
        Me.butRestoreFile.Image = My.Resources.Resources.open
        Me.butRestoreFile.Location = New System.Drawing.Point(476, 244)
        Me.butRestoreFile.Name = "butRestoreFile"
        Me.butRestoreFile.Size = New System.Drawing.Size(21, 19)
        Me.butRestoreFile.TabIndex = 3
        Me.butRestoreFile.UseVisualStyleBackColor = True
        '
        'txtRestoreFile
        '
        Me.txtRestoreFile.Location = New System.Drawing.Point(13, 243)
        Me.txtRestoreFile.MaxLength = 8000
        Me.txtRestoreFile.Name = "txtRestoreFile"
        Me.txtRestoreFile.Size = New System.Drawing.Size(457, 20)
        Me.txtRestoreFile.TabIndex = 2
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(13, 227)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(65, 13)
        Me.Label61.TabIndex = 14
        Me.Label61.Tag = "Label.ArchiveFile"
        Me.Label61.Text = "Archive File:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(13, 190)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(227, 13)
        Me.Label62.TabIndex = 13
        Me.Label62.Text = "Select the archive database file to be restored."
        '
        'butRestoreCancel
        '
        Me.butRestoreCancel.Location = New System.Drawing.Point(218, 350)
        Me.butRestoreCancel.Name = "butRestoreCancel"
        Me.butRestoreCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreCancel.TabIndex = 4
        Me.butRestoreCancel.Tag = "Action.Cancel"
        Me.butRestoreCancel.Text = "&Cancel"
        Me.butRestoreCancel.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(42, 140)
        Me.Label58.MaximumSize = New System.Drawing.Size(465, 50)
        Me.Label58.MinimumSize = New System.Drawing.Size(260, 50)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(317, 50)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Restore only select tables or records.  You will be prompted to select the data t" & _
            "o restore in subsequent tabs."
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(42, 67)
        Me.Label59.MaximumSize = New System.Drawing.Size(465, 50)
        Me.Label59.MinimumSize = New System.Drawing.Size(260, 50)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(317, 50)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Replace the current database with the selected archive database, replacing all inf" & _
            "ormation in the current repository."
        '
        'rbRestoreSelect
        '
        Me.rbRestoreSelect.AutoSize = True
        Me.rbRestoreSelect.Checked = True
        Me.rbRestoreSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRestoreSelect.Location = New System.Drawing.Point(26, 120)
        Me.rbRestoreSelect.Name = "rbRestoreSelect"
        Me.rbRestoreSelect.Size = New System.Drawing.Size(170, 17)
        Me.rbRestoreSelect.TabIndex = 1
        Me.rbRestoreSelect.TabStop = True
        Me.rbRestoreSelect.Text = "Select the data to restore"
        Me.rbRestoreSelect.UseVisualStyleBackColor = True
        '
        'butRestoreBegin
        '
        Me.butRestoreBegin.Location = New System.Drawing.Point(422, 350)
        Me.butRestoreBegin.Name = "butRestoreBegin"
        Me.butRestoreBegin.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreBegin.TabIndex = 5
        Me.butRestoreBegin.Tag = "Action.Next"
        Me.butRestoreBegin.Text = "&Next"
        Me.butRestoreBegin.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(13, 10)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(273, 13)
        Me.Label60.TabIndex = 6
        Me.Label60.Text = "Select the type of restore operation would you to perform"
        '
        'rbRestoreAll
        '
        Me.rbRestoreAll.AutoSize = True
        Me.rbRestoreAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRestoreAll.Location = New System.Drawing.Point(26, 47)
        Me.rbRestoreAll.Name = "rbRestoreAll"
        Me.rbRestoreAll.Size = New System.Drawing.Size(173, 17)
        Me.rbRestoreAll.TabIndex = 0
        Me.rbRestoreAll.Text = "Restore the entire archive"
        Me.rbRestoreAll.UseVisualStyleBackColor = True
        '
        'tpRestoreRation
        '
        Me.tpRestoreRation.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreRation.Controls.Add(Me.scRestoreRation)
        Me.tpRestoreRation.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreRation.Name = "tpRestoreRation"
        Me.tpRestoreRation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreRation.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreRation.TabIndex = 1
        Me.tpRestoreRation.Text = "Select Rations"
        '
        'scRestoreRation
        '
        Me.scRestoreRation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreRation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreRation.IsSplitterFixed = True
        Me.scRestoreRation.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreRation.Name = "scRestoreRation"
        '
        'scRestoreRation.Panel1
        '
        Me.scRestoreRation.Panel1.Controls.Add(Me.ddRestoreRationMill)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label63)
        Me.scRestoreRation.Panel1.Controls.Add(Me.ddRestoreRationClient)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label64)
        Me.scRestoreRation.Panel1.Controls.Add(Me.ddRestoreRationType)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label65)
        Me.scRestoreRation.Panel1.Controls.Add(Me.ddRestoreRationCatalog)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label66)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label67)
        Me.scRestoreRation.Panel1.Controls.Add(Me.rbRestoreRationSelect)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label68)
        Me.scRestoreRation.Panel1.Controls.Add(Me.rbRestoreRationAll)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label69)
        Me.scRestoreRation.Panel1.Controls.Add(Me.Label70)
        '
        'scRestoreRation.Panel2
        '
        Me.scRestoreRation.Panel2.Controls.Add(Me.SplitContainer2)
        Me.scRestoreRation.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreRation.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreRation.SplitterDistance = 257
        Me.scRestoreRation.TabIndex = 1
        '
        'ddRestoreRationMill
        '
        Me.ddRestoreRationMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreRationMill.FormattingEnabled = True
        Me.ddRestoreRationMill.Location = New System.Drawing.Point(80, 259)
        Me.ddRestoreRationMill.Name = "ddRestoreRationMill"
        Me.ddRestoreRationMill.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreRationMill.TabIndex = 5
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(13, 262)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(25, 13)
        Me.Label63.TabIndex = 24
        Me.Label63.Tag = "Label.Mill"
        Me.Label63.Text = "Mill:"
        '
        'ddRestoreRationClient
        '
        Me.ddRestoreRationClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreRationClient.FormattingEnabled = True
        Me.ddRestoreRationClient.Location = New System.Drawing.Point(80, 232)
        Me.ddRestoreRationClient.Name = "ddRestoreRationClient"
        Me.ddRestoreRationClient.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreRationClient.TabIndex = 4
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(13, 235)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(36, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Tag = "Label.Client"
        Me.Label64.Text = "Client:"
        '
        'ddRestoreRationType
        '
        Me.ddRestoreRationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreRationType.FormattingEnabled = True
        Me.ddRestoreRationType.Location = New System.Drawing.Point(80, 178)
        Me.ddRestoreRationType.Name = "ddRestoreRationType"
        Me.ddRestoreRationType.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreRationType.TabIndex = 2
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(13, 181)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(34, 13)
        Me.Label65.TabIndex = 18
        Me.Label65.Tag = "Label.Type"
        Me.Label65.Text = "Type:"
        '
        'ddRestoreRationCatalog
        '
        Me.ddRestoreRationCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreRationCatalog.FormattingEnabled = True
        Me.ddRestoreRationCatalog.Location = New System.Drawing.Point(80, 205)
        Me.ddRestoreRationCatalog.Name = "ddRestoreRationCatalog"
        Me.ddRestoreRationCatalog.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreRationCatalog.TabIndex = 3
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(13, 208)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(46, 13)
        Me.Label66.TabIndex = 20
        Me.Label66.Tag = "Label.Catalog"
        Me.Label66.Text = "Catalog:"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(13, 140)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(231, 26)
        Me.Label67.TabIndex = 17
        Me.Label67.Tag = "Message.FilterInstructions"
        Me.Label67.Text = "Use the following to locate the desired data:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbRestoreRationSelect
        '
        Me.rbRestoreRationSelect.AutoSize = True
        Me.rbRestoreRationSelect.Checked = True
        Me.rbRestoreRationSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreRationSelect.Name = "rbRestoreRationSelect"
        Me.rbRestoreRationSelect.Size = New System.Drawing.Size(179, 17)
        Me.rbRestoreRationSelect.TabIndex = 1
        Me.rbRestoreRationSelect.TabStop = True
        Me.rbRestoreRationSelect.Text = "Restore only the selected rations"
        Me.rbRestoreRationSelect.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(13, 49)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(231, 27)
        Me.Label68.TabIndex = 15
        Me.Label68.Text = "Select the restore options for the rations."
        '
        'rbRestoreRationAll
        '
        Me.rbRestoreRationAll.AutoSize = True
        Me.rbRestoreRationAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreRationAll.Name = "rbRestoreRationAll"
        Me.rbRestoreRationAll.Size = New System.Drawing.Size(128, 17)
        Me.rbRestoreRationAll.TabIndex = 0
        Me.rbRestoreRationAll.Text = "Restore all ration data"
        Me.rbRestoreRationAll.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(13, 342)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(231, 34)
        Me.Label69.TabIndex = 13
        Me.Label69.Text = "Click the Next button to proceed."
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(12, 10)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(190, 24)
        Me.Label70.TabIndex = 11
        Me.Label70.Tag = "Title.RestoreOperations"
        Me.Label70.Text = "Restore Operations"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(10, 10)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.gvRestoreRation)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.butRestoreRationCancel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.butRestoreRationPrev)
        Me.SplitContainer2.Panel2.Controls.Add(Me.butRestoreRationNext)
        Me.SplitContainer2.Size = New System.Drawing.Size(488, 364)
        Me.SplitContainer2.SplitterDistance = 329
        Me.SplitContainer2.TabIndex = 11
        '
        'gvRestoreRation
        '
        Me.gvRestoreRation.AllowUserToAddRows = False
        Me.gvRestoreRation.AllowUserToDeleteRows = False
        Me.gvRestoreRation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreRation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreRation_RationID, Me.gvRestoreRation_Check, Me.gvRestoreRation_RationDate, Me.gvRestoreRation_RationName, Me.gvRestoreRation_CatalogName})
        Me.gvRestoreRation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreRation.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreRation.Name = "gvRestoreRation"
        Me.gvRestoreRation.RowHeadersWidth = 20
        Me.gvRestoreRation.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreRation.TabIndex = 6
        '
        'gvRestoreRation_RationID
        '
        Me.gvRestoreRation_RationID.DataPropertyName = "RationID"
        Me.gvRestoreRation_RationID.HeaderText = "RationID"
        Me.gvRestoreRation_RationID.Name = "gvRestoreRation_RationID"
        Me.gvRestoreRation_RationID.ReadOnly = True
        Me.gvRestoreRation_RationID.Visible = False
        '
        'gvRestoreRation_Check
        '
        Me.gvRestoreRation_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreRation_Check.DataPropertyName = "Checked"
        Me.gvRestoreRation_Check.HeaderText = ""
        Me.gvRestoreRation_Check.MinimumWidth = 20
        Me.gvRestoreRation_Check.Name = "gvRestoreRation_Check"
        Me.gvRestoreRation_Check.Width = 20
        '
        'gvRestoreRation_RationDate
        '
        Me.gvRestoreRation_RationDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreRation_RationDate.DataPropertyName = "RationDate"
        Me.gvRestoreRation_RationDate.HeaderText = "Date"
        Me.gvRestoreRation_RationDate.Name = "gvRestoreRation_RationDate"
        Me.gvRestoreRation_RationDate.ReadOnly = True
        Me.gvRestoreRation_RationDate.Width = 55
        '
        'gvRestoreRation_RationName
        '
        Me.gvRestoreRation_RationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreRation_RationName.DataPropertyName = "RationName"
        Me.gvRestoreRation_RationName.HeaderText = "Ration Name"
        Me.gvRestoreRation_RationName.Name = "gvRestoreRation_RationName"
        Me.gvRestoreRation_RationName.ReadOnly = True
        '
        'gvRestoreRation_CatalogName
        '
        Me.gvRestoreRation_CatalogName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreRation_CatalogName.DataPropertyName = "CatalogName"
        Me.gvRestoreRation_CatalogName.HeaderText = "Catalog"
        Me.gvRestoreRation_CatalogName.Name = "gvRestoreRation_CatalogName"
        Me.gvRestoreRation_CatalogName.ReadOnly = True
        Me.gvRestoreRation_CatalogName.Width = 68
        '
        'butRestoreRationCancel
        '
        Me.butRestoreRationCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreRationCancel.Name = "butRestoreRationCancel"
        Me.butRestoreRationCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreRationCancel.TabIndex = 8
        Me.butRestoreRationCancel.Tag = "Action.Cancel"
        Me.butRestoreRationCancel.Text = "&Cancel"
        Me.butRestoreRationCancel.UseVisualStyleBackColor = True
        '
        'butRestoreRationPrev
        '
        Me.butRestoreRationPrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreRationPrev.Name = "butRestoreRationPrev"
        Me.butRestoreRationPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreRationPrev.TabIndex = 7
        Me.butRestoreRationPrev.Tag = "Action.Prev"
        Me.butRestoreRationPrev.Text = "&Previous"
        Me.butRestoreRationPrev.UseVisualStyleBackColor = True
        '
        'butRestoreRationNext
        '
        Me.butRestoreRationNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreRationNext.Name = "butRestoreRationNext"
        Me.butRestoreRationNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreRationNext.TabIndex = 9
        Me.butRestoreRationNext.Tag = "Action.Next"
        Me.butRestoreRationNext.Text = "&Next"
        Me.butRestoreRationNext.UseVisualStyleBackColor = True
        '
        'tpRestoreMix
        '
        Me.tpRestoreMix.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreMix.Controls.Add(Me.scRestoreMix)
        Me.tpRestoreMix.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreMix.Name = "tpRestoreMix"
        Me.tpRestoreMix.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreMix.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreMix.TabIndex = 2
        Me.tpRestoreMix.Text = "Select Mixes"
        '
        'scRestoreMix
        '
        Me.scRestoreMix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreMix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreMix.IsSplitterFixed = True
        Me.scRestoreMix.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreMix.Name = "scRestoreMix"
        '
        'scRestoreMix.Panel1
        '
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label75)
        Me.scRestoreMix.Panel1.Controls.Add(Me.ddRestoreMixMill)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label71)
        Me.scRestoreMix.Panel1.Controls.Add(Me.ddRestoreMixClient)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label72)
        Me.scRestoreMix.Panel1.Controls.Add(Me.ddRestoreMixType)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label73)
        Me.scRestoreMix.Panel1.Controls.Add(Me.ddRestoreMixSource)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label74)
        Me.scRestoreMix.Panel1.Controls.Add(Me.rbRestoreMixSelect)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label76)
        Me.scRestoreMix.Panel1.Controls.Add(Me.rbRestoreMixAll)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label77)
        Me.scRestoreMix.Panel1.Controls.Add(Me.Label78)
        '
        'scRestoreMix.Panel2
        '
        Me.scRestoreMix.Panel2.Controls.Add(Me.scRestoreMixContent)
        Me.scRestoreMix.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreMix.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreMix.SplitterDistance = 257
        Me.scRestoreMix.TabIndex = 2
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(13, 142)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(231, 24)
        Me.Label75.TabIndex = 39
        Me.Label75.Tag = "Message.FilterInstructions"
        Me.Label75.Text = "Use the following to locate the desired data:"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ddRestoreMixMill
        '
        Me.ddRestoreMixMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreMixMill.FormattingEnabled = True
        Me.ddRestoreMixMill.Location = New System.Drawing.Point(80, 259)
        Me.ddRestoreMixMill.Name = "ddRestoreMixMill"
        Me.ddRestoreMixMill.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreMixMill.TabIndex = 5
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(13, 262)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(25, 13)
        Me.Label71.TabIndex = 37
        Me.Label71.Tag = "Label.Mill"
        Me.Label71.Text = "Mill:"
        '
        'ddRestoreMixClient
        '
        Me.ddRestoreMixClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreMixClient.FormattingEnabled = True
        Me.ddRestoreMixClient.Location = New System.Drawing.Point(80, 232)
        Me.ddRestoreMixClient.Name = "ddRestoreMixClient"
        Me.ddRestoreMixClient.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreMixClient.TabIndex = 4
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(13, 235)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(36, 13)
        Me.Label72.TabIndex = 35
        Me.Label72.Tag = "Label.Client"
        Me.Label72.Text = "Client:"
        '
        'ddRestoreMixType
        '
        Me.ddRestoreMixType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreMixType.FormattingEnabled = True
        Me.ddRestoreMixType.Location = New System.Drawing.Point(80, 205)
        Me.ddRestoreMixType.Name = "ddRestoreMixType"
        Me.ddRestoreMixType.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreMixType.TabIndex = 3
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(13, 208)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(34, 13)
        Me.Label73.TabIndex = 31
        Me.Label73.Tag = "Label.Type"
        Me.Label73.Text = "Type:"
        '
        'ddRestoreMixSource
        '
        Me.ddRestoreMixSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreMixSource.FormattingEnabled = True
        Me.ddRestoreMixSource.Location = New System.Drawing.Point(80, 178)
        Me.ddRestoreMixSource.Name = "ddRestoreMixSource"
        Me.ddRestoreMixSource.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreMixSource.TabIndex = 2
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(13, 181)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(44, 13)
        Me.Label74.TabIndex = 33
        Me.Label74.Tag = "Label.Source"
        Me.Label74.Text = "Source:"
        '
        'rbRestoreMixSelect
        '
        Me.rbRestoreMixSelect.AutoSize = True
        Me.rbRestoreMixSelect.Checked = True
        Me.rbRestoreMixSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreMixSelect.Name = "rbRestoreMixSelect"
        Me.rbRestoreMixSelect.Size = New System.Drawing.Size(174, 17)
        Me.rbRestoreMixSelect.TabIndex = 1
        Me.rbRestoreMixSelect.TabStop = True
        Me.rbRestoreMixSelect.Text = "Backup only the selected mixes"
        Me.rbRestoreMixSelect.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(13, 49)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(231, 27)
        Me.Label76.TabIndex = 29
        Me.Label76.Text = "Select the restore options for the mixes."
        '
        'rbRestoreMixAll
        '
        Me.rbRestoreMixAll.AutoSize = True
        Me.rbRestoreMixAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreMixAll.Name = "rbRestoreMixAll"
        Me.rbRestoreMixAll.Size = New System.Drawing.Size(117, 17)
        Me.rbRestoreMixAll.TabIndex = 0
        Me.rbRestoreMixAll.Text = "Backup all mix data"
        Me.rbRestoreMixAll.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(13, 342)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(231, 34)
        Me.Label77.TabIndex = 27
        Me.Label77.Text = "Click the Next button to proceed."
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(12, 10)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(190, 24)
        Me.Label78.TabIndex = 26
        Me.Label78.Tag = "Title.RestoreOperations"
        Me.Label78.Text = "Restore Operations"
        '
        'scRestoreMixContent
        '
        Me.scRestoreMixContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreMixContent.Location = New System.Drawing.Point(10, 10)
        Me.scRestoreMixContent.Name = "scRestoreMixContent"
        Me.scRestoreMixContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRestoreMixContent.Panel1
        '
        Me.scRestoreMixContent.Panel1.Controls.Add(Me.gvRestoreMix)
        '
        'scRestoreMixContent.Panel2
        '
        Me.scRestoreMixContent.Panel2.Controls.Add(Me.butRestoreMixCancel)
        Me.scRestoreMixContent.Panel2.Controls.Add(Me.butRestoreMixPrev)
        Me.scRestoreMixContent.Panel2.Controls.Add(Me.butRestoreMixNext)
        Me.scRestoreMixContent.Size = New System.Drawing.Size(488, 364)
        Me.scRestoreMixContent.SplitterDistance = 329
        Me.scRestoreMixContent.TabIndex = 12
        '
        'gvRestoreMix
        '
        Me.gvRestoreMix.AllowUserToAddRows = False
        Me.gvRestoreMix.AllowUserToDeleteRows = False
        Me.gvRestoreMix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreMix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreMix_MixID, Me.gvRestoreMix_Check, Me.gvRestoreMix_MixDate, Me.gvRestoreMix_MixName})
        Me.gvRestoreMix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreMix.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreMix.Name = "gvRestoreMix"
        Me.gvRestoreMix.RowHeadersWidth = 20
        Me.gvRestoreMix.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreMix.TabIndex = 6
        '
        'gvRestoreMix_MixID
        '
        Me.gvRestoreMix_MixID.DataPropertyName = "MixID"
        Me.gvRestoreMix_MixID.HeaderText = "MixID"
        Me.gvRestoreMix_MixID.Name = "gvRestoreMix_MixID"
        Me.gvRestoreMix_MixID.ReadOnly = True
        Me.gvRestoreMix_MixID.Visible = False
        '
        'gvRestoreMix_Check
        '
        Me.gvRestoreMix_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreMix_Check.DataPropertyName = "Checked"
        Me.gvRestoreMix_Check.HeaderText = ""
        Me.gvRestoreMix_Check.MinimumWidth = 20
        Me.gvRestoreMix_Check.Name = "gvRestoreMix_Check"
        Me.gvRestoreMix_Check.Width = 20
        '
        'gvRestoreMix_MixDate
        '
        Me.gvRestoreMix_MixDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreMix_MixDate.DataPropertyName = "MixDate"
        Me.gvRestoreMix_MixDate.HeaderText = "Date"
        Me.gvRestoreMix_MixDate.Name = "gvRestoreMix_MixDate"
        Me.gvRestoreMix_MixDate.ReadOnly = True
        Me.gvRestoreMix_MixDate.Width = 55
        '
        'gvRestoreMix_MixName
        '
        Me.gvRestoreMix_MixName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreMix_MixName.DataPropertyName = "FeedName"
        Me.gvRestoreMix_MixName.HeaderText = "Mix Name"
        Me.gvRestoreMix_MixName.Name = "gvRestoreMix_MixName"
        Me.gvRestoreMix_MixName.ReadOnly = True
        '
        'butRestoreMixCancel
        '
        Me.butRestoreMixCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreMixCancel.Name = "butRestoreMixCancel"
        Me.butRestoreMixCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMixCancel.TabIndex = 8
        Me.butRestoreMixCancel.Tag = "Action.Cancel"
        Me.butRestoreMixCancel.Text = "&Cancel"
        Me.butRestoreMixCancel.UseVisualStyleBackColor = True
        '
        'butRestoreMixPrev
        '
        Me.butRestoreMixPrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreMixPrev.Name = "butRestoreMixPrev"
        Me.butRestoreMixPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMixPrev.TabIndex = 7
        Me.butRestoreMixPrev.Tag = "Action.Prev"
        Me.butRestoreMixPrev.Text = "&Previous"
        Me.butRestoreMixPrev.UseVisualStyleBackColor = True
        '
        'butRestoreMixNext
        '
        Me.butRestoreMixNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreMixNext.Name = "butRestoreMixNext"
        Me.butRestoreMixNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreMixNext.TabIndex = 9
        Me.butRestoreMixNext.Tag = "Action.Next"
        Me.butRestoreMixNext.Text = "&Next"
        Me.butRestoreMixNext.UseVisualStyleBackColor = True
        '
        'tpRestoreFeed
        '
        Me.tpRestoreFeed.BackColor = System.Drawing.SystemColors.Control
        Me.tpRestoreFeed.Controls.Add(Me.scRestoreFeed)
        Me.tpRestoreFeed.Location = New System.Drawing.Point(4, 22)
        Me.tpRestoreFeed.Name = "tpRestoreFeed"
        Me.tpRestoreFeed.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRestoreFeed.Size = New System.Drawing.Size(777, 392)
        Me.tpRestoreFeed.TabIndex = 3
        Me.tpRestoreFeed.Text = "Select Feeds"
        '
        'scRestoreFeed
        '
        Me.scRestoreFeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scRestoreFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreFeed.IsSplitterFixed = True
        Me.scRestoreFeed.Location = New System.Drawing.Point(3, 3)
        Me.scRestoreFeed.Name = "scRestoreFeed"
        '
        'scRestoreFeed.Panel1
        '
        Me.scRestoreFeed.Panel1.Controls.Add(Me.ddRestoreFeedMill)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label79)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.ddRestoreFeedClient)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label80)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.ddRestoreFeedType)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label81)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.ddRestoreFeedSource)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label82)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label83)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.rbRestoreFeedSelect)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label84)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.rbRestoreFeedAll)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label85)
        Me.scRestoreFeed.Panel1.Controls.Add(Me.Label86)
        '
        'scRestoreFeed.Panel2
        '
        Me.scRestoreFeed.Panel2.Controls.Add(Me.scRestoreFeedContent)
        Me.scRestoreFeed.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.scRestoreFeed.Size = New System.Drawing.Size(771, 386)
        Me.scRestoreFeed.SplitterDistance = 257
        Me.scRestoreFeed.TabIndex = 3
        '
        'ddRestoreFeedMill
        '
        Me.ddRestoreFeedMill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreFeedMill.FormattingEnabled = True
        Me.ddRestoreFeedMill.Location = New System.Drawing.Point(80, 259)
        Me.ddRestoreFeedMill.Name = "ddRestoreFeedMill"
        Me.ddRestoreFeedMill.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreFeedMill.TabIndex = 5
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(13, 262)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(25, 13)
        Me.Label79.TabIndex = 38
        Me.Label79.Tag = "Label.Mill"
        Me.Label79.Text = "Mill:"
        '
        'ddRestoreFeedClient
        '
        Me.ddRestoreFeedClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreFeedClient.FormattingEnabled = True
        Me.ddRestoreFeedClient.Location = New System.Drawing.Point(80, 232)
        Me.ddRestoreFeedClient.Name = "ddRestoreFeedClient"
        Me.ddRestoreFeedClient.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreFeedClient.TabIndex = 4
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(13, 235)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(36, 13)
        Me.Label80.TabIndex = 36
        Me.Label80.Tag = "Label.Client"
        Me.Label80.Text = "Client:"
        '
        'ddRestoreFeedType
        '
        Me.ddRestoreFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreFeedType.FormattingEnabled = True
        Me.ddRestoreFeedType.Location = New System.Drawing.Point(80, 205)
        Me.ddRestoreFeedType.Name = "ddRestoreFeedType"
        Me.ddRestoreFeedType.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreFeedType.TabIndex = 3
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(13, 208)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(34, 13)
        Me.Label81.TabIndex = 32
        Me.Label81.Tag = "Label.Type"
        Me.Label81.Text = "Type:"
        '
        'ddRestoreFeedSource
        '
        Me.ddRestoreFeedSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRestoreFeedSource.FormattingEnabled = True
        Me.ddRestoreFeedSource.Location = New System.Drawing.Point(80, 178)
        Me.ddRestoreFeedSource.Name = "ddRestoreFeedSource"
        Me.ddRestoreFeedSource.Size = New System.Drawing.Size(164, 21)
        Me.ddRestoreFeedSource.TabIndex = 2
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(13, 181)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(44, 13)
        Me.Label82.TabIndex = 34
        Me.Label82.Tag = "Label.Source"
        Me.Label82.Text = "Source:"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(13, 143)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(231, 23)
        Me.Label83.TabIndex = 31
        Me.Label83.Tag = "Message.FilterInstructions"
        Me.Label83.Text = "Use the following to locate the desired data:"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbRestoreFeedSelect
        '
        Me.rbRestoreFeedSelect.AutoSize = True
        Me.rbRestoreFeedSelect.Checked = True
        Me.rbRestoreFeedSelect.Location = New System.Drawing.Point(16, 111)
        Me.rbRestoreFeedSelect.Name = "rbRestoreFeedSelect"
        Me.rbRestoreFeedSelect.Size = New System.Drawing.Size(174, 17)
        Me.rbRestoreFeedSelect.TabIndex = 1
        Me.rbRestoreFeedSelect.TabStop = True
        Me.rbRestoreFeedSelect.Text = "Restore only the selected feeds"
        Me.rbRestoreFeedSelect.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(13, 49)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(231, 27)
        Me.Label84.TabIndex = 29
        Me.Label84.Text = "Select the restore options for the feeds."
        '
        'rbRestoreFeedAll
        '
        Me.rbRestoreFeedAll.AutoSize = True
        Me.rbRestoreFeedAll.Location = New System.Drawing.Point(16, 79)
        Me.rbRestoreFeedAll.Name = "rbRestoreFeedAll"
        Me.rbRestoreFeedAll.Size = New System.Drawing.Size(184, 17)
        Me.rbRestoreFeedAll.TabIndex = 0
        Me.rbRestoreFeedAll.Text = "Restore all user and mill feed data"
        Me.rbRestoreFeedAll.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(13, 342)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(231, 34)
        Me.Label85.TabIndex = 27
        Me.Label85.Text = "Click the Next button to proceed."
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(12, 10)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(190, 24)
        Me.Label86.TabIndex = 26
        Me.Label86.Tag = "Title.RestoreOperations"
        Me.Label86.Text = "Restore Operations"
        '
        'scRestoreFeedContent
        '
        Me.scRestoreFeedContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRestoreFeedContent.Location = New System.Drawing.Point(10, 10)
        Me.scRestoreFeedContent.Name = "scRestoreFeedContent"
        Me.scRestoreFeedContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRestoreFeedContent.Panel1
        '
        Me.scRestoreFeedContent.Panel1.Controls.Add(Me.gvRestoreFeed)
        '
        'scRestoreFeedContent.Panel2
        '
        Me.scRestoreFeedContent.Panel2.Controls.Add(Me.butRestoreFeedCancel)
        Me.scRestoreFeedContent.Panel2.Controls.Add(Me.butRestoreFeedPrev)
        Me.scRestoreFeedContent.Panel2.Controls.Add(Me.butRestoreFeedNext)
        Me.scRestoreFeedContent.Size = New System.Drawing.Size(488, 364)
        Me.scRestoreFeedContent.SplitterDistance = 329
        Me.scRestoreFeedContent.TabIndex = 12
        '
        'gvRestoreFeed
        '
        Me.gvRestoreFeed.AllowUserToAddRows = False
        Me.gvRestoreFeed.AllowUserToDeleteRows = False
        Me.gvRestoreFeed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvRestoreFeed.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gvRestoreFeed_FeedID, Me.gvRestoreFeed_Check, Me.gvRestoreFeed_FeedType, Me.gvRestoreFeed_FeedRef, Me.gvRestoreFeed_FeedName})
        Me.gvRestoreFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvRestoreFeed.Location = New System.Drawing.Point(0, 0)
        Me.gvRestoreFeed.Name = "gvRestoreFeed"
        Me.gvRestoreFeed.RowHeadersWidth = 20
        Me.gvRestoreFeed.Size = New System.Drawing.Size(488, 329)
        Me.gvRestoreFeed.TabIndex = 6
        '
        'gvRestoreFeed_FeedID
        '
        Me.gvRestoreFeed_FeedID.DataPropertyName = "FeedID"
        Me.gvRestoreFeed_FeedID.HeaderText = "FeedID"
        Me.gvRestoreFeed_FeedID.Name = "gvRestoreFeed_FeedID"
        Me.gvRestoreFeed_FeedID.ReadOnly = True
        Me.gvRestoreFeed_FeedID.Visible = False
        '
        'gvRestoreFeed_Check
        '
        Me.gvRestoreFeed_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gvRestoreFeed_Check.DataPropertyName = "Checked"
        Me.gvRestoreFeed_Check.HeaderText = ""
        Me.gvRestoreFeed_Check.MinimumWidth = 20
        Me.gvRestoreFeed_Check.Name = "gvRestoreFeed_Check"
        Me.gvRestoreFeed_Check.Width = 20
        '
        'gvRestoreFeed_FeedType
        '
        Me.gvRestoreFeed_FeedType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreFeed_FeedType.DataPropertyName = "FeedType"
        Me.gvRestoreFeed_FeedType.HeaderText = "Type"
        Me.gvRestoreFeed_FeedType.Name = "gvRestoreFeed_FeedType"
        Me.gvRestoreFeed_FeedType.ReadOnly = True
        Me.gvRestoreFeed_FeedType.Width = 56
        '
        'gvRestoreFeed_FeedRef
        '
        Me.gvRestoreFeed_FeedRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gvRestoreFeed_FeedRef.DataPropertyName = "FeedRef"
        Me.gvRestoreFeed_FeedRef.HeaderText = "Ref"
        Me.gvRestoreFeed_FeedRef.Name = "gvRestoreFeed_FeedRef"
        Me.gvRestoreFeed_FeedRef.ReadOnly = True
        Me.gvRestoreFeed_FeedRef.Width = 49
        '
        'gvRestoreFeed_FeedName
        '
        Me.gvRestoreFeed_FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gvRestoreFeed_FeedName.DataPropertyName = "FeedName"
        Me.gvRestoreFeed_FeedName.HeaderText = "Feed Name"
        Me.gvRestoreFeed_FeedName.Name = "gvRestoreFeed_FeedName"
        Me.gvRestoreFeed_FeedName.ReadOnly = True
        '
        'butRestoreFeedCancel
        '
        Me.butRestoreFeedCancel.Location = New System.Drawing.Point(208, 4)
        Me.butRestoreFeedCancel.Name = "butRestoreFeedCancel"
        Me.butRestoreFeedCancel.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFeedCancel.TabIndex = 8
        Me.butRestoreFeedCancel.Tag = "Action.Cancel"
        Me.butRestoreFeedCancel.Text = "&Cancel"
        Me.butRestoreFeedCancel.UseVisualStyleBackColor = True
        '
        'butRestoreFeedPrev
        '
        Me.butRestoreFeedPrev.Location = New System.Drawing.Point(3, 4)
        Me.butRestoreFeedPrev.Name = "butRestoreFeedPrev"
        Me.butRestoreFeedPrev.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFeedPrev.TabIndex = 7
        Me.butRestoreFeedPrev.Tag = "Action.Prev"
        Me.butRestoreFeedPrev.Text = "&Previous"
        Me.butRestoreFeedPrev.UseVisualStyleBackColor = True
        '
        'butRestoreFeedNext
        '
        Me.butRestoreFeedNext.Location = New System.Drawing.Point(412, 4)
        Me.butRestoreFeedNext.Name = "butRestoreFeedNext"
        Me.butRestoreFeedNext.Size = New System.Drawing.Size(75, 23)
        Me.butRestoreFeedNext.TabIndex = 9
        Me.butRestoreFeedNext.Tag = "Action.Next"
        Me.butRestoreFeedNext.Text = "&Next"
        Me.butRestoreFeedNext.UseVisualStyleBackColor = True
    End Sub

End Class
