' Wraps SQL Server access through SqlClient behind the intDatabase interface, with the connection
' string and database file path held in shared fields that every instance reads. Each query method
' opens its own connection, runs one statement and closes it, so no connection or transaction
' outlives a call. TableData relies on TableName to find which table a statement targets and on
' TableKeys to read that table's identity fields from dbFields; it then marks those columns as the
' primary key of the filled DataTable. DataView and DataBind are built on these helpers.
' CleanupDatabase runs a backup, then a shrink, and Import reloads in-memory collections after
' importing.
Partial Friend Class DB_SQLExpress
    Implements intDatabase

    ''' <summary>
    ''' Shared, so constructing any instance replaces the connection string for all of them.
    ''' </summary>
    Private Shared dbConnection As String = "" ' connection string to get to the db
    ''' <summary>
    ''' CleanupDatabase uses this path as the database name in BACKUP and DBCC, and to build the
    ''' backup file name.
    ''' </summary>
    Private Shared dbDatabaseFile As String = "" '  location of the database

    ''' <summary>
    ''' Field definitions looked up by table name; TableKeys reads the identity fields from here.
    ''' </summary>
    Private Shared dbFields As New dbFieldDefs ' available fields in database

    ''' <summary>
    ''' Only stores the two values; nothing connects until a query method runs.
    ''' </summary>
    Friend Sub New(ByVal DatabaseConn As String, ByVal DatabaseFile As String)
        On Error GoTo ErrorHandler
        dbConnection = DatabaseConn
        dbDatabaseFile = DatabaseFile
        Exit Sub
ErrorHandler:
        LogError("DB_SQLExpress.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Friend Sub Dispose() Implements intDatabase.Dispose
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Picks the statement type from the leading keyword, ignoring case, then cuts the table name
    ''' out of the original text so its case is kept. For example, "SELECT a FROM Clients WHERE x=1"
    ''' leaves "Clients WHERE x=1", and splitting on a space gives "Clients". Text that starts with
    ''' none of the four keywords is returned trimmed, so a bare table name passes through
    ''' unchanged.
    ''' </summary>
    Private Function TableName(ByVal strQuery As String) As String
        On Error GoTo ErrorHandler

        Dim QueryType As eCommandType = Nothing
        TableName = ""
        strQuery = strQuery.Trim
        If strQuery.ToUpper.StartsWith("SELECT") Then
            QueryType = eCommandType.SQLSelect
        ElseIf strQuery.ToUpper.StartsWith("INSERT") Then
            QueryType = eCommandType.SQLInsert
        ElseIf strQuery.ToUpper.StartsWith("UPDATE") Then
            QueryType = eCommandType.SQLUpdate
        ElseIf strQuery.ToUpper.StartsWith("DELETE") Then
            QueryType = eCommandType.SQLDelete
        End If

        Dim X As String = ""
        Select Case QueryType
            Case eCommandType.SQLSelect
                X = strQuery.Substring(strQuery.ToUpper.IndexOf(" FROM ") + " FROM ".Length).Trim
                TableName = X.Split(CChar(" "))(0)
            Case eCommandType.SQLInsert
                X = strQuery.Substring(strQuery.ToUpper.IndexOf("INSERT INTO ") + "INSERT INTO ".Length)
                ' "INSERT INTO Mills (a,b) VALUES (1,2)" leaves "Mills (a,b) VALUES (1,2)", cut at
                ' the first space to give "Mills".
                TableName = Left(X, X.ToUpper.IndexOf(" ")).Trim
            Case eCommandType.SQLUpdate
                X = strQuery.Substring(strQuery.ToUpper.IndexOf("UPDATE ") + "UPDATE ".Length)
                ' "UPDATE Clients SET x=1" is cut just before " SET ", giving "Clients".
                TableName = Left(X, X.ToUpper.IndexOf(" SET ")).Trim
            Case eCommandType.SQLDelete
                X = strQuery.Substring(strQuery.ToUpper.IndexOf("DELETE FROM ") + "DELETE FROM ".Length)
                ' A DELETE with no WHERE clause has no space after the table name, so the whole
                ' remainder is kept: "DELETE FROM Mills" gives "Mills".
                If X.Contains(" ") Then X = Left(X, X.ToUpper.IndexOf(" ")).Trim
                TableName = X.Trim
            Case Else
                TableName = strQuery.Trim
        End Select

        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.SQLTableName Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function

    ''' <summary>
    ''' Returns the names of the fields typed eIdentity. On error it returns the list built so far,
    ''' which may be empty.
    ''' </summary>
    Private Function TableKeys(ByVal strTable As String) As Generic.List(Of String)
        On Error GoTo ErrorHandler
        Dim retKeys As New Generic.List(Of String)
        Dim F As Collection = dbFields.Fields(strTable)
        For Each FD As dbFieldDef In F
            If FD.FieldType = eFieldType.eIdentity Then retKeys.Add(FD.FieldName)
        Next
        Return retKeys
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.TableData Line " & Err.Erl, Err.Number, Err.Description, True)
        Return retKeys
    End Function

    Private Function TableData(ByVal strQuery As String) As DataTable
        On Error GoTo ErrorHandler
        Dim SQLConnection As Data.SqlClient.SqlConnection = New Data.SqlClient.SqlConnection(dbConnection)
        Dim SQLAdapter As Data.SqlClient.SqlDataAdapter = New Data.SqlClient.SqlDataAdapter(strQuery, SQLConnection)
        Dim SQLData As DataSet = New DataSet
        Dim SQLTable As DataTable = New DataTable
        Dim dKeys As DataColumn()
        Dim pKeys As Generic.List(Of String)

        ' The table gets the same name that Fill is given, so Fill loads rows into the SQLTable
        ' already added to the DataSet and does not create a second table.
        Dim strTableName As String = TableName(strQuery)

        SQLConnection.Open()
        SQLTable.TableName = strTableName
        SQLTable.Clear()
        SQLData.Tables.Clear()
        SQLData.Tables.Add(SQLTable)
        SQLAdapter.Fill(SQLData, strTableName)

        ' setup primary keys in table as generated in sql db################################
        pKeys = TableKeys(strTableName)
        dKeys = Nothing
        ' The key array grows by one slot for each key field that the query actually returned. For
        ' example, keys {ID, Code} with only ID selected give PrimaryKey = {ID}. When nothing
        ' matches, dKeys stays Nothing and no primary key is set.
        For I As Integer = 0 To pKeys.Count - 1
            If SQLTable.Columns.Contains(pKeys(I)) Then
                ReDim Preserve dKeys(If(dKeys Is Nothing, 0, dKeys.Length))
                dKeys(dKeys.Length - 1) = SQLTable.Columns(pKeys(I))
            End If
        Next I
        If dKeys IsNot Nothing Then SQLTable.PrimaryKey = dKeys

        ' The filled DataTable holds its own rows, so the caller can still use it after the
        ' adapter, DataSet and connection are released.
        SQLAdapter.Dispose() : SQLAdapter = Nothing
        SQLData.Dispose() : SQLData = Nothing
        SQLConnection.Close()
        SQLConnection.Dispose() : SQLConnection = Nothing

        Return SQLTable

        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.TableData Line " & Err.Erl, Err.Number, Err.Description, True)
        If SQLAdapter IsNot Nothing Then SQLAdapter.Dispose()
        If SQLConnection IsNot Nothing Then SQLConnection.Close() : SQLConnection.Dispose()
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs no query itself; it passes the statement, its table name and its identity fields to
    ''' iDataBind.
    ''' </summary>
    Friend Function DataBind(ByVal strQuery As String) As intDataBind Implements intDatabase.DataBind
        On Error GoTo ErrorHandler
        Dim strTable As String = TableName(strQuery)
        Return New iDataBind(strQuery, strTable, TableKeys(strTable))
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.DataBind Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing
    End Function

    Friend Function DataView(ByVal strQuery As String) As DataView Implements intDatabase.DataView
        On Error GoTo ErrorHandler
        ' The empty filter and sort with CurrentRows show every loaded row in the order the query
        ' returned them.
        Return New DataView(TableData(strQuery), "", "", DataViewRowState.CurrentRows)
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.DataView Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads every row and keeps the first column of the last row as a string. For example, "SELECT
    ''' Name FROM Mills" returning three rows yields the third Name.
    ''' </summary>
    Friend Function DataValue(ByVal strQuery As String, Optional ByVal objDefaultVal As Object = Nothing) As Object Implements intDatabase.DataValue
        On Error GoTo ErrorHandler

        Dim SQLConnection As New Data.SqlClient.SqlConnection(dbConnection)
        Dim SQLCommand As Data.SqlClient.SqlCommand = New Data.SqlClient.SqlCommand(strQuery, SQLConnection)
        SQLConnection.Open()
        Dim SQLReader As Data.SqlClient.SqlDataReader
        SQLReader = SQLCommand.ExecuteReader()
        Dim retVal As Object = Nothing
        While SQLReader.Read()
            retVal = SQLReader(0).ToString()
        End While

        ' When no row was read, retVal is still Nothing, so the caller's default is used.
        If retVal = Nothing Then retVal = objDefaultVal

        SQLReader.Close() : SQLReader.Dispose() : SQLReader = Nothing
        SQLCommand.Dispose() : SQLCommand = Nothing
        SQLConnection.Close() : SQLConnection.Dispose() : SQLConnection = Nothing

        Return retVal

        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.DataValue Line " & Err.Erl, Err.Number, Err.Description, True)
        If SQLReader IsNot Nothing Then SQLReader.Close()
        If SQLCommand IsNot Nothing Then SQLCommand.Dispose()
        If SQLConnection IsNot Nothing Then SQLConnection.Close() : SQLConnection.Dispose()
        ' Any failure hands back the caller's default instead of raising an error.
        Return objDefaultVal
    End Function

    ''' <summary>
    ''' Returns the count that ExecuteNonQuery reports. If the command throws, X is still 0, and 0
    ''' is what the caller sees.
    ''' </summary>
    Friend Function Execute(ByVal strQuery As String) As Integer Implements intDatabase.Execute
        On Error GoTo ErrorHandler
        Dim X As Integer = 0
        Dim SQLConnection As New Data.SqlClient.SqlConnection(dbConnection) : SQLConnection.Open()
        Dim SQLCommand As New Data.SqlClient.SqlCommand(strQuery, SQLConnection)

        X = SQLCommand.ExecuteNonQuery()
        SQLCommand.Dispose() : SQLCommand = Nothing
        SQLConnection.Close() : SQLConnection.Dispose() : SQLConnection = Nothing

        Return X

        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.Execute Line " & Err.Erl, Err.Number, Err.Description, True)
        If SQLCommand IsNot Nothing Then SQLCommand.Dispose()
        If SQLConnection IsNot Nothing Then SQLConnection.Close() : SQLConnection.Dispose()
        Return X
    End Function

    ''' <summary>
    ''' Each statement runs on its own connection, with no shared transaction. Execute handles its
    ''' own errors, so a failing statement adds 0 and the loop goes on. For example, updates
    ''' affecting 2, 0 and 5 rows return 7.
    ''' </summary>
    Friend Function BatchUpdate(ByVal strTable As String, ByVal strQuery As Generic.List(Of String)) As Integer Implements intDatabase.BatchUpdate
        On Error GoTo ErrorHandler
        Dim X As Integer = 0
        For Each strQ As String In strQuery
            X += Execute(strQ)
        Next
        Return X
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.BatchUpdate Line " & Err.Erl, Err.Number, Err.Description, True)
        Return 0
    End Function

    Friend Function Export(ByVal ExportName As String) As String Implements intDatabase.Export
        On Error GoTo ErrorHandler
        Dim SQL As New DB_SQLExpress_Export
        ' The result comes from the export object's default member, indexed by the export name.
        Return SQL(ExportName)
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.Export Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function

    Friend Function [Import](ByVal ImportName As String) As Boolean Implements intDatabase.Import
        On Error GoTo ErrorHandler

        Dim SQL As New DB_SQLExpress_Import
        Dim RetVal As Boolean = SQL(ImportName)

        ' After an import, the matching cached collection is reloaded so the in-memory lists
        ' include the new rows. Other names reload nothing.
        If ImportName = "Catalogs" Then CatalogObj.Catalogs.Update("", eLoginLevel.User)
        If ImportName = "Clients" Then ClientObj.Clients.Update("", eLoginLevel.User)
        If ImportName = "Mills" Then MillObj.Mills.Update("", eLoginLevel.User)

        Return RetVal
        Exit Function
ErrorHandler:
        LogError("DB_SQLExpress.Import Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function

    Friend Sub CleanupDatabase() Implements intDatabase.CleanupDatabase
        On Error GoTo ErrorHandler

        ' An empty path and a missing file give the same message, and both stop before any SQL
        ' runs.
        If dbDatabaseFile.ToString.Length = 0 Then
            MsgBox(Translate("Error.Database.Backup.NA"), , Translate("Title.Invalid"))
            Exit Sub
        End If

        If Not System.IO.File.Exists(dbDatabaseFile) Then
            MsgBox(Translate("Error.Database.Backup.NA"), , Translate("Title.Invalid"))
            Exit Sub
        End If

        mdiMain.Cursor = Cursors.WaitCursor

        ' Takes the last path segment and swaps ".mdf" for ".bak"; "C:\Data\Store.mdf" becomes
        ' "Store.bak".
        Dim strBackupFile As String = dbDatabaseFile.Split("\"c)(UBound(dbDatabaseFile.Split("\"c))).ToString.Replace(".mdf", ".bak")
        ' Closing brackets in the identifier and single quotes in the path are doubled so that
        ' names containing them stay inside the SQL literals. Execute returns 0 when the command
        ' throws, and that is treated as a failed backup, so the shrink runs only after the backup
        ' succeeds.
        If Execute("BACKUP DATABASE [" & dbDatabaseFile.Replace("]", "]]") & "] " & _
                "TO DISK = N'" & (Repository.LocalRep.DataFolder & "\backups\database\" & strBackupFile).Replace("'", "''") & "' " & _
                "WITH NOFORMAT, NOINIT, NAME = N'Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10") = 0 Then
            mdiMain.Cursor = Cursors.Default
            MsgBox(Translate("Error.Database.Backup"), , Translate("Title.Failed"))
            Exit Sub
        End If
        ' The shrink's result is not checked; the success message follows whatever it returns.
        Execute("DBCC SHRINKDATABASE(N'" & dbDatabaseFile.Replace("'", "''") & "' )")

        mdiMain.Cursor = Cursors.Default

        MsgBox(Translate("Message.Database.Cleanup", "The database clean-up process completed successfully."), , Translate("Title.Complete"))
        Exit Sub
ErrorHandler:
        ' The cursor is reset first so the main window does not stay in the wait state after a
        ' failure.
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translate("Error.Database.Backup"), , Translate("Title.Failed"))
        LogError("DB_SQLExpress.CleanupDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' The three update steps run in a fixed order. An error in any of them jumps to the handler
    ''' and skips the steps after it.
    ''' </summary>
    Friend Sub UpdateVersion(ByVal CurrentVersion As String) Implements intDatabase.UpdateVersion
        On Error GoTo ErrorHandler
        ' update internal database in case there were changes
        UpdateRepository(CurrentVersion)
        UpdateCommercialFeeds(CurrentVersion)
        UpdateStandardFeeds()
        Exit Sub
ErrorHandler:
        LogError("DB_SQLExpress.UpdateVersion Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

End Class
