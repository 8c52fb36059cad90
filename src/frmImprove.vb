''' <summary>
''' Lets the user opt in or out of the improvement setting, showing the stored value on load. Only
''' OK copies the checkbox into Repository.Improvement and the AppSetup row. Closing any other way
''' drops the change.
''' </summary>
Friend Class frmImprove

    Private Sub frmImprove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo LocalError

        Translation.TranslateForm(Me)

        If Repository.Improvement = True Then Me.chkImprovement.Checked = True Else Me.chkImprovement.Checked = False

        Exit Sub

LocalError:

        Logging.LogError("frmImprove.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub frmImprove_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo LocalError

        ' This runs on every close, including the one that OK triggers.
        Me.Dispose()

        Exit Sub

LocalError:

        Logging.LogError("frmImprove.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click

        On Error GoTo LocalError

        Repository.Improvement = Me.chkImprovement.Checked

        ' The stored 1 or 0 comes from the flag just set, so the table and Repository.Improvement
        ' match.
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Improvement = " & IIf(Repository.Improvement = True, "1", "0"))

        Me.Close()

        Exit Sub

LocalError:

        Logging.LogError("frmImprove.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class
