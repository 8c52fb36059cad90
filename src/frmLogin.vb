Partial Friend Class frmLogin
    Private LoginValid As Boolean

    Public Sub New()
        MyBase.New()
        Me.LoginValid = False
        Me.InitializeComponent()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo LoadError

        ' If this fails, the error is logged and the dialog opens with its designer texts.
        Translation.TranslateForm(Me)
        Exit Sub

LoadError:
        LogError("frmLogin.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo OkError

        ' Set before Close so ShowDialog reports OK rather than Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Note this does not validate the user name. this user can than change his login after login
        ' and this user must then reset the password for the DradazoEdit admin in SQL Enterprise Manager.
        If Authorization.User IsNot Nothing Then
            ' Without a session user the entries are dropped. If this fails, the error is logged
            ' but a modal dialog still returns OK.
            Authorization.User.ResetUser(Me.txtUserName.Text, Me.txtPassword.Text)
        End If
        Me.Close()
        Exit Sub

OkError:
        LogError("frmLogin.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        On Error GoTo CancelError

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Exit Sub

CancelError:
        LogError("frmLogin.butCancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
