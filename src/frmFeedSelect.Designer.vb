<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedSelect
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
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.butOk = New System.Windows.Forms.Button
        Me.gvSelect = New System.Windows.Forms.DataGridView
        Me.panReturn = New System.Windows.Forms.Panel
        Me.butCancel = New System.Windows.Forms.Button
        Me.cbxAll = New System.Windows.Forms.CheckBox
        Me.lblFeed = New System.Windows.Forms.Label
        Me.FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedSource = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FeedTrans = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.gvSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panReturn.SuspendLayout()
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
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(504, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(112, 4)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 2
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'gvSelect
        '
        Me.gvSelect.AllowUserToAddRows = False
        Me.gvSelect.AllowUserToDeleteRows = False
        Me.gvSelect.AllowUserToOrderColumns = True
        Me.gvSelect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvSelect.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FeedID, Me.FeedSource, Me.FeedRef, Me.FeedName, Me.FeedTrans})
        Me.gvSelect.Location = New System.Drawing.Point(12, 53)
        Me.gvSelect.MultiSelect = False
        Me.gvSelect.Name = "gvSelect"
        Me.gvSelect.RowHeadersVisible = False
        Me.gvSelect.RowHeadersWidth = 20
        Me.gvSelect.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvSelect.Size = New System.Drawing.Size(288, 273)
        Me.gvSelect.TabIndex = 1
        '
        'panReturn
        '
        Me.panReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReturn.Controls.Add(Me.butCancel)
        Me.panReturn.Controls.Add(Me.cbxAll)
        Me.panReturn.Controls.Add(Me.butOk)
        Me.panReturn.Location = New System.Drawing.Point(12, 337)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(288, 30)
        Me.panReturn.TabIndex = 4
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butCancel.Location = New System.Drawing.Point(211, 4)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 4
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'cbxAll
        '
        Me.cbxAll.AutoSize = True
        Me.cbxAll.Location = New System.Drawing.Point(12, 7)
        Me.cbxAll.Name = "cbxAll"
        Me.cbxAll.Size = New System.Drawing.Size(67, 17)
        Me.cbxAll.TabIndex = 3
        Me.cbxAll.Tag = "Title.ShowAll"
        Me.cbxAll.Text = "Show All"
        Me.cbxAll.UseVisualStyleBackColor = True
        '
        'lblFeed
        '
        Me.lblFeed.Location = New System.Drawing.Point(13, 13)
        Me.lblFeed.Name = "lblFeed"
        Me.lblFeed.Size = New System.Drawing.Size(287, 37)
        Me.lblFeed.TabIndex = 5
        Me.lblFeed.Tag = "-"
        Me.lblFeed.Text = "Select feed association for "
        '
        'FeedID
        '
        Me.FeedID.DataPropertyName = "FeedID"
        Me.FeedID.HeaderText = "FeedID"
        Me.FeedID.Name = "FeedID"
        Me.FeedID.ReadOnly = True
        Me.FeedID.Visible = False
        '
        'FeedSource
        '
        Me.FeedSource.DataPropertyName = "FeedSource"
        Me.FeedSource.HeaderText = "Source"
        Me.FeedSource.Name = "FeedSource"
        Me.FeedSource.ReadOnly = True
        Me.FeedSource.Visible = False
        '
        'FeedRef
        '
        Me.FeedRef.DataPropertyName = "FeedRef"
        Me.FeedRef.HeaderText = "Ref"
        Me.FeedRef.MaxInputLength = 50
        Me.FeedRef.Name = "FeedRef"
        Me.FeedRef.ReadOnly = True
        Me.FeedRef.Visible = False
        '
        'FeedName
        '
        Me.FeedName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FeedName.DataPropertyName = "FeedName"
        Me.FeedName.HeaderText = "Feed"
        Me.FeedName.MaxInputLength = 100
        Me.FeedName.Name = "FeedName"
        Me.FeedName.ReadOnly = True
        '
        'FeedTrans
        '
        Me.FeedTrans.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FeedTrans.DataPropertyName = "FeedTrans"
        Me.FeedTrans.HeaderText = "Feed"
        Me.FeedTrans.MaxInputLength = 100
        Me.FeedTrans.Name = "FeedTrans"
        Me.FeedTrans.ReadOnly = True
        Me.FeedTrans.Visible = False
        '
        'frmFeedSelect
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 378)
        Me.Controls.Add(Me.lblFeed)
        Me.Controls.Add(Me.gvSelect)
        Me.Controls.Add(Me.panReturn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeedSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SelFeeds"
        Me.Text = "Select Feeds"
        CType(Me.gvSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panReturn.ResumeLayout(False)
        Me.panReturn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents gvSelect As System.Windows.Forms.DataGridView
    Friend WithEvents panReturn As System.Windows.Forms.Panel
    Friend WithEvents cbxAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblFeed As System.Windows.Forms.Label
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedTrans As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
