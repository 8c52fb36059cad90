<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImprove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImprove))
        Me.panLanguage = New System.Windows.Forms.Panel()
        Me.chkImprovement = New System.Windows.Forms.CheckBox()
        Me.butOk = New System.Windows.Forms.Button()
        Me.lblAppMessage = New System.Windows.Forms.Label()
        Me.panLanguage.SuspendLayout()
        Me.SuspendLayout()
        '
        'panLanguage
        '
        Me.panLanguage.AutoScroll = True
        Me.panLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLanguage.Controls.Add(Me.chkImprovement)
        Me.panLanguage.Controls.Add(Me.butOk)
        Me.panLanguage.Controls.Add(Me.lblAppMessage)
        Me.panLanguage.Location = New System.Drawing.Point(10, 12)
        Me.panLanguage.Name = "panLanguage"
        Me.panLanguage.Size = New System.Drawing.Size(480, 175)
        Me.panLanguage.TabIndex = 0
        '
        'chkImprovement
        '
        Me.chkImprovement.AutoSize = True
        Me.chkImprovement.Location = New System.Drawing.Point(61, 101)
        Me.chkImprovement.Name = "chkImprovement"
        Me.chkImprovement.Size = New System.Drawing.Size(357, 17)
        Me.chkImprovement.TabIndex = 4
        Me.chkImprovement.Tag = "Label.AppImprove"
        Me.chkImprovement.Text = "Yes, I would like to participate in the Application Improvement Program"
        Me.chkImprovement.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butOk.Location = New System.Drawing.Point(208, 136)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 3
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'lblAppMessage
        '
        Me.lblAppMessage.Location = New System.Drawing.Point(12, 14)
        Me.lblAppMessage.Name = "lblAppMessage"
        Me.lblAppMessage.Size = New System.Drawing.Size(454, 84)
        Me.lblAppMessage.TabIndex = 0
        Me.lblAppMessage.Tag = "Message.AppImprove"
        Me.lblAppMessage.Text = resources.GetString("lblAppMessage.Text")
        '
        'frmImprove
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butOk
        Me.ClientSize = New System.Drawing.Size(502, 201)
        Me.Controls.Add(Me.panLanguage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImprove"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppImprove"
        Me.Text = "Application Improvement Program"
        Me.panLanguage.ResumeLayout(False)
        Me.panLanguage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panLanguage As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents chkImprovement As System.Windows.Forms.CheckBox
End Class
