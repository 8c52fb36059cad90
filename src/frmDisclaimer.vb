''' <summary>
''' Shows the disclaimer text with an accept box that reflects the stored choice. The choice is
''' saved in FormClosing, so it is persisted however the form is closed, not only through OK.
''' Leaving the box unchecked ends the application.
''' </summary>
Friend Class frmDisclaimer

    Private Sub frmDisclaimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo LocalError

        Translation.TranslateForm(Me)

        Me.txtMessage.Text = Translation.Translate("Message.AppDisclaim", "", False)

        If Repository.Disclaimer = True Then Me.chkAccept.Checked = True Else Me.chkAccept.Checked = False

        Me.chkAccept.Focus()

        Exit Sub

LocalError:

        Logging.LogError("frmDisclaimer.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub frmDisclaimer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo LocalError

        ' The flag is set before the write so the stored 1 or 0 follows the checkbox.
        Repository.Disclaimer = Me.chkAccept.Checked

        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Disclaimer = " & IIf(Repository.Disclaimer = True, "1", "0"))

        ' End stops the whole program at once, so the user cannot continue without accepting. The
        ' 0 has already been written.
        If Repository.Disclaimer = False Then End

        Me.Dispose()

        Exit Sub

LocalError:

        Logging.LogError("frmDisclaimer.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click

        On Error GoTo LocalError

        Me.Close()

        Exit Sub

LocalError:

        Logging.LogError("frmDisclaimer.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
End Class
