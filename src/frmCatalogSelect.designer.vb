<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatalogSelect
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
        Me.lblCatalogComment = New System.Windows.Forms.Label
        Me.lblCatalogName = New System.Windows.Forms.Label
        Me.txtCatalogName = New System.Windows.Forms.TextBox
        Me.lblNewCatalog = New System.Windows.Forms.Label
        Me.lblExistingCatalog = New System.Windows.Forms.Label
        Me.ddCatalog = New System.Windows.Forms.ComboBox
        Me.lblCatalog = New System.Windows.Forms.Label
        Me.txtCatalogComment = New System.Windows.Forms.TextBox
        Me.panReturn.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.butClose.Location = New System.Drawing.Point(219, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 2
        Me.butClose.Tag = "Action.Cancel"
        Me.butClose.Text = "Cancel"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(150, 10)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 1
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panReturn
        '
        Me.panReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReturn.Controls.Add(Me.butClose)
        Me.panReturn.Controls.Add(Me.butOk)
        Me.panReturn.Location = New System.Drawing.Point(12, 218)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(435, 42)
        Me.panReturn.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblCatalogComment)
        Me.Panel1.Controls.Add(Me.lblCatalogName)
        Me.Panel1.Controls.Add(Me.txtCatalogName)
        Me.Panel1.Controls.Add(Me.lblNewCatalog)
        Me.Panel1.Controls.Add(Me.lblExistingCatalog)
        Me.Panel1.Controls.Add(Me.ddCatalog)
        Me.Panel1.Controls.Add(Me.lblCatalog)
        Me.Panel1.Controls.Add(Me.txtCatalogComment)
        Me.Panel1.Location = New System.Drawing.Point(12, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(435, 198)
        Me.Panel1.TabIndex = 0
        '
        'lblCatalogComment
        '
        Me.lblCatalogComment.Location = New System.Drawing.Point(18, 133)
        Me.lblCatalogComment.Name = "lblCatalogComment"
        Me.lblCatalogComment.Size = New System.Drawing.Size(109, 13)
        Me.lblCatalogComment.TabIndex = 7
        Me.lblCatalogComment.Tag = "Label.Description"
        Me.lblCatalogComment.Text = "Description:"
        Me.lblCatalogComment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCatalogName
        '
        Me.lblCatalogName.Location = New System.Drawing.Point(18, 107)
        Me.lblCatalogName.Name = "lblCatalogName"
        Me.lblCatalogName.Size = New System.Drawing.Size(109, 13)
        Me.lblCatalogName.TabIndex = 5
        Me.lblCatalogName.Tag = "Label.Catalog"
        Me.lblCatalogName.Text = "Catalog:"
        Me.lblCatalogName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCatalogName
        '
        Me.txtCatalogName.Location = New System.Drawing.Point(133, 104)
        Me.txtCatalogName.MaxLength = 100
        Me.txtCatalogName.Name = "txtCatalogName"
        Me.txtCatalogName.Size = New System.Drawing.Size(250, 20)
        Me.txtCatalogName.TabIndex = 6
        Me.txtCatalogName.Tag = "-"
        '
        'lblNewCatalog
        '
        Me.lblNewCatalog.Location = New System.Drawing.Point(3, 75)
        Me.lblNewCatalog.Name = "lblNewCatalog"
        Me.lblNewCatalog.Size = New System.Drawing.Size(395, 26)
        Me.lblNewCatalog.TabIndex = 4
        Me.lblNewCatalog.Tag = "Message.CatalogSelect.NewCatalog"
        Me.lblNewCatalog.Text = "- Or -  Enter the name and description to create a new catalog."
        Me.lblNewCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExistingCatalog
        '
        Me.lblExistingCatalog.Location = New System.Drawing.Point(6, 9)
        Me.lblExistingCatalog.Name = "lblExistingCatalog"
        Me.lblExistingCatalog.Size = New System.Drawing.Size(392, 26)
        Me.lblExistingCatalog.TabIndex = 1
        Me.lblExistingCatalog.Tag = "Message.CatalogSelect.ExistingCatalog"
        Me.lblExistingCatalog.Text = "Select an existing catalog from the list."
        Me.lblExistingCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddCatalog
        '
        Me.ddCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCatalog.FormattingEnabled = True
        Me.ddCatalog.Items.AddRange(New Object() {"All"})
        Me.ddCatalog.Location = New System.Drawing.Point(130, 38)
        Me.ddCatalog.Name = "ddCatalog"
        Me.ddCatalog.Size = New System.Drawing.Size(250, 21)
        Me.ddCatalog.TabIndex = 3
        '
        'lblCatalog
        '
        Me.lblCatalog.Location = New System.Drawing.Point(12, 41)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(112, 13)
        Me.lblCatalog.TabIndex = 2
        Me.lblCatalog.Tag = "Label.Catalog"
        Me.lblCatalog.Text = "Catalog:"
        Me.lblCatalog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCatalogComment
        '
        Me.txtCatalogComment.Location = New System.Drawing.Point(133, 130)
        Me.txtCatalogComment.MaxLength = 100
        Me.txtCatalogComment.Multiline = True
        Me.txtCatalogComment.Name = "txtCatalogComment"
        Me.txtCatalogComment.Size = New System.Drawing.Size(250, 50)
        Me.txtCatalogComment.TabIndex = 8
        Me.txtCatalogComment.Tag = "-"
        '
        'frmCatalogSelect
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(459, 272)
        Me.Controls.Add(Me.panReturn)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCatalogSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SelCatalog"
        Me.Text = "Select Catalog"
        Me.panReturn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
    Friend WithEvents lblCatalogComment As System.Windows.Forms.Label
    Friend WithEvents lblCatalogName As System.Windows.Forms.Label
    Friend WithEvents txtCatalogName As System.Windows.Forms.TextBox
    Friend WithEvents lblNewCatalog As System.Windows.Forms.Label
    Friend WithEvents lblExistingCatalog As System.Windows.Forms.Label
    Friend WithEvents ddCatalog As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatalog As System.Windows.Forms.Label
    Friend WithEvents txtCatalogComment As System.Windows.Forms.TextBox
End Class
