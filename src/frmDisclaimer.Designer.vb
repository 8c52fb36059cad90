<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisclaimer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisclaimer))
        Me.panLanguage = New System.Windows.Forms.Panel()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.chkAccept = New System.Windows.Forms.CheckBox()
        Me.butOk = New System.Windows.Forms.Button()
        Me.lblAppMessage = New System.Windows.Forms.Label()
        Me.panLanguage.SuspendLayout()
        Me.SuspendLayout()
        '
        'panLanguage
        '
        Me.panLanguage.AutoScroll = True
        Me.panLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLanguage.Controls.Add(Me.txtMessage)
        Me.panLanguage.Controls.Add(Me.chkAccept)
        Me.panLanguage.Controls.Add(Me.butOk)
        Me.panLanguage.Controls.Add(Me.lblAppMessage)
        Me.panLanguage.Location = New System.Drawing.Point(10, 12)
        Me.panLanguage.Name = "panLanguage"
        Me.panLanguage.Size = New System.Drawing.Size(522, 350)
        Me.panLanguage.TabIndex = 0
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.Control
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Location = New System.Drawing.Point(14, 14)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(492, 248)
        Me.txtMessage.TabIndex = 5
        Me.txtMessage.TabStop = False
        Me.txtMessage.Tag = "Message.AppDisclaim"
        '
        'chkAccept
        '
        Me.chkAccept.AutoSize = True
        Me.chkAccept.Location = New System.Drawing.Point(104, 280)
        Me.chkAccept.Name = "chkAccept"
        Me.chkAccept.Size = New System.Drawing.Size(313, 17)
        Me.chkAccept.TabIndex = 0
        Me.chkAccept.Tag = "Label.AppDisclaim"
        Me.chkAccept.Text = "Yes, I accept the conditions listed in the Terms of Use above"
        Me.chkAccept.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAccept.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(229, 315)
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
        Me.lblAppMessage.Tag = "Message.AppDisclaim"
        Me.lblAppMessage.Text = resources.GetString("lblAppMessage.Text")
        '
        'frmDisclaimer
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 374)
        Me.Controls.Add(Me.panLanguage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisclaimer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppDisclaim"
        Me.Text = "Application Disclaimer"
        Me.TopMost = True
        Me.panLanguage.ResumeLayout(False)
        Me.panLanguage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panLanguage As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents chkAccept As System.Windows.Forms.CheckBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
End Class
