''' <summary>
''' Fills a version dialog with the product version, the license type and the connection mode, and
''' clears the details label on each load. Closing the form, including through OK, disposes it. Each
''' handler sends errors to LogError, tagged with its name.
''' </summary>
Friend Class frmVersion

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR
        Translation.TranslateForm(Me)


        lblVersion.Text = Application.ProductVersion.ToString
        lblLicense.Text = Authorization.License.LicenseType
        ' Only eConnectMode.Network shows "Network"; every other mode shows "Local". IIf evaluates
        ' both literals and returns Object.
        lblConnection.Text = IIf(Repository.Connection = eConnectMode.Network, "Network", "Local")

        lblDetails.Text = ""

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmVersion.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub frmVersion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        Me.Dispose()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmVersion.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo PROC_ERR

        Me.Close()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmVersion.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

End Class
