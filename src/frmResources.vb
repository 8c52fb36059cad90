' Edits the AppLinks rows shown in a grid and, for each link, the title translation in the current
' language. Refresh loads AppLinks through a data bind and fills two extra columns with the
' current translation of "Title." plus LinkName. Adding, editing or deleting rows sets HasChanged.
' Save writes AppTranslations inserts or updates in one batch, then saves the bound rows. Closing
' with unsaved changes offers to save first. Each handler logs errors instead of raising them.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Friend Class frmResources
	''' <summary>
	''' Bound AppLinks data behind the grid; a refresh replaces it and closing disposes it.
	''' </summary>
	Dim dbBind As intDataBind
	
	''' <summary>
	''' Set by edits; cleared after load, a successful save and a refresh. FormClosing reads it to
	''' decide whether to prompt.
	''' </summary>
	Dim HasChanged As Boolean = False
	
	
	Private Sub frmResources_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error GoTo err_Renamed
		
        Authorization.EnableForm(Me, "")
		Translation.TranslateForm(Me)
		
		' Loading reuses the refresh handler to fill the grid, and the flag is then reset so the
		' initial fill counts as unchanged.
		Me.mnuRefresh.PerformClick()
		
		Me.HasChanged = False
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.Load Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub frmResources_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		On Error GoTo err_Renamed
		
		' Prompts only when there are edits and the save menu is enabled.
		If Me.HasChanged And Me.mnuSave.Enabled Then
			
			Select Case MsgBox(Translation.Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translation.Translate("Title.SaveChanges", "", False))
				
				Case MsgBoxResult.Yes
					Me.mnuSave.PerformClick()
					' A failing save jumps to its error handler before clearing HasChanged, so the
					' close is cancelled and the edits stay open.
					If Me.HasChanged Then GoTo cancel_close
				Case MsgBoxResult.Cancel : GoTo cancel_close
				
			End Select
			
		End If
		
		Me.dbBind.Dispose()
		Me.dbBind = Nothing
		
		Me.Dispose()
		
		Exit Sub
		
cancel_close: 
		e.Cancel = True
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.FormClosing Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub gvAppData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvAppData.CellBeginEdit
		HasChanged = True
	End Sub
	
	Private Sub mnuRecordAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordAdd.Click
		On Error GoTo err_Renamed
		
        Me.dbBind.DataView.AddNew()
        Me.HasChanged = True
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuRecordAdd.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuRecordEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordEdit.Click
		On Error GoTo err_Renamed
		
		If Me.gvAppData.RowCount > 0 Then
			If Me.gvAppData.CurrentRow Is Nothing = False Then
				' False leaves the cell's contents unselected when editing starts.
				Me.gvAppData.BeginEdit(False)
				
                Me.HasChanged = True
			End If
		End If
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuRecordEdit.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuRecordDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecordDelete.Click
		On Error GoTo err_Renamed
		
		If Me.gvAppData.RowCount > 0 Then
			If Me.gvAppData.CurrentRow Is Nothing = False Then
				If MsgBox(Translation.Translate("Error.Delete", "", False), MsgBoxStyle.YesNo, Translation.Translate("Title.Delete", "", False)) = MsgBoxResult.No Then Exit Sub
				
                ' The row is only marked deleted in the view; it reaches the database on the next
                ' Save through dbBind.Save.
                CType(Me.gvAppData.CurrentRow.DataBoundItem, Data.DataRowView).Delete()
                Me.HasChanged = True
			End If
		End If
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuRecordDelete.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		On Error GoTo err_Renamed
		
		' Commits the cell being edited so the values read below include it.
		Me.gvAppData.CommitEdit(DataGridViewDataErrorContexts.Commit)
		
		Dim aSQL As New Generic.List(Of String)
		For Each row As DataGridViewRow In Me.gvAppData.Rows
			' A blank LinkName takes the new title, e.g. a new row titled Reports gets LinkName
			' Reports and translation key Title.Reports.
			If row.Cells("LinkOrder").Value.ToString.Length = 0 Then row.Cells("LinkOrder").Value = "0"
			If row.Cells("LinkName").Value.ToString.Length = 0 And row.Cells("TransNew").Value.ToString.Length > 0 Then row.Cells("LinkName").Value = row.Cells("TransNew").Value
			
			Dim sSQL As String
			' Checks whether the key exists to choose between INSERT and UPDATE; single quotes are
			' doubled for the SQL literal.
			If Repository.ActiveRep.Database.DataView("SELECT * FROM AppTranslations WHERE TransRef='Title." & row.Cells("LinkName").Value.ToString.Replace("'", "''") & "'").Count = 0 Then
				sSQL = "INSERT INTO AppTranslations (TransRef,TransEnglish"
				' For a non-English language such as French, the text goes into both TransEnglish
				' and TransFrench.
				If Repository.LanguageName.ToString.ToLower <> "english" Then sSQL &= ",Trans" & Repository.LanguageName
				sSQL &= ") VALUES ('Title." & row.Cells("LinkName").Value.ToString.Replace("'", "''") & "','" & row.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
				If Repository.LanguageName.ToString.ToLower <> "english" Then sSQL &= ",'" & row.Cells("TransNew").Value.ToString.Replace("'", "''") & "'"
				sSQL &= ")"
				' Identical statements, e.g. from two rows with the same LinkName and title, are
				' queued once.
				If aSQL.Contains(sSQL) = False Then aSQL.Add(sSQL)
				
			Else
				' An existing key is updated only when the title differs from the value loaded at
				' refresh.
				If row.Cells("TransNew").Value.ToString <> row.Cells("TransOld").Value.ToString Then
					sSQL = "UPDATE AppTranslations SET Trans" & Repository.LanguageName & "='" & row.Cells("TransNew").Value.ToString.Replace("'", "''") & "' WHERE TransRef='Title." & row.Cells("LinkName").Value.ToString.Replace("'", "''") & "'"
					If aSQL.Contains(sSQL) = False Then aSQL.Add(sSQL)
				End If
				
			End If
			
		Next
		' Translations are written before the link rows; if this raises, dbBind.Save is skipped
		' and HasChanged stays True.
		Repository.ActiveRep.Database.BatchUpdate("AppTranslations", aSQL)
		
		
		Me.dbBind.Save()
		
		Me.HasChanged = False
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuSave.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
		On Error GoTo err_Renamed
		
		' TransOld and TransNew start empty and are filled per row below; TransOld keeps the
		' loaded text for comparison at save.
		Dim sSQL As String = "SELECT *,'' AS TransOld,'' AS TransNew FROM AppLinks ORDER BY LinkName"
        ' The old bind is disposed only after the grid points at the new view.
        Dim oldBind As intDataBind = Me.dbBind
        Me.dbBind = Repository.ActiveRep.Database.DataBind(sSQL)
		
		For Each row As DataRowView In Me.dbBind.DataView
			' LinkName is passed as the fallback text when no translation exists.
			row("TransOld") = Translation.Translate("Title." & row("LinkName"), row("LinkName"), True)
			row("TransNew") = Translation.Translate("Title." & row("LinkName"), row("LinkName"), True)
		Next
		
        ' The grid shows only its designer-defined columns, not every column of the query.
        Me.gvAppData.AutoGenerateColumns = False
        Me.gvAppData.DataSource = Me.dbBind.DataView
        If oldBind IsNot Nothing Then oldBind.Dispose()
		
		Me.HasChanged = False
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuRefresh.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
		On Error GoTo err_Renamed
		
		Assistance.LoadHelp("AppRes")
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuHelp.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
	
	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		On Error GoTo err_Renamed
		
		' Closing runs FormClosing, which handles the unsaved-changes prompt.
		Me.Close()
		
		Exit Sub
		
err_Renamed: 
        Logging.LogError("frmResources.mnuExit.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
	End Sub
End Class
