''' <summary>
''' Splash screen shown by the application framework while the main window loads.
''' </summary>
Friend Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTitle.Text = Application.ProductName
        Me.lblVersion.Text = "Version " & Application.ProductVersion
    End Sub

End Class
