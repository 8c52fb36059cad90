<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalnSettings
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panDirectory = New System.Windows.Forms.Panel()
        Me.msgIterations = New System.Windows.Forms.Label()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.txtIterations = New System.Windows.Forms.TextBox()
        Me.butSolve = New System.Windows.Forms.Button()
        Me.lblIterations = New System.Windows.Forms.Label()
        Me.panFeeds = New System.Windows.Forms.Panel()
        Me.gvFeeds = New System.Windows.Forms.DataGridView()
        Me.panConstraints = New System.Windows.Forms.Panel()
        Me.gvConstraints = New System.Windows.Forms.DataGridView()
        Me.ConstEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ConstIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstReq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstReqCon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstMinCon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConstMaxCon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FeedIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panDirectory.SuspendLayout()
        Me.panFeeds.SuspendLayout()
        CType(Me.gvFeeds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panConstraints.SuspendLayout()
        CType(Me.gvConstraints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panDirectory
        '
        Me.panDirectory.AutoScroll = True
        Me.panDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDirectory.Controls.Add(Me.msgIterations)
        Me.panDirectory.Controls.Add(Me.butCancel)
        Me.panDirectory.Controls.Add(Me.txtIterations)
        Me.panDirectory.Controls.Add(Me.butSolve)
        Me.panDirectory.Controls.Add(Me.lblIterations)
        Me.panDirectory.Location = New System.Drawing.Point(12, 344)
        Me.panDirectory.Name = "panDirectory"
        Me.panDirectory.Size = New System.Drawing.Size(642, 56)
        Me.panDirectory.TabIndex = 2
        '
        'msgIterations
        '
        Me.msgIterations.Location = New System.Drawing.Point(10, 34)
        Me.msgIterations.Name = "msgIterations"
        Me.msgIterations.Size = New System.Drawing.Size(618, 17)
        Me.msgIterations.TabIndex = 3
        Me.msgIterations.Tag = "Message.Iterations"
        Me.msgIterations.Text = "(more iterations will result in better solutions, but will take longer to calcul" & _
            "ate)"
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(565, 10)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'txtIterations
        '
        Me.txtIterations.Location = New System.Drawing.Point(121, 10)
        Me.txtIterations.MaxLength = 6
        Me.txtIterations.Name = "txtIterations"
        Me.txtIterations.Size = New System.Drawing.Size(60, 20)
        Me.txtIterations.TabIndex = 2
        Me.txtIterations.Text = "100"
        Me.txtIterations.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'butSolve
        '
        Me.butSolve.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butSolve.Location = New System.Drawing.Point(496, 10)
        Me.butSolve.Name = "butSolve"
        Me.butSolve.Size = New System.Drawing.Size(63, 21)
        Me.butSolve.TabIndex = 4
        Me.butSolve.Tag = "Action.Solve"
        Me.butSolve.Text = "Solve"
        Me.butSolve.UseVisualStyleBackColor = True
        '
        'lblIterations
        '
        Me.lblIterations.AutoSize = True
        Me.lblIterations.Location = New System.Drawing.Point(10, 13)
        Me.lblIterations.Name = "lblIterations"
        Me.lblIterations.Size = New System.Drawing.Size(105, 13)
        Me.lblIterations.TabIndex = 1
        Me.lblIterations.Tag = "Label.Iterations"
        Me.lblIterations.Text = "Number of Iterations:"
        '
        'panFeeds
        '
        Me.panFeeds.AutoScroll = True
        Me.panFeeds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFeeds.Controls.Add(Me.gvFeeds)
        Me.panFeeds.Location = New System.Drawing.Point(12, 12)
        Me.panFeeds.Name = "panFeeds"
        Me.panFeeds.Size = New System.Drawing.Size(642, 179)
        Me.panFeeds.TabIndex = 0
        '
        'gvFeeds
        '
        Me.gvFeeds.AllowUserToAddRows = False
        Me.gvFeeds.AllowUserToDeleteRows = False
        Me.gvFeeds.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvFeeds.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FeedEnabled, Me.FeedIndex, Me.FeedName, Me.FeedMin, Me.FeedMax})
        Me.gvFeeds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvFeeds.Location = New System.Drawing.Point(0, 0)
        Me.gvFeeds.MultiSelect = False
        Me.gvFeeds.Name = "gvFeeds"
        Me.gvFeeds.RowHeadersVisible = False
        Me.gvFeeds.RowHeadersWidth = 20
        Me.gvFeeds.Size = New System.Drawing.Size(640, 177)
        Me.gvFeeds.TabIndex = 1
        '
        'panConstraints
        '
        Me.panConstraints.AutoScroll = True
        Me.panConstraints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panConstraints.Controls.Add(Me.gvConstraints)
        Me.panConstraints.Location = New System.Drawing.Point(12, 197)
        Me.panConstraints.Name = "panConstraints"
        Me.panConstraints.Size = New System.Drawing.Size(642, 141)
        Me.panConstraints.TabIndex = 1
        '
        'gvConstraints
        '
        Me.gvConstraints.AllowUserToAddRows = False
        Me.gvConstraints.AllowUserToDeleteRows = False
        Me.gvConstraints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvConstraints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ConstEnabled, Me.ConstIndex, Me.ConstName, Me.ConstReq, Me.ConstReqCon, Me.ConstMin, Me.ConstMinCon, Me.ConstMax, Me.ConstMaxCon})
        Me.gvConstraints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvConstraints.Location = New System.Drawing.Point(0, 0)
        Me.gvConstraints.MultiSelect = False
        Me.gvConstraints.Name = "gvConstraints"
        Me.gvConstraints.RowHeadersVisible = False
        Me.gvConstraints.RowHeadersWidth = 20
        Me.gvConstraints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gvConstraints.Size = New System.Drawing.Size(640, 139)
        Me.gvConstraints.TabIndex = 1
        '
        'ConstEnabled
        '
        Me.ConstEnabled.HeaderText = ""
        Me.ConstEnabled.Name = "ConstEnabled"
        Me.ConstEnabled.ReadOnly = True
        Me.ConstEnabled.Width = 25
        '
        'ConstIndex
        '
        Me.ConstIndex.HeaderText = ""
        Me.ConstIndex.MaxInputLength = 50
        Me.ConstIndex.Name = "ConstIndex"
        Me.ConstIndex.ReadOnly = True
        Me.ConstIndex.Visible = False
        Me.ConstIndex.Width = 25
        '
        'ConstName
        '
        Me.ConstName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ConstName.HeaderText = "Constraint"
        Me.ConstName.MaxInputLength = 8000
        Me.ConstName.Name = "ConstName"
        Me.ConstName.ReadOnly = True
        '
        'ConstReq
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.ConstReq.DefaultCellStyle = DataGridViewCellStyle1
        Me.ConstReq.HeaderText = "Req"
        Me.ConstReq.Name = "ConstReq"
        Me.ConstReq.ReadOnly = True
        Me.ConstReq.Width = 65
        '
        'ConstReqCon
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.ConstReqCon.DefaultCellStyle = DataGridViewCellStyle2
        Me.ConstReqCon.HeaderText = "Con"
        Me.ConstReqCon.Name = "ConstReqCon"
        Me.ConstReqCon.ReadOnly = True
        Me.ConstReqCon.Width = 65
        '
        'ConstMin
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.ConstMin.DefaultCellStyle = DataGridViewCellStyle3
        Me.ConstMin.HeaderText = "Min"
        Me.ConstMin.Name = "ConstMin"
        Me.ConstMin.Width = 65
        '
        'ConstMinCon
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.ConstMinCon.DefaultCellStyle = DataGridViewCellStyle4
        Me.ConstMinCon.HeaderText = "Con"
        Me.ConstMinCon.Name = "ConstMinCon"
        Me.ConstMinCon.Width = 65
        '
        'ConstMax
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.ConstMax.DefaultCellStyle = DataGridViewCellStyle5
        Me.ConstMax.HeaderText = "Max"
        Me.ConstMax.Name = "ConstMax"
        Me.ConstMax.Width = 65
        '
        'ConstMaxCon
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.ConstMaxCon.DefaultCellStyle = DataGridViewCellStyle6
        Me.ConstMaxCon.HeaderText = "Con"
        Me.ConstMaxCon.Name = "ConstMaxCon"
        Me.ConstMaxCon.Width = 65
        '
        'FeedEnabled
        '
        Me.FeedEnabled.HeaderText = ""
        Me.FeedEnabled.Name = "FeedEnabled"
        Me.FeedEnabled.ReadOnly = True
        Me.FeedEnabled.Width = 25
        '
        'FeedIndex
        '
        Me.FeedIndex.HeaderText = ""
        Me.FeedIndex.MaxInputLength = 50
        Me.FeedIndex.Name = "FeedIndex"
        Me.FeedIndex.ReadOnly = True
        Me.FeedIndex.Visible = False
        Me.FeedIndex.Width = 25
        '
        'FeedName
        '
        Me.FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FeedName.HeaderText = "Feed"
        Me.FeedName.MaxInputLength = 8000
        Me.FeedName.Name = "FeedName"
        Me.FeedName.ReadOnly = True
        '
        'FeedMin
        '
        Me.FeedMin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.FeedMin.DefaultCellStyle = DataGridViewCellStyle7
        Me.FeedMin.HeaderText = "Min"
        Me.FeedMin.MaxInputLength = 10
        Me.FeedMin.Name = "FeedMin"
        Me.FeedMin.Width = 49
        '
        'FeedMax
        '
        Me.FeedMax.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.FeedMax.DefaultCellStyle = DataGridViewCellStyle8
        Me.FeedMax.HeaderText = "Max"
        Me.FeedMax.MaxInputLength = 10
        Me.FeedMax.Name = "FeedMax"
        Me.FeedMax.Width = 52
        '
        'frmSettings
        '
        Me.AcceptButton = Me.butSolve
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(666, 412)
        Me.Controls.Add(Me.panConstraints)
        Me.Controls.Add(Me.panFeeds)
        Me.Controls.Add(Me.panDirectory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AutoBalance"
        Me.Text = "Auto-Balancer"
        Me.panDirectory.ResumeLayout(False)
        Me.panDirectory.PerformLayout()
        Me.panFeeds.ResumeLayout(False)
        CType(Me.gvFeeds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panConstraints.ResumeLayout(False)
        CType(Me.gvConstraints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDirectory As System.Windows.Forms.Panel
    Friend WithEvents txtIterations As System.Windows.Forms.TextBox
    Friend WithEvents lblIterations As System.Windows.Forms.Label
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butSolve As System.Windows.Forms.Button
    Friend WithEvents panFeeds As System.Windows.Forms.Panel
    Friend WithEvents gvFeeds As System.Windows.Forms.DataGridView
    Friend WithEvents msgIterations As System.Windows.Forms.Label
    Friend WithEvents panConstraints As System.Windows.Forms.Panel
    Friend WithEvents gvConstraints As System.Windows.Forms.DataGridView
    Friend WithEvents ConstEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ConstIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstReq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstReqCon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstMinCon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConstMaxCon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FeedIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedMax As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
