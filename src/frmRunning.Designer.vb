<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRunning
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
        Me.butCancel = New System.Windows.Forms.Button()
        Me.butPause = New System.Windows.Forms.Button()
        Me.panDirectory = New System.Windows.Forms.Panel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.panDirectory.SuspendLayout()
        Me.SuspendLayout()
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(302, 74)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butPause
        '
        Me.butPause.Location = New System.Drawing.Point(12, 74)
        Me.butPause.Name = "butPause"
        Me.butPause.Size = New System.Drawing.Size(63, 21)
        Me.butPause.TabIndex = 6
        Me.butPause.Tag = "-"
        Me.butPause.Text = "Pause"
        Me.butPause.UseVisualStyleBackColor = True
        Me.butPause.Visible = False
        '
        'panDirectory
        '
        Me.panDirectory.AutoScroll = True
        Me.panDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDirectory.Controls.Add(Me.lblMessage)
        Me.panDirectory.Location = New System.Drawing.Point(12, 12)
        Me.panDirectory.Name = "panDirectory"
        Me.panDirectory.Size = New System.Drawing.Size(642, 53)
        Me.panDirectory.TabIndex = 2
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(640, 51)
        Me.lblMessage.TabIndex = 9
        Me.lblMessage.Tag = "-"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRunning
        '
        Me.AcceptButton = Me.butCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(666, 103)
        Me.Controls.Add(Me.butPause)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.panDirectory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRunning"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AutoBalance"
        Me.Text = "Auto-Balancer"
        Me.panDirectory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butPause As System.Windows.Forms.Button
    Friend WithEvents panDirectory As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
End Class
