' Wraps one of two storage back ends behind a single interface and adds backup, restore and table
' text-file conversion on top of it. The constructor picks a SQL Server or zip-file implementation
' from the type argument and stores it in _DatabaseInt, which every query, execute, import and
' export method then delegates to. Most failures are logged and turned into a fallback return
' value (Nothing, zero, an empty string or the caller's default) instead of being raised. Backup
' exports each table in Transfers through the back end and zips the files; restore unzips them
' into the data folder and imports each table whose file is present. ExtactToFile and
' ImportFromFile define the table file format: a tab-separated header of field names, then one
' line per record with tabs and line breaks escaped as <TAB> and <NL>.
Imports System.IO
Imports Ionic.Zip

Class Database

#Region "Database Interface"

    ''' <summary>
    ''' Only SQLServer and CustomZip create a back end; any other type leaves _DatabaseInt as
    ''' Nothing. Errors while building it are logged, not thrown, so later calls then fall into
    ''' their own handlers and return their fallback values.
    ''' </summary>
    Friend Sub New(ByVal DatabaseType As eDatabaseType, ByVal DatabaseConn As String, _
                   ByVal DatabaseFile As String, ByVal LoadTables As String, ByVal SaveType As BkgSaverType)
        On Error GoTo ErrorHandler
        _DatabaseType = DatabaseType
        Select Case _DatabaseType
            Case eDatabaseType.SQLServer
                _DatabaseInt = New DB_SQLExpress(DatabaseConn, DatabaseFile)
            Case eDatabaseType.CustomZip
                _DatabaseInt = New DB_CustomZip(DatabaseFile, LoadTables, SaveType)
        End Select
        Exit Sub
ErrorHandler:
        LogError("Database.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Skips the call when construction created no back end.
    ''' </summary>
    Friend Sub Dispose()
        If _DatabaseInt IsNot Nothing Then _DatabaseInt.Dispose()
    End Sub

    ''' <summary>
    ''' The zip store keeps its changes until it is closed; this writes them to the file now.
    ''' </summary>
    Friend Sub SaveTables()
        ' Only the zip back end has a separate save step; with SQL Server this does nothing.
        If TypeOf _DatabaseInt Is DB_CustomZip Then CType(_DatabaseInt, DB_CustomZip).SaveTables()
    End Sub

    ''' <summary>
    ''' On any error the caller gets Nothing instead of an exception, so the result must be checked
    ''' before use.
    ''' </summary>
    Friend Function DataBind(ByVal strQuery As String) As intDataBind
        On Error GoTo ErrorHandler
        Return _DatabaseInt.DataBind(strQuery)
        Exit Function
ErrorHandler:
        LogError("Database.DataBind Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing
    End Function

    Friend Function DataView(ByVal strQuery As String) As DataView
        On Error GoTo ErrorHandler
        Return _DatabaseInt.DataView(strQuery)
        Exit Function
ErrorHandler:
        LogError("Database.DataView Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing
    End Function

    ''' <summary>
    ''' A failed query returns objDefaultVal, the same default the back end is given, so the caller
    ''' sees one fallback value either way.
    ''' </summary>
    Friend Function DataValue(ByVal strQuery As String, Optional ByVal objDefaultVal As Object = Nothing) As Object
        On Error GoTo ErrorHandler
        Return _DatabaseInt.DataValue(strQuery, objDefaultVal)
        Exit Function
ErrorHandler:
        LogError("Database.DataValue Line " & Err.Erl, Err.Number, Err.Description, True)
        Return objDefaultVal
    End Function

    ''' <summary>
    ''' A failure returns 0, so a zero result alone does not tell the caller whether the statement
    ''' ran.
    ''' </summary>
    Friend Function Execute(ByVal strQuery As String) As Integer
        On Error GoTo ErrorHandler
        Return _DatabaseInt.Execute(strQuery)
        Exit Function
ErrorHandler:
        LogError("Database.Execute Line " & Err.Erl, Err.Number, Err.Description, True)
        Return 0
    End Function
    ''' <summary>
    ''' Hands the table name and the whole list of statements to the back end in one call; 0 on
    ''' failure.
    ''' </summary>
    Friend Function BatchUpdate(ByVal strTable As String, ByVal strQuery As List(Of String)) As Integer
        On Error GoTo ErrorHandler
        Return _DatabaseInt.BatchUpdate(strTable, strQuery)
        Exit Function
ErrorHandler:
        LogError("Database.BatchUpdate Line " & Err.Erl, Err.Number, Err.Description, True)
        Return 0
    End Function

    ''' <summary>
    ''' The back end returns the path of the file it wrote, which BackupDatabase checks with
    ''' File.Exists; an empty string signals failure.
    ''' </summary>
    Friend Function Export(ByVal ExportName As String) As String
        On Error GoTo ErrorHandler
        Return _DatabaseInt.Export(ExportName)
        Exit Function
ErrorHandler:
        LogError("Database.Export Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Errors are only logged, so the caller gets no sign that the import failed.
    ''' </summary>
    Friend Sub Import(ByVal ImportName As String)
        On Error GoTo ErrorHandler
        _DatabaseInt.Import(ImportName)
        Exit Sub
