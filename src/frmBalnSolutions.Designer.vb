<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalnSolutions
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.panDirectory = New System.Windows.Forms.Panel
        Me.lblDeviation = New System.Windows.Forms.Label
        Me.butRetry = New System.Windows.Forms.Button
        Me.lblCost = New System.Windows.Forms.Label
        Me.butNext = New System.Windows.Forms.Button
        Me.butPrev = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.butAccept = New System.Windows.Forms.Button
        Me.panFeeds = New System.Windows.Forms.Panel
        Me.gvFeeds = New System.Windows.Forms.DataGridView
        Me.FeedIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedDM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedAsFed = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMessage = New System.Windows.Forms.Label
        Me.panDirectory.SuspendLayout()
        Me.panFeeds.SuspendLayout()
        CType(Me.gvFeeds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panDirectory
        '
        Me.panDirectory.AutoScroll = True
        Me.panDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDirectory.Controls.Add(Me.lblDeviation)
        Me.panDirectory.Controls.Add(Me.butRetry)
        Me.panDirectory.Controls.Add(Me.lblCost)
        Me.panDirectory.Controls.Add(Me.butNext)
        Me.panDirectory.Controls.Add(Me.butPrev)
        Me.panDirectory.Controls.Add(Me.butCancel)
        Me.panDirectory.Controls.Add(Me.butAccept)
        Me.panDirectory.Location = New System.Drawing.Point(12, 333)
        Me.panDirectory.Name = "panDirectory"
        Me.panDirectory.Size = New System.Drawing.Size(642, 53)
        Me.panDirectory.TabIndex = 2
        '
        'lblDeviation
        '
        Me.lblDeviation.Location = New System.Drawing.Point(164, 28)
        Me.lblDeviation.Name = "lblDeviation"
        Me.lblDeviation.Size = New System.Drawing.Size(245, 15)
        Me.lblDeviation.TabIndex = 7
        Me.lblDeviation.Tag = "-"
        Me.lblDeviation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butRetry
        '
        Me.butRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.butRetry.Location = New System.Drawing.Point(496, 15)
        Me.butRetry.Name = "butRetry"
        Me.butRetry.Size = New System.Drawing.Size(63, 21)
        Me.butRetry.TabIndex = 5
        Me.butRetry.Tag = "Action.Retry"
        Me.butRetry.Text = "Retry"
        Me.butRetry.UseVisualStyleBackColor = True
        '
        'lblCost
        '
        Me.lblCost.Location = New System.Drawing.Point(164, 9)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(245, 15)
        Me.lblCost.TabIndex = 3
        Me.lblCost.Tag = "-"
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butNext
        '
        Me.butNext.Location = New System.Drawing.Point(81, 15)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(63, 21)
        Me.butNext.TabIndex = 2
        Me.butNext.TabStop = False
        Me.butNext.Tag = "Action.Next"
        Me.butNext.Text = "Next"
        Me.butNext.UseVisualStyleBackColor = True
        '
        'butPrev
        '
        Me.butPrev.Location = New System.Drawing.Point(12, 15)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.Size = New System.Drawing.Size(63, 21)
        Me.butPrev.TabIndex = 1
        Me.butPrev.TabStop = False
        Me.butPrev.Tag = "Action.Previous"
        Me.butPrev.Text = "Previous"
        Me.butPrev.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(565, 15)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butAccept
        '
        Me.butAccept.Location = New System.Drawing.Point(427, 15)
        Me.butAccept.Name = "butAccept"
        Me.butAccept.Size = New System.Drawing.Size(63, 21)
        Me.butAccept.TabIndex = 4
        Me.butAccept.Tag = "Action.Accept"
        Me.butAccept.Text = "Accept"
        Me.butAccept.UseVisualStyleBackColor = True
        '
        'panFeeds
        '
        Me.panFeeds.AutoScroll = True
        Me.panFeeds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFeeds.Controls.Add(Me.gvFeeds)
        Me.panFeeds.Location = New System.Drawing.Point(12, 32)
        Me.panFeeds.Name = "panFeeds"
        Me.panFeeds.Size = New System.Drawing.Size(642, 295)
        Me.panFeeds.TabIndex = 0
        '
        'gvFeeds
        '
        Me.gvFeeds.AllowUserToAddRows = False
        Me.gvFeeds.AllowUserToDeleteRows = False
        Me.gvFeeds.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvFeeds.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FeedIndex, Me.FeedName, Me.FeedDM, Me.FeedAsFed})
        Me.gvFeeds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvFeeds.Location = New System.Drawing.Point(0, 0)
        Me.gvFeeds.MultiSelect = False
        Me.gvFeeds.Name = "gvFeeds"
        Me.gvFeeds.RowHeadersVisible = False
        Me.gvFeeds.RowHeadersWidth = 20
        Me.gvFeeds.Size = New System.Drawing.Size(640, 293)
        Me.gvFeeds.TabIndex = 1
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
        'FeedDM
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.FeedDM.DefaultCellStyle = DataGridViewCellStyle1
        Me.FeedDM.HeaderText = "DM"
        Me.FeedDM.MaxInputLength = 10
        Me.FeedDM.Name = "FeedDM"
        Me.FeedDM.ReadOnly = True
        Me.FeedDM.Width = 65
        '
        'FeedAsFed
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.FeedAsFed.DefaultCellStyle = DataGridViewCellStyle2
        Me.FeedAsFed.HeaderText = "AsFed"
        Me.FeedAsFed.MaxInputLength = 10
        Me.FeedAsFed.Name = "FeedAsFed"
        Me.FeedAsFed.ReadOnly = True
        Me.FeedAsFed.Width = 65
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(642, 20)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Tag = "Message.BalnSolutions"
        Me.lblMessage.Text = "The following possible solution(s) have been identified."
        '
        'frmSolutions
        '
        Me.AcceptButton = Me.butAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(666, 396)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.panFeeds)
        Me.Controls.Add(Me.panDirectory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSolutions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AutoBalance"
        Me.Text = "Auto-Balancer"
        Me.panDirectory.ResumeLayout(False)
        Me.panFeeds.ResumeLayout(False)
        CType(Me.gvFeeds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDirectory As System.Windows.Forms.Panel
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butAccept As System.Windows.Forms.Button
    Friend WithEvents panFeeds As System.Windows.Forms.Panel
    Friend WithEvents gvFeeds As System.Windows.Forms.DataGridView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents butNext As System.Windows.Forms.Button
    Friend WithEvents butPrev As System.Windows.Forms.Button
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents FeedIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedDM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedAsFed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butRetry As System.Windows.Forms.Button
    Friend WithEvents lblDeviation As System.Windows.Forms.Label
End Class
