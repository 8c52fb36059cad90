''' <summary>
''' Shows a translated message that closes on OK; each handler logs any error under its own event
''' name and returns without rethrowing.
''' </summary>
Friend Class frmAcknowledge

    Private Sub frmAcknowledge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Load runs before the form is first shown, so its text is already translated when it
        ' appears.
        Translation.TranslateForm(Me)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmAcknowledge.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub frmAcknowledge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        Me.Dispose()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmAcknowledge.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo PROC_ERR

        ' Closing raises FormClosing, which disposes the form, so each showing needs a new
        ' instance.
        Me.Close()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        LogError("frmAcknowledge.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT
    End Sub

End Class
