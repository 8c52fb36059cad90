' Collects a reference, a name, a feed type and a feed class for a mix in a modal dialog, and
' exposes them through the four Friend fields, which hold the values after the dialog closes.
' Loading the form binds the type list. Each type selection rebinds the class list for that type,
' and each class selection records its value. OK copies the two text boxes into the fields, and
' closing with OK is refused while either one is empty. Close clears both and returns Cancel.
Imports System.Windows.Forms

Friend Class frmMixInfo
    Friend MixRef As String = ""
    Friend MixName As String = ""
    Friend FeedType As String = ""
    Friend FeedClass As String = ""

    Private Sub frmMixInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler

        Translation.TranslateForm(Me)

        LoadFeedTypes()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmMixInfo_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        ' Only an OK result is checked, so Cancel always closes. butOk_Click fills MixRef and
        ' MixName before calling Close, so this test sees the current text boxes, and an empty
        ' reference or name keeps the dialog open.
        If Me.DialogResult = DialogResult.OK And (MixRef.Length = 0 Or MixName.Length = 0) Then
            e.Cancel = True
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Form_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Name = "txtFeedRef" Then MixRef = sender.Text
        If sender.Name = "txtFeedName" Then MixName = sender.Text
    End Sub

    Private Sub Form_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddFeedType.SelectedIndexChanged, ddFeedClass.SelectedIndexChanged
        On Error GoTo ErrorHandler

        If TypeOf sender Is ComboBox Then
            If DirectCast(sender, ComboBox).SelectedIndex >= 0 Then
                Dim value As String = ""

                ' Before ValueMember is assigned, as can happen while LoadFeedTypes sets
                ' DataSource, SelectedValue is the bound DataRowView rather than a column value,
                ' so the row's first column is taken instead.
                If TypeOf DirectCast(sender, ComboBox).SelectedValue Is DataRowView Then
                    value = DirectCast(DirectCast(sender, ComboBox).SelectedValue, DataRowView)(0)
                Else
                    value = DirectCast(sender, ComboBox).SelectedValue.ToString()
                End If

                If sender.Name = "ddFeedType" Then
                    ' Classes are rebound before FeedType is stored. LoadFeedClasses works only
                    ' from its argument, whose name hides this field.
                    LoadFeedClasses(value)
                    FeedType = value
                End If

                If sender.Name = "ddFeedClass" Then FeedClass = value
            End If
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.SelectionChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo ErrorHandler

        MixRef = txtFeedRef.Text
        MixName = txtFeedName.Text

        Me.DialogResult = DialogResult.OK
        Me.Close()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        ' Both fields are emptied so a cancelled dialog leaves no reference or name behind. The
        ' Cancel result also skips the FormClosing check.
        MixRef = ""
        MixName = ""

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Private Sub LoadFeedTypes()
        On Error GoTo ErrorHandler

        ddFeedType.DataSource = Feed.FeedTypes.DataTable
        ddFeedType.ValueMember = "TypeName"
        ddFeedType.DisplayMember = "TypeTrans"

        ' An empty type table disables the list, so no type can be picked and FeedType stays
        ' empty.
        If ddFeedType.Items.Count > 0 Then
            ddFeedType.Enabled = True
        Else
            ddFeedType.Enabled = False
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.LoadFeedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadFeedClasses(Optional ByVal FeedType As String = "")
        On Error GoTo ErrorHandler

        ddFeedClass.DataSource = Feed.FeedClasses.DataTable(FeedType)
        ddFeedClass.ValueMember = "ClassName"
        ddFeedClass.DisplayMember = "ClassTrans"

        If ddFeedClass.Items.Count > 0 Then
            ddFeedClass.Enabled = True
        Else
            ' When the chosen type has no classes, the list is disabled and FeedClass is cleared,
            ' so it does not keep a class from the previously selected type.
            ddFeedClass.Enabled = False
            FeedClass = ""
        End If

        Exit Sub
ErrorHandler:
        Logging.LogError("frmMixInfo.LoadFeedClasses Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
