<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextboxList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.panTextBoxList = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'panTextBoxList
        '
        Me.panTextBoxList.AutoScroll = True
        Me.panTextBoxList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panTextBoxList.Location = New System.Drawing.Point(0, 0)
        Me.panTextBoxList.Margin = New System.Windows.Forms.Padding(0)
        Me.panTextBoxList.Name = "panTextBoxList"
        Me.panTextBoxList.Padding = New System.Windows.Forms.Padding(3)
        Me.panTextBoxList.Size = New System.Drawing.Size(148, 148)
        Me.panTextBoxList.TabIndex = 0
        '
        'TextboxList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.panTextBoxList)
        Me.Name = "TextboxList"
        Me.Size = New System.Drawing.Size(148, 148)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTextBoxList As System.Windows.Forms.Panel
End Class
