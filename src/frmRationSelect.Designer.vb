<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRationSelect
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
        Me.panReturn = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblExistingCatalog = New System.Windows.Forms.Label
        Me.lblNewCatalog = New System.Windows.Forms.Label
        Me.lblCatalogComment = New System.Windows.Forms.Label
        Me.txtCatalogComment = New System.Windows.Forms.TextBox
        Me.lblCatalogName = New System.Windows.Forms.Label
        Me.txtCatalogName = New System.Windows.Forms.TextBox
        Me.ddCatalog = New System.Windows.Forms.ComboBox
        Me.lblCatalog = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblRationName = New System.Windows.Forms.Label
        Me.txtRationName = New System.Windows.Forms.TextBox
        Me.panReturn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        Me.butClose.Location = New System.Drawing.Point(227, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 3
        Me.butClose.Tag = "Action.Cancel"
        Me.butClose.Text = "Cancel"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(158, 10)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 2
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panReturn
        '
        Me.panReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReturn.Controls.Add(Me.butClose)
        Me.panReturn.Controls.Add(Me.butOk)
        Me.panReturn.Location = New System.Drawing.Point(12, 229)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(467, 42)
        Me.panReturn.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblExistingCatalog)
        Me.Panel1.Controls.Add(Me.lblNewCatalog)
        Me.Panel1.Controls.Add(Me.lblCatalogComment)
        Me.Panel1.Controls.Add(Me.txtCatalogComment)
        Me.Panel1.Controls.Add(Me.lblCatalogName)
        Me.Panel1.Controls.Add(Me.txtCatalogName)
        Me.Panel1.Controls.Add(Me.ddCatalog)
        Me.Panel1.Controls.Add(Me.lblCatalog)
        Me.Panel1.Location = New System.Drawing.Point(12, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(467, 172)
        Me.Panel1.TabIndex = 9
        '
        'lblExistingCatalog
        '
        Me.lblExistingCatalog.Location = New System.Drawing.Point(3, 1)
        Me.lblExistingCatalog.Name = "lblExistingCatalog"
        Me.lblExistingCatalog.Size = New System.Drawing.Size(443, 26)
        Me.lblExistingCatalog.TabIndex = 8
        Me.lblExistingCatalog.Tag = "Message.CatalogSelect.ExistingCatalog"
        Me.lblExistingCatalog.Text = "Select an existing catalog from the list."
        Me.lblExistingCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNewCatalog
        '
        Me.lblNewCatalog.Location = New System.Drawing.Point(3, 52)
        Me.lblNewCatalog.Name = "lblNewCatalog"
        Me.lblNewCatalog.Size = New System.Drawing.Size(443, 26)
        Me.lblNewCatalog.TabIndex = 11
        Me.lblNewCatalog.Tag = "Message.CatalogSelect.NewCatalog"
        Me.lblNewCatalog.Text = "- Or -  Enter the name and description to create a new catalog."
        Me.lblNewCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCatalogComment
        '
        Me.lblCatalogComment.Location = New System.Drawing.Point(3, 112)
        Me.lblCatalogComment.Name = "lblCatalogComment"
        Me.lblCatalogComment.Size = New System.Drawing.Size(149, 13)
        Me.lblCatalogComment.TabIndex = 14
        Me.lblCatalogComment.Tag = "Label.Description"
        Me.lblCatalogComment.Text = "Description:"
        Me.lblCatalogComment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCatalogComment
        '
        Me.txtCatalogComment.Location = New System.Drawing.Point(158, 109)
        Me.txtCatalogComment.MaxLength = 100
        Me.txtCatalogComment.Multiline = True
        Me.txtCatalogComment.Name = "txtCatalogComment"
        Me.txtCatalogComment.Size = New System.Drawing.Size(245, 50)
        Me.txtCatalogComment.TabIndex = 15
        Me.txtCatalogComment.Tag = "-"
        '
        'lblCatalogName
        '
        Me.lblCatalogName.Location = New System.Drawing.Point(3, 86)
        Me.lblCatalogName.Name = "lblCatalogName"
        Me.lblCatalogName.Size = New System.Drawing.Size(149, 13)
        Me.lblCatalogName.TabIndex = 12
        Me.lblCatalogName.Tag = "Label.Catalog"
        Me.lblCatalogName.Text = "Catalog:"
        Me.lblCatalogName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCatalogName
        '
        Me.txtCatalogName.Location = New System.Drawing.Point(158, 83)
        Me.txtCatalogName.MaxLength = 100
        Me.txtCatalogName.Name = "txtCatalogName"
        Me.txtCatalogName.Size = New System.Drawing.Size(245, 20)
        Me.txtCatalogName.TabIndex = 13
        Me.txtCatalogName.Tag = "-"
        '
        'ddCatalog
        '
        Me.ddCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCatalog.FormattingEnabled = True
        Me.ddCatalog.Items.AddRange(New Object() {"All"})
        Me.ddCatalog.Location = New System.Drawing.Point(158, 30)
        Me.ddCatalog.Name = "ddCatalog"
        Me.ddCatalog.Size = New System.Drawing.Size(245, 21)
        Me.ddCatalog.TabIndex = 10
        '
        'lblCatalog
        '
        Me.lblCatalog.Location = New System.Drawing.Point(3, 33)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(149, 13)
        Me.lblCatalog.TabIndex = 9
        Me.lblCatalog.Tag = "Label.Catalog"
        Me.lblCatalog.Text = "Catalog:"
        Me.lblCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblRationName)
        Me.Panel2.Controls.Add(Me.txtRationName)
        Me.Panel2.Location = New System.Drawing.Point(12, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(467, 32)
        Me.Panel2.TabIndex = 10
        '
        'lblRationName
        '
        Me.lblRationName.Location = New System.Drawing.Point(3, 8)
        Me.lblRationName.Name = "lblRationName"
        Me.lblRationName.Size = New System.Drawing.Size(149, 13)
        Me.lblRationName.TabIndex = 8
        Me.lblRationName.Tag = "Label.RationName"
        Me.lblRationName.Text = "Ration Name:"
        Me.lblRationName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRationName
        '
        Me.txtRationName.Location = New System.Drawing.Point(158, 5)
        Me.txtRationName.MaxLength = 100
        Me.txtRationName.Name = "txtRationName"
        Me.txtRationName.Size = New System.Drawing.Size(236, 20)
        Me.txtRationName.TabIndex = 9
        Me.txtRationName.Tag = "-"
        '
        'frmRationSelect
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(491, 283)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panReturn)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRationSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SelCatalog"
        Me.Text = "Select Catalog"
        Me.panReturn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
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
    Friend WithEvents panReturn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblExistingCatalog As System.Windows.Forms.Label
    Friend WithEvents lblNewCatalog As System.Windows.Forms.Label
    Friend WithEvents lblCatalogComment As System.Windows.Forms.Label
    Friend WithEvents txtCatalogComment As System.Windows.Forms.TextBox
    Friend WithEvents lblCatalogName As System.Windows.Forms.Label
    Friend WithEvents txtCatalogName As System.Windows.Forms.TextBox
    Friend WithEvents ddCatalog As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatalog As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblRationName As System.Windows.Forms.Label
    Friend WithEvents txtRationName As System.Windows.Forms.TextBox
End Class
