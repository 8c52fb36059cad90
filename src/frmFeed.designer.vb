<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeed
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panButtons = New System.Windows.Forms.Panel()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butSave = New System.Windows.Forms.Button()
        Me.txtFeedSource = New System.Windows.Forms.TextBox()
        Me.lblProcessFactor = New System.Windows.Forms.Label()
        Me.txtProcessFactor = New System.Windows.Forms.TextBox()
        Me.panName = New System.Windows.Forms.Panel()
        Me.ddClientRef = New System.Windows.Forms.ComboBox()
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.chkStocked = New System.Windows.Forms.CheckBox()
        Me.ddMillRef = New System.Windows.Forms.ComboBox()
        Me.lblMillRef = New System.Windows.Forms.Label()
        Me.lblFeedName = New System.Windows.Forms.Label()
        Me.txtFeedName = New System.Windows.Forms.TextBox()
        Me.lblFeedRef = New System.Windows.Forms.Label()
        Me.txtFeedRef = New System.Windows.Forms.TextBox()
        Me.panClass = New System.Windows.Forms.Panel()
        Me.ddFeedType = New System.Windows.Forms.ComboBox()
        Me.lblTypeClass = New System.Windows.Forms.Label()
        Me.ddFeedClass = New System.Windows.Forms.ComboBox()
        Me.tabNutrients = New System.Windows.Forms.TabControl()
        Me.lblDMPct = New System.Windows.Forms.Label()
        Me.txtDMPct = New System.Windows.Forms.TextBox()
        Me.panFactor = New System.Windows.Forms.Panel()
        Me.lblLenPct = New System.Windows.Forms.Label()
        Me.txtLenPct = New System.Windows.Forms.TextBox()
        Me.panPrice = New System.Windows.Forms.Panel()
        Me.ddCostUOM = New System.Windows.Forms.ComboBox()
        Me.lblCostAmt = New System.Windows.Forms.Label()
        Me.txtCostAmt = New System.Windows.Forms.TextBox()
        Me.lblCostUOM = New System.Windows.Forms.Label()
        Me.VitDigest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VitDigestField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VitValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VitValueField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FatDigest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FatDigestField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FatValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FatValueField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FatName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panButtons.SuspendLayout()
        Me.panName.SuspendLayout()
        Me.panClass.SuspendLayout()
        Me.panFactor.SuspendLayout()
        Me.panPrice.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butDelete)
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Controls.Add(Me.txtFeedSource)
        Me.panButtons.Location = New System.Drawing.Point(12, 370)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(720, 42)
        Me.panButtons.TabIndex = 5
        '
        'butDelete
        '
        Me.butDelete.Enabled = False
        Me.butDelete.Location = New System.Drawing.Point(303, 10)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(63, 21)
        Me.butDelete.TabIndex = 3
        Me.butDelete.Tag = "Action.Delete"
        Me.butDelete.Text = "Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Location = New System.Drawing.Point(372, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 4
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Enabled = False
        Me.butSave.Location = New System.Drawing.Point(234, 10)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 2
        Me.butSave.Tag = "Action.Update"
        Me.butSave.Text = "Update"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'txtFeedSource
        '
        Me.txtFeedSource.Location = New System.Drawing.Point(603, 11)
        Me.txtFeedSource.MaxLength = 10
        Me.txtFeedSource.Name = "txtFeedSource"
        Me.txtFeedSource.Size = New System.Drawing.Size(56, 20)
        Me.txtFeedSource.TabIndex = 1
        Me.txtFeedSource.Visible = False
        '
        'lblProcessFactor
        '
        Me.lblProcessFactor.AutoSize = True
        Me.lblProcessFactor.Location = New System.Drawing.Point(9, 12)
        Me.lblProcessFactor.Name = "lblProcessFactor"
        Me.lblProcessFactor.Size = New System.Drawing.Size(53, 13)
        Me.lblProcessFactor.TabIndex = 1
        Me.lblProcessFactor.Tag = "Label.PrFactor"
        Me.lblProcessFactor.Text = "Pr Factor:"
        '
        'txtProcessFactor
        '
        Me.txtProcessFactor.Location = New System.Drawing.Point(68, 9)
        Me.txtProcessFactor.MaxLength = 2
        Me.txtProcessFactor.Name = "txtProcessFactor"
        Me.txtProcessFactor.Size = New System.Drawing.Size(50, 20)
        Me.txtProcessFactor.TabIndex = 2
        Me.txtProcessFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panName
        '
        Me.panName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panName.Controls.Add(Me.ddClientRef)
        Me.panName.Controls.Add(Me.lblClientRef)
        Me.panName.Controls.Add(Me.chkStocked)
        Me.panName.Controls.Add(Me.ddMillRef)
        Me.panName.Controls.Add(Me.lblMillRef)
        Me.panName.Controls.Add(Me.lblFeedName)
        Me.panName.Controls.Add(Me.txtFeedName)
        Me.panName.Controls.Add(Me.lblFeedRef)
        Me.panName.Controls.Add(Me.txtFeedRef)
        Me.panName.Location = New System.Drawing.Point(12, 12)
        Me.panName.Name = "panName"
        Me.panName.Padding = New System.Windows.Forms.Padding(6)
        Me.panName.Size = New System.Drawing.Size(342, 122)
        Me.panName.TabIndex = 1
        '
        'ddClientRef
        '
        Me.ddClientRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddClientRef.FormattingEnabled = True
        Me.ddClientRef.Items.AddRange(New Object() {"All"})
        Me.ddClientRef.Location = New System.Drawing.Point(82, 61)
        Me.ddClientRef.Name = "ddClientRef"
        Me.ddClientRef.Size = New System.Drawing.Size(249, 21)
        Me.ddClientRef.TabIndex = 7
        '
        'lblClientRef
        '
        Me.lblClientRef.AutoSize = True
        Me.lblClientRef.Location = New System.Drawing.Point(10, 64)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(54, 13)
        Me.lblClientRef.TabIndex = 6
        Me.lblClientRef.Tag = "Label.ClientFor"
        Me.lblClientRef.Text = "For Client:"
        '
        'chkStocked
        '
        Me.chkStocked.AutoSize = True
        Me.chkStocked.Location = New System.Drawing.Point(265, 37)
        Me.chkStocked.Name = "chkStocked"
        Me.chkStocked.Size = New System.Drawing.Size(66, 17)
        Me.chkStocked.TabIndex = 5
        Me.chkStocked.Tag = "Title.Stocked"
        Me.chkStocked.Text = "Stocked"
        Me.chkStocked.UseVisualStyleBackColor = True
        '
        'ddMillRef
        '
        Me.ddMillRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddMillRef.FormattingEnabled = True
        Me.ddMillRef.Items.AddRange(New Object() {"All"})
        Me.ddMillRef.Location = New System.Drawing.Point(82, 88)
        Me.ddMillRef.Name = "ddMillRef"
        Me.ddMillRef.Size = New System.Drawing.Size(249, 21)
        Me.ddMillRef.TabIndex = 9
        '
        'lblMillRef
        '
        Me.lblMillRef.AutoSize = True
        Me.lblMillRef.Location = New System.Drawing.Point(10, 91)
        Me.lblMillRef.Name = "lblMillRef"
        Me.lblMillRef.Size = New System.Drawing.Size(71, 13)
        Me.lblMillRef.TabIndex = 8
        Me.lblMillRef.Tag = "Label.MillAssigned"
        Me.lblMillRef.Text = "Assigned Mill:"
        '
        'lblFeedName
        '
        Me.lblFeedName.AutoSize = True
        Me.lblFeedName.Location = New System.Drawing.Point(10, 12)
        Me.lblFeedName.Name = "lblFeedName"
        Me.lblFeedName.Size = New System.Drawing.Size(65, 13)
        Me.lblFeedName.TabIndex = 1
        Me.lblFeedName.Tag = "Label.FeedName"
        Me.lblFeedName.Text = "Feed Name:"
        '
        'txtFeedName
        '
        Me.txtFeedName.Location = New System.Drawing.Point(82, 9)
        Me.txtFeedName.MaxLength = 100
        Me.txtFeedName.Name = "txtFeedName"
        Me.txtFeedName.Size = New System.Drawing.Size(249, 20)
        Me.txtFeedName.TabIndex = 2
        '
        'lblFeedRef
        '
        Me.lblFeedRef.AutoSize = True
        Me.lblFeedRef.Location = New System.Drawing.Point(10, 38)
        Me.lblFeedRef.Name = "lblFeedRef"
        Me.lblFeedRef.Size = New System.Drawing.Size(62, 13)
        Me.lblFeedRef.TabIndex = 3
        Me.lblFeedRef.Tag = "Label.FeedRef"
        Me.lblFeedRef.Text = "Feed Code:"
        '
        'txtFeedRef
        '
        Me.txtFeedRef.Location = New System.Drawing.Point(82, 35)
        Me.txtFeedRef.MaxLength = 50
        Me.txtFeedRef.Name = "txtFeedRef"
        Me.txtFeedRef.Size = New System.Drawing.Size(167, 20)
        Me.txtFeedRef.TabIndex = 4
        '
        'panClass
        '
        Me.panClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panClass.Controls.Add(Me.ddFeedType)
        Me.panClass.Controls.Add(Me.lblTypeClass)
        Me.panClass.Controls.Add(Me.ddFeedClass)
        Me.panClass.Location = New System.Drawing.Point(355, 12)
        Me.panClass.Name = "panClass"
        Me.panClass.Padding = New System.Windows.Forms.Padding(6)
        Me.panClass.Size = New System.Drawing.Size(377, 40)
        Me.panClass.TabIndex = 2
        '
        'ddFeedType
        '
        Me.ddFeedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedType.FormattingEnabled = True
        Me.ddFeedType.Location = New System.Drawing.Point(79, 9)
        Me.ddFeedType.Name = "ddFeedType"
        Me.ddFeedType.Size = New System.Drawing.Size(100, 21)
        Me.ddFeedType.TabIndex = 2
        '
        'lblTypeClass
        '
        Me.lblTypeClass.AutoSize = True
        Me.lblTypeClass.Location = New System.Drawing.Point(9, 12)
        Me.lblTypeClass.Name = "lblTypeClass"
        Me.lblTypeClass.Size = New System.Drawing.Size(64, 13)
        Me.lblTypeClass.TabIndex = 1
        Me.lblTypeClass.Tag = "Label.TypeClass"
        Me.lblTypeClass.Text = "Type/Class:"
        '
        'ddFeedClass
        '
        Me.ddFeedClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFeedClass.FormattingEnabled = True
        Me.ddFeedClass.Location = New System.Drawing.Point(180, 9)
        Me.ddFeedClass.Name = "ddFeedClass"
        Me.ddFeedClass.Size = New System.Drawing.Size(186, 21)
        Me.ddFeedClass.TabIndex = 3
        '
        'tabNutrients
        '
        Me.tabNutrients.Location = New System.Drawing.Point(12, 138)
        Me.tabNutrients.Margin = New System.Windows.Forms.Padding(0)
        Me.tabNutrients.Name = "tabNutrients"
        Me.tabNutrients.Padding = New System.Drawing.Point(0, 0)
        Me.tabNutrients.SelectedIndex = 0
        Me.tabNutrients.Size = New System.Drawing.Size(720, 229)
        Me.tabNutrients.TabIndex = 5
        '
        'lblDMPct
        '
        Me.lblDMPct.AutoSize = True
        Me.lblDMPct.Location = New System.Drawing.Point(136, 12)
        Me.lblDMPct.Name = "lblDMPct"
        Me.lblDMPct.Size = New System.Drawing.Size(38, 13)
        Me.lblDMPct.TabIndex = 3
        Me.lblDMPct.Tag = "Label.DMPct"
        Me.lblDMPct.Text = "% DM:"
        Me.lblDMPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDMPct
        '
        Me.txtDMPct.Location = New System.Drawing.Point(180, 9)
        Me.txtDMPct.MaxLength = 10
        Me.txtDMPct.Name = "txtDMPct"
        Me.txtDMPct.Size = New System.Drawing.Size(50, 20)
        Me.txtDMPct.TabIndex = 4
        Me.txtDMPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panFactor
        '
        Me.panFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFactor.Controls.Add(Me.lblLenPct)
        Me.panFactor.Controls.Add(Me.txtLenPct)
        Me.panFactor.Controls.Add(Me.txtProcessFactor)
        Me.panFactor.Controls.Add(Me.lblProcessFactor)
        Me.panFactor.Controls.Add(Me.lblDMPct)
        Me.panFactor.Controls.Add(Me.txtDMPct)
        Me.panFactor.Location = New System.Drawing.Point(355, 53)
        Me.panFactor.Name = "panFactor"
        Me.panFactor.Padding = New System.Windows.Forms.Padding(6)
        Me.panFactor.Size = New System.Drawing.Size(377, 40)
        Me.panFactor.TabIndex = 3
        '
        'lblLenPct
        '
        Me.lblLenPct.AutoSize = True
        Me.lblLenPct.Location = New System.Drawing.Point(251, 12)
        Me.lblLenPct.Name = "lblLenPct"
        Me.lblLenPct.Size = New System.Drawing.Size(58, 13)
        Me.lblLenPct.TabIndex = 5
        Me.lblLenPct.Tag = "Label.LenPct"
        Me.lblLenPct.Text = "% > 32mm:"
        Me.lblLenPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLenPct
        '
        Me.txtLenPct.Location = New System.Drawing.Point(315, 9)
        Me.txtLenPct.MaxLength = 10
        Me.txtLenPct.Name = "txtLenPct"
        Me.txtLenPct.Size = New System.Drawing.Size(51, 20)
        Me.txtLenPct.TabIndex = 6
        Me.txtLenPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panPrice
        '
        Me.panPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPrice.Controls.Add(Me.ddCostUOM)
        Me.panPrice.Controls.Add(Me.lblCostAmt)
        Me.panPrice.Controls.Add(Me.txtCostAmt)
        Me.panPrice.Controls.Add(Me.lblCostUOM)
        Me.panPrice.Location = New System.Drawing.Point(355, 94)
        Me.panPrice.Name = "panPrice"
        Me.panPrice.Padding = New System.Windows.Forms.Padding(6)
        Me.panPrice.Size = New System.Drawing.Size(377, 40)
        Me.panPrice.TabIndex = 4
        '
        'ddCostUOM
        '
        Me.ddCostUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCostUOM.FormattingEnabled = True
        Me.ddCostUOM.Location = New System.Drawing.Point(180, 8)
        Me.ddCostUOM.Name = "ddCostUOM"
        Me.ddCostUOM.Size = New System.Drawing.Size(104, 21)
        Me.ddCostUOM.TabIndex = 4
        '
        'lblCostAmt
        '
        Me.lblCostAmt.AutoSize = True
        Me.lblCostAmt.Location = New System.Drawing.Point(9, 11)
        Me.lblCostAmt.Name = "lblCostAmt"
        Me.lblCostAmt.Size = New System.Drawing.Size(34, 13)
        Me.lblCostAmt.TabIndex = 1
        Me.lblCostAmt.Tag = "Label.CostAmt"
        Me.lblCostAmt.Text = "Price:"
        Me.lblCostAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCostAmt
        '
        Me.txtCostAmt.Location = New System.Drawing.Point(54, 8)
        Me.txtCostAmt.MaxLength = 10
        Me.txtCostAmt.Name = "txtCostAmt"
        Me.txtCostAmt.Size = New System.Drawing.Size(64, 20)
        Me.txtCostAmt.TabIndex = 2
        Me.txtCostAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCostUOM
        '
        Me.lblCostUOM.AutoSize = True
        Me.lblCostUOM.Location = New System.Drawing.Point(136, 11)
        Me.lblCostUOM.Name = "lblCostUOM"
        Me.lblCostUOM.Size = New System.Drawing.Size(35, 13)
        Me.lblCostUOM.TabIndex = 3
        Me.lblCostUOM.Tag = "Label.UOM"
        Me.lblCostUOM.Text = "UOM:"
        '
        'VitDigest
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.NullValue = "0"
        Me.VitDigest.DefaultCellStyle = DataGridViewCellStyle1
        Me.VitDigest.HeaderText = "SI Dig"
        Me.VitDigest.MaxInputLength = 10
        Me.VitDigest.Name = "VitDigest"
        Me.VitDigest.Visible = False
        Me.VitDigest.Width = 70
        '
        'VitDigestField
        '
        Me.VitDigestField.HeaderText = "DigestField"
        Me.VitDigestField.Name = "VitDigestField"
        Me.VitDigestField.Visible = False
        '
        'VitValue
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.VitValue.DefaultCellStyle = DataGridViewCellStyle2
        Me.VitValue.HeaderText = "Value"
        Me.VitValue.MaxInputLength = 10
        Me.VitValue.Name = "VitValue"
        Me.VitValue.Width = 70
        '
        'VitValueField
        '
        Me.VitValueField.HeaderText = "ValueField"
        Me.VitValueField.Name = "VitValueField"
        Me.VitValueField.Visible = False
        '
        'VitName
        '
        Me.VitName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VitName.HeaderText = "Vitamins and Minerals"
        Me.VitName.MaxInputLength = 250
        Me.VitName.Name = "VitName"
        Me.VitName.ReadOnly = True
        '
        'FatDigest
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.FatDigest.DefaultCellStyle = DataGridViewCellStyle3
        Me.FatDigest.HeaderText = "SI Dig"
        Me.FatDigest.MaxInputLength = 10
        Me.FatDigest.Name = "FatDigest"
        Me.FatDigest.Visible = False
        Me.FatDigest.Width = 70
        '
        'FatDigestField
        '
        Me.FatDigestField.HeaderText = "DigestField"
        Me.FatDigestField.Name = "FatDigestField"
        Me.FatDigestField.Visible = False
        '
        'FatValue
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.FatValue.DefaultCellStyle = DataGridViewCellStyle4
        Me.FatValue.HeaderText = "Value"
        Me.FatValue.MaxInputLength = 10
        Me.FatValue.Name = "FatValue"
        Me.FatValue.Width = 70
        '
        'FatValueField
        '
        Me.FatValueField.HeaderText = "ValueField"
        Me.FatValueField.Name = "FatValueField"
        Me.FatValueField.Visible = False
        '
        'FatName
        '
        Me.FatName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FatName.HeaderText = "Fats"
        Me.FatName.MaxInputLength = 250
        Me.FatName.Name = "FatName"
        Me.FatName.ReadOnly = True
        '
        'frmFeed
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(744, 424)
        Me.Controls.Add(Me.panPrice)
        Me.Controls.Add(Me.panFactor)
        Me.Controls.Add(Me.tabNutrients)
        Me.Controls.Add(Me.panName)
        Me.Controls.Add(Me.panClass)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeed"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.SetFeed"
        Me.Text = "Feed Information"
        Me.panButtons.ResumeLayout(False)
        Me.panButtons.PerformLayout()
        Me.panName.ResumeLayout(False)
        Me.panName.PerformLayout()
        Me.panClass.ResumeLayout(False)
        Me.panClass.PerformLayout()
        Me.panFactor.ResumeLayout(False)
        Me.panFactor.PerformLayout()
        Me.panPrice.ResumeLayout(False)
        Me.panPrice.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents panName As System.Windows.Forms.Panel
    Friend WithEvents lblFeedName As System.Windows.Forms.Label
    Friend WithEvents txtFeedName As System.Windows.Forms.TextBox
    Friend WithEvents lblFeedRef As System.Windows.Forms.Label
    Friend WithEvents txtFeedRef As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedSource As System.Windows.Forms.TextBox
    Friend WithEvents ddClientRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents ddMillRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillRef As System.Windows.Forms.Label
    Friend WithEvents panClass As System.Windows.Forms.Panel
    Friend WithEvents ddFeedClass As System.Windows.Forms.ComboBox
    Friend WithEvents ddFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypeClass As System.Windows.Forms.Label
    Friend WithEvents tabNutrients As System.Windows.Forms.TabControl
    Friend WithEvents chkStocked As System.Windows.Forms.CheckBox
    Friend WithEvents lblDMPct As System.Windows.Forms.Label
    Friend WithEvents txtDMPct As System.Windows.Forms.TextBox
    Friend WithEvents lblProcessFactor As System.Windows.Forms.Label
    Friend WithEvents txtProcessFactor As System.Windows.Forms.TextBox
    Friend WithEvents panFactor As System.Windows.Forms.Panel
    Friend WithEvents lblLenPct As System.Windows.Forms.Label
    Friend WithEvents txtLenPct As System.Windows.Forms.TextBox
    Friend WithEvents panPrice As System.Windows.Forms.Panel
    Friend WithEvents lblCostAmt As System.Windows.Forms.Label
    Friend WithEvents txtCostAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblCostUOM As System.Windows.Forms.Label
    Friend WithEvents ddCostUOM As System.Windows.Forms.ComboBox
    Friend WithEvents VitDigest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VitDigestField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VitValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VitValueField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FatDigest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FatDigestField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FatValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FatValueField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FatName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
