''' <summary>
''' Lets the user switch between the local database and, when one is available, the network
''' database. Load fills the list and preselects the current mode. OK can save the chosen list
''' position in AppSetup as the default, then passes that same position to
''' Authorization.ResetConnection. So the list order, local first and network second, is how the
''' mode is encoded.
''' </summary>
Friend Class frmConnect

    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo LocalError

        Authorization.EnableForm(Me, "")

        Translation.TranslateForm(Me)

        ddAppConnect.Items.Add(Translation.Translate("Title.LocalDb", "", False))
        ' The network entry is added only when Repository.IsNetRepAvail is True, so the list may
        ' hold a single item.
        If Repository.IsNetRepAvail = True Then ddAppConnect.Items.Add(Translation.Translate("Title.NetDb", "", False))

        If Repository.Connection = eConnectMode.Local Then ddAppConnect.SelectedIndex = 0 Else ddAppConnect.SelectedIndex = 1

        Exit Sub

LocalError:

        Logging.LogError("frmConnect.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click

        On Error GoTo LocalError

        If MsgBox(Translation.Translate("Message.SaveConnection", "Would you like to save this connection as your default?", False), MsgBoxStyle.YesNo, Translation.Translate("Title.SaveConnection", "Save Connection", False)) = MsgBoxResult.Yes Then

            ' The list index itself is stored, 0 for local and 1 for network, so reordering the
            ' items would change what gets saved.
            Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Connection=" & ddAppConnect.SelectedIndex)

        End If

        Authorization.ResetConnection(ddAppConnect.SelectedIndex)

        ' Closed, not disposed: disposing a modal form inside its own click leaves the main window
        ' disabled under Mono.
        Me.Close()

        Exit Sub

LocalError:

        Logging.LogError("frmConnect.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class
