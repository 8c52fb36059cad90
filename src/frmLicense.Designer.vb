<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicense))
        Me.panSettings = New System.Windows.Forms.Panel
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.ddLicenseType = New System.Windows.Forms.ComboBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblLicenseType = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butClose = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.lblResponse = New System.Windows.Forms.Label
        Me.butLicense = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblInstructions2 = New System.Windows.Forms.Label
        Me.panSettings.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panSettings
        '
        Me.panSettings.AutoScroll = True
        Me.panSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSettings.Controls.Add(Me.txtCompanyName)
        Me.panSettings.Controls.Add(Me.lblCompanyName)
        Me.panSettings.Controls.Add(Me.txtPassword)
        Me.panSettings.Controls.Add(Me.lblPassword)
        Me.panSettings.Controls.Add(Me.ddLicenseType)
        Me.panSettings.Controls.Add(Me.txtUserName)
        Me.panSettings.Controls.Add(Me.lblUserName)
        Me.panSettings.Controls.Add(Me.lblLicenseType)
        Me.panSettings.Location = New System.Drawing.Point(11, 169)
        Me.panSettings.Name = "panSettings"
        Me.panSettings.Size = New System.Drawing.Size(480, 95)
        Me.panSettings.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(315, 36)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtPassword.TabIndex = 6
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(249, 39)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 5
        Me.lblPassword.Tag = "Label.Password"
        Me.lblPassword.Text = "Password:"
        '
        'ddLicenseType
        '
        Me.ddLicenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddLicenseType.Location = New System.Drawing.Point(84, 10)
        Me.ddLicenseType.Name = "ddLicenseType"
        Me.ddLicenseType.Size = New System.Drawing.Size(150, 21)
        Me.ddLicenseType.TabIndex = 2
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(84, 36)
        Me.txtUserName.MaxLength = 255
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(150, 20)
        Me.txtUserName.TabIndex = 4
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(10, 39)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(63, 13)
        Me.lblUserName.TabIndex = 3
        Me.lblUserName.Tag = "Label.UserName"
        Me.lblUserName.Text = "User Name:"
        '
        'lblLicenseType
        '
        Me.lblLicenseType.AutoSize = True
        Me.lblLicenseType.Location = New System.Drawing.Point(10, 13)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(47, 13)
        Me.lblLicenseType.TabIndex = 1
        Me.lblLicenseType.Tag = "Label.License"
        Me.lblLicenseType.Text = "License:"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(84, 62)
        Me.txtCompanyName.MaxLength = 255
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(381, 20)
        Me.txtCompanyName.TabIndex = 8
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(10, 65)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(54, 13)
        Me.lblCompanyName.TabIndex = 7
        Me.lblCompanyName.Tag = "Label.Company"
        Me.lblCompanyName.Text = "Company:"
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.lblResponse)
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butLicense)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(11, 270)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(480, 63)
        Me.panButtons.TabIndex = 4
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(402, 32)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 2
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Enabled = False
        Me.butSave.Location = New System.Drawing.Point(402, 7)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 1
        Me.butSave.Tag = "Action.Save"
        Me.butSave.Text = "Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'lblResponse
        '
        Me.lblResponse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResponse.ForeColor = System.Drawing.Color.Red
        Me.lblResponse.Location = New System.Drawing.Point(146, 7)
        Me.lblResponse.Name = "lblResponse"
        Me.lblResponse.Size = New System.Drawing.Size(231, 46)
        Me.lblResponse.TabIndex = 2
        Me.lblResponse.Tag = "-"
        Me.lblResponse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butLicense
        '
        Me.butLicense.Location = New System.Drawing.Point(13, 20)
        Me.butLicense.Name = "butLicense"
        Me.butLicense.Size = New System.Drawing.Size(115, 21)
        Me.butLicense.TabIndex = 1
        Me.butLicense.Tag = "Action.UpdateLicense"
        Me.butLicense.Text = "Update License"
        Me.butLicense.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 9)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(479, 77)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Tag = "Message.LicenseInstructions"
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInstructions2
        '
        Me.lblInstructions2.Location = New System.Drawing.Point(12, 91)
        Me.lblInstructions2.Name = "lblInstructions2"
        Me.lblInstructions2.Size = New System.Drawing.Size(479, 69)
        Me.lblInstructions2.TabIndex = 1
        Me.lblInstructions2.Tag = "Message.LicenseInstructions2"
        Me.lblInstructions2.Text = resources.GetString("lblInstructions2.Text")
        Me.lblInstructions2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLicense
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(503, 345)
        Me.Controls.Add(Me.lblInstructions2)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panSettings)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicense"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppLic"
        Me.Text = "Application License"
        Me.TopMost = True
        Me.panSettings.ResumeLayout(False)
        Me.panSettings.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panSettings As System.Windows.Forms.Panel
    Friend WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents ddLicenseType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents butLicense As System.Windows.Forms.Button
    Friend WithEvents lblResponse As System.Windows.Forms.Label
    Friend WithEvents lblInstructions2 As System.Windows.Forms.Label
End Class
