<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMixReport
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
        Me.butCancel = New System.Windows.Forms.Button()
        Me.butOk = New System.Windows.Forms.Button()
        Me.panOptions = New System.Windows.Forms.Panel()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.lbReport = New System.Windows.Forms.ListBox()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butDelete)
        Me.panButtons.Controls.Add(Me.butCancel)
        Me.panButtons.Controls.Add(Me.butOk)
        Me.panButtons.Location = New System.Drawing.Point(12, 260)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(220, 42)
        Me.panButtons.TabIndex = 100
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(147, 10)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(63, 21)
        Me.butCancel.TabIndex = 103
        Me.butCancel.Tag = "Action.Cancel"
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(9, 10)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(63, 21)
        Me.butOk.TabIndex = 101
        Me.butOk.Tag = "Action.Ok"
        Me.butOk.Text = "Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panOptions
        '
        Me.panOptions.AutoScroll = True
        Me.panOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOptions.Location = New System.Drawing.Point(247, 13)
        Me.panOptions.Name = "panOptions"
        Me.panOptions.Size = New System.Drawing.Size(451, 289)
        Me.panOptions.TabIndex = 10
        '
        'lblReport
        '
        Me.lblReport.Location = New System.Drawing.Point(12, 13)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(220, 24)
        Me.lblReport.TabIndex = 0
        Me.lblReport.Tag = "Message.ReportSelect"
        Me.lblReport.Text = "Select the desired report"
        '
        'lbReport
        '
        Me.lbReport.FormattingEnabled = True
        Me.lbReport.Location = New System.Drawing.Point(12, 40)
        Me.lbReport.Name = "lbReport"
        Me.lbReport.Size = New System.Drawing.Size(220, 212)
        Me.lbReport.TabIndex = 1
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(78, 10)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(63, 21)
        Me.butDelete.TabIndex = 102
        Me.butDelete.Tag = "Action.Delete"
        Me.butDelete.Text = "Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'frmMixReport
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(710, 314)
        Me.Controls.Add(Me.lbReport)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.panOptions)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMixReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "-"
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents panOptions As System.Windows.Forms.Panel
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents lbReport As System.Windows.Forms.ListBox
    Friend WithEvents butDelete As System.Windows.Forms.Button
End Class
