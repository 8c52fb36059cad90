<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersion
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
        Me.lblConnection = New System.Windows.Forms.Label
        Me.lblLicense = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.label0 = New System.Windows.Forms.Label
        Me.butOk = New System.Windows.Forms.Button
        Me.lblAppMessage = New System.Windows.Forms.Label
        Me.panDetails = New System.Windows.Forms.Panel
        Me.lblDetails = New System.Windows.Forms.Label
        Me.panLanguage.SuspendLayout()
        Me.panDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'panLanguage
        '
        Me.panLanguage.AutoScroll = True
        Me.panLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLanguage.Controls.Add(Me.lblConnection)
        Me.panLanguage.Controls.Add(Me.lblLicense)
        Me.panLanguage.Controls.Add(Me.Label6)
        Me.panLanguage.Controls.Add(Me.Label7)
        Me.panLanguage.Controls.Add(Me.lblVersion)
        Me.panLanguage.Controls.Add(Me.label0)
        Me.panLanguage.Controls.Add(Me.butOk)
        Me.panLanguage.Controls.Add(Me.lblAppMessage)
        Me.panLanguage.Location = New System.Drawing.Point(10, 12)
        Me.panLanguage.Name = "panLanguage"
        Me.panLanguage.Size = New System.Drawing.Size(480, 157)
        Me.panLanguage.TabIndex = 0
        '
        'lblConnection
        '
        Me.lblConnection.Location = New System.Drawing.Point(232, 83)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(100, 20)
        Me.lblConnection.TabIndex = 11
        Me.lblConnection.Tag = "Label.Connection"
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicense
        '
        Me.lblLicense.Location = New System.Drawing.Point(232, 63)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(100, 20)
        Me.lblLicense.TabIndex = 10
        Me.lblLicense.Tag = "Label.License"
        Me.lblLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(146, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 9
        Me.Label6.Tag = "Label.Connection"
        Me.Label6.Text = "Connection:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(146, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 8
        Me.Label7.Tag = "Label.License"
        Me.Label7.Text = "License:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(232, 43)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(100, 20)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Tag = "Label.Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label0
        '
        Me.label0.Location = New System.Drawing.Point(146, 43)
        Me.label0.Name = "label0"
        Me.label0.Size = New System.Drawing.Size(80, 20)
        Me.label0.TabIndex = 4
        Me.label0.Tag = "Label.Version"
        Me.label0.Text = "Version:"
        Me.label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butOk.Location = New System.Drawing.Point(208, 120)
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
        Me.lblAppMessage.Tag = "Message.AppVersion"
        Me.lblAppMessage.Text = "You are currently running the following version of the program:"
        Me.lblAppMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panDetails
        '
        Me.panDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDetails.Controls.Add(Me.lblDetails)
        Me.panDetails.Location = New System.Drawing.Point(10, 176)
        Me.panDetails.Name = "panDetails"
        Me.panDetails.Size = New System.Drawing.Size(480, 156)
        Me.panDetails.TabIndex = 1
        Me.panDetails.Visible = False
        '
        'lblDetails
        '
        Me.lblDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetails.Location = New System.Drawing.Point(0, 0)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(478, 154)
        Me.lblDetails.TabIndex = 12
        Me.lblDetails.Tag = "-"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmVersion
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butOk
        Me.ClientSize = New System.Drawing.Size(502, 179)
        Me.Controls.Add(Me.panDetails)
        Me.Controls.Add(Me.panLanguage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVersion"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppVersion"
        Me.Text = "Version Information"
        Me.panLanguage.ResumeLayout(False)
        Me.panDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panLanguage As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents label0 As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents panDetails As System.Windows.Forms.Panel
    Friend WithEvents lblDetails As System.Windows.Forms.Label
End Class
