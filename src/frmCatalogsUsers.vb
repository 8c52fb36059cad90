' Lets the user set, for one catalog, which application users are enabled and which one is the
' default. Load puts the catalog name in the title and triggers Refresh. Refresh fills the grid
' with every user from AppUsers and looks up that user's flags in RatCatalogsUsers. Editing a cell
' marks the form as changed, and validation keeps at most one default ticked. Save writes each
' grid row back, then reloads the grid and updates Catalogs. Closing asks about unsaved edits
' first.
Option Explicit On 

Friend Class frmCatalogsUsers
    ''' <summary>
    ''' Set as soon as any cell edit begins and cleared whenever Refresh reloads the grid;
    ''' FormClosing reads it to decide whether to prompt.
    ''' </summary>
    Private HasChanged As Boolean = False
    ''' <summary>
    ''' Holds the catalog key as text and is placed directly into the SQL statements; the
    ''' constructor overwrites the "-1" initial value.
    ''' </summary>
    Private CatalogID As String = "-1"

    Friend Sub New(ByVal iCatalogID As String)
        MyBase.New()

        InitializeComponent()
        Me.CatalogID = iCatalogID
    End Sub

    Private Sub frmCatalogsUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorLabel
        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)

        Dim oCatalog As String
        oCatalog = CType(Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & CatalogID, Nothing), String)
        ' The title becomes the translated caption, a dash and the catalog name read just above.
        Me.Text = Translation.Translate(CType(Me.Tag, String), Me.Text, False) & " - " & oCatalog

        ' The grid stays empty until this click runs Refresh.
        mnuRefresh.PerformClick()
        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.Load Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub frmCatalogsUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorLabel
        ' The prompt appears only when an edit began since the last reload and saving is enabled.
        ' Yes saves and then closes, No closes without saving, and Cancel keeps the form open.
        If Me.HasChanged And mnuSave.Enabled Then
            Dim iResult As Integer = MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
            If iResult = MsgBoxResult.Yes Then
                mnuSave.PerformClick()
            End If

            If iResult = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Me.Dispose()

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.FormClosing Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
        Me.HasChanged = True
    End Sub

    Private Sub gvAppData_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvAppData.CellValidating
        On Error GoTo ErrorLabel
        ' FormattedValue is the pending value, not yet committed. For example, ticking IsDefault
        ' on row 3 while row 0 holds True sets row 0 to False. Unticking a box changes no other
        ' row.
        If gvAppData.Columns(e.ColumnIndex).DataPropertyName = "IsDefault" Then
            If CBool(e.FormattedValue) Then
                Dim L As Long
                For L = 0 To gvAppData.Rows.Count - 1
                    If L <> e.RowIndex And gvAppData.Rows(CInt(L)).Cells("IsDefault").Value = True Then
                        gvAppData.Rows(CInt(L)).Cells("IsDefault").Value = False
                    End If
                Next
            End If
        End If

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.gvAppData.CellValidating Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo ErrorLabel
        ' Commits a pending cell edit so the checkbox just clicked is included in what the loop
        ' reads.
        gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Dim strSQL As String = ""
        Dim row As DataGridViewRow
        Dim bEnabled As Boolean
        Dim bDefault As Boolean
        Dim strCatalogID As String
        Dim strUserName As String

        For Each row In Me.gvAppData.Rows
            bEnabled = CBool(row.Cells("IsEnabled").Value)
            bDefault = CBool(row.Cells("IsDefault").Value)
            strCatalogID = CatalogID
            strUserName = row.Cells("UserName").Value.ToString

            ' Checks whether a row exists for this catalog and user name, then updates it or
            ' inserts a new one. Every grid row is written this way, including rows that did not
            ' change.
            If Repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogsUsers WHERE CatalogID=" & strCatalogID.ToString.Replace("'", "''") & " AND UserName='" & strUserName.ToString.Replace("'", "''") & "'").Count > 0 Then
                Repository.ActiveRep.Database.Execute("UPDATE RatCatalogsUsers SET IsEnabled=" & IIf(bEnabled, "1", "0") & ",IsDefault=" & IIf(bDefault, "1", "0") & " WHERE CatalogID=" & strCatalogID.ToString.Replace("'", "''") & " AND UserName='" & strUserName.ToString.Replace("'", "''") & "'")
            Else
                Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogsUsers (CatalogID,UserName,IsEnabled,IsDefault) VALUES ('" & strCatalogID.ToString.Replace("'", "''") & "','" & strUserName.ToString.Replace("'", "''") & "'," & IIf(bEnabled, "1", "0") & "," & IIf(bDefault, "1", "0") & ")")
            End If

        Next

        ' The reload shows the stored state and clears HasChanged, so closing afterwards does not
        ' prompt again.
        mnuRefresh.PerformClick()

        CatalogObj.Catalogs.Update("", eLoginLevel.User)

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.mnuSave.Click Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrorLabel
        Dim oRowView As DataRowView
        Dim L As Integer

        ' Rebuilds the grid with one row per AppUsers entry in name order and runs two separate
        ' lookups per user for the flags.
        gvAppData.Rows.Clear()
        For Each oRowView In Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers ORDER BY UserName")
            L = gvAppData.Rows.Add
            gvAppData.Rows(L).Cells("UserName").Value = oRowView("UserName")
            gvAppData.Rows(L).Cells("IsEnabled").Value = Repository.ActiveRep.Database.DataValue("SELECT IsEnabled FROM RatCatalogsUsers WHERE CatalogID=" & Me.CatalogID & " AND UserName='" & oRowView("UserName").ToString.Replace("'", "''") & "'", False)
            gvAppData.Rows(L).Cells("IsDefault").Value = Repository.ActiveRep.Database.DataValue("SELECT IsDefault FROM RatCatalogsUsers WHERE CatalogID=" & Me.CatalogID & " AND UserName='" & oRowView("UserName").ToString.Replace("'", "''") & "'", False)
        Next

        ' Done after loading because writing the cells here does not go through CellBeginEdit.
        Me.HasChanged = False

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.mnuRefresh.Click Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrorLabel
        Assistance.LoadHelp("RatCatalogsUsers")

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.mnuHelp.Click Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorLabel
        ' Close raises FormClosing, so leaving through this menu also gets the unsaved-changes
        ' prompt.
        Me.Close()

        Exit Sub

ErrorLabel:
        Logging.LogError("frmCatalogsUsers.mnuExit.Click Line " & CStr(Erl), Err.Number, Err.Description, True)
    End Sub

End Class
