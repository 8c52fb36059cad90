<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNetwork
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
        Me.panDatabase = New System.Windows.Forms.Panel
        Me.lblNetDbPort = New System.Windows.Forms.Label
        Me.txtNetDbPort = New System.Windows.Forms.TextBox
        Me.lblNetDbPwd = New System.Windows.Forms.Label
        Me.txtNetDbPwd = New System.Windows.Forms.TextBox
        Me.lblNetDbUid = New System.Windows.Forms.Label
        Me.txtNetDbUid = New System.Windows.Forms.TextBox
        Me.lblNetDbLogin = New System.Windows.Forms.Label
        Me.txtNetDbName = New System.Windows.Forms.TextBox
        Me.lblNetDbName = New System.Windows.Forms.Label
        Me.txtNetDbHost = New System.Windows.Forms.TextBox
        Me.lblNetDbHost = New System.Windows.Forms.Label
        Me.panDirectory = New System.Windows.Forms.Panel
        Me.butNetDataDir = New System.Windows.Forms.Button
        Me.txtNetDataDir = New System.Windows.Forms.TextBox
        Me.lblNetDataDir = New System.Windows.Forms.Label
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butClose = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkReqLogin = New System.Windows.Forms.CheckBox
        Me.panDatabase.SuspendLayout()
        Me.panDirectory.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panDatabase
        '
        Me.panDatabase.AutoScroll = True
        Me.panDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDatabase.Controls.Add(Me.lblNetDbPort)
        Me.panDatabase.Controls.Add(Me.txtNetDbPort)
        Me.panDatabase.Controls.Add(Me.lblNetDbPwd)
        Me.panDatabase.Controls.Add(Me.txtNetDbPwd)
        Me.panDatabase.Controls.Add(Me.lblNetDbUid)
        Me.panDatabase.Controls.Add(Me.txtNetDbUid)
        Me.panDatabase.Controls.Add(Me.lblNetDbLogin)
        Me.panDatabase.Controls.Add(Me.txtNetDbName)
        Me.panDatabase.Controls.Add(Me.lblNetDbName)
        Me.panDatabase.Controls.Add(Me.txtNetDbHost)
        Me.panDatabase.Controls.Add(Me.lblNetDbHost)
        Me.panDatabase.Location = New System.Drawing.Point(10, 59)
        Me.panDatabase.Name = "panDatabase"
        Me.panDatabase.Size = New System.Drawing.Size(480, 95)
        Me.panDatabase.TabIndex = 3
        '
        'lblNetDbPort
        '
        Me.lblNetDbPort.AutoSize = True
        Me.lblNetDbPort.Location = New System.Drawing.Point(367, 13)
        Me.lblNetDbPort.Name = "lblNetDbPort"
        Me.lblNetDbPort.Size = New System.Drawing.Size(29, 13)
        Me.lblNetDbPort.TabIndex = 6
        Me.lblNetDbPort.Tag = "Label.Port"
        Me.lblNetDbPort.Text = "Port:"
        '
        'txtNetDbPort
        '
        Me.txtNetDbPort.Location = New System.Drawing.Point(402, 10)
        Me.txtNetDbPort.MaxLength = 10
        Me.txtNetDbPort.Name = "txtNetDbPort"
        Me.txtNetDbPort.Size = New System.Drawing.Size(60, 20)
        Me.txtNetDbPort.TabIndex = 7
        '
        'lblNetDbPwd
        '
        Me.lblNetDbPwd.AutoSize = True
        Me.lblNetDbPwd.Location = New System.Drawing.Point(308, 65)
        Me.lblNetDbPwd.Name = "lblNetDbPwd"
        Me.lblNetDbPwd.Size = New System.Drawing.Size(56, 13)
        Me.lblNetDbPwd.TabIndex = 13
        Me.lblNetDbPwd.Tag = "Label.Password"
        Me.lblNetDbPwd.Text = "Password:"
        '
        'txtNetDbPwd
        '
        Me.txtNetDbPwd.Location = New System.Drawing.Point(370, 62)
        Me.txtNetDbPwd.MaxLength = 50
        Me.txtNetDbPwd.Name = "txtNetDbPwd"
        Me.txtNetDbPwd.Size = New System.Drawing.Size(92, 20)
        Me.txtNetDbPwd.TabIndex = 14
        '
        'lblNetDbUid
        '
        Me.lblNetDbUid.AutoSize = True
        Me.lblNetDbUid.Location = New System.Drawing.Point(134, 65)
        Me.lblNetDbUid.Name = "lblNetDbUid"
        Me.lblNetDbUid.Size = New System.Drawing.Size(63, 13)
        Me.lblNetDbUid.TabIndex = 11
        Me.lblNetDbUid.Tag = "Label.UserName"
        Me.lblNetDbUid.Text = "User Name:"
        '
        'txtNetDbUid
        '
        Me.txtNetDbUid.Location = New System.Drawing.Point(203, 62)
        Me.txtNetDbUid.MaxLength = 50
        Me.txtNetDbUid.Name = "txtNetDbUid"
        Me.txtNetDbUid.Size = New System.Drawing.Size(92, 20)
        Me.txtNetDbUid.TabIndex = 12
        '
        'lblNetDbLogin
        '
        Me.lblNetDbLogin.AutoSize = True
        Me.lblNetDbLogin.Location = New System.Drawing.Point(10, 65)
        Me.lblNetDbLogin.Name = "lblNetDbLogin"
        Me.lblNetDbLogin.Size = New System.Drawing.Size(105, 13)
        Me.lblNetDbLogin.TabIndex = 10
        Me.lblNetDbLogin.Tag = "Label.NetDBLogin"
        Me.lblNetDbLogin.Text = "Net Database Login:"
        '
        'txtNetDbName
        '
        Me.txtNetDbName.Location = New System.Drawing.Point(137, 36)
        Me.txtNetDbName.MaxLength = 8000
        Me.txtNetDbName.Name = "txtNetDbName"
        Me.txtNetDbName.Size = New System.Drawing.Size(325, 20)
        Me.txtNetDbName.TabIndex = 9
        '
        'lblNetDbName
        '
        Me.lblNetDbName.AutoSize = True
        Me.lblNetDbName.Location = New System.Drawing.Point(10, 39)
        Me.lblNetDbName.Name = "lblNetDbName"
        Me.lblNetDbName.Size = New System.Drawing.Size(107, 13)
        Me.lblNetDbName.TabIndex = 8
        Me.lblNetDbName.Tag = "Label.NetDBName"
        Me.lblNetDbName.Text = "Net Database Name:"
        '
        'txtNetDbHost
        '
        Me.txtNetDbHost.Location = New System.Drawing.Point(137, 10)
        Me.txtNetDbHost.MaxLength = 100
        Me.txtNetDbHost.Name = "txtNetDbHost"
        Me.txtNetDbHost.Size = New System.Drawing.Size(211, 20)
        Me.txtNetDbHost.TabIndex = 5
        '
        'lblNetDbHost
        '
        Me.lblNetDbHost.AutoSize = True
        Me.lblNetDbHost.Location = New System.Drawing.Point(10, 13)
        Me.lblNetDbHost.Name = "lblNetDbHost"
        Me.lblNetDbHost.Size = New System.Drawing.Size(104, 13)
        Me.lblNetDbHost.TabIndex = 4
        Me.lblNetDbHost.Tag = "Label.NetDBHost"
        Me.lblNetDbHost.Text = "Net DB Host Server:"
        '
        'panDirectory
        '
        Me.panDirectory.AutoScroll = True
        Me.panDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDirectory.Controls.Add(Me.butNetDataDir)
        Me.panDirectory.Controls.Add(Me.txtNetDataDir)
        Me.panDirectory.Controls.Add(Me.lblNetDataDir)
        Me.panDirectory.Location = New System.Drawing.Point(10, 12)
        Me.panDirectory.Name = "panDirectory"
        Me.panDirectory.Size = New System.Drawing.Size(480, 40)
        Me.panDirectory.TabIndex = 0
        '
        'butNetDataDir
        '
        Me.butNetDataDir.Image = My.Resources.Resources.open
        Me.butNetDataDir.Location = New System.Drawing.Point(441, 11)
        Me.butNetDataDir.Name = "butNetDataDir"
        Me.butNetDataDir.Size = New System.Drawing.Size(21, 19)
        Me.butNetDataDir.TabIndex = 2
        Me.butNetDataDir.UseVisualStyleBackColor = True
        '
        'txtNetDataDir
        '
        Me.txtNetDataDir.Location = New System.Drawing.Point(137, 10)
        Me.txtNetDataDir.MaxLength = 8000
        Me.txtNetDataDir.Name = "txtNetDataDir"
        Me.txtNetDataDir.Size = New System.Drawing.Size(298, 20)
        Me.txtNetDataDir.TabIndex = 1
        '
        'lblNetDataDir
        '
        Me.lblNetDataDir.AutoSize = True
        Me.lblNetDataDir.Location = New System.Drawing.Point(10, 13)
        Me.lblNetDataDir.Name = "lblNetDataDir"
        Me.lblNetDataDir.Size = New System.Drawing.Size(121, 13)
        Me.lblNetDataDir.TabIndex = 0
        Me.lblNetDataDir.Tag = "Label.NetDataDir"
        Me.lblNetDataDir.Text = "Network Data Directory:"
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(10, 204)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(480, 42)
        Me.panButtons.TabIndex = 20
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(242, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 22
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Enabled = False
        Me.butSave.Location = New System.Drawing.Point(173, 10)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 21
        Me.butSave.Tag = "Action.Save"
        Me.butSave.Text = "Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkReqLogin)
        Me.Panel1.Location = New System.Drawing.Point(10, 160)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 40)
        Me.Panel1.TabIndex = 15
        '
        'chkReqLogin
        '
        Me.chkReqLogin.AutoSize = True
        Me.chkReqLogin.Location = New System.Drawing.Point(13, 11)
        Me.chkReqLogin.Name = "chkReqLogin"
        Me.chkReqLogin.Size = New System.Drawing.Size(267, 17)
        Me.chkReqLogin.TabIndex = 16
        Me.chkReqLogin.Tag = "Label.LoginRequired"
        Me.chkReqLogin.Text = "Login Required When Connecting to this Database"
        Me.chkReqLogin.UseVisualStyleBackColor = True
        '
        'frmNetwork
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(501, 258)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panDirectory)
        Me.Controls.Add(Me.panDatabase)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNetwork"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.NetSet"
        Me.Text = "Network Setup"
        Me.panDatabase.ResumeLayout(False)
        Me.panDatabase.PerformLayout()
        Me.panDirectory.ResumeLayout(False)
        Me.panDirectory.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDatabase As System.Windows.Forms.Panel
    Friend WithEvents txtNetDbHost As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDbHost As System.Windows.Forms.Label
    Friend WithEvents lblNetDbUid As System.Windows.Forms.Label
    Friend WithEvents txtNetDbUid As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDbLogin As System.Windows.Forms.Label
    Friend WithEvents txtNetDbName As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDbName As System.Windows.Forms.Label
    Friend WithEvents lblNetDbPwd As System.Windows.Forms.Label
    Friend WithEvents txtNetDbPwd As System.Windows.Forms.TextBox
    Friend WithEvents panDirectory As System.Windows.Forms.Panel
    Friend WithEvents txtNetDataDir As System.Windows.Forms.TextBox
    Friend WithEvents lblNetDataDir As System.Windows.Forms.Label
    Friend WithEvents butNetDataDir As System.Windows.Forms.Button
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkReqLogin As System.Windows.Forms.CheckBox
    Friend WithEvents lblNetDbPort As System.Windows.Forms.Label
    Friend WithEvents txtNetDbPort As System.Windows.Forms.TextBox
End Class
