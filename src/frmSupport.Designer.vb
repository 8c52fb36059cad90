<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupport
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
        Me.panLanguage = New System.Windows.Forms.Panel
        Me.lblEmail = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.label0 = New System.Windows.Forms.Label
        Me.butOk = New System.Windows.Forms.Button
        Me.lblAppMessage = New System.Windows.Forms.Label
        Me.panLanguage.SuspendLayout()
        Me.SuspendLayout()
        '
        'panLanguage
        '
        Me.panLanguage.AutoScroll = True
        Me.panLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLanguage.Controls.Add(Me.lblEmail)
        Me.panLanguage.Controls.Add(Me.Label6)
        Me.panLanguage.Controls.Add(Me.lblPhone)
        Me.panLanguage.Controls.Add(Me.lblName)
        Me.panLanguage.Controls.Add(Me.Label1)
        Me.panLanguage.Controls.Add(Me.label0)
        Me.panLanguage.Controls.Add(Me.butOk)
        Me.panLanguage.Controls.Add(Me.lblAppMessage)
        Me.panLanguage.Location = New System.Drawing.Point(10, 12)
        Me.panLanguage.Name = "panLanguage"
        Me.panLanguage.Size = New System.Drawing.Size(480, 175)
        Me.panLanguage.TabIndex = 0
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(179, 92)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(287, 20)
        Me.lblEmail.TabIndex = 11
        Me.lblEmail.Tag = ""
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(82, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 20)
        Me.Label6.TabIndex = 9
        Me.Label6.Tag = "Label.EmailAddr"
        Me.Label6.Text = "Email Addr:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhone
        '
        Me.lblPhone.Location = New System.Drawing.Point(179, 72)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(287, 20)
        Me.lblPhone.TabIndex = 7
        Me.lblPhone.Tag = ""
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(179, 52)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(287, 20)
        Me.lblName.TabIndex = 6
        Me.lblName.Tag = ""
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(82, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = "Label.PhoneNo"
        Me.Label1.Text = "Phone No:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label0
        '
        Me.label0.Location = New System.Drawing.Point(82, 52)
        Me.label0.Name = "label0"
        Me.label0.Size = New System.Drawing.Size(91, 20)
        Me.label0.TabIndex = 4
        Me.label0.Tag = "Label.ContactName"
        Me.label0.Text = "ContactName:"
        Me.label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.lblAppMessage.Size = New System.Drawing.Size(454, 29)
        Me.lblAppMessage.TabIndex = 0
        Me.lblAppMessage.Tag = "Message.AppSupport"
        Me.lblAppMessage.Text = "If you need additional support, please contact the following:"
        Me.lblAppMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSupport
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
        Me.Name = "frmSupport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppSupport"
        Me.Text = "Application Support"
        Me.panLanguage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panLanguage As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents label0 As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
End Class
