<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseImport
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
        Me.panSettings = New System.Windows.Forms.Panel
        Me.lbSettings = New System.Windows.Forms.CheckedListBox
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butClose = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.lblSettings = New System.Windows.Forms.Label
        Me.panSettings.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panSettings
        '
        Me.panSettings.AutoScroll = True
        Me.panSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSettings.Controls.Add(Me.lbSettings)
        Me.panSettings.Location = New System.Drawing.Point(10, 25)
        Me.panSettings.Name = "panSettings"
        Me.panSettings.Size = New System.Drawing.Size(480, 210)
        Me.panSettings.TabIndex = 4
        '
        'lbSettings
        '
        Me.lbSettings.CheckOnClick = True
        Me.lbSettings.FormattingEnabled = True
        Me.lbSettings.Location = New System.Drawing.Point(10, 12)
        Me.lbSettings.Name = "lbSettings"
        Me.lbSettings.Size = New System.Drawing.Size(458, 184)
        Me.lbSettings.TabIndex = 0
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(10, 241)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(480, 42)
        Me.panButtons.TabIndex = 19
        '
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Location = New System.Drawing.Point(242, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 20
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Location = New System.Drawing.Point(173, 10)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 18
        Me.butSave.Tag = "Action.Import"
        Me.butSave.Text = "Import"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.Location = New System.Drawing.Point(12, 9)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(178, 13)
        Me.lblSettings.TabIndex = 20
        Me.lblSettings.Tag = "Message.DBImport"
        Me.lblSettings.Text = "Select the table data to be imported."
        '
        'frmDatabaseImport
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(502, 298)
        Me.Controls.Add(Me.lblSettings)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panSettings)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.DatabaseImport"
        Me.Text = "Database Import"
        Me.panSettings.ResumeLayout(False)
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panSettings As System.Windows.Forms.Panel
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents lbSettings As System.Windows.Forms.CheckedListBox
End Class
