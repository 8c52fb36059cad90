<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabSample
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
        Me.butClose = New System.Windows.Forms.Button
        Me.butOk = New System.Windows.Forms.Button
        Me.cbClientRef = New System.Windows.Forms.ComboBox
        Me.lblClientRef = New System.Windows.Forms.Label
        Me.gvFeed = New System.Windows.Forms.DataGridView
        Me.panReturn = New System.Windows.Forms.Panel
        Me.cbLabName = New System.Windows.Forms.ComboBox
        Me.lblLabName = New System.Windows.Forms.Label
        Me.lblFeedInformation = New System.Windows.Forms.Label
        Me.gvSamples = New System.Windows.Forms.DataGridView
        Me.panFeed = New System.Windows.Forms.Panel
        Me.lblLabSamples = New System.Windows.Forms.Label
        CType(Me.gvFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panReturn.SuspendLayout()
        CType(Me.gvSamples, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFeed.SuspendLayout()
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
        Me.butClose.Location = New System.Drawing.Point(848, 7)
        Me.butClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(84, 26)
        Me.butClose.TabIndex = 6
        Me.butClose.Tag = "Action.Cancel"
        Me.butClose.Text = "Cancel"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(756, 7)
        Me.butOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(84, 26)
        Me.butOk.TabIndex = 5
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'cbClientRef
        '
        Me.cbClientRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClientRef.FormattingEnabled = True
        Me.cbClientRef.Location = New System.Drawing.Point(444, 9)
        Me.cbClientRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbClientRef.Name = "cbClientRef"
        Me.cbClientRef.Size = New System.Drawing.Size(244, 24)
        Me.cbClientRef.TabIndex = 4
        '
        'lblClientRef
        '
        Me.lblClientRef.AutoSize = True
        Me.lblClientRef.Location = New System.Drawing.Point(364, 12)
        Me.lblClientRef.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(72, 17)
        Me.lblClientRef.TabIndex = 3
        Me.lblClientRef.Tag = "Label.ClientFor"
        Me.lblClientRef.Text = "For Client:"
        '
        'gvFeed
        '
        Me.gvFeed.AllowUserToAddRows = False
        Me.gvFeed.AllowUserToDeleteRows = False
        Me.gvFeed.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvFeed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvFeed.Location = New System.Drawing.Point(-1, -1)
        Me.gvFeed.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gvFeed.MultiSelect = False
        Me.gvFeed.Name = "gvFeed"
        Me.gvFeed.RowHeadersVisible = False
        Me.gvFeed.RowHeadersWidth = 20
        Me.gvFeed.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvFeed.Size = New System.Drawing.Size(933, 86)
        Me.gvFeed.TabIndex = 2
        '
        'panReturn
        '
        Me.panReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReturn.Controls.Add(Me.cbLabName)
        Me.panReturn.Controls.Add(Me.lblLabName)
        Me.panReturn.Controls.Add(Me.cbClientRef)
        Me.panReturn.Controls.Add(Me.lblClientRef)
        Me.panReturn.Controls.Add(Me.butClose)
        Me.panReturn.Controls.Add(Me.butOk)
        Me.panReturn.Location = New System.Drawing.Point(16, 399)
        Me.panReturn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(959, 43)
        Me.panReturn.TabIndex = 5
        '
        'cbLabName
        '
        Me.cbLabName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLabName.FormattingEnabled = True
        Me.cbLabName.Location = New System.Drawing.Point(96, 9)
        Me.cbLabName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbLabName.Name = "cbLabName"
        Me.cbLabName.Size = New System.Drawing.Size(244, 24)
        Me.cbLabName.TabIndex = 2
        '
        'lblLabName
        '
        Me.lblLabName.AutoSize = True
        Me.lblLabName.Location = New System.Drawing.Point(9, 12)
        Me.lblLabName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabName.Name = "lblLabName"
        Me.lblLabName.Size = New System.Drawing.Size(77, 17)
        Me.lblLabName.TabIndex = 1
        Me.lblLabName.Tag = "Label.LabName"
        Me.lblLabName.Text = "Lab Name:"
        '
        'lblFeedInformation
        '
        Me.lblFeedInformation.Location = New System.Drawing.Point(16, 11)
        Me.lblFeedInformation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFeedInformation.Name = "lblFeedInformation"
        Me.lblFeedInformation.Size = New System.Drawing.Size(960, 18)
        Me.lblFeedInformation.TabIndex = 0
        Me.lblFeedInformation.Tag = "Label.FeedInformation"
        Me.lblFeedInformation.Text = "Feed Information"
        '
        'gvSamples
        '
        Me.gvSamples.AllowUserToAddRows = False
        Me.gvSamples.AllowUserToDeleteRows = False
        Me.gvSamples.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvSamples.Location = New System.Drawing.Point(16, 145)
        Me.gvSamples.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gvSamples.MultiSelect = False
        Me.gvSamples.Name = "gvSamples"
        Me.gvSamples.RowHeadersVisible = False
        Me.gvSamples.RowHeadersWidth = 20
        Me.gvSamples.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvSamples.Size = New System.Drawing.Size(960, 246)
        Me.gvSamples.TabIndex = 4
        '
        'panFeed
        '
        Me.panFeed.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.panFeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFeed.Controls.Add(Me.gvFeed)
        Me.panFeed.Location = New System.Drawing.Point(16, 33)
        Me.panFeed.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.panFeed.Name = "panFeed"
        Me.panFeed.Size = New System.Drawing.Size(959, 86)
        Me.panFeed.TabIndex = 1
        '
        'lblLabSamples
        '
        Me.lblLabSamples.Location = New System.Drawing.Point(16, 123)
        Me.lblLabSamples.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabSamples.Name = "lblLabSamples"
        Me.lblLabSamples.Size = New System.Drawing.Size(960, 18)
        Me.lblLabSamples.TabIndex = 3
        Me.lblLabSamples.Tag = "Label.LabSamplesApply"
        Me.lblLabSamples.Text = "Lab Samples (check the lab sample you would like to apply)"
        '
        'frmLabSample
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(992, 457)
        Me.Controls.Add(Me.lblLabSamples)
        Me.Controls.Add(Me.panFeed)
        Me.Controls.Add(Me.gvSamples)
        Me.Controls.Add(Me.lblFeedInformation)
        Me.Controls.Add(Me.panReturn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLabSample"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.LabSamples"
        Me.Text = "Lab Samples"
        CType(Me.gvFeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panReturn.ResumeLayout(False)
        Me.panReturn.PerformLayout()
        CType(Me.gvSamples, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFeed.ResumeLayout(False)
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
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents gvFeed As System.Windows.Forms.DataGridView
    Friend WithEvents panReturn As System.Windows.Forms.Panel
    Friend WithEvents lblFeedInformation As System.Windows.Forms.Label
    Friend WithEvents gvSamples As System.Windows.Forms.DataGridView
    Friend WithEvents panFeed As System.Windows.Forms.Panel
    Friend WithEvents lblLabSamples As System.Windows.Forms.Label
    Friend WithEvents cbClientRef As System.Windows.Forms.ComboBox
    Friend WithEvents cbLabName As System.Windows.Forms.ComboBox
    Friend WithEvents lblLabName As System.Windows.Forms.Label
End Class