ErrorHandler:
        LogError("Database.Import Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Friend Sub CleanupDatabase()
        On Error GoTo ErrorHandler

        _DatabaseInt.CleanupDatabase()

        Exit Sub
ErrorHandler:
        ' Unlike the plain delegating methods, a failure here is also shown to the user, using the
        ' same translated message key as a failed backup.
        MsgBox(Translate("Error.Database.Backup", "", False), MsgBoxStyle.OkOnly, Translate("Title.Failed", "", False))
        LogError("Database.CleanupDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Friend Sub BackupDatabase()
        On Error GoTo ErrorHandler
        Dim BackupFile As String
        Dim TblFile As String
        Dim TrnsDef As iTransferDef

        ' The wait cursor is reset on both the success path and the error path below.
        mdiMain.Cursor = Cursors.WaitCursor

        'Create Backup Filename
        BackupFile = Repository.LocalRep.DataFolder & "\backups\database\" & _
                     Format(Now, "yyyyMMdd_HHmm") & ".ncb"
        ' The backup name built above has minute resolution, so two backups in the same minute
        ' share a name and the second replaces the first, because CompressFiles is called with
        ' Overwrite True.
        Dim BackupList As New List(Of String)

        'Backup Program Configuration
        For Each TrnsDef In Transfers
            ' Tables whose export produced no file are left out of the archive without failing the
            ' backup.
            TblFile = _DatabaseInt.Export(TrnsDef.ExportName)
            If File.Exists(TblFile) Then
                BackupList.Add(TblFile)
            End If
        Next 'Transfer records

        'Zip Tables into a file.
        If Not CompressFiles(BackupFile, BackupList, True, False) Then GoTo ErrorHandler

        ' Reaching here means CompressFiles saved the archive and deleted the exported table
        ' files, so only the .ncb file remains; a False return jumps to the handler instead.
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translate("Message.Database.Backup", "The backup process completed successfully.", False), MsgBoxStyle.OkOnly, _
               Translate("Title.Complete", "Complete", False))
        Exit Sub
ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translate("Error.Database.Backup", "", False), MsgBoxStyle.OkOnly, Translate("Title.Failed", "", False))
        LogError("Database.dbMaintenance.BackupDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Friend Sub RestoreDatabase()
        On Error GoTo ErrorHandler
        Dim BackupFile As String = ""
        Dim TableList As List(Of String)
        Dim TableFolder As String
        Dim TrnsDef As iTransferDef

        'Get Filename to import.
        Dim frmDatabaseRestore As New frmDatabaseRestore(Repository.LocalRep.DataFolder & _
                              "\backups\database")
        ' The dialog is modal, so SelFile is read only after the user has closed it.
        frmDatabaseRestore.ShowDialog()
        BackupFile = frmDatabaseRestore.SelFile
        frmDatabaseRestore.Dispose()
        frmDatabaseRestore = Nothing

        ' A cancelled dialog, an empty selection or a file that no longer exists ends the restore
        ' silently, with no message.
        If BackupFile Is Nothing Then Exit Sub
        If BackupFile.Length = 0 Then Exit Sub
        If Not File.Exists(BackupFile) Then Exit Sub

        mdiMain.Cursor = Cursors.WaitCursor

        'Unzip Tables into a temp folder.
        TableFolder = Repository.LocalRep.DataFolder & "\database\data"
        ' Entries are extracted into the live data folder, overwriting files of the same name,
        ' because the skip check below looks for each ExportFile in this same folder.
        TableList = DeCompressFiles(BackupFile, TableFolder)
        ' DeCompressFiles returns only the files it managed to extract, so comparing with the
        ' archive's entry count detects a partial extraction: with 12 entries and a failure on the
        ' 5th, the list holds 4, the files are deleted and the restore fails.
        Dim ZipCheck As ZipFile = ZipFile.Read(BackupFile)
        Dim EntryCount As Integer = ZipCheck.Count
        ZipCheck.Dispose()
        If TableList.Count <> EntryCount Then DeleteFiles(TableList) : GoTo ErrorHandler

        'Restore all tables to the database.
        For Each TrnsDef In Transfers
            ' A transfer with no file in the archive is skipped, so restoring an older backup
            ' leaves that table as it is.
            If File.Exists(TableFolder & "\" & TrnsDef.ExportFile) = False Then GoTo SkipImport
            _DatabaseInt.Import(TrnsDef.ExportName)
SkipImport:
        Next 'Import each table

        ' Extracted files are removed once every table has been imported.
        DeleteFiles(TableList)

        mdiMain.Cursor = Cursors.Default

        MsgBox(Translate("Message.Database.Restore", "The restore process completed successfully.", False), MsgBoxStyle.OkOnly, _
               Translate("Title.Complete", "Complete", False))
        Exit Sub
ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translate("Error.Database.Backup", "", False), MsgBoxStyle.OkOnly, Translate("Title.Failed", "", False))
        LogError("Database.dbMaintenance.RestoreDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Friend Sub UpdateVersion()
        On Error GoTo ErrorHandler
        Dim DataVs As String = DataValue("SELECT InstallVersion FROM AppSetup")
        ' The installed version is the file version of the program's executable in the application
        ' directory.
        Dim InstallVs As String = FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath & "\" & _
                      "TorroVik.exe").FileVersion.ToString

        Select Case _DatabaseType
            Case eDatabaseType.SQLServer
                ' Both back ends receive the same call with the version stored in AppSetup before
                ' it is overwritten below, so each can compare it with what it expects.
                _DatabaseInt.UpdateVersion(DataVs)
            Case eDatabaseType.CustomZip
                _DatabaseInt.UpdateVersion(DataVs)
        End Select

        ' The row is written only when the versions differ, and single quotes are doubled so the
        ' version text stays inside the SQL string literal.
        If DataVs <> InstallVs Then Execute("UPDATE AppSetup SET InstallVersion='" & InstallVs.Replace("'", "''") & "'")

        ' Set even when no update was needed, so the rest of the program always sees the running
        ' version.
        Repository.InstallVs = InstallVs

        Exit Sub
ErrorHandler:
        LogError("Database.Execute Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Base Functions"

    ''' <summary>
    ''' With Overwrite True a new archive is built and Save replaces any file at ZipFile; with False
    ''' the existing archive is opened and the files are added to it. Encrypt applies the password,
    ''' encryption and compression settings shared from DB_CustomZip.
    ''' </summary>
    Friend Function CompressFiles(ByVal ZipFile As String, ByVal FileList As List(Of String), _
                                  Optional ByVal Overwrite As Boolean = True, _
                                  Optional ByVal Encrypt As Boolean = False) As Boolean
        On Error GoTo ErrorHandler
        Dim ZipOutput As ZipFile
        Dim InputFile As String

        If Overwrite Then
            ZipOutput = New ZipFile
            If Encrypt Then
                ZipOutput.Password = DB_CustomZip._ZipPwd
                ZipOutput.Encryption = DB_CustomZip._ZipEnc
                ZipOutput.CompressionLevel = DB_CustomZip._ZipCmpr
            End If
            For Each InputFile In FileList
                ' The empty directory name stores each file at the archive root, which is what
                ' lets DeCompressFiles rebuild paths as folder plus entry name. A second file with
                ' the same name, or in append mode a name already in the archive, makes AddFile
                ' raise an error and the function returns False.
                If File.Exists(InputFile) Then ZipOutput.AddFile(InputFile, "")
            Next 'File Name
            ZipOutput.Save(ZipFile)
            ZipOutput.Dispose()
            ZipOutput = Nothing
        Else
            ZipOutput = New ZipFile(ZipFile)
            If Encrypt Then
                ZipOutput.Password = DB_CustomZip._ZipPwd
                ZipOutput.Encryption = DB_CustomZip._ZipEnc
                ZipOutput.CompressionLevel = DB_CustomZip._ZipCmpr
            End If
            For Each InputFile In FileList
                If File.Exists(InputFile) Then ZipOutput.AddFile(InputFile, "")
            Next 'File Name
            ZipOutput.Save()
            ZipOutput.Dispose()
            ZipOutput = Nothing
        End If

        'Remove source files.
        DeleteFiles(FileList)

        ' The deletion above runs only after Save succeeded, so on any failure the handler returns
        ' False with the source files still in place.
        Return True
        Exit Function
ErrorHandler:
        LogError("Conversion.CompressFiles Line " & Err.Erl, Err.Number, Err.Description, True)
        If ZipOutput IsNot Nothing Then ZipOutput.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Extracts every entry into _ZipPath, silently replacing existing files, and returns the full
    ''' path of each. On an error it returns the files extracted so far, which RestoreDatabase
    ''' relies on to detect an incomplete extraction.
    ''' </summary>
    Friend Function DeCompressFiles(ByVal _ZipFile As String, ByVal _ZipPath As String) As List(Of String)
        On Error GoTo ErrorHandler
        Dim ListFiles As New List(Of String)
        Dim ZipInput As ZipFile = ZipFile.Read(_ZipFile)
        Dim ZipEntry As ZipEntry
        Dim ZipEnum As IEnumerator(Of ZipEntry) = ZipInput.GetEnumerator
        While ZipEnum.MoveNext
            ZipEntry = ZipEnum.Current
            ZipEntry.Extract(_ZipPath, ExtractExistingFileAction.OverwriteSilently)
            ' Added only after Extract returns, so the list never names a file that was not
            ' written.
            ListFiles.Add(_ZipPath & "\" & ZipEntry.FileName)
        End While
        ZipInput.Dispose()
        Return ListFiles
        Exit Function
ErrorHandler:
        LogError("Conversion.DeCompressFiles Line " & Err.Erl, Err.Number, Err.Description, True)
        If ZipInput IsNot Nothing Then ZipInput.Dispose()
        Return ListFiles
    End Function

    ''' <summary>
    ''' Missing files are skipped; the first delete that fails ends the loop, leaving the later
    ''' files in place.
    ''' </summary>
    Friend Sub DeleteFiles(ByVal FileList As List(Of String))
        On Error GoTo ErrorHandler
        Dim InputFile As String
        For Each InputFile In FileList
            If File.Exists(InputFile) Then File.Delete(InputFile)
        Next 'File Name
        Exit Sub
ErrorHandler:
        LogError("Conversion.DeleteFiles Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

#Region "Import/Export"

    Friend Function ExtactToFile(ByVal TableRows As DataView, ByVal TableFile As String) As Boolean
        On Error GoTo ErrorHandler
        ' Encoding.Default is also what ImportFromFile reads with, so both sides agree on how
        ' non-ASCII text is stored.
        Dim TableOutput As New System.IO.StreamWriter(TableFile, False, System.Text.Encoding.Default)
        Dim strLineOT As String = ""
        Dim strLineDB As String
        Dim FieldList As Collection
        Dim FieldDef As dbFieldDef
        Dim TableRow As DataRowView
        Dim strFieldVal As String
        Dim dbFieldDef As dbFieldDef

        'Write Header Row
        FieldList = New dbFieldDefs().Fields(TableRows.Table.TableName)
        ' The header and every row follow the field definitions for the table, not the DataView's
        ' columns, so a file always has the full defined column set in definition order.
        For Each FieldDef In FieldList
            strLineOT = strLineOT & IIf(strLineOT.Length > 0, vbTab, "") & _
                        FieldDef.FieldName
        Next 'FieldDef
        TableOutput.WriteLine(strLineOT)

        'Write each data row
        For Each TableRow In TableRows
            ' Nothing marks the first field, so an empty first value still gets its tab after it.
            strLineDB = Nothing
            For Each dbFieldDef In FieldList
                strFieldVal = ""
                ' A defined field the view lacks, or a DBNull value, is written as its type
                ' default: "false" for booleans, "0" for identity, integer and decimal fields, and
                ' an empty string otherwise.
                If TableRows.Table.Columns.Contains(dbFieldDef.FieldName) Then
                    If dbFieldDef.FieldType = eFieldType.eBoolean Then
                        If IsDBNull(TableRow(dbFieldDef.FieldName)) Then
                            'Set Boolean false if value is dbnull
                            strFieldVal = "false"
                        Else
                            strFieldVal = CBool(TableRow(dbFieldDef.FieldName)).ToString()
                        End If
                    ElseIf dbFieldDef.FieldType = eFieldType.eIdentity Or dbFieldDef.FieldType = eFieldType.eInteger Or _
                        dbFieldDef.FieldType = eFieldType.eDecimal Then
                        If IsDBNull(TableRow(dbFieldDef.FieldName)) Then
                            'Set integer to zero if value is dbnull
                            strFieldVal = "0"
                        Else
                            strFieldVal = TableRow(dbFieldDef.FieldName).ToString()
                        End If
                    Else
                        If IsDBNull(TableRow(dbFieldDef.FieldName)) Then
                            strFieldVal = ""
                        Else
                            strFieldVal = TableRow(dbFieldDef.FieldName).ToString()
                        End If
                    End If
                Else
                    If dbFieldDef.FieldType = eFieldType.eBoolean Then
                        strFieldVal = "false"
                    ElseIf dbFieldDef.FieldType = eFieldType.eIdentity Or dbFieldDef.FieldType = eFieldType.eInteger Or _
                        dbFieldDef.FieldType = eFieldType.eDecimal Then
                        strFieldVal = "0"
                    Else
                        strFieldVal = ""
                    End If
                End If
                ' Escaping keeps one record per line: a value "a", tab, "b" is written as a<TAB>b.
                ' Only CR+LF pairs are escaped, so a lone line feed would still split the line and
                ' surface in the count check below.
                strLineDB = strLineDB & IIf(strLineDB Is Nothing, "", vbTab) & _
                            strFieldVal.Replace(vbTab, "<TAB>").Replace(vbNewLine, "<NL>")
            Next 'Column
            ' Trim also removes tabs, so a row whose fields are all empty strings is not written;
            ' for example three empty text fields give two tabs, which trim to nothing.
            If strLineDB.Trim.Length > 0 Then TableOutput.WriteLine(strLineDB)
        Next 'DataRowView
        TableOutput.Close()
        TableOutput.Dispose()
        TableOutput = Nothing

        'Verify All Data Saved
        Dim ExportedData() As String = File.ReadAllLines(TableFile, Text.Encoding.Default)
        ' Line count minus the header must equal the row count: 10 rows with one skipped give 10
        ' lines, 9 is not 10, so the user is warned and False returned. An empty view is never
        ' checked.
        If (ExportedData.Length - 1 = TableRows.Count) = False And TableRows.Count > 0 Then _
            LogError("Database.ExtactToFile", 0, "Table output does not match table record count in table " & TableRows.Table.TableName & ".", False) : _
              MsgBox(Translate("Message.ZipVerification", "The output file does not match the data " & _
                                  "in table " & TableRows.Table.TableName & ".", False), _
                                      MsgBoxStyle.OkOnly, Translate("Title.Complete", "Complete", False)) : Return False

        Return True
        Exit Function
ErrorHandler:
        LogError("Database.ExtactToFile Line " & Err.Erl, Err.Number, Err.Description, False)
        If TableOutput IsNot Nothing Then TableOutput.Dispose()
        Return False
    End Function

    Friend Function ImportFromFile(ByVal TableName As String, ByVal TableFile As String, _
                           Optional ByVal Append As Boolean = True) As DataTable
        On Error GoTo ErrorHandler

        ' With Append True the columns come from the field definitions, identity fields forced to
        ' Int32; with False they come from the table returned by querying the live table.
        Dim TblImport As New DataTable
        Dim FieldList As Collection
        Dim NewColumn As DataColumn
        Dim FieldDef As dbFieldDef
        Dim strHeaderLine As String
        Dim strDataLines As String
        Dim x As Integer
        Dim strDataCols() As String
        Dim y As Integer
        Dim NewRow As DataRow
        Dim strFieldVal As String
        Dim z As Integer
        Dim Fields As New dbFieldDefs
        Dim colType As String

        'Import data from file.
        'These modifications require that the table columns are consistant.

        'Get all fields
        FieldList = Fields.Fields(TableName)

        If Append Then 'Backup and restore have different requirements.

            'Get Table Schema based on AppSetup Schema
            For Each FieldDef In FieldList
                NewColumn = New DataColumn(FieldDef.FieldName, FieldDef.SystemType)
                'Set xxxID fields to identity fields
                If FieldDef.FieldType = eFieldType.eIdentity Then NewColumn.DataType = GetType(Int32)
                TblImport.Columns.Add(NewColumn)
            Next 'FieldDef

        Else

            'Get Table Schema based on existing database data.
            TblImport = DataBind("SELECT * FROM " & TableName).DataView.Table

        End If
        ' Set in both modes so the returned table carries the name it was imported for.
        TblImport.TableName = TableName

        'Get Data from Tile
        Dim TableData() As String = Nothing
        strHeaderLine = ""
        If File.Exists(TableFile) Then _
            TableData = File.ReadAllLines(TableFile, Text.Encoding.Default)
        ' A missing or empty file yields the table with its columns and no rows.
        If TableData Is Nothing Then Return TblImport
        If TableData.Length = 0 Then Return TblImport

        'Parse Header Line --------------------------------------------------
        strHeaderLine = TableData(0)

        'Parse Data Lines ---------------------------------------------------
        For x = 1 To TableData.Length - 1
            'Ignore the line if its blank.
            If TableData(x).Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "").ToString.Trim.Length = 0 Then GoTo NextTable

            'Load Possible Newline Char
            strDataLines = TableData(x).Replace("<NL>", vbNewLine)

            'Set any missing field values. ----------------------------------------------------------
            'If the lock positions were moved, then the values in the LockSetup table may 
            'not match the same columns in the fields listed in the header row.  To avoid 
            'crashes during database restore, force them to match.
            ReDim strDataCols(0 To FieldList.Count - 1)
            ' Each data value is matched to its header name by position and stored at that
            ' column's ordinal in the table, so the file's column order may differ from the
            ' table's; header names the table lacks are ignored, and <NL> has already been turned
            ' back into a line break.
            For y = 0 To strHeaderLine.Split(vbTab).Length - 1 'Search Along Header Columns First
                If strHeaderLine.Split(vbTab).Length > y Then
                    If TblImport.Columns.Contains(strHeaderLine.Split(vbTab)(y)) Then
                        If strDataLines.Split(vbTab).Length > y Then
                            strFieldVal = strDataLines.Split(vbTab)(y).Replace("<TAB>", vbTab)
                            ' Empty values get type defaults; for example header ID, Name, Active
                            ' with the line "7", tab, tab gives "7", "" and "false".
                            If strFieldVal.Length = 0 Then
                                If Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eBoolean Then
                                    strFieldVal = "false"
                                ElseIf Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eDateTime Then
                                    ' An empty date becomes today's date in short format.
                                    strFieldVal = FormatDateTime(Now, DateFormat.ShortDate)
                                ElseIf Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eDecimal Or Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eInteger Then
                                    strFieldVal = "0"
                                ElseIf Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eString Then
                                    strFieldVal = ""
                                End If
                            End If
                            'Remove time from dates.
                            If Fields(strHeaderLine.Split(vbTab)(y), "").FieldType = eFieldType.eDateTime Then
                                ' Text that is not a date is cut at its first space to drop a time
                                ' part; if that still fails, the current date and time are used.
                                If IsDate(strFieldVal) = False Then
                                    If strFieldVal.Contains(" ") Then strFieldVal = strFieldVal.Split(" ")(0)
                                    If IsDate(strFieldVal) = False Then strFieldVal = Now
                                End If
                            End If
                            ' Columns with no value in the file stay Nothing here and are left
                            ' unset in the new row.
                            strDataCols(TblImport.Columns(strHeaderLine.Split(vbTab)(y)).Ordinal) = strFieldVal
                        End If
                    End If
                End If
            Next 'Header Column
            NewRow = TblImport.NewRow()
            For z = 0 To strDataCols.Length - 1 'Fill Data Based on All Header Columns
                ' Conversion is chosen by the column's .NET type name; types other than the four
                ' listed are stored as text.
                colType = TblImport.Columns(z).DataType.Name.ToString.ToUpper
                Select Case colType
                    Case "INT32" 'Integer
                        If strDataCols(z) IsNot Nothing Then NewRow.Item(z) = CInt(strDataCols(z))
                    Case "DECIMAL" 'Decimal
                        If strDataCols(z) IsNot Nothing Then NewRow.Item(z) = CDec(strDataCols(z))
                    Case "DATETIME" 'DateTime
                        If strDataCols(z) IsNot Nothing Then NewRow.Item(z) = CDate(strDataCols(z))
                    Case "BOOLEAN" 'Boolean
                        If strDataCols(z) IsNot Nothing Then NewRow.Item(z) = CBool(strDataCols(z))
                    Case Else 'String
                        If strDataCols(z) IsNot Nothing Then NewRow.Item(z) = strDataCols(z)
                End Select
            Next 'Header Column
            ' A conversion error on any line jumps to the handler, which returns the table holding
            ' only the rows added before it.
            TblImport.Rows.Add(NewRow)

NextTable:
        Next 'DataLine

        Return TblImport

ErrorHandler:
        LogError("Database.ImportFromFile Line " & Err.Erl, Err.Number, Err.Description, False)
        Return TblImport
    End Function

#End Region

#Region "Variables"

    ''' <summary>
    ''' Kept alongside the back end so methods such as UpdateVersion can branch on which store is in
    ''' use.
    ''' </summary>
    Dim _DatabaseType As eDatabaseType
    ''' <summary>
    ''' Created once in the constructor; every delegating method and the backup and restore steps go
    ''' through it.
    ''' </summary>
    Dim _DatabaseInt As intDatabase

#End Region

End Class
