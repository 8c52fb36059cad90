<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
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
        Me.panButtons = New System.Windows.Forms.Panel()
        Me.butOk = New System.Windows.Forms.Button()
        Me.lblAppMessage = New System.Windows.Forms.Label()
        Me.ddAppConnect = New System.Windows.Forms.ComboBox()
        Me.lblAppConnect = New System.Windows.Forms.Label()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.AutoScroll = True
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butOk)
        Me.panButtons.Controls.Add(Me.lblAppMessage)
        Me.panButtons.Controls.Add(Me.ddAppConnect)
        Me.panButtons.Controls.Add(Me.lblAppConnect)
        Me.panButtons.Location = New System.Drawing.Point(10, 12)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(480, 80)
        Me.panButtons.TabIndex = 0
        '
        'butOk
        '
        Me.butOk.Enabled = False
        Me.butOk.Location = New System.Drawing.Point(398, 41)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 3
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'lblAppMessage
        '
        Me.lblAppMessage.Location = New System.Drawing.Point(10, 14)
        Me.lblAppMessage.Name = "lblAppMessage"
        Me.lblAppMessage.Size = New System.Drawing.Size(452, 24)
        Me.lblAppMessage.TabIndex = 0
        Me.lblAppMessage.Tag = "Message.AppCon"
        Me.lblAppMessage.Text = "Select the database to which you would like to connect from the options below."
        '
        'ddAppConnect
        '
        Me.ddAppConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddAppConnect.FormattingEnabled = True
        Me.ddAppConnect.Location = New System.Drawing.Point(82, 41)
        Me.ddAppConnect.Name = "ddAppConnect"
        Me.ddAppConnect.Size = New System.Drawing.Size(308, 21)
        Me.ddAppConnect.Sorted = False
        Me.ddAppConnect.TabIndex = 2
        '
        'lblAppConnect
        '
        Me.lblAppConnect.AutoSize = True
        Me.lblAppConnect.Location = New System.Drawing.Point(10, 44)
        Me.lblAppConnect.Name = "lblAppConnect"
        Me.lblAppConnect.Size = New System.Drawing.Size(66, 13)
        Me.lblAppConnect.TabIndex = 1
        Me.lblAppConnect.Tag = "Label.ConnectTo"
        Me.lblAppConnect.Text = "Connect To:"
        '
        'frmConnect
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 104)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppConn"
        Me.Text = "Database Connection"
        Me.panButtons.ResumeLayout(False)
        Me.panButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents lblAppConnect As System.Windows.Forms.Label
    Friend WithEvents ddAppConnect As System.Windows.Forms.ComboBox
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
End Class
