' Keeps DataTables in a zip archive behind the intDatabase interface, with each table cached in a
' keyed collection once read. The constructor checks the archive and, given a pipe-separated list
' of table names, starts a worker that preloads them. The TableData getter reads the same cache
' and waits while that worker is on the requested table. The setter replaces the cached entry and
' either writes it at once or queues it for the save worker, SaveTables or Dispose. GetCommandDefs
' splits a SQL-like string into table, fields, values and clauses, and GetCommandFieldValue splits
' lists outside single quotes.
Imports System.IO
Imports Ionic.Zip

Partial Friend Class DB_CustomZip
    Implements intDatabase

#Region "Private Members"
    Friend _ZipFile As String = ""
    ''' <summary>
    ''' Shared, so a value assigned here holds for every instance of the class, not just this one.
    ''' </summary>
    Friend Shared _ZipPwd As String = "<ZIP_PASSWORD>"
    Friend Shared _ZipEnc As Ionic.Zip.EncryptionAlgorithm = Ionic.Zip.EncryptionAlgorithm.PkzipWeak
    Friend Shared _ZipCmpr As Ionic.Zlib.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression
    ''' <summary>
    ''' Cache of loaded tables keyed by storage name, such as "Feeds" or "RatFeeds_12"; iUpdated
    ''' marks an entry changed since it was last written.
    ''' </summary>
    Private _ZipTables As New Collection
    Private dbFields As New dbFieldDefs
    ''' <summary>
    ''' The loader checks this before each table, so clearing it stops the loader at the next table
    ''' boundary.
    ''' </summary>
    Private _EnableBkgLoader As Boolean = False
    Private _BkgLoadTables As String = ""
    Private WithEvents _BkgLoader As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Name of the table the loader is reading, or empty; the getter and Dispose poll it to avoid
    ''' racing the loader.
    ''' </summary>
    Private _BkgTableLoading As String = ""

    Private _BkgSaveType As BkgSaverType = BkgSaverType.InBackground
    ''' <summary>
    ''' Tables waiting to be written, keyed by the same storage name as the cache, so each name is
    ''' queued at most once.
    ''' </summary>
    Private _BkgSaveTables As New Collection
    Private WithEvents _BkgSaver As New System.ComponentModel.BackgroundWorker
    Private _BkgTableSaving As String = ""
#End Region

#Region "Object Core"
    ''' <summary>
    ''' LoadTables such as "Feeds|Rations" starts the preload worker; an empty string leaves it off.
    ''' Errors are logged, not thrown, so a failed check still returns an object.
    ''' </summary>
    Friend Sub New(ByVal DatabaseFile As String, ByVal LoadTables As String, ByVal SaveType As BkgSaverType)
        On Error GoTo ErrorHandler
        _ZipFile = DatabaseFile
        VerifyDatabase()
        _EnableBkgLoader = (LoadTables.Length > 0)
        _BkgLoadTables = LoadTables
        _BkgSaveType = SaveType
        If _EnableBkgLoader = True Then BkgLoadTables()
        Exit Sub
ErrorHandler:
        LogError("DB_CustomZip.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Stops the loader, stops the save worker, and then writes pending work on the calling thread
    ''' before emptying both collections.
    ''' </summary>
    Friend Sub Dispose() Implements intDatabase.Dispose
        On Error Resume Next
        _EnableBkgLoader = False
        ' The loader stops after the table it is reading, whose temp file is gone once it is read.
        Do While _BkgTableLoading.Length > 0 : Threading.Thread.Sleep(10) : Loop
        ' With InBackground the save worker leaves its loop after the table it is writing, so it
        ' stops competing with the writes below.
        _BkgSaveType = BkgSaverType.InBackground
        _BkgSaver.CancelAsync()
        Dim aTbl As strZipTable
        Dim oTbl As strZipTable
        For Each dObj In _BkgSaveTables
            aTbl = dObj
            PutTableData(aTbl.iDataTable, aTbl.iTableFile)
        Next
        ' A cached table is written only when it is flagged updated and a file with its iTableFile
        ' name exists; in every other case File.Delete is called on that name.
        For Each dObj In _ZipTables
            oTbl = dObj
            If oTbl.iUpdated = True And File.Exists(oTbl.iTableFile) = True Then PutTableData(oTbl.iDataTable, oTbl.iTableFile) _
            Else File.Delete(oTbl.iTableFile)
        Next
        _BkgSaveTables.Clear()
        _ZipTables.Clear()
    End Sub

    ''' <summary>
    ''' Writes the queued tables now, so the archive file itself holds this session's changes.
    ''' </summary>
    Friend Sub SaveTables()
        On Error GoTo ErrorHandler
        ' An error in any write jumps to the handler and skips the Clear, so every queued table,
        ' including those already written, stays queued.
        For Each aTbl As strZipTable In _BkgSaveTables
            PutTableData(aTbl.iDataTable, aTbl.iTableFile)
        Next
        _BkgSaveTables.Clear()
        Exit Sub
