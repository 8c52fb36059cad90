<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMixInfo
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
        Me.ddFeedType = New System.Windows.Forms.ComboBox
        Me.lblMixInfo = New System.Windows.Forms.Label
        Me.lblTypeClass = New System.Windows.Forms.Label
        Me.txtFeedRef = New System.Windows.Forms.TextBox
        Me.ddFeedClass = New System.Windows.Forms.ComboBox
        Me.lblFeedRef = New System.Windows.Forms.Label
        Me.lblFeedName = New System.Windows.Forms.Label
        Me.txtFeedName = New System.Windows.Forms.TextBox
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
        Me.butClose.Location = New System.Drawing.Point(245, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 3
        Me.butClose.Tag = "Action.Cancel"
        Me.butClose.Text = "Cancel"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(176, 10)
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
        Me.panReturn.Location = New System.Drawing.Point(12, 150)
        Me.panReturn.Name = "panReturn"
        Me.panReturn.Size = New System.Drawing.Size(487, 42)
        Me.panReturn.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ddFeedType)
        Me.Panel1.Controls.Add(Me.lblMixInfo)
        Me.Panel1.Controls.Add(Me.lblTypeClass)
        Me.Panel1.Controls.Add(Me.txtFeedRef)
        Me.Panel1.Controls.Add(Me.ddFeedClass)
        Me.Panel1.Controls.Add(Me.lblFeedRef)
        Me.Panel1.Controls.Add(Me.lblFeedName)
        Me.Panel1.Controls.Add(Me.txtFeedName)
        Me.Panel1.Location = New System.Drawing.Point(12, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(487, 131)
        Me.Panel1.TabIndex = 9
        '
        'ddFeedType
        '
        Me.ddFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedType.FormattingEnabled = True
        Me.ddFeedType.Location = New System.Drawing.Point(174, 93)
        Me.ddFeedType.Name = "ddFeedType"
        Me.ddFeedType.Size = New System.Drawing.Size(98, 21)
        Me.ddFeedType.TabIndex = 14
        '
        'lblMixInfo
        '
        Me.lblMixInfo.Location = New System.Drawing.Point(3, 12)
        Me.lblMixInfo.Name = "lblMixInfo"
        Me.lblMixInfo.Size = New System.Drawing.Size(481, 26)
        Me.lblMixInfo.TabIndex = 8
        Me.lblMixInfo.Tag = "Message.MixInfo"
        Me.lblMixInfo.Text = "Enter the reference code and name for this mix"
        Me.lblMixInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTypeClass
        '
        Me.lblTypeClass.Location = New System.Drawing.Point(44, 96)
        Me.lblTypeClass.Name = "lblTypeClass"
        Me.lblTypeClass.Size = New System.Drawing.Size(124, 13)
        Me.lblTypeClass.TabIndex = 13
        Me.lblTypeClass.Tag = "Label.TypeClass"
        Me.lblTypeClass.Text = "Type/Class:"
        Me.lblTypeClass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFeedRef
        '
        Me.txtFeedRef.Location = New System.Drawing.Point(174, 41)
        Me.txtFeedRef.MaxLength = 50
        Me.txtFeedRef.Name = "txtFeedRef"
        Me.txtFeedRef.Size = New System.Drawing.Size(132, 20)
        Me.txtFeedRef.TabIndex = 10
        '
        'ddFeedClass
        '
        Me.ddFeedClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedClass.FormattingEnabled = True
        Me.ddFeedClass.Location = New System.Drawing.Point(278, 93)
        Me.ddFeedClass.Name = "ddFeedClass"
        Me.ddFeedClass.Size = New System.Drawing.Size(159, 21)
        Me.ddFeedClass.TabIndex = 15
        '
        'lblFeedRef
        '
        Me.lblFeedRef.Location = New System.Drawing.Point(41, 44)
        Me.lblFeedRef.Name = "lblFeedRef"
        Me.lblFeedRef.Size = New System.Drawing.Size(127, 13)
        Me.lblFeedRef.TabIndex = 9
        Me.lblFeedRef.Tag = "Label.MixRef"
        Me.lblFeedRef.Text = "Mix Code:"
        Me.lblFeedRef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFeedName
        '
        Me.lblFeedName.Location = New System.Drawing.Point(41, 70)
        Me.lblFeedName.Name = "lblFeedName"
        Me.lblFeedName.Size = New System.Drawing.Size(127, 13)
        Me.lblFeedName.TabIndex = 11
        Me.lblFeedName.Tag = "Label.MixName"
        Me.lblFeedName.Text = "Mix Name:"
        Me.lblFeedName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFeedName
        '
        Me.txtFeedName.Location = New System.Drawing.Point(174, 67)
        Me.txtFeedName.MaxLength = 100
        Me.txtFeedName.Name = "txtFeedName"
        Me.txtFeedName.Size = New System.Drawing.Size(263, 20)
        Me.txtFeedName.TabIndex = 12
        '
        'frmMixInfo
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(511, 204)
        Me.Controls.Add(Me.panReturn)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMixInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.MixInfo"
        Me.Text = "Mix Information"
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
    Friend WithEvents ddFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents lblMixInfo As System.Windows.Forms.Label
    Friend WithEvents lblTypeClass As System.Windows.Forms.Label
    Friend WithEvents txtFeedRef As System.Windows.Forms.TextBox
    Friend WithEvents ddFeedClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblFeedRef As System.Windows.Forms.Label
    Friend WithEvents lblFeedName As System.Windows.Forms.Label
    Friend WithEvents txtFeedName As System.Windows.Forms.TextBox
End Class
