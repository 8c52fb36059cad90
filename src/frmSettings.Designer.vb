<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.panRegional = New System.Windows.Forms.Panel
        Me.panUnits = New System.Windows.Forms.Panel
        Me.panReports = New System.Windows.Forms.Panel
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.ddLanguage = New System.Windows.Forms.ComboBox
        Me.lblRegion = New System.Windows.Forms.Label
        Me.ddRegion = New System.Windows.Forms.ComboBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.ddCountry = New System.Windows.Forms.ComboBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.ddCurrency = New System.Windows.Forms.ComboBox
        Me.lblAmountUOM = New System.Windows.Forms.Label
        Me.ddAmountUOM = New System.Windows.Forms.ComboBox
        Me.lblEnergyUOM = New System.Windows.Forms.Label
        Me.ddEnergyUOM = New System.Windows.Forms.ComboBox
        Me.lblBulkUOM = New System.Windows.Forms.Label
        Me.ddBulkUOM = New System.Windows.Forms.ComboBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.ddFontSize = New System.Windows.Forms.ComboBox
        Me.chkColorCode = New System.Windows.Forms.CheckBox
        Me.lblDisclaimerText = New System.Windows.Forms.Label
        Me.txtDisclaimerText = New System.Windows.Forms.TextBox
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butSave = New System.Windows.Forms.Button
        Me.butClose = New System.Windows.Forms.Button
        Me.panRegional.SuspendLayout()
        Me.panUnits.SuspendLayout()
        Me.panReports.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'panRegional
        '
        Me.panRegional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRegional.Controls.Add(Me.lblLanguage)
        Me.panRegional.Controls.Add(Me.ddLanguage)
        Me.panRegional.Controls.Add(Me.lblRegion)
        Me.panRegional.Controls.Add(Me.ddRegion)
        Me.panRegional.Controls.Add(Me.lblCountry)
        Me.panRegional.Controls.Add(Me.ddCountry)
        Me.panRegional.Controls.Add(Me.lblCurrency)
        Me.panRegional.Controls.Add(Me.ddCurrency)
        Me.panRegional.Location = New System.Drawing.Point(10, 12)
        Me.panRegional.Name = "panRegional"
        Me.panRegional.Size = New System.Drawing.Size(480, 68)
        Me.panRegional.TabIndex = 0
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(10, 13)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Tag = "Label.Language"
        Me.lblLanguage.Text = "Language:"
        '
        'ddLanguage
        '
        Me.ddLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddLanguage.FormattingEnabled = True
        Me.ddLanguage.Location = New System.Drawing.Point(100, 10)
        Me.ddLanguage.Name = "ddLanguage"
        Me.ddLanguage.Size = New System.Drawing.Size(130, 21)
        Me.ddLanguage.TabIndex = 2
        '
        'lblRegion
        '
        Me.lblRegion.AutoSize = True
        Me.lblRegion.Location = New System.Drawing.Point(245, 13)
        Me.lblRegion.Name = "lblRegion"
        Me.lblRegion.TabIndex = 3
        Me.lblRegion.Tag = "Label.Region"
        Me.lblRegion.Text = "Region:"
        '
        'ddRegion
        '
        Me.ddRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddRegion.FormattingEnabled = True
        Me.ddRegion.Location = New System.Drawing.Point(320, 10)
        Me.ddRegion.Name = "ddRegion"
        Me.ddRegion.Size = New System.Drawing.Size(142, 21)
        Me.ddRegion.TabIndex = 4
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(10, 40)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.TabIndex = 5
        Me.lblCountry.Tag = "Label.Country"
        Me.lblCountry.Text = "Country:"
        '
        'ddCountry
        '
        Me.ddCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCountry.FormattingEnabled = True
        Me.ddCountry.Location = New System.Drawing.Point(100, 37)
        Me.ddCountry.Name = "ddCountry"
        Me.ddCountry.Size = New System.Drawing.Size(130, 21)
        Me.ddCountry.TabIndex = 6
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Location = New System.Drawing.Point(245, 40)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.TabIndex = 7
        Me.lblCurrency.Tag = "Label.Currency"
        Me.lblCurrency.Text = "Currency:"
        '
        'ddCurrency
        '
        Me.ddCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddCurrency.FormattingEnabled = True
        Me.ddCurrency.Location = New System.Drawing.Point(320, 37)
        Me.ddCurrency.Name = "ddCurrency"
        Me.ddCurrency.Size = New System.Drawing.Size(142, 21)
        Me.ddCurrency.TabIndex = 8
        '
        'panUnits
        '
        Me.panUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panUnits.Controls.Add(Me.lblAmountUOM)
        Me.panUnits.Controls.Add(Me.ddAmountUOM)
        Me.panUnits.Controls.Add(Me.lblEnergyUOM)
        Me.panUnits.Controls.Add(Me.ddEnergyUOM)
        Me.panUnits.Controls.Add(Me.lblBulkUOM)
        Me.panUnits.Controls.Add(Me.ddBulkUOM)
        Me.panUnits.Location = New System.Drawing.Point(10, 86)
        Me.panUnits.Name = "panUnits"
        Me.panUnits.Size = New System.Drawing.Size(480, 68)
        Me.panUnits.TabIndex = 9
        '
        'lblAmountUOM
        '
        Me.lblAmountUOM.AutoSize = True
        Me.lblAmountUOM.Location = New System.Drawing.Point(10, 13)
        Me.lblAmountUOM.Name = "lblAmountUOM"
        Me.lblAmountUOM.TabIndex = 10
        Me.lblAmountUOM.Tag = "Label.AmountUOM"
        Me.lblAmountUOM.Text = "Amount Units:"
        '
        'ddAmountUOM
        '
        Me.ddAmountUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddAmountUOM.FormattingEnabled = True
        Me.ddAmountUOM.Location = New System.Drawing.Point(100, 10)
        Me.ddAmountUOM.Name = "ddAmountUOM"
        Me.ddAmountUOM.Size = New System.Drawing.Size(130, 21)
        Me.ddAmountUOM.TabIndex = 11
        '
        'lblEnergyUOM
        '
        Me.lblEnergyUOM.AutoSize = True
        Me.lblEnergyUOM.Location = New System.Drawing.Point(245, 13)
        Me.lblEnergyUOM.Name = "lblEnergyUOM"
        Me.lblEnergyUOM.TabIndex = 12
        Me.lblEnergyUOM.Tag = "Label.EnergyUOM"
        Me.lblEnergyUOM.Text = "Energy Units:"
        '
        'ddEnergyUOM
        '
        Me.ddEnergyUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddEnergyUOM.FormattingEnabled = True
        Me.ddEnergyUOM.Location = New System.Drawing.Point(320, 10)
        Me.ddEnergyUOM.Name = "ddEnergyUOM"
        Me.ddEnergyUOM.Size = New System.Drawing.Size(142, 21)
        Me.ddEnergyUOM.TabIndex = 13
        '
        'lblBulkUOM
        '
        Me.lblBulkUOM.AutoSize = True
        Me.lblBulkUOM.Location = New System.Drawing.Point(10, 40)
        Me.lblBulkUOM.Name = "lblBulkUOM"
        Me.lblBulkUOM.TabIndex = 14
        Me.lblBulkUOM.Tag = "Label.BulkUOM"
        Me.lblBulkUOM.Text = "Bulk Units:"
        '
        'ddBulkUOM
        '
        Me.ddBulkUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddBulkUOM.FormattingEnabled = True
        Me.ddBulkUOM.Location = New System.Drawing.Point(100, 37)
        Me.ddBulkUOM.Name = "ddBulkUOM"
        Me.ddBulkUOM.Size = New System.Drawing.Size(130, 21)
        Me.ddBulkUOM.TabIndex = 15
        '
        'panReports
        '
        Me.panReports.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReports.Controls.Add(Me.lblFontSize)
        Me.panReports.Controls.Add(Me.ddFontSize)
        Me.panReports.Controls.Add(Me.chkColorCode)
        Me.panReports.Controls.Add(Me.lblDisclaimerText)
        Me.panReports.Controls.Add(Me.txtDisclaimerText)
        Me.panReports.Location = New System.Drawing.Point(10, 160)
        Me.panReports.Name = "panReports"
        Me.panReports.Size = New System.Drawing.Size(480, 140)
        Me.panReports.TabIndex = 16
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(10, 13)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.TabIndex = 17
        Me.lblFontSize.Tag = "Label.FontSize"
        Me.lblFontSize.Text = "Report Font:"
        '
        'ddFontSize
        '
        Me.ddFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddFontSize.FormattingEnabled = True
        Me.ddFontSize.Items.AddRange(New Object() {"8pt", "9pt", "10pt", "11pt", "12pt"})
        Me.ddFontSize.Location = New System.Drawing.Point(100, 10)
        Me.ddFontSize.Name = "ddFontSize"
        Me.ddFontSize.Size = New System.Drawing.Size(130, 21)
        Me.ddFontSize.TabIndex = 18
        '
        'chkColorCode
        '
        Me.chkColorCode.AutoSize = True
        Me.chkColorCode.Location = New System.Drawing.Point(248, 12)
        Me.chkColorCode.Name = "chkColorCode"
        Me.chkColorCode.TabIndex = 19
        Me.chkColorCode.Tag = "Label.ColorCode"
        Me.chkColorCode.Text = "Color code the results"
        Me.chkColorCode.UseVisualStyleBackColor = True
        '
        'lblDisclaimerText
        '
        Me.lblDisclaimerText.AutoSize = True
        Me.lblDisclaimerText.Location = New System.Drawing.Point(10, 40)
        Me.lblDisclaimerText.Name = "lblDisclaimerText"
        Me.lblDisclaimerText.TabIndex = 20
        Me.lblDisclaimerText.Tag = "Label.DisclaimerText"
        Me.lblDisclaimerText.Text = "Report Disclaimer:"
        '
        'txtDisclaimerText
        '
        Me.txtDisclaimerText.Location = New System.Drawing.Point(13, 56)
        Me.txtDisclaimerText.MaxLength = 2000
        Me.txtDisclaimerText.Multiline = True
        Me.txtDisclaimerText.Name = "txtDisclaimerText"
        Me.txtDisclaimerText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisclaimerText.Size = New System.Drawing.Size(449, 70)
        Me.txtDisclaimerText.TabIndex = 21
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(10, 306)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(480, 42)
        Me.panButtons.TabIndex = 22
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(242, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 24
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
        Me.butSave.TabIndex = 23
        Me.butSave.Tag = "Action.Save"
        Me.butSave.Text = "Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(501, 358)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panReports)
        Me.Controls.Add(Me.panUnits)
        Me.Controls.Add(Me.panRegional)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppSet"
        Me.Text = "Application Settings"
        Me.panRegional.ResumeLayout(False)
        Me.panRegional.PerformLayout()
        Me.panUnits.ResumeLayout(False)
        Me.panUnits.PerformLayout()
        Me.panReports.ResumeLayout(False)
        Me.panReports.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panRegional As System.Windows.Forms.Panel
    Friend WithEvents panUnits As System.Windows.Forms.Panel
    Friend WithEvents panReports As System.Windows.Forms.Panel
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents ddLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegion As System.Windows.Forms.Label
    Friend WithEvents ddRegion As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents ddCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents ddCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmountUOM As System.Windows.Forms.Label
    Friend WithEvents ddAmountUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnergyUOM As System.Windows.Forms.Label
    Friend WithEvents ddEnergyUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblBulkUOM As System.Windows.Forms.Label
    Friend WithEvents ddBulkUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents ddFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkColorCode As System.Windows.Forms.CheckBox
    Friend WithEvents lblDisclaimerText As System.Windows.Forms.Label
    Friend WithEvents txtDisclaimerText As System.Windows.Forms.TextBox
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents butClose As System.Windows.Forms.Button
End Class
