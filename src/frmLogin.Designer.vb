<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butCancel = New System.Windows.Forms.Button
        Me.lblNetDbPwd = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblNetDbUid = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.butOk = New System.Windows.Forms.Button
        Me.lblAppMessage = New System.Windows.Forms.Label
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.AutoScroll = True
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butCancel)
        Me.panButtons.Controls.Add(Me.lblNetDbPwd)
        Me.panButtons.Controls.Add(Me.txtPassword)
        Me.panButtons.Controls.Add(Me.lblNetDbUid)
        Me.panButtons.Controls.Add(Me.txtUserName)
        Me.panButtons.Controls.Add(Me.butOk)
        Me.panButtons.Controls.Add(Me.lblAppMessage)
        Me.panButtons.Location = New System.Drawing.Point(10, 10)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(322, 104)
        Me.panButtons.TabIndex = 0
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(242, 68)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'lblNetDbPwd
        '
        Me.lblNetDbPwd.AutoSize = True
        Me.lblNetDbPwd.Location = New System.Drawing.Point(10, 71)
        Me.lblNetDbPwd.Name = "lblNetDbPwd"
        Me.lblNetDbPwd.Size = New System.Drawing.Size(56, 13)
        Me.lblNetDbPwd.TabIndex = 3
        Me.lblNetDbPwd.Tag = "Label.Password"
        Me.lblNetDbPwd.Text = "Password:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(79, 68)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(157, 20)
        Me.txtPassword.TabIndex = 4
        '
        'lblNetDbUid
        '
        Me.lblNetDbUid.AutoSize = True
        Me.lblNetDbUid.Location = New System.Drawing.Point(10, 45)
        Me.lblNetDbUid.Name = "lblNetDbUid"
        Me.lblNetDbUid.Size = New System.Drawing.Size(63, 13)
        Me.lblNetDbUid.TabIndex = 1
        Me.lblNetDbUid.Tag = "Label.UserName"
        Me.lblNetDbUid.Text = "User Name:"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(79, 42)
        Me.txtUserName.MaxLength = 50
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(157, 20)
        Me.txtUserName.TabIndex = 2
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(242, 42)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 5
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'lblAppMessage
        '
        Me.lblAppMessage.Location = New System.Drawing.Point(10, 14)
        Me.lblAppMessage.Name = "lblAppMessage"
        Me.lblAppMessage.Size = New System.Drawing.Size(295, 24)
        Me.lblAppMessage.TabIndex = 0
        Me.lblAppMessage.Tag = "Message.Login"
        Me.lblAppMessage.Text = "Enter your login information"
        '
        'frmLogin
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(344, 126)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppLogin"
        Me.Text = "Application Login"
        Me.panButtons.ResumeLayout(False)
        Me.panButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents lblNetDbPwd As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDbUid As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents butCancel As System.Windows.Forms.Button
End Class
