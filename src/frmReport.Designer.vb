<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
        Me.toolForm = New System.Windows.Forms.ToolStrip()
        Me.sepHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.rvReport = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.toolForm.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolForm
        '
        Me.toolForm.Dock = System.Windows.Forms.DockStyle.None
        Me.toolForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sepHelp, Me.mnuExit})
        Me.toolForm.Location = New System.Drawing.Point(0, 0)
        Me.toolForm.Name = "toolForm"
        Me.toolForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.toolForm.Size = New System.Drawing.Size(662, 25)
        Me.toolForm.Stretch = True
        Me.toolForm.TabIndex = 5
        '
        'sepHelp
        '
        Me.sepHelp.Name = "sepHelp"
        Me.sepHelp.Size = New System.Drawing.Size(6, 25)
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.close
        Me.mnuExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(46, 22)
        Me.mnuExit.Tag = "Action.Exit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuExit.ToolTipText = "Close this form"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.rvReport)
        Me.ToolStripContainer1.ContentPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(662, 331)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(662, 381)
        Me.ToolStripContainer1.TabIndex = 6
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolForm)
        '
        'rvReport
        '
        Me.rvReport.AutoSize = True
        Me.rvReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.rvReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvReport.Location = New System.Drawing.Point(0, 0)
        Me.rvReport.Name = "rvReport"
        Me.rvReport.ShowDocumentMapButton = False
        Me.rvReport.Size = New System.Drawing.Size(662, 331)
        Me.rvReport.TabIndex = 1
        Me.rvReport.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(662, 381)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Name = "frmReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.toolForm.ResumeLayout(False)
        Me.toolForm.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents toolForm As System.Windows.Forms.ToolStrip
    Friend WithEvents sepHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents rvReport As Microsoft.Reporting.WinForms.ReportViewer
End Class
