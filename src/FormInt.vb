' Shows and clears a busy state on one form. WaitOn switches to the wait cursor and writes a
' translated message, or a default one when none is given, into any control named lblStatus found
' anywhere among the form's nested controls. WaitOff blanks that label and restores the default
' cursor. Both pump pending window messages so the change paints before work continues.
Imports System.Windows.Forms

Friend Class FormInt
    Private _Form As Form
    Friend Sub New(ByRef iForm As Form)
        _Form = iForm
    End Sub
    '---General Form Interaction---------------------------------------------------	
    Friend Sub WaitOn(Optional ByVal WaitMsg As String = "")
        ' Any failure is skipped and the next statement runs, so a failed label update still
        ' reaches the message pump.
        On Error Resume Next
        Dim CurMsg As String = "Processing... Please wait..."
        If WaitMsg.Length = 0 Then WaitMsg = CurMsg
        _Form.Cursor = Cursors.WaitCursor
        If _Form.Controls.Find("lblStatus", True).Length > 0 Then _Form.Controls.Find("lblStatus", True)(0).Text = Translation.Translate(WaitMsg, WaitMsg, True)
        Application.DoEvents()
    End Sub

    Friend Sub WaitOff(Optional ByVal WaitMsg As String = "")
        On Error Resume Next
        Dim CurMsg As String = "Processing... Please wait..."
        If WaitMsg.Length = 0 Then WaitMsg = CurMsg
        If _Form.Controls.Find("lblStatus", True).Length > 0 Then _Form.Controls.Find("lblStatus", True)(0).Text = ""
        _Form.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

End Class
