''' <summary>
''' A modal picker that lists feeds from the SetFeeds table in a grid, narrowed to one feed type
''' unless the all-feeds checkbox is ticked. The constructor keeps the default type and the name of
''' the item being associated, and Load translates the form and fills the grid through LoadData.
''' Ticking or clearing the checkbox reruns LoadData. OK or a double-click copies the current row's
''' ID, reference and name into the Friend Sel fields and closes with DialogResult.OK, so callers
''' read those fields only after ShowDialog returns OK. Cancel leaves them at 0 and empty strings.
''' </summary>
Friend Class frmFeedSelect

    Private defFeedType As String
    Private oldFeedName As String
    Friend SelFeedID As Integer
    Friend SelFeedRef As String
    Friend SelFeedName As String

    Friend Sub New(ByVal FeedType As String, ByVal FeedName As String)
        MyBase.New()
        defFeedType = ""
        oldFeedName = ""
        SelFeedID = 0
        SelFeedRef = ""
        SelFeedName = ""
        On Error GoTo error_handler
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        defFeedType = FeedType
        oldFeedName = FeedName

        Exit Sub
error_handler:
        Logging.LogError("frmFeedSelect.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmFeedSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo error_handler
        Translation.TranslateForm(Me)
        lblFeed.Text = Translation.Translate("Message.SelectFeedAssoc", "Select feed association for", False) & " " & oldFeedName
        ' With no default type there is nothing to filter by, so all feeds are shown; if the box
        ' was unchecked, this change fires cbxAll_CheckedChanged and LoadData runs once more
        ' below.
        If (defFeedType Is Nothing Or ("" & defFeedType).ToString.Length = 0) Then
            cbxAll.Checked = True
        End If
        LoadData()
        Exit Sub
error_handler:
        Logging.LogError("frmFeedSelect.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub gvSelect_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvSelect.CellDoubleClick
        ' Reuses the OK path, so the same empty-row check and result fields apply.
        butOk.PerformClick()
    End Sub

    Private Sub cbxAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAll.CheckedChanged
        On Error GoTo error_handler
        LoadData()
        Exit Sub
error_handler:
        Logging.LogError("frmFeedSelect.cbxAll.Checked Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo error_handler
        If (gvSelect.CurrentRow Is Nothing) Then
            Exit Sub
        End If
        ' Cells are looked up by column name; with AutoGenerateColumns off, the grid's own columns
        ' must carry these names.
        SelFeedID = gvSelect.CurrentRow.Cells("FeedID").Value
        SelFeedRef = gvSelect.CurrentRow.Cells("FeedRef").Value
        SelFeedName = gvSelect.CurrentRow.Cells("FeedName").Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub
error_handler:
        Logging.LogError("frmFeedSelect.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function LoadData() As Boolean
        On Error GoTo error_handler
        ' FeedTrans is an empty placeholder column that gives translated names a cell to fill.
        Dim sSQL As String = "SELECT FeedID,FeedRef,FeedName,'' AS FeedTrans,FeedSource,FeedType,FeedClass FROM SetFeeds" & _
        " WHERE FeedID IS NOT NULL"
        If Not defFeedType Is Nothing And ("" & defFeedType).ToString.Length > 0 And Not cbxAll.Checked Then
            ' Quotes are doubled for the SQL literal, so a type of a'b becomes 'a''b'.
            sSQL += " AND FeedType = '" & defFeedType.Replace("'", "''") & "'"
        End If
        sSQL += " ORDER BY FeedName"

        gvSelect.AutoGenerateColumns = False
        gvSelect.ReadOnly = True
        gvSelect.DataSource = Repository.ActiveRep.Database.DataView(sSQL)


        If Repository.LanguageName.ToLower <> "English".ToLower Then
            For Each sRow As DataGridViewRow In gvSelect.Rows
                ' Standard feeds are translated under the key "Feed." plus FeedRef, with FeedName
                ' as the fallback text; other feeds copy FeedName unchanged.
                If sRow.Cells("FeedSource").Value.ToLower.Contains("standard") And Repository.LanguageName.ToLower <> "English".ToLower Then
                    sRow.Cells("FeedTrans").Value = _
                        Translation.Translate("Feed." & sRow.Cells("FeedRef").Value, sRow.Cells("FeedName").Value, True)
                Else
                    sRow.Cells("FeedTrans").Value = sRow.Cells("FeedName").Value
                End If
            Next
            gvSelect.Columns("FeedName").Visible = False
            gvSelect.Columns("FeedTrans").Visible = True
        End If
        Return True
error_handler:
        Logging.LogError("frmFeedSelect.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
        ' On any error the grid may be partly filled; the error is logged and False is returned.
        Return False
    End Function

End Class
