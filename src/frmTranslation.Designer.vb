<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranslation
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
        Me.panTranslation = New System.Windows.Forms.Panel
        Me.lblTrans = New System.Windows.Forms.Label
        Me.txtTranslation = New System.Windows.Forms.TextBox
        Me.panButtons = New System.Windows.Forms.Panel
        Me.butClose = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.panEnglish = New System.Windows.Forms.Panel
        Me.lblEnglish = New System.Windows.Forms.Label
        Me.txtEnglish = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tabTrans = New System.Windows.Forms.TabControl
        Me.panTranslation.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.panEnglish.SuspendLayout()
        Me.tabTrans.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTranslation
        '
        Me.panTranslation.AutoScroll = True
        Me.panTranslation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTranslation.Controls.Add(Me.lblTrans)
        Me.panTranslation.Controls.Add(Me.txtTranslation)
        Me.panTranslation.Location = New System.Drawing.Point(10, 159)
        Me.panTranslation.Name = "panTranslation"
        Me.panTranslation.Size = New System.Drawing.Size(512, 120)
        Me.panTranslation.TabIndex = 5
        '
        'lblTrans
        '
        Me.lblTrans.AutoSize = True
        Me.lblTrans.Location = New System.Drawing.Point(10, 10)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(59, 13)
        Me.lblTrans.TabIndex = 6
        Me.lblTrans.Tag = "Title.Translation"
        Me.lblTrans.Text = "Translation"
        '
        'txtTranslation
        '
        Me.txtTranslation.Location = New System.Drawing.Point(13, 26)
        Me.txtTranslation.MaxLength = 8000
        Me.txtTranslation.Multiline = True
        Me.txtTranslation.Name = "txtTranslation"
        Me.txtTranslation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTranslation.Size = New System.Drawing.Size(485, 70)
        Me.txtTranslation.TabIndex = 7
        '
        'panButtons
        '
        Me.panButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtons.Controls.Add(Me.butClose)
        Me.panButtons.Controls.Add(Me.butSave)
        Me.panButtons.Location = New System.Drawing.Point(10, 305)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(512, 42)
        Me.panButtons.TabIndex = 8
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(258, 10)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(63, 21)
        Me.butClose.TabIndex = 10
        Me.butClose.Tag = "Action.Close"
        Me.butClose.Text = "Close"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Enabled = False
        Me.butSave.Location = New System.Drawing.Point(189, 10)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(63, 21)
        Me.butSave.TabIndex = 9
        Me.butSave.Tag = "Action.Save"
        Me.butSave.Text = "Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'panEnglish
        '
        Me.panEnglish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panEnglish.Controls.Add(Me.lblEnglish)
        Me.panEnglish.Controls.Add(Me.txtEnglish)
        Me.panEnglish.Location = New System.Drawing.Point(10, 43)
        Me.panEnglish.Name = "panEnglish"
        Me.panEnglish.Size = New System.Drawing.Size(512, 110)
        Me.panEnglish.TabIndex = 1
        '
        'lblEnglish
        '
        Me.lblEnglish.AutoSize = True
        Me.lblEnglish.Location = New System.Drawing.Point(10, 10)
        Me.lblEnglish.Name = "lblEnglish"
        Me.lblEnglish.Size = New System.Drawing.Size(41, 13)
        Me.lblEnglish.TabIndex = 2
        Me.lblEnglish.Tag = "Title.English"
        Me.lblEnglish.Text = "English"
        '
        'txtEnglish
        '
        Me.txtEnglish.Location = New System.Drawing.Point(13, 26)
        Me.txtEnglish.MaxLength = 8000
        Me.txtEnglish.Multiline = True
        Me.txtEnglish.Name = "txtEnglish"
        Me.txtEnglish.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEnglish.Size = New System.Drawing.Size(485, 70)
        Me.txtEnglish.TabIndex = 0
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(7, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(515, 31)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Tag = "Message.AppTrans"
        Me.lblMessage.Text = "Please help us improve our product... If you can translate this text, please ente" & _
            "r the translation below.  Thank you."
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(504, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tabTrans
        '
        Me.tabTrans.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabTrans.Controls.Add(Me.TabPage1)
        Me.tabTrans.Location = New System.Drawing.Point(10, 275)
        Me.tabTrans.Name = "tabTrans"
        Me.tabTrans.SelectedIndex = 0
        Me.tabTrans.Size = New System.Drawing.Size(512, 24)
        Me.tabTrans.TabIndex = 9
        '
        'frmTranslation
        '
        Me.AcceptButton = Me.butSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(534, 361)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.panEnglish)
        Me.Controls.Add(Me.panButtons)
        Me.Controls.Add(Me.panTranslation)
        Me.Controls.Add(Me.tabTrans)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTranslation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Form.AppTrans"
        Me.Text = "Application Translations"
        Me.panTranslation.ResumeLayout(False)
        Me.panTranslation.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.panEnglish.ResumeLayout(False)
        Me.panEnglish.PerformLayout()
        Me.tabTrans.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTranslation As System.Windows.Forms.Panel
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents txtTranslation As System.Windows.Forms.TextBox
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents panEnglish As System.Windows.Forms.Panel
    Friend WithEvents lblEnglish As System.Windows.Forms.Label
    Friend WithEvents txtEnglish As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabTrans As System.Windows.Forms.TabControl
End Class
