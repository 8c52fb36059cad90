<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalnResults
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.panDirectory = New System.Windows.Forms.Panel
        Me.rbCancel = New System.Windows.Forms.RadioButton
        Me.rbViewResults = New System.Windows.Forms.RadioButton
        Me.rbModifyConst = New System.Windows.Forms.RadioButton
        Me.rbBalnList = New System.Windows.Forms.RadioButton
        Me.butOk = New System.Windows.Forms.Button
        Me.panFeeds = New System.Windows.Forms.Panel
        Me.gvConstraints = New System.Windows.Forms.DataGridView
        Me.ConIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Constraint = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Required = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMessage = New System.Windows.Forms.Label
        Me.panDirectory.SuspendLayout()
        Me.panFeeds.SuspendLayout()
        CType(Me.gvConstraints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panDirectory
        '
        Me.panDirectory.AutoScroll = True
        Me.panDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDirectory.Controls.Add(Me.rbCancel)
        Me.panDirectory.Controls.Add(Me.rbViewResults)
        Me.panDirectory.Controls.Add(Me.rbModifyConst)
        Me.panDirectory.Controls.Add(Me.rbBalnList)
        Me.panDirectory.Controls.Add(Me.butOk)
        Me.panDirectory.Location = New System.Drawing.Point(370, 32)
        Me.panDirectory.Name = "panDirectory"
        Me.panDirectory.Padding = New System.Windows.Forms.Padding(5)
        Me.panDirectory.Size = New System.Drawing.Size(215, 280)
        Me.panDirectory.TabIndex = 2
        '
        'rbCancel
        '
        Me.rbCancel.AutoSize = True
        Me.rbCancel.Location = New System.Drawing.Point(8, 77)
        Me.rbCancel.Name = "rbCancel"
        Me.rbCancel.Size = New System.Drawing.Size(150, 17)
        Me.rbCancel.TabIndex = 8
        Me.rbCancel.TabStop = True
        Me.rbCancel.Tag = "Title.CancelBaln"
        Me.rbCancel.Text = "Cancel and return to ration"
        Me.rbCancel.UseVisualStyleBackColor = True
        '
        'rbViewResults
        '
        Me.rbViewResults.AutoSize = True
        Me.rbViewResults.Location = New System.Drawing.Point(8, 31)
        Me.rbViewResults.Name = "rbViewResults"
        Me.rbViewResults.Size = New System.Drawing.Size(139, 17)
        Me.rbViewResults.TabIndex = 7
        Me.rbViewResults.TabStop = True
        Me.rbViewResults.Tag = "Title.ViewAllResults"
        Me.rbViewResults.Text = "View all available results"
        Me.rbViewResults.UseVisualStyleBackColor = True
        '
        'rbModifyConst
        '
        Me.rbModifyConst.AutoSize = True
        Me.rbModifyConst.Location = New System.Drawing.Point(8, 54)
        Me.rbModifyConst.Name = "rbModifyConst"
        Me.rbModifyConst.Size = New System.Drawing.Size(162, 17)
        Me.rbModifyConst.TabIndex = 6
        Me.rbModifyConst.TabStop = True
        Me.rbModifyConst.Tag = "Title.ModifyBalnSettings"
        Me.rbModifyConst.Text = "Modify the constraint settings"
        Me.rbModifyConst.UseVisualStyleBackColor = True
        '
        'rbBalnList
        '
        Me.rbBalnList.AutoSize = True
        Me.rbBalnList.Location = New System.Drawing.Point(8, 8)
        Me.rbBalnList.Name = "rbBalnList"
        Me.rbBalnList.Size = New System.Drawing.Size(160, 17)
        Me.rbBalnList.TabIndex = 5
        Me.rbBalnList.TabStop = True
        Me.rbBalnList.Tag = "Title.AddFromBalnList"
        Me.rbBalnList.Text = "Add feeds from Balancer List"
        Me.rbBalnList.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(8, 249)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(197, 21)
        Me.butOk.TabIndex = 4
        Me.butOk.Tag = "Action.Continue"
        Me.butOk.Text = "Continue"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'panFeeds
        '
        Me.panFeeds.AutoScroll = True
        Me.panFeeds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFeeds.Controls.Add(Me.gvConstraints)
        Me.panFeeds.Location = New System.Drawing.Point(12, 32)
        Me.panFeeds.Name = "panFeeds"
        Me.panFeeds.Size = New System.Drawing.Size(352, 281)
        Me.panFeeds.TabIndex = 0
        '
        'gvConstraints
        '
        Me.gvConstraints.AllowUserToAddRows = False
        Me.gvConstraints.AllowUserToDeleteRows = False
        Me.gvConstraints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvConstraints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ConIndex, Me.Constraint, Me.Total, Me.Required})
        Me.gvConstraints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvConstraints.Location = New System.Drawing.Point(0, 0)
        Me.gvConstraints.MultiSelect = False
        Me.gvConstraints.Name = "gvConstraints"
        Me.gvConstraints.RowHeadersVisible = False
        Me.gvConstraints.RowHeadersWidth = 20
        Me.gvConstraints.Size = New System.Drawing.Size(350, 279)
        Me.gvConstraints.TabIndex = 1
        '
        'ConIndex
        '
        Me.ConIndex.HeaderText = ""
        Me.ConIndex.MaxInputLength = 50
        Me.ConIndex.Name = "ConIndex"
        Me.ConIndex.ReadOnly = True
        Me.ConIndex.Visible = False
        Me.ConIndex.Width = 25
        '
        'Constraint
        '
        Me.Constraint.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Constraint.HeaderText = "Constraint"
        Me.Constraint.MaxInputLength = 8000
        Me.Constraint.Name = "Constraint"
        Me.Constraint.ReadOnly = True
        '
        'Total
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.Total.DefaultCellStyle = DataGridViewCellStyle3
        Me.Total.HeaderText = "Total"
        Me.Total.MaxInputLength = 10
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 65
        '
        'Required
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Required.DefaultCellStyle = DataGridViewCellStyle4
        Me.Required.HeaderText = "Required"
        Me.Required.MaxInputLength = 10
        Me.Required.Name = "Required"
        Me.Required.ReadOnly = True
        Me.Required.Width = 65
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(642, 20)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Tag = "Message.NoSolutions"
        Me.lblMessage.Text = "No exact solution was found.  The best result is identified below.  Please select" & _
            " the desired course of action."
        '
        'frmBalnResults
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 324)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.panFeeds)
        Me.Controls.Add(Me.panDirectory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResults"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AutoBalance"
        Me.Text = "Auto-Balancer"
        Me.panDirectory.ResumeLayout(False)
        Me.panDirectory.PerformLayout()
        Me.panFeeds.ResumeLayout(False)
        CType(Me.gvConstraints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDirectory As System.Windows.Forms.Panel
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents panFeeds As System.Windows.Forms.Panel
    Friend WithEvents gvConstraints As System.Windows.Forms.DataGridView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents ConIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Constraint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Required As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbBalnList As System.Windows.Forms.RadioButton
    Friend WithEvents rbModifyConst As System.Windows.Forms.RadioButton
    Friend WithEvents rbCancel As System.Windows.Forms.RadioButton
    Friend WithEvents rbViewResults As System.Windows.Forms.RadioButton
End Class