ErrorHandler:
        LogError("DB_CustomZip.SaveTables Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region "Background Loader"

    Private Sub BkgLoadTables()
        On Error GoTo ErrorHandler
        ' IsBusy guards against a second start while a run is active; RunWorkerAsync would throw
        ' in that case.
        If _BkgLoader.IsBusy = False Then _BkgLoader.RunWorkerAsync()
        Exit Sub
ErrorHandler:
        LogError("DB_CustomZip.BkgLoadTables Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Each named table is read once; a Nothing result or zero rows is not
    ''' cached, so the getter later reads that table itself.
    ''' </summary>
    Private Sub BkgLoader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _BkgLoader.DoWork
        On Error GoTo ErrorHandler
        If _BkgLoadTables.Length > 0 Then
            Dim aTblName As String
            Dim aTblData As DataTable
            ' "Feeds|Rations" gives two passes. A name already in the cache, for example one the
            ' getter loaded first, is skipped.
            For Each aTblName In _BkgLoadTables.Split("|")
                If _EnableBkgLoader = False Then Exit For
                ' Set before the read so a getter asking for this table waits instead of reading
                ' it a second time.
                _BkgTableLoading = aTblName
                If _ZipTables.Contains(aTblName) = False Then
                    aTblData = GetTableData(aTblName, "")
                    If aTblData Is Nothing = False Then
                        If aTblData.Rows.Count > 0 Then
                            Dim oTblDef As New strZipTable
                            With oTblDef
                                .iDataTable = aTblData
                                .iTableFile = aTblName
                                .iUpdated = False
                            End With
                            ' The getter may have loaded the same table meanwhile.
                            If _ZipTables.Contains(aTblName) = False Then _ZipTables.Add(oTblDef, aTblName)
                        End If
                    End If
                End If
                _BkgTableLoading = ""
            Next
        End If
        e.Cancel = True
        Exit Sub
ErrorHandler:
        ' Clears the marker on failure; otherwise a getter waiting on this table would sleep
        ' forever. Tables not yet reached are left unloaded.
        _BkgTableLoading = ""
        LogError("DB_CustomZip.BkgLoader.DoWork Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub BkgSaveTables()
        On Error GoTo ErrorHandler
        If _BkgSaver.IsBusy = False Then _BkgSaver.RunWorkerAsync()
        Exit Sub
ErrorHandler:
        LogError("DB_CustomZip.BkgSaveTables Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Writes queued tables and removes each one from the queue by its storage name. With
    ''' InBackground, or a pending cancel, a run writes only the first queued table; later setter
    ''' calls start new runs, and SaveTables or Dispose write what remains.
    ''' </summary>
    Private Sub BkgSaver_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _BkgSaver.DoWork
        On Error GoTo ErrorHandler
        Do
            Dim aTblData As strZipTable
            For Each aTblData In _BkgSaveTables
                _BkgTableSaving = aTblData.iDataTable.TableName
                PutTableData(aTblData.iDataTable, aTblData.iTableFile)
                If _BkgSaveTables.Contains(aTblData.iTableFile) = True Then _BkgSaveTables.Remove(aTblData.iTableFile)
                _BkgTableSaving = ""
                If (_BkgSaver.CancellationPending = True) Or (_BkgSaveType = BkgSaverType.InBackground) Then Exit For
            Next
        Loop While (_BkgSaver.CancellationPending = False) And (_BkgSaveType = True)
        If (_BkgSaver.CancellationPending = True) Or (_BkgSaveType = BkgSaverType.InBackground) Then e.Cancel = True
        Exit Sub
ErrorHandler:
        _BkgTableSaving = ""
        LogError("DB_CustomZip.BkgSaver.DoWork Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
#End Region

#Region "SQL Parse Handler"
    ''' <summary>
    ''' Example: "SELECT a, b FROM Feeds WHERE ID=1 ORDER BY a" gives SQLFields "a, b", SELFields a
    ''' and b, SQLTable "Feeds", SQLWhere "ID=1" and SQLOrder "a".
    ''' </summary>
    Private Function GetCommandDefs(ByVal strQuery As String) As dbCommandDefs
        On Error GoTo ErrorHandler
        Dim CommandDefs As New dbCommandDefs

        strQuery = strQuery.Trim

        ' Any other leading verb leaves SQLType as dbCommandDefs sets it, and none of the cases
        ' below runs.
        If strQuery.ToUpper.StartsWith("SELECT") Then CommandDefs.SQLType = eCommandType.SQLSelect _
        Else If strQuery.ToUpper.StartsWith("INSERT") Then CommandDefs.SQLType = eCommandType.SQLInsert _
        Else If strQuery.ToUpper.StartsWith("UPDATE") Then CommandDefs.SQLType = eCommandType.SQLUpdate _
        Else If strQuery.ToUpper.StartsWith("DELETE") Then CommandDefs.SQLType = eCommandType.SQLDelete

        Dim aPart As String = ""
        Dim strPart As String = ""

        Select Case CommandDefs.SQLType
            Case eCommandType.SQLSelect
                aPart = strQuery.Substring(strQuery.ToUpper.IndexOf("SELECT ") + "SELECT ".Length)
                CommandDefs.SQLFields = Left(aPart, aPart.ToUpper.IndexOf(" FROM ")).Trim
                strPart = aPart.Substring(aPart.ToUpper.IndexOf(" FROM ") + " FROM ".Length).Trim
                aPart = strPart
                CommandDefs.SQLTable = aPart.Split(" ")(0)
                ' With no clause after the table, as in "SELECT * FROM Feeds", IndexOf gives -1
                ' and Right returns the whole "Feeds"; that does not start with WHERE, GROUP BY or
                ' ORDER BY, so no clause is set.
                strPart = Right(aPart, aPart.Length - aPart.ToUpper.IndexOf(" ")).Trim
            Case eCommandType.SQLInsert
                ' Example: "INSERT INTO Feeds (a, b) VALUES (1, 'x')" gives SQLTable "Feeds",
                ' SQLFields "a, b" and SQLValues "1, 'x'".
                aPart = strQuery.Substring(strQuery.ToUpper.IndexOf("INSERT INTO ") + "INSERT INTO ".Length)
                CommandDefs.SQLTable = Left(aPart, aPart.ToUpper.IndexOf(" ")).Trim
                strPart = aPart.Substring(aPart.ToUpper.IndexOf(" ") + " ".Length).Trim
                If strPart.ToUpper.StartsWith("(") Then
                    aPart = strPart.Substring(1)
                    CommandDefs.SQLFields = Left(aPart, aPart.ToUpper.IndexOf(")"))
                    strPart = aPart.Substring(aPart.ToUpper.IndexOf(")") + ")".Length).Trim
                End If
                If strPart.ToUpper.StartsWith("VALUES ") Then
                    aPart = strPart.Substring(strPart.ToUpper.IndexOf("VALUES ") + "VALUES ".Length).Trim
                    aPart = aPart.Substring(aPart.ToUpper.IndexOf("(") + "(".Length).Trim
                    ' This branch handles a ')' inside the values: "(1, 'a)b')" keeps "1, 'a)b'"
                    ' by dropping only the final bracket. Without an inner ')', the text is cut at
                    ' the last ')' instead.
                    If aPart.EndsWith(")") And Left(aPart, aPart.Length - 1).Contains(")") Then
                        CommandDefs.SQLValues = Left(aPart, aPart.Length - 1)
                        strPart = aPart.Substring(aPart.Length).Trim
                    Else
                        CommandDefs.SQLValues = Left(aPart, aPart.ToUpper.LastIndexOf(")"))
                        strPart = aPart.Substring(aPart.ToUpper.IndexOf(")") + ")".Length).Trim
                    End If
                End If
            Case eCommandType.SQLUpdate
                ' Example: "UPDATE Feeds SET a=1, b='x' WHERE ID=2" gives SQLUpdates "a=1, b='x'",
                ' and the loop below turns it into SELFields a, b and SELValues 1, 'x'.
                aPart = strQuery.Substring(strQuery.ToUpper.IndexOf("UPDATE ") + "UPDATE ".Length)
                CommandDefs.SQLTable = Left(aPart, aPart.ToUpper.IndexOf(" SET ")).Trim
                strPart = aPart.Substring(aPart.ToUpper.IndexOf(" SET ") + " SET ".Length).Trim
                If strPart.ToUpper.Contains(" WHERE ") Then
                    CommandDefs.SQLUpdates = Left(strPart, strPart.ToUpper.IndexOf(" WHERE ")).Trim
                    strPart = strPart.Substring(strPart.ToUpper.IndexOf(" WHERE ")).Trim
                Else
                    CommandDefs.SQLUpdates = strPart.Trim
                End If
            Case eCommandType.SQLDelete
                aPart = strQuery.Substring(strQuery.ToUpper.IndexOf("DELETE FROM ") + "DELETE FROM ".Length)
                ' "DELETE FROM Feeds WHERE ID=2" gives table "Feeds" and remainder "WHERE ID=2";
                ' with no space, the whole remainder is the table name.
                If aPart.Contains(" ") Then
                    CommandDefs.SQLTable = Left(aPart, aPart.ToUpper.IndexOf(" ")).Trim
                    strPart = aPart.Substring(aPart.ToUpper.IndexOf(" ") + " ".Length).Trim
                Else
                    CommandDefs.SQLTable = aPart
                    strPart = ""
                End If
        End Select

        If CommandDefs.SQLFields.Trim.Length > 0 Then
            CommandDefs.SELFields = GetCommandFieldValue(CommandDefs.SQLFields.Trim, ",")
        End If
        If CommandDefs.SQLValues.Trim.Length > 0 Then
            CommandDefs.SELValues = GetCommandFieldValue(CommandDefs.SQLValues.Trim, ",")
        End If
        If CommandDefs.SQLUpdates.Trim.Length > 0 Then
            Dim aUpds As List(Of String)
            For Each aPart In GetCommandFieldValue(CommandDefs.SQLUpdates, ",")
                aUpds = GetCommandFieldValue(aPart, "=")
                ' A pair that does not split into exactly two parts is dropped; "a=b=c" splits
                ' into three.
                If aUpds.Count = 2 Then
                    CommandDefs.SELFields.Add(aUpds.Item(0).Trim)
                    CommandDefs.SELValues.Add(aUpds.Item(1).Trim)
                End If
            Next
        End If

        ' Clauses are recognised only in the order WHERE, GROUP BY, ORDER BY, and only when the
        ' keywords are separated by spaces.
        If strPart.ToUpper.StartsWith("WHERE ") Then
            aPart = Right(strPart, strPart.Length - "WHERE ".Length)
            If aPart.ToUpper.Contains(" GROUP BY ") Then
                strPart = Right(aPart, aPart.Length - aPart.ToUpper.IndexOf(" GROUP BY ")).Trim
                aPart = Left(aPart, aPart.ToUpper.IndexOf(" GROUP BY ")).Trim
                CommandDefs.SQLWhere = aPart.Trim
            ElseIf aPart.ToUpper.Contains(" ORDER BY ") Then
                strPart = Right(aPart, aPart.Length - aPart.ToUpper.IndexOf(" ORDER BY ")).Trim
                aPart = Left(aPart, aPart.ToUpper.IndexOf(" ORDER BY ")).Trim
                CommandDefs.SQLWhere = aPart.Trim
            Else
                CommandDefs.SQLWhere = aPart.Trim
            End If
        End If

        If strPart.ToUpper.StartsWith("GROUP BY ") Then
            aPart = Right(strPart, strPart.Length - "GROUP BY ".Length)
            If aPart.ToUpper.Contains(" ORDER BY ") Then
                strPart = Right(aPart, aPart.Length - aPart.ToUpper.IndexOf(" ORDER BY ")).Trim
                aPart = Left(aPart, aPart.ToUpper.IndexOf(" ORDER BY ")).Trim
                CommandDefs.SQLGroup = aPart.Trim
            Else
                CommandDefs.SQLGroup = aPart.Trim
            End If
        End If

        If strPart.ToUpper.StartsWith("ORDER BY ") Then
            aPart = Right(strPart, strPart.Length - "ORDER BY ".Length)
            CommandDefs.SQLOrder = aPart.Trim
        End If

        Return CommandDefs

' Callers receive Nothing on any parse error rather than a partly filled definition.
ErrorHandler:
        LogError("DB_CustomZip.GetCommandDefs Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing
    End Function

    ''' <summary>
    ''' Splits on the delimiter only outside single quotes, because isSafe is False between an
    ''' opening and a closing quote. Example with ",": "1, 'a,b'" gives "1" and "'a,b'".
    ''' </summary>
    Private Function GetCommandFieldValue(ByVal SQLPart As String, ByVal SQLDelimiter As String) As List(Of String)
        On Error GoTo ErrorHandler
        Dim aPart As String = SQLPart.Trim
        Dim aValue As String = "", lstValues As New List(Of String)
        Dim isSafe As Boolean = True
        ' Empty or blank input returns an empty list.
        If SQLPart.Trim.Length = 0 Then Return lstValues
        Do
            For i As Integer = 0 To aPart.Length - 1
                If isSafe = True And aPart.ToUpper.Substring(i, 1) = "'" Then
                    isSafe = False
                ElseIf isSafe = False And aPart.ToUpper.Substring(i, 1) = "'" Then
                    isSafe = True
                    If i = aPart.Length - 1 Then
                        aValue = aPart
                        aPart = ""
                    End If
                ElseIf isSafe = True And Not aPart.ToUpper.Substring(i, 1) = "'" Then
                    ' Keeps Substring from reading past the end when fewer characters remain than
                    ' the delimiter's length.
                    If i <= aPart.Length - SQLDelimiter.Length Then
                        If aPart.ToUpper.Substring(i, SQLDelimiter.Length) = SQLDelimiter.ToUpper Then
                            aValue = Left(aPart, i)
                            aPart = aPart.Substring(i + SQLDelimiter.Length).Trim
                            Exit For
                        End If
                    End If
                    ' At the last character with no delimiter found, the rest of the text becomes
                    ' the final item and the outer loop ends.
                    If i = aPart.Length - 1 Then
                        aValue = aPart
                        aPart = ""
                        If aValue.StartsWith("'") And Not aValue.StartsWith("''") And aValue.IndexOf("'", 1) < 0 And Not aValue.EndsWith("'") Then aValue &= "'"
                    End If
                End If
            Next
            If aValue.Trim.Length > 0 Then
                lstValues.Add(aValue)
                aValue = ""
            End If
        Loop While aPart.Length > 0

        Return lstValues
' On error the items collected so far are returned.
ErrorHandler:
        Return lstValues
    End Function
#End Region

#Region "intDatabase Implementation"
    ''' <summary>
    ''' Default property indexed by a parsed command. RatFeeds and MixFeeds rows are stored per
    ''' ration or mix ID, so the WHERE clause picks the storage name.
    ''' </summary>
    Friend Default Property TableData(ByVal CommandDefs As dbCommandDefs) As DataTable
        Get
            On Error GoTo ErrorHandler
            Dim TableName As String = CommandDefs.SQLTable
            If TableName.ToUpper = "RatFeeds".ToUpper Then
                ' Example: SQLWhere "RationID = 12 AND x=1" becomes "RationID=12 AND x=1", then
                ' "12", so the name is "RatFeeds_12". A non-numeric or zero ID keeps "RatFeeds".
                If CommandDefs.SQLWhere.ToUpper.Replace(" =", "=").Replace("= ", "=").Contains("RationID=".ToUpper) = True Then
                    Dim intRationID As Integer = 0
                    Dim strRationID As String = CommandDefs.SQLWhere.Replace(" =", "=").Replace("= ", "=")
                    strRationID = strRationID.Substring(strRationID.ToUpper.IndexOf("RationID=".ToUpper) + "RationID=".Length)
                    If strRationID.Contains(" ") = True Then strRationID = strRationID.Split(" ")(0)
                    If IsNumeric(strRationID) = True Then intRationID = CInt(strRationID)
                    If intRationID > 0 Then TableName = "RatFeeds_" & intRationID
                End If
            End If
            If TableName.ToUpper = "MixFeeds".ToUpper Then
                If CommandDefs.SQLWhere.ToUpper.Replace(" =", "=").Replace("= ", "=").Contains("MixID=".ToUpper) = True Then
                    Dim intMixID As Integer = 0
                    Dim strMixID As String = CommandDefs.SQLWhere.Replace(" =", "=").Replace("= ", "=")
                    strMixID = strMixID.Substring(strMixID.ToUpper.IndexOf("MixID=".ToUpper) + "MixID=".Length)
                    If strMixID.Contains(" ") = True Then strMixID = strMixID.Split(" ")(0)
                    If IsNumeric(strMixID) = True Then intMixID = CInt(strMixID)
                    If intMixID > 0 Then TableName = "MixFeeds_" & intMixID
                End If
            End If

' While the loader is reading this table, the getter sleeps 10 seconds and checks again, repeating
' until the loader finishes, so the caller can block in 10-second steps.
Reset:
            If _ZipTables.Contains(TableName) = False Then
                If _BkgTableLoading.ToUpper = TableName.ToUpper Then
                    Threading.Thread.Sleep(10000)
                    GoTo Reset
                Else
                    Dim oTblDef As New strZipTable
                    With oTblDef
                        ' The query's own table name and the storage name are both passed, so
                        ' GetTableData receives both the table asked for and the per-ID storage
                        ' name.
                        .iDataTable = GetTableData(CommandDefs.SQLTable, TableName)
                        .iTableFile = TableName
                        .iUpdated = False
                    End With
                    ' The loader may have added the table while this copy was read.
                    If _ZipTables.Contains(TableName) = False Then _ZipTables.Add(oTblDef, TableName)
                End If
            End If

            Dim aTbl As strZipTable = _ZipTables.Item(TableName)

            Return aTbl.iDataTable

' Callers get Nothing when resolving or reading the table fails.
ErrorHandler:
            LogError("DB_CustomZip.TableData.Get Line " & Err.Erl, Err.Number, Err.Description, True)
            Return Nothing
        End Get
        Set(ByVal value As DataTable)
            On Error GoTo ErrorHandler
            Dim TableName As String = value.TableName
            If TableName.ToUpper = "RatFeeds".ToUpper Then
                Dim intRationID As Integer = 0
                If intRationID = 0 And value.Rows.Count > 0 Then
                    For Each aRow As DataRow In value.Rows
                        ' Reading a value from a Deleted row throws
                        ' DeletedRowInaccessibleException, so such rows are skipped.
                        If aRow.RowState = DataRowState.Deleted Then
                            Continue For
                        ElseIf IsDBNull(aRow.Item("RationID")) Then
                            Continue For
                        Else
                            intRationID = CInt(aRow.Item("RationID"))
                            Exit For
                        End If
                    Next
                End If
                If intRationID = 0 And CommandDefs.SQLWhere.Length > 0 Then
                    If CommandDefs.SQLWhere.ToUpper.Replace(" =", "=").Replace("= ", "=").Contains("RationID=".ToUpper) = True Then
                        Dim strRationID As String = CommandDefs.SQLWhere.Replace(" =", "=").Replace("= ", "=")
                        strRationID = strRationID.Substring(strRationID.ToUpper.IndexOf("RationID=".ToUpper) + "RationID=".Length)
                        If strRationID.Contains(" ") = True Then strRationID = strRationID.Split(" ")(0)
                        If IsNumeric(strRationID) = True Then intRationID = CInt(strRationID)
                    End If
                End If
                TableName = "RatFeeds_" & intRationID
            End If
            If TableName.ToUpper = "MixFeeds".ToUpper Then
                Dim intMixID As Integer = 0
                If intMixID = 0 And value.Rows.Count > 0 Then
                    For Each aRow As DataRow In value.Rows
                        If aRow.RowState = DataRowState.Deleted Then
                            Continue For
                        ElseIf IsDBNull(aRow.Item("MixID")) Then
                            Continue For
                        Else
                            intMixID = CInt(aRow.Item("MixID"))
                            Exit For
                        End If
                    Next
                End If
                If intMixID = 0 And CommandDefs.SQLWhere.Length > 0 Then
                    If CommandDefs.SQLWhere.ToUpper.Replace(" =", "=").Replace("= ", "=").Contains("MixID=".ToUpper) = True Then
                        Dim strMixID As String = CommandDefs.SQLWhere.Replace(" =", "=").Replace("= ", "=")
                        strMixID = strMixID.Substring(strMixID.ToUpper.IndexOf("MixID=".ToUpper) + "MixID=".Length)
                        If strMixID.Contains(" ") = True Then strMixID = strMixID.Split(" ")(0)
                        If IsNumeric(strMixID) = True Then intMixID = CInt(strMixID)
                    End If
                End If
                TableName = "MixFeeds_" & intMixID
            End If

            ' A TBLSave command or InProcess mode writes immediately, and the cached entry is
            ' marked not updated because the file now matches it.
            If CommandDefs.SQLType = eCommandType.TBLSave Or _BkgSaveType = BkgSaverType.InProcess Then
                PutTableData(value, TableName)
                ' Collection.Add throws on an existing key, so the old entry is removed before the
                ' new DataTable is added.
                If _ZipTables.Contains(TableName) = True Then _ZipTables.Remove(TableName)
                Dim oTblDef As New strZipTable
                With oTblDef
                    .iDataTable = value
                    .iTableFile = TableName
                    .iUpdated = False
                End With
                _ZipTables.Add(oTblDef, TableName)
            Else
                ' Deferred path: the cache is updated at once so the getter sees the new data, and
                ' the table is queued for a later write.
                If _ZipTables.Contains(TableName) = True Then _ZipTables.Remove(TableName)
                Dim oTblDef As New strZipTable
                With oTblDef
                    .iDataTable = value
                    .iTableFile = TableName
                    .iUpdated = True
                End With
                _ZipTables.Add(oTblDef, TableName)
                ' Replacing any queued entry means only the latest DataTable for a name is
                ' written.
                If _BkgSaveTables.Contains(TableName) = True Then _BkgSaveTables.Remove(TableName)
                With oTblDef
                    .iDataTable = value
                    .iTableFile = TableName
                    .iUpdated = True
                End With
                _BkgSaveTables.Add(oTblDef, TableName)
                If _BkgSaveType = BkgSaverType.InBackground Then BkgSaveTables()
            End If

            Exit Property
ErrorHandler:
            LogError("DB_CustomZip.TableData.Set Line " & Err.Erl, Err.Number, Err.Description, False)
        End Set
    End Property
#End Region
End Class
