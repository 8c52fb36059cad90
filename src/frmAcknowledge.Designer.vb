<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcknowledge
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
        Me.panAcknowledge = New System.Windows.Forms.Panel
        Me.lblAcknowledge = New System.Windows.Forms.Label
        Me.butOk = New System.Windows.Forms.Button
        Me.lblAppMessage = New System.Windows.Forms.Label
        Me.panAcknowledge.SuspendLayout()
        Me.SuspendLayout()
        '
        'panAcknowledge
        '
        Me.panAcknowledge.AutoScroll = True
        Me.panAcknowledge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAcknowledge.Controls.Add(Me.lblAcknowledge)
        Me.panAcknowledge.Controls.Add(Me.butOk)
        Me.panAcknowledge.Controls.Add(Me.lblAppMessage)
        Me.panAcknowledge.Location = New System.Drawing.Point(10, 12)
        Me.panAcknowledge.Name = "panAcknowledge"
        Me.panAcknowledge.Size = New System.Drawing.Size(480, 157)
        Me.panAcknowledge.TabIndex = 0
        '
        'lblAcknowledge
        '
        Me.lblAcknowledge.Location = New System.Drawing.Point(12, 43)
        Me.lblAcknowledge.Name = "lblAcknowledge"
        Me.lblAcknowledge.Size = New System.Drawing.Size(454, 60)
        Me.lblAcknowledge.TabIndex = 1
        Me.lblAcknowledge.Tag = "Message.AppAcknowledgeThanks"
        Me.lblAcknowledge.Text = "Thank you to the researchers, colleagues and users whose work, data and feedback helped to build this program."
        Me.lblAcknowledge.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butOk.Location = New System.Drawing.Point(208, 120)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 2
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
        Me.lblAppMessage.Tag = "Message.AppAcknowledge"
        Me.lblAppMessage.Text = "Acknowledgements"
        Me.lblAppMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmAcknowledge
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butOk
        Me.ClientSize = New System.Drawing.Size(502, 179)
        Me.Controls.Add(Me.panAcknowledge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcknowledge"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppAcknowledge"
        Me.Text = "Acknowledgements"
        Me.panAcknowledge.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panAcknowledge As System.Windows.Forms.Panel
    Friend WithEvents lblAppMessage As System.Windows.Forms.Label
    Friend WithEvents lblAcknowledge As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
End Class
