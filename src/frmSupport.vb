''' <summary>
''' Fills a support-contact dialog with the name, phone and email from the support entry for the
''' repository's region, and shows a built-in fallback email when the stored one is empty. Closing
''' the form, including through OK, disposes it. Each handler sends runtime errors to LogError,
''' tagged with the handler name and Err.Erl, and then exits.
''' </summary>
Friend Class frmSupport

    Private Sub frmSupport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        Translation.TranslateForm(Me)

        ' If this lookup raises an error, control jumps to PROC_ERR and the later labels keep
        ' their designer text.
        lblName.Text = Assistance.Support(Repository.RegionName).SupportName
        lblPhone.Text = Assistance.Support(Repository.RegionName).SupportPhone
        lblEmail.Text = Assistance.Support(Repository.RegionName).SupportEmail

        If lblEmail.Text.ToString.Length = 0 Then
            lblEmail.text = "help@support.example"
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmSupport.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub frmSupport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        Me.Dispose()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmSupport.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo PROC_ERR

        Me.Close()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmSupport.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

End Class
