<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedsSelect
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
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butOk = New System.Windows.Forms.Button()
        Me.panCriteria = New System.Windows.Forms.Panel()
        Me.ddTableSource = New System.Windows.Forms.ComboBox()
        Me.clbFeedType = New System.Windows.Forms.ListBox()
        Me.lblFeedType = New System.Windows.Forms.Label()
        Me.clbMillRef = New System.Windows.Forms.ListBox()
        Me.lblMillRef = New System.Windows.Forms.Label()
        Me.clbClientRef = New System.Windows.Forms.ListBox()
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.clbFeedSource = New System.Windows.Forms.ListBox()
        Me.lblFeedSource = New System.Windows.Forms.Label()
        Me.gvSelect = New System.Windows.Forms.DataGridView()
        Me.panReturn = New System.Windows.Forms.Panel()
        Me.butClear = New System.Windows.Forms.Button()
        Me.panSelect = New System.Windows.Forms.Panel()
        Me.butUnSelect = New System.Windows.Forms.Button()
        Me.butSelect = New System.Windows.Forms.Button()
        Me.lbReturn = New System.Windows.Forms.ListBox()
        Me.Checked = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FeedID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FeedTrans = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panCriteria.SuspendLayout()
        CType(Me.gvSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panReturn.SuspendLayout()
        Me.panSelect.SuspendLayout()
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
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Location = New System.Drawing.Point(147, 2)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 3
        Me.butClose.Tag = "Action.Cancel"
        Me.butClose.Text = "Cancel"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(78, 2)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 2
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panCriteria
        '
        Me.panCriteria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCriteria.Controls.Add(Me.ddTableSource)
        Me.panCriteria.Controls.Add(Me.clbFeedType)
        Me.panCriteria.Controls.Add(Me.lblFeedType)
        Me.panCriteria.Controls.Add(Me.clbMillRef)
        Me.panCriteria.Controls.Add(Me.lblMillRef)
        Me.panCriteria.Controls.Add(Me.clbClientRef)
        Me.panCriteria.Controls.Add(Me.lblClientRef)
        Me.panCriteria.Controls.Add(Me.clbFeedSource)
        Me.panCriteria.Controls.Add(Me.lblFeedSource)
        Me.panCriteria.Location = New System.Drawing.Point(12, 12)
        Me.panCriteria.Name = "panCriteria"
        Me.panCriteria.Size = New System.Drawing.Size(200, 400)
        Me.panCriteria.TabIndex = 0
        '
        'ddTableSource
        '
        Me.ddTableSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddTableSource.FormattingEnabled = True
        Me.ddTableSource.Location = New System.Drawing.Point(6, 9)
        Me.ddTableSource.Name = "ddTableSource"
        Me.ddTableSource.Size = New System.Drawing.Size(186, 21)
        Me.ddTableSource.TabIndex = 0
        '
        'clbFeedType
        '
        Me.clbFeedType.FormattingEnabled = True
        Me.clbFeedType.Location = New System.Drawing.Point(6, 141)
        Me.clbFeedType.Name = "clbFeedType"
        Me.clbFeedType.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.clbFeedType.Size = New System.Drawing.Size(186, 69)
        Me.clbFeedType.TabIndex = 4
        '
        'lblFeedType
        '
        Me.lblFeedType.AutoSize = True
        Me.lblFeedType.Location = New System.Drawing.Point(3, 125)
        Me.lblFeedType.Name = "lblFeedType"
        Me.lblFeedType.Size = New System.Drawing.Size(61, 13)
        Me.lblFeedType.TabIndex = 3
        Me.lblFeedType.Tag = "Label.FeedType"
        Me.lblFeedType.Text = "Feed Type:"
        '
        'clbMillRef
        '
        Me.clbMillRef.FormattingEnabled = True
        Me.clbMillRef.Location = New System.Drawing.Point(6, 317)
        Me.clbMillRef.Name = "clbMillRef"
        Me.clbMillRef.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.clbMillRef.Size = New System.Drawing.Size(186, 69)
        Me.clbMillRef.TabIndex = 8
        '
        'lblMillRef
        '
        Me.lblMillRef.AutoSize = True
        Me.lblMillRef.Location = New System.Drawing.Point(3, 301)
        Me.lblMillRef.Name = "lblMillRef"
        Me.lblMillRef.Size = New System.Drawing.Size(71, 13)
        Me.lblMillRef.TabIndex = 7
        Me.lblMillRef.Tag = "Label.MillAssigned"
        Me.lblMillRef.Text = "Assigned Mill:"
        '
        'clbClientRef
        '
        Me.clbClientRef.FormattingEnabled = True
        Me.clbClientRef.Location = New System.Drawing.Point(6, 230)
        Me.clbClientRef.Name = "clbClientRef"
        Me.clbClientRef.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.clbClientRef.Size = New System.Drawing.Size(186, 69)
        Me.clbClientRef.TabIndex = 6
        '
        'lblClientRef
        '
        Me.lblClientRef.AutoSize = True
        Me.lblClientRef.Location = New System.Drawing.Point(3, 213)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(54, 13)
        Me.lblClientRef.TabIndex = 5
        Me.lblClientRef.Tag = "Label.ClientFor"
        Me.lblClientRef.Text = "For Client:"
        '
        'clbFeedSource
        '
        Me.clbFeedSource.FormattingEnabled = True
        Me.clbFeedSource.Location = New System.Drawing.Point(6, 54)
        Me.clbFeedSource.Name = "clbFeedSource"
        Me.clbFeedSource.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.clbFeedSource.Size = New System.Drawing.Size(186, 69)
        Me.clbFeedSource.TabIndex = 2
        '
        'lblFeedSource
        '
        Me.lblFeedSource.AutoSize = True
        Me.lblFeedSource.Location = New System.Drawing.Point(3, 38)
        Me.lblFeedSource.Name = "lblFeedSource"
        Me.lblFeedSource.Size = New System.Drawing.Size(44, 13)
        Me.lblFeedSource.TabIndex = 1
        Me.lblFeedSource.Tag = "Label.Source"
        Me.lblFeedSource.Text = "Source:"
        '
        'gvSelect
        '
        Me.gvSelect.AllowUserToAddRows = False
        Me.gvSelect.AllowUserToDeleteRows = False
        Me.gvSelect.AllowUserToOrderColumns = True
        Me.gvSelect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvSelect.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Checked, Me.FeedID, Me.FeedSource, Me.FeedRef, Me.FeedName, Me.FeedTrans})
        Me.gvSelect.Location = New System.Drawing.Point(218, 12)
        Me.gvSelect.MultiSelect = False
        Me.gvSelect.Name = "gvSelect"
        Me.gvSelect.RowHeadersVisible = False
        Me.gvSelect.RowHeadersWidth = 20
        Me.gvSelect.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvSelect.Size = New System.Drawing.Size(288, 368)
        Me.gvSelect.TabIndex = 1
        '
        'panReturn
        '
        Me.panReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReturn.Controls.Add(Me.butClear)
        Me.panReturn.Controls.Add(Me.butClose)
        Me.panReturn.Controls.Add(Me.butOk)
        Me.panReturn.Location = New System.Drawing.Point(512, 385)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(220, 27)
        Me.panReturn.TabIndex = 4
        '
        'butClear
        '
        Me.butClear.Location = New System.Drawing.Point(9, 2)
        Me.butClear.Name = "butClear"
        Me.butClear.Size = New System.Drawing.Size(63, 21)
        Me.butClear.TabIndex = 1
        Me.butClear.Tag = "Action.Clear"
        Me.butClear.Text = "Clear"
        Me.butClear.UseVisualStyleBackColor = True
        '
        'panSelect
        '
        Me.panSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSelect.Controls.Add(Me.butUnSelect)
        Me.panSelect.Controls.Add(Me.butSelect)
        Me.panSelect.Location = New System.Drawing.Point(218, 385)
        Me.panSelect.Name = "panSelect"
        Me.panSelect.Size = New System.Drawing.Size(288, 27)
        Me.panSelect.TabIndex = 2
        '
        'butUnSelect
        '
        Me.butUnSelect.Location = New System.Drawing.Point(146, 2)
        Me.butUnSelect.Name = "butUnSelect"
        Me.butUnSelect.Size = New System.Drawing.Size(100, 21)
        Me.butUnSelect.TabIndex = 2
        Me.butUnSelect.Tag = "Action.UnSelectAll"
        Me.butUnSelect.Text = "Unselect All"
        Me.butUnSelect.UseVisualStyleBackColor = True
        '
        'butSelect
        '
        Me.butSelect.Location = New System.Drawing.Point(40, 2)
        Me.butSelect.Name = "butSelect"
        Me.butSelect.Size = New System.Drawing.Size(100, 21)
        Me.butSelect.TabIndex = 1
        Me.butSelect.Tag = "Action.SelectAll"
        Me.butSelect.Text = "Select All"
        Me.butSelect.UseVisualStyleBackColor = True
        '
        'lbReturn
        '
        Me.lbReturn.FormattingEnabled = True
        Me.lbReturn.Location = New System.Drawing.Point(512, 12)
        Me.lbReturn.Name = "lbReturn"
        Me.lbReturn.Size = New System.Drawing.Size(220, 368)
        Me.lbReturn.TabIndex = 3
        '
        'Checked
        '
        Me.Checked.DataPropertyName = "Checked"
        Me.Checked.FalseValue = "0"
        Me.Checked.HeaderText = ""
        Me.Checked.IndeterminateValue = "0"
        Me.Checked.Name = "Checked"
        Me.Checked.TrueValue = "1"
        Me.Checked.Width = 25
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
        'frmFeedsSelect
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(744, 424)
        Me.Controls.Add(Me.lbReturn)
        Me.Controls.Add(Me.panSelect)
        Me.Controls.Add(Me.gvSelect)
        Me.Controls.Add(Me.panCriteria)
        Me.Controls.Add(Me.panReturn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeedsSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SelFeeds"
        Me.Text = "Select Feeds"
        Me.panCriteria.ResumeLayout(False)
        Me.panCriteria.PerformLayout()
        CType(Me.gvSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panReturn.ResumeLayout(False)
        Me.panSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents panCriteria As System.Windows.Forms.Panel
    Friend WithEvents clbFeedType As System.Windows.Forms.ListBox
    Friend WithEvents lblFeedType As System.Windows.Forms.Label
    Friend WithEvents clbMillRef As System.Windows.Forms.ListBox
    Friend WithEvents lblMillRef As System.Windows.Forms.Label
    Friend WithEvents clbClientRef As System.Windows.Forms.ListBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents clbFeedSource As System.Windows.Forms.ListBox
    Friend WithEvents lblFeedSource As System.Windows.Forms.Label
    Friend WithEvents gvSelect As System.Windows.Forms.DataGridView
    Friend WithEvents panReturn As System.Windows.Forms.Panel
    Friend WithEvents panSelect As System.Windows.Forms.Panel
    Friend WithEvents butUnSelect As System.Windows.Forms.Button
    Friend WithEvents butSelect As System.Windows.Forms.Button
    Friend WithEvents butClear As System.Windows.Forms.Button
    Friend WithEvents lbReturn As System.Windows.Forms.ListBox
    Friend WithEvents ddTableSource As System.Windows.Forms.ComboBox
    Friend WithEvents Checked As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedTrans As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
