<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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
        Me.panAccount = New System.Windows.Forms.Panel
        Me.lblNetDbPwd = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblNetDbUid = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butDelete = New System.Windows.Forms.Button
        Me.butClose = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.panName = New System.Windows.Forms.Panel
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblEmailAddr = New System.Windows.Forms.Label
        Me.txtEmailAddr = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.panRole = New System.Windows.Forms.Panel
        Me.ddRoleID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.panAccount.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.panName.SuspendLayout()
        Me.panRole.SuspendLayout()
        Me.SuspendLayout()
        '
        'panAccount
        '
        Me.panAccount.AutoScroll = True
        Me.panAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAccount.Controls.Add(Me.lblNetDbPwd)
        Me.panAccount.Controls.Add(Me.txtPassword)
        Me.panAccount.Controls.Add(Me.lblNetDbUid)
        Me.panAccount.Controls.Add(Me.txtUserName)
        Me.panAccount.Location = New System.Drawing.Point(10, 143)
        Me.panAccount.Name = "panAccount"
        Me.panAccount.Size = New System.Drawing.Size(322, 73)
        Me.panAccount.TabIndex = 9
        '
        'lblNetDbPwd
        '
        Me.lblNetDbPwd.AutoSize = True
        Me.lblNetDbPwd.Location = New System.Drawing.Point(12, 41)
        Me.lblNetDbPwd.Name = "lblNetDbPwd"
        Me.lblNetDbPwd.Size = New System.Drawing.Size(56, 13)
        Me.lblNetDbPwd.TabIndex = 12
        Me.lblNetDbPwd.Tag = "Label.Password"
        Me.lblNetDbPwd.Text = "Password:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(81, 38)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(225, 20)
        Me.txtPassword.TabIndex = 13
        '
        'lblNetDbUid
        '
        Me.lblNetDbUid.AutoSize = True
        Me.lblNetDbUid.Location = New System.Drawing.Point(12, 15)
        Me.lblNetDbUid.Name = "lblNetDbUid"
        Me.lblNetDbUid.Size = New System.Drawing.Size(63, 13)
        Me.lblNetDbUid.TabIndex = 10
        Me.lblNetDbUid.Tag = "Label.UserName"
        Me.lblNetDbUid.Text = "User Name:"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(81, 12)
        Me.txtUserName.MaxLength = 50
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(225, 20)
        Me.txtUserName.TabIndex = 11
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butDelete)
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(10, 279)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(322, 42)
        Me.panButtons.TabIndex = 17
        '
        'butDelete
        '
        Me.butDelete.Enabled = False
        Me.butDelete.Location = New System.Drawing.Point(129, 10)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(63, 21)
        Me.butDelete.TabIndex = 19
        Me.butDelete.Tag = "Action.Delete"
        Me.butDelete.Text = "Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(198, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 20
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Enabled = False
        Me.butSave.Location = New System.Drawing.Point(60, 10)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 18
        Me.butSave.Tag = "Action.Save"
        Me.butSave.Text = "Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'panName
        '
        Me.panName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panName.Controls.Add(Me.lblPhoneNo)
        Me.panName.Controls.Add(Me.txtPhoneNo)
        Me.panName.Controls.Add(Me.lblEmailAddr)
        Me.panName.Controls.Add(Me.txtEmailAddr)
        Me.panName.Controls.Add(Me.lblLastName)
        Me.panName.Controls.Add(Me.txtLastName)
        Me.panName.Controls.Add(Me.lblFirstName)
        Me.panName.Controls.Add(Me.txtFirstName)
        Me.panName.Location = New System.Drawing.Point(10, 12)
        Me.panName.Name = "panName"
        Me.panName.Size = New System.Drawing.Size(322, 125)
        Me.panName.TabIndex = 0
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.AutoSize = True
        Me.lblPhoneNo.Location = New System.Drawing.Point(12, 93)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(58, 13)
        Me.lblPhoneNo.TabIndex = 7
        Me.lblPhoneNo.Tag = "Label.PhoneNo"
        Me.lblPhoneNo.Text = "Phone No:"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(81, 90)
        Me.txtPhoneNo.MaxLength = 20
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(225, 20)
        Me.txtPhoneNo.TabIndex = 8
        '
        'lblEmailAddr
        '
        Me.lblEmailAddr.AutoSize = True
        Me.lblEmailAddr.Location = New System.Drawing.Point(12, 67)
        Me.lblEmailAddr.Name = "lblEmailAddr"
        Me.lblEmailAddr.Size = New System.Drawing.Size(60, 13)
        Me.lblEmailAddr.TabIndex = 5
        Me.lblEmailAddr.Tag = "Label.EmailAddr"
        Me.lblEmailAddr.Text = "Email Addr:"
        '
        'txtEmailAddr
        '
        Me.txtEmailAddr.Location = New System.Drawing.Point(81, 64)
        Me.txtEmailAddr.MaxLength = 100
        Me.txtEmailAddr.Name = "txtEmailAddr"
        Me.txtEmailAddr.Size = New System.Drawing.Size(225, 20)
        Me.txtEmailAddr.TabIndex = 6
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(12, 41)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 3
        Me.lblLastName.Tag = "Label.LastName"
        Me.lblLastName.Text = "Last Name:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(81, 38)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(225, 20)
        Me.txtLastName.TabIndex = 4
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(12, 15)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(60, 13)
        Me.lblFirstName.TabIndex = 1
        Me.lblFirstName.Tag = "Label.FirstName"
        Me.lblFirstName.Text = "First Name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(81, 12)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(225, 20)
        Me.txtFirstName.TabIndex = 2
        '
        'panRole
        '
        Me.panRole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRole.Controls.Add(Me.ddRoleID)
        Me.panRole.Controls.Add(Me.Label1)
        Me.panRole.Location = New System.Drawing.Point(10, 223)
        Me.panRole.Name = "panRole"
        Me.panRole.Size = New System.Drawing.Size(322, 50)
        Me.panRole.TabIndex = 14
        '
        'ddRoleID
        '
        Me.ddRoleID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRoleID.FormattingEnabled = True
        Me.ddRoleID.Location = New System.Drawing.Point(81, 12)
        Me.ddRoleID.Name = "ddRoleID"
        Me.ddRoleID.Size = New System.Drawing.Size(225, 21)
        Me.ddRoleID.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Tag = "Label.Role"
        Me.Label1.Text = "Role:"
        '
        'frmUser
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(344, 332)
        Me.Controls.Add(Me.panRole)
        Me.Controls.Add(Me.panName)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUser"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppUser"
        Me.Text = "User Account"
        Me.TopMost = False
        Me.panAccount.ResumeLayout(False)
        Me.panAccount.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.panName.ResumeLayout(False)
        Me.panName.PerformLayout()
        Me.panRole.ResumeLayout(False)
        Me.panRole.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panAccount As System.Windows.Forms.Panel
    Friend WithEvents lblNetDbPwd As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDbUid As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents panName As System.Windows.Forms.Panel
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddr As System.Windows.Forms.Label
    Friend WithEvents txtEmailAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents panRole As System.Windows.Forms.Panel
    Friend WithEvents ddRoleID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
