Imports System.Windows.Forms

Friend Class frmRunning

    '
    ' form level variables for initialization data
    '
    Private DispMsg As String = ""
    Private CancelEnabled As Boolean = False

    Friend Event HaltProcess()

    '--------------------------------------------------------------------------------------
    Friend Sub New(ByVal DisplayMsg As String, ByVal EnableCancel As Boolean)

        Call MyBase.New()

        On Error GoTo ErrorHandler

        '
        ' This call is required by the Windows Form Designer.
        '
        Call InitializeComponent()
        '
        ' Keep the message to display and whether cancel is allowed
        '
        Me.DispMsg = DisplayMsg
        Me.CancelEnabled = EnableCancel

        Exit Sub

ErrorHandler:
        Call LogError("frmRunning.New Line " & Err.Erl, Err.Number, Err.Description, True)        'Added v14.1

    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub frmRunning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        Call TranslateForm(Me)
        If (Me.CancelEnabled) Then
            Me.lblMessage.Text = Me.DispMsg
        Else
            Me.Height = 100
            ' With the panel top at 12, subtracting 24 leaves a 12-pixel margin below.
            Me.panDirectory.Height = Me.ClientSize.Height - 24
            Me.lblMessage.Text = Me.DispMsg
        End If
        Me.butPause.Visible = Me.CancelEnabled
        Me.butCancel.Visible = Me.CancelEnabled
        ' Pending messages are processed so the message paints before the caller's work starts.
        Application.DoEvents()
        Exit Sub

ErrorHandler:
        Call LogError("frmRunning.Load Line " & Err.Erl, Err.Number, Err.Description, True)        'Added v14.1

    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click

        On Error GoTo ErrorHandler

        ' The shared flag is set before the event, so handlers and the running balance both see
        ' it.
        Balancer.BalancerHalt = True
        RaiseEvent HaltProcess()
        Call Me.Close()
        Exit Sub

ErrorHandler:
        Call LogError("frmRunning.butCancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub butPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPause.Click

        ' The pause state lives in the button text, so these literal captions must be the only
        ' values it takes.
        If (Me.butPause.Text = "Resume") Then
            Me.butPause.Text = "Pause"
            Exit Sub
        End If
        Me.butPause.Text = "Resume"
        Application.DoEvents()
        ' This waits by pumping messages. The nested click that sets the text back to "Pause", or a
        ' Cancel that halts the balancer, is what ends the loop.
        Do While (Me.butPause.Text <> "Pause") And Not Balancer.BalancerHalt
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
        Loop

    End Sub
    '--------------------------------------------------------------------------------------

End Class
