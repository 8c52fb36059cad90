#Region "Imports"

Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

#End Region

''' <summary>
''' Acts as the application's data repository. It decides where data lives, which database engine
''' and connection string to use, and keeps the open Database link. The constructor runs the probing
''' helpers in a fixed order, and each helper reads fields set by the ones before it.
''' </summary>
Friend Class RepositoryObj
#Region "Variables"

    ''' <summary>
    ''' Default data root is the user's Personal folder plus "\My " plus the product name, for
    ''' example "...\Documents\My Foo" for a product named Foo. ReadConfigFile may replace it
    ''' through RepositoryPath, and a network instance may replace it again with
    ''' AppSetup.NetDataDir.
    ''' </summary>
    Friend DataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & "My " & Application.ProductName
    ''' <summary>
    ''' AnyAvailable means the type is still undecided. The constructor calls GetDatabaseType only
    ''' while the field holds this value, and GetDatabaseConn builds a connection string only once
    ''' it is SQLServer.
    ''' </summary>
    Friend DatabaseType As eDatabaseType = eDatabaseType.AnyAvailable
    ''' <summary>
    ''' Full path of the database file. It is filled from the DatabaseFile config key or by
    ''' GetDatabaseFile probing, then used for AttachDbFilename and handed to Database.
    ''' </summary>
    Friend DatabaseFile As String = ""
    ''' <summary>
    ''' Holds either a server-side database name with no dot, or a file name with extension taken
    ''' from DatabaseFile. GetDatabaseType and GetDatabaseConn both branch on whether it contains a
    ''' dot.
    ''' </summary>
    Private DatabaseName As String = ""
    Private DatabaseHost As String = ""
    ''' <summary>
    ''' Used only in the connection form that attaches a file on a remote host.
    ''' </summary>
    Private DatabasePort As String = "1433"
    Private DatabaseUid As String = ""
    Private DatabasePwd As String = ""
    ''' <summary>
    ''' Built by GetDatabaseConn and left untouched when the type is not SQLServer. A network
    ''' instance compares it with the local repository's value to decide network availability.
    ''' </summary>
    Private DatabaseConn As String = ""
    ''' <summary>
    ''' WithEvents lets this class handle events raised by the Database object. The object is
    ''' replaced wholesale when a network instance reconnects.
    ''' </summary>
    Friend WithEvents Database As Database
    ''' <summary>
    ''' Set only by LoadSettings, so it is filled only on a local instance.
    ''' </summary>
    Friend ReqLogin As Boolean = False

#End Region

#Region "General Routines"

    ''' <summary>
    ''' IsLocal selects between the local repository (folder setup, settings import, config save,
    ''' settings load) and the shared one (network reconnect, update and language packs). The
    ''' probing steps must run in this order: GetDatabaseName needs DatabaseFile, GetDatabaseType
    ''' needs the name and host, GetSQLInstance needs the type, and GetDatabaseConn needs all of
    ''' them.
    ''' </summary>
    Friend Sub New(ByVal IsLocal As Boolean)
        ' A runtime error here jumps to ErrorHandler. Each helper has its own handler that logs
        ' and returns, so helper failures do not reach this one.
        On Error GoTo ErrorHandler

        'Try to load each database type configuration
        If File.Exists(My.Application.Info.DirectoryPath & "\NittanyCow.config") Then ReadConfigFile(My.Application.Info.DirectoryPath & "\NittanyCow.config") Else If File.Exists(Me.DataFolder & "\database\database.config") Then ReadConfigFile(Me.DataFolder & "\database\database.config")

        'Copy folders from the installation directory to the data directory for first time run
        If (IsLocal = True) And Directory.Exists(My.Application.Info.DirectoryPath & "\AppData") Then CopyFolder(My.Application.Info.DirectoryPath & "\AppData", Me.DataFolder)

        'Create file system structure
        If IsLocal = True Then BuildFolder()

        'Get database file
        If Me.DatabaseFile.Length = 0 Then GetDatabaseFile()

        'Get database name
        If Me.DatabaseName.Length = 0 Then GetDatabaseName()

        'Get database type
        If Me.DatabaseType = eDatabaseType.AnyAvailable Then GetDatabaseType()

        'Get SQL Instance
        If Me.DatabaseHost.Length = 0 And Me.DatabaseType = eDatabaseType.SQLServer Then GetSQLInstance()

        'Get database connection string
        GetDatabaseConn()

        'Create link to database object
        If IsLocal = True Then
            ' The local link gets an empty table preload list and the InProcess saver.
            Database = New Database(DatabaseType, DatabaseConn, DatabaseFile, "", BkgSaverType.InProcess)
        Else
            ' The non-local link preloads Repository.PreLoadTables and uses the OnDispose saver.
            Database = New Database(DatabaseType, DatabaseConn, DatabaseFile, Repository.PreLoadTables, BkgSaverType.OnDispose)
        End If

        'Handle import and export of settings
        If IsLocal = True Then
            ' ImportSettings must run after Database exists because it writes into AppSetup.
            ' WriteConfigFile then stores the resolved host, port, name, file and credentials in
            ' DataFolder\database\database.config. The next start reads that file, but only when
            ' the installation-folder config is absent.
            ImportSettings()
            WriteConfigFile()
        End If

        'Reconfigure network connection
        If (IsLocal = False) Then
            ' The first link was opened with locally resolved settings. Its AppSetup row supplies
            ' the network location, after which type and connection are recomputed and the link is
            ' rebuilt.
            If (Repository.Connection = eConnectMode.Network) Then
                'Retrieve settings from network database
                Dim dvAppSetup As DataView = Database.DataView("SELECT * FROM AppSetup")
                ' Only the first AppSetup row is read. A NULL or blank column leaves the current
                ' field value in place.
                If (dvAppSetup.Count > 0) Then
                    Dim rowAppSetup As DataRowView = dvAppSetup(0)

                    'Update network settings
                    If (Not IsDBNull(rowAppSetup.Item("NetDataDir")) And rowAppSetup.Item("NetDataDir").ToString.Trim.Length > 0) Then Me.DataFolder = rowAppSetup.Item("NetDataDir").ToString
                    If (Not IsDBNull(rowAppSetup.Item("NetDbHost")) And rowAppSetup.Item("NetDbHost").ToString.Trim.Length > 0) Then Me.DatabaseHost = rowAppSetup.Item("NetDbHost").ToString
                    If (Not IsDBNull(rowAppSetup.Item("NetDbPort")) And rowAppSetup.Item("NetDbPort").ToString.Trim.Length > 0) Then Me.DatabasePort = rowAppSetup.Item("NetDbPort").ToString
                    If (Not IsDBNull(rowAppSetup.Item("NetDbName")) And rowAppSetup.Item("NetDbName").ToString.Trim.Length > 0) Then Me.DatabaseName = rowAppSetup.Item("NetDbName").ToString
                    If (Not IsDBNull(rowAppSetup.Item("NetDbUID")) And rowAppSetup.Item("NetDbUID").ToString.Trim.Length > 0) Then Me.DatabaseUid = rowAppSetup.Item("NetDbUID").ToString
                    If (Not IsDBNull(rowAppSetup.Item("NetDbPWD")) And rowAppSetup.Item("NetDbPWD").ToString.Trim.Length > 0) Then Me.DatabasePwd = rowAppSetup.Item("NetDbPWD").ToString
                End If
                ' Released before GetDatabaseType and the reconnect so the view does not outlive
                ' the link it came from.
                dvAppSetup.Dispose()
                dvAppSetup = Nothing

                'Get database type and connection string
                GetDatabaseType()
                ' GetDatabaseType changes the type only when a rule matches, so an unchanged name
                ' and host keep the earlier type. GetDatabaseConn only assigns for SQLServer, so
                ' otherwise the first connection string is kept.
                GetDatabaseConn()

                'Re-create link to database object, releasing the first one so its table loads stop
                Database.Dispose()
                ' After this, network availability is set true only when the connection string is
                ' non-empty and differs from Repository.LocalRep's. This requires the local
                ' repository to be built first. For example, if AppSetup held no Net values and
                ' the rebuilt string equals the local one, the flag becomes false.
                Database = New Database(DatabaseType, DatabaseConn, DatabaseFile, Repository.PreLoadTables, BkgSaverType.OnDispose)

                'Determine network connection success
                If (DatabaseConn.Length > 0) And (DatabaseConn <> Repository.LocalRep.DatabaseConn) Then Repository.IsNetRepAvail = True Else Repository.IsNetRepAvail = False

                'Copy folders from the installation directory to the data directory for first time run
                If Directory.Exists(My.Application.Info.DirectoryPath & "\AppData") And (Directory.Exists(Me.DataFolder) = False) Then CopyFolder(My.Application.Info.DirectoryPath & "\AppData", Me.DataFolder)

                'Create file system structure
                BuildFolder()
            End If
        End If

        'Update the database version
        Database.UpdateVersion()

        'First import update pack file
        If IsLocal = False Then ImportUpdatePack()

        'First import language pack file
        If IsLocal = False Then ImportLanguagePack()

        'Import pre-existing settings from a previous version of the software based on SchemaVersion at release
        If IsLocal = True Then LoadSettings()

        ' Keeps the normal path from falling into the handler.
        Exit Sub
ErrorHandler:
        ' After logging, the End statement terminates the whole application, so a failed
        ' construction never leaves a half-built repository in use.
        LogError("RepositoryInterface.New Line " & Err.Erl, Err.Number, Err.Description)
        End
    End Sub

    ''' <summary>
    ''' Call once. Afterwards Database is Nothing, and a second call would dereference it.
    ''' </summary>
    Friend Sub Dispose()
        Database.Dispose()
        Database = Nothing
    End Sub

    ''' <summary>
    ''' Parses key=value lines, matching keys case-insensitively. Select Case True takes the first
    ''' matching Case per line, and later lines override earlier ones. Empty values are ignored.
    ''' Every value except the password is cut from the lowercased line, so "DatabaseHost=SRV\Main"
    ''' yields "srv\main".
    ''' </summary>
    Private Sub ReadConfigFile(ByVal ConfigFile As String)
        ' Errors are logged and the fields read so far are kept.
        On Error GoTo ErrorHandler
        Dim DatabaseFilePath As String
        Dim DatabaseHostPath As String
        Dim DatabasePortPath As String
        Dim DatabaseNamePath As String
        Dim DatabaseUIDPath As String
        Dim DatabasePWDPath As String

        If File.Exists(ConfigFile) Then
            Dim ConfigLine As String
            Dim ConfigLines As String()
            ' Encoding.Default reads the file in the system's default code page.
            ConfigLines = File.ReadAllLines(ConfigFile, System.Text.Encoding.Default)
            For Each ConfigLine In ConfigLines
                Select Case True
                    Case ConfigLine.ToLower.StartsWith("RepositoryPath=".ToLower)
                        DatabaseFilePath = ConfigLine.ToLower.Replace("RepositoryPath=".ToLower, "")
                        ' RepositoryPath is applied only if that directory already exists. It must
                        ' appear before DatabaseFile for a relative file path to resolve under the
                        ' new folder.
                        If (DatabaseFilePath.Length > 0) AndAlso Directory.Exists(DatabaseFilePath) Then Me.DataFolder = DatabaseFilePath
                    Case ConfigLine.ToLower.StartsWith("DatabaseHost=".ToLower)
                        DatabaseHostPath = ConfigLine.ToLower.Replace("DatabaseHost=".ToLower, "")
                        If (DatabaseHostPath.Length > 0) Then Me.DatabaseHost = DatabaseHostPath
                    Case ConfigLine.ToLower.StartsWith("DatabasePort=".ToLower)
                        DatabasePortPath = ConfigLine.ToLower.Replace("DatabasePort=".ToLower, "")
                        If (DatabasePortPath.Length > 0) Then Me.DatabasePort = DatabasePortPath
                    Case ConfigLine.ToLower.StartsWith("DatabaseName=".ToLower)
                        DatabaseNamePath = ConfigLine.ToLower.Replace("DatabaseName=".ToLower, "")
                        If (DatabaseNamePath.Length > 0) Then Me.DatabaseName = DatabaseNamePath
                    Case ConfigLine.ToLower.StartsWith("DatabaseFile=".ToLower)
                        DatabaseFilePath = ConfigLine.ToLower.Replace("DatabaseFile=".ToLower, "")
                        ' A value starting with "\" is relative to DataFolder. For example,
                        ' DataFolder "C:\Data" and "\database\x.mdf" give
                        ' "C:\Data\database\x.mdf", which is kept only if the file exists.
                        If (DatabaseFilePath.Length > 0 AndAlso DatabaseFilePath.StartsWith("\")) Then DatabaseFilePath = Me.DataFolder & DatabaseFilePath
                        If (DatabaseFilePath.Length > 0) AndAlso File.Exists(DatabaseFilePath) Then Me.DatabaseFile = DatabaseFilePath
                    Case ConfigLine.ToLower.StartsWith("DatabaseUid=".ToLower)
                        DatabaseUIDPath = ConfigLine.ToLower.Replace("DatabaseUid=".ToLower, "")
                        If (DatabaseUIDPath.Length > 0) Then Me.DatabaseUid = DatabaseUIDPath
                    Case ConfigLine.ToLower.StartsWith("DatabasePwd=".ToLower)
                        ' Substring on the original line, not the lowercased one, so the password
                        ' keeps its case.
                        DatabasePWDPath = ConfigLine.Substring("DatabasePwd=".Length)
                        If (DatabasePWDPath.Length > 0) Then Me.DatabasePwd = DatabasePWDPath
                End Select
            Next
        End If

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.ReadConfigFile Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Writes six keys but not RepositoryPath, so the data folder itself is not persisted here.
    ''' Needs DataFolder\database to exist, which BuildFolder creates earlier in a local
    ''' constructor. If it is missing, CreateText fails and the error is only logged.
    ''' </summary>
    Private Sub WriteConfigFile()
        On Error GoTo ErrorHandler
        Dim StreamerWriter As StreamWriter
        Dim ConfigFile As String

        ConfigFile = Me.DataFolder & "\database\database.config"
        ' Deleting first means CreateText always starts from an empty file.
        If File.Exists(ConfigFile) Then File.Delete(ConfigFile)
        StreamerWriter = File.CreateText(ConfigFile)
        StreamerWriter.WriteLine("DatabaseHost=" & Me.DatabaseHost)
        StreamerWriter.WriteLine("DatabasePort=" & Me.DatabasePort)
        StreamerWriter.WriteLine("DatabaseName=" & Me.DatabaseName)
        StreamerWriter.WriteLine("DatabaseFile=" & Me.DatabaseFile)
        ' The upper-case key spellings still match the reader, because ReadConfigFile compares
        ' keys in lower case.
        StreamerWriter.WriteLine("DatabaseUID=" & Me.DatabaseUid)
        StreamerWriter.WriteLine("DatabasePWD=" & Me.DatabasePwd)
        StreamerWriter.Close()
        StreamerWriter.Dispose()
        StreamerWriter = Nothing

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.WriteConfigFile Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Nothing means leave the field unchanged; an empty string clears it. Only the config file is
    ''' rewritten. DatabaseConn and the open Database are not rebuilt, and when the
    ''' installation-folder config exists the constructor reads that file instead of this one.
    ''' </summary>
    Friend Sub UpdateConfig(Optional ByVal dbName As String = Nothing, Optional ByVal dbFile As String = Nothing, Optional ByVal dbHost As String = Nothing, Optional ByVal dbPort As String = Nothing, Optional ByVal dbUID As String = Nothing, Optional ByVal dbPWD As String = Nothing)
        On Error GoTo ErrorHandler
        If dbHost IsNot Nothing Then Me.DatabaseHost = dbHost
        If dbPort IsNot Nothing Then Me.DatabasePort = dbPort
        If dbName IsNot Nothing Then Me.DatabaseName = dbName
        If dbFile IsNot Nothing Then Me.DatabaseFile = dbFile
        If dbUID IsNot Nothing Then Me.DatabaseUid = dbUID
        If dbPWD IsNot Nothing Then Me.DatabasePwd = dbPWD
        WriteConfigFile()

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.UpdateConfig Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Recursively copies a folder tree without overwriting existing files. Files already present
    ''' in the target, for example edited data, stay untouched. SrcPath is expected to have no
    ''' trailing backslash, because the relative part is cut by length.
    ''' </summary>
    Private Sub CopyFolder(ByVal SrcPath As String, ByVal TarPath As String)
        On Error GoTo ErrorHandler
        Dim FilItem As String
        Dim FilLocal As String
        Dim DirItem As String

        ' A missing source is a silent no-op.
        If Directory.Exists(SrcPath) = False Then Exit Sub
        If Directory.Exists(TarPath) = False Then Directory.CreateDirectory(TarPath)

        For Each FilLocal In Directory.GetFiles(SrcPath)
            ' For source "C:\App\AppData" and file "C:\App\AppData\a.txt", this gives "\a.txt",
            ' which is appended to TarPath.
            FilItem = FilLocal.Substring(SrcPath.Length)
            If File.Exists(TarPath & FilItem) = False Then File.Copy(FilLocal, TarPath & FilItem, False)
        Next

        For Each DirItem In Directory.GetDirectories(SrcPath)
            ' Each subfolder recurses with the matching target path, so the whole tree is copied
            ' depth-first.
            CopyFolder(DirItem, TarPath & DirItem.Substring(SrcPath.Length))
        Next

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.CopyFolder Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Idempotent. Each folder is created only when missing, so this is repeated on every start and
    ''' after a network instance moves DataFolder.
    ''' </summary>
    Private Sub BuildFolder()
        On Error GoTo ErrorHandler
        ' Create data directory if needed
        If (Directory.Exists(Me.DataFolder) = False) Then Directory.CreateDirectory(Me.DataFolder)
        ' Logs when the data root is still missing after the create attempt. The method continues
        ' to the subfolders regardless.
        If (Directory.Exists(Me.DataFolder) = False) Then LogError("CreateDirectories", "Error.DataDir.NA", "The data directory could not be located and has not been created.")

        ' Create expected sub-directories if needed
        If (Directory.Exists(Me.DataFolder & "\assistance") = False) Then Directory.CreateDirectory(Me.DataFolder & "\assistance")
        If (Directory.Exists(Me.DataFolder & "\backups") = False) Then Directory.CreateDirectory(Me.DataFolder & "\backups")
        If (Directory.Exists(Me.DataFolder & "\backups\database") = False) Then Directory.CreateDirectory(Me.DataFolder & "\backups\database")
        If (Directory.Exists(Me.DataFolder & "\backups\updates") = False) Then Directory.CreateDirectory(Me.DataFolder & "\backups\updates")
        If (Directory.Exists(Me.DataFolder & "\database") = False) Then Directory.CreateDirectory(Me.DataFolder & "\database")
        If (Directory.Exists(Me.DataFolder & "\database\data") = False) Then Directory.CreateDirectory(Me.DataFolder & "\database\data")
        If (Directory.Exists(Me.DataFolder & "\database\temp") = False) Then Directory.CreateDirectory(Me.DataFolder & "\database\temp")
        If (Directory.Exists(Me.DataFolder & "\export") = False) Then Directory.CreateDirectory(Me.DataFolder & "\export")
        If (Directory.Exists(Me.DataFolder & "\import") = False) Then Directory.CreateDirectory(Me.DataFolder & "\import")
        If (Directory.Exists(Me.DataFolder & "\improve") = False) Then Directory.CreateDirectory(Me.DataFolder & "\improve")
        If (Directory.Exists(Me.DataFolder & "\updates") = False) Then Directory.CreateDirectory(Me.DataFolder & "\updates")

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.BuildFolder Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Probes DataFolder\database for database.mdf, .ncdb, .accdb, then .sdf, and the first file
    ''' found wins. If none exists, DatabaseFile stays empty.
    ''' </summary>
    Private Sub GetDatabaseFile()
        On Error GoTo ErrorHandler
        If Directory.Exists(Me.DataFolder & "\database") Then
            If File.Exists(Me.DataFolder & "\database\database.mdf") Then
                Me.DatabaseFile = Me.DataFolder & "\database\database.mdf"
            ElseIf File.Exists(Me.DataFolder & "\database\database.ncdb") Then
                Me.DatabaseFile = Me.DataFolder & "\database\database.ncdb"
            ElseIf File.Exists(Me.DataFolder & "\database\database.accdb") Then
                Me.DatabaseFile = Me.DataFolder & "\database\database.accdb"
            ElseIf File.Exists(Me.DataFolder & "\database\database.sdf") Then
                Me.DatabaseFile = Me.DataFolder & "\database\database.sdf"
            End If
        End If

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.GetDatabaseFile Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Takes the last path segment, so "C:\Data\database\database.mdf" gives "database.mdf". A
    ''' value with no backslash, including an empty one, leaves the name empty.
    ''' </summary>
    Private Sub GetDatabaseName()
        On Error GoTo ErrorHandler

        If DatabaseFile.Contains("\") Then Me.DatabaseName = Me.DatabaseFile.Split("\")(Me.DatabaseFile.Split("\").Length - 1)

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.GetDatabaseName Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Rules run in sequence and the last match wins. A .ncdb name gives CustomZip and a .mdf name
    ''' gives SQLServer. A dotless name on a host not starting with "." also gives SQLServer: name
    ''' "Herd" on host "srv01" matches, while host ".\SQLExpress" does not. Other extensions such as
    ''' .accdb or .sdf leave the type as it was.
    ''' </summary>
    Private Sub GetDatabaseType()
        On Error GoTo ErrorHandler

        If Me.DatabaseName.ToUpper.EndsWith(".NCDB") Then Me.DatabaseType = eDatabaseType.CustomZip
        If Me.DatabaseName.ToUpper.EndsWith(".MDF") Then Me.DatabaseType = eDatabaseType.SQLServer
        ' Appending a space before Left just makes sure a first character exists. A leading "."
        ' marks a local-machine instance name.
        If (Me.DatabaseName.Length > 0) And (Not Me.DatabaseName.Contains(".")) And (Me.DatabaseHost.Length > 0) And (Left(Me.DatabaseHost & " ", 1) <> ".") Then Me.DatabaseType = eDatabaseType.SQLServer

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.GetDatabaseType Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Enumerates SQL Server sources visible on the network through SqlDataSourceEnumerator, which
    ''' can take several seconds. The result is always written as a local-machine ".\" instance,
    ''' whatever server the row came from.
    ''' </summary>
    Private Sub GetSQLInstance()
        On Error GoTo ErrorHandler
        Dim FoundInstance As String = ""
        Dim dataTable As System.Data.DataTable = Nothing
        Dim instance As System.Data.Sql.SqlDataSourceEnumerator
        instance = System.Data.Sql.SqlDataSourceEnumerator.Instance
        ' Retrieve the DataTable.
        dataTable = instance.GetDataSources()
        Dim row As DataRow

        For Each row In dataTable.Rows
            ' Concatenating with "" turns DBNull into an empty string, so rows without a version
            ' are skipped without an IsDBNull test.
            If ("" & row("Version")).Length > 0 Then
                ' The preferred instance name stops the search immediately.
                If (("" & row("InstanceName")).ToString.ToUpper = "NittanyCow".ToUpper) Then
                    FoundInstance = ".\" & row("InstanceName")
                    Exit For
                ElseIf (FoundInstance.Length = 0) Or (("" & row("InstanceName")).ToString.ToUpper = "SQLExpress".ToUpper) Then
                    FoundInstance = ".\" & row("InstanceName")
                End If
            End If
        Next
        ' With nothing found, a fixed named instance on the local machine is assumed.
        If FoundInstance.Length = 0 Then FoundInstance = ".\NittanyCow"
        Me.DatabaseHost = FoundInstance

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.GetSQLInstance Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds one of three SQL Server connection forms. Any other type leaves DatabaseConn
    ''' unchanged.
    ''' </summary>
    Private Sub GetDatabaseConn()
        On Error GoTo ErrorHandler

        If (Me.DatabaseType = eDatabaseType.SQLServer) Then
            If (Me.DatabaseName.Length > 0) And (Not Me.DatabaseName.Contains(".")) And (Me.DatabaseHost.Length > 0) And (Left(Me.DatabaseHost & " ", 1) <> ".") Then
                ' Server database by name with an SQL login. For example, host "srv01" with name
                ' "Herd" gives "Data Source=srv01;Database=Herd;UID=...".
                Me.DatabaseConn = "Data Source=" & Me.DatabaseHost & ";Database=" & Me.DatabaseName & ";UID=" & Me.DatabaseUid & ";PWD=" & Me.DatabasePwd & ";Integrated Security=False;User Instance=False;Connect Timeout=90"
            ElseIf (Me.DatabaseName.Length > 0) And (Me.DatabaseName.Contains(".")) And (Me.DatabaseHost.Length > 0) And (Left(Me.DatabaseHost & " ", 1) <> ".") Then
                ' A file-style name on a remote host attaches DatabaseFile through host and port,
                ' for example "Data Source=srv01,
                ' 1433;AttachDbFilename='C:\Data\database\database.mdf';...".
                Me.DatabaseConn = "Data Source=" & Me.DatabaseHost & ", " & Me.DatabasePort & ";AttachDbFilename='" & Me.DatabaseFile & "';UID=" & Me.DatabaseUid & ";PWD=" & Me.DatabasePwd & ";Connect Timeout=90"
            Else
                ' All remaining cases, typically a host such as ".\SQLExpress", attach the file to
                ' a user instance under Windows authentication.
                Me.DatabaseConn = "Data Source=" & Me.DatabaseHost & ";AttachDbFilename='" & Me.DatabaseFile & "';Integrated Security=True;User Instance=True;Connect Timeout=90"
            End If
        End If

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.GetDatabaseConn Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    Private Sub ImportSettings()
        On Error GoTo ErrorHandler
        Dim updFile As String = Me.DataFolder & "\updates\nittanycow.ncs"
        If File.Exists(updFile) Then
            Dim rawline As String
            Dim PropertyList As New List(Of iKeyValue)
            Dim ImportStreamReader As StreamReader = New StreamReader(updFile)
            While Not ImportStreamReader.EndOfStream
                rawline = ImportStreamReader.ReadLine
                If InStr(rawline, "=") > 0 Then
                    ' The split is at the first "=" only: InStr is 1-based, so Substring(InStr)
                    ' starts just after it. For example, "ColorCode= Blue = dark " gives key
                    ' "ColorCode" and value "Blue = dark".
                    PropertyList.Add(New iKeyValue(rawline.Split("=")(0).ToString.Trim, rawline.Substring(InStr(rawline, "=")).Trim))
                End If
            End While
            ImportStreamReader.Close()
            ImportStreamReader.Dispose()
            ImportStreamReader = Nothing

            If PropertyList.Count > 0 Then
                Dim dbListX As intDataBind = Database.DataBind("SELECT * FROM AppSetup")
                ' With no AppSetup row nothing is written, but the success message still shows and
                ' the file is still moved.
                If dbListX.DataView.Count > 0 Then
                    Dim rowX As DataRowView = dbListX.DataView(0)
                    For Each PropertyItem As iKeyValue In PropertyList
                        ' Keys that are not AppSetup columns are ignored.
                        If dbListX.DataView.Table.Columns.Contains(PropertyItem.Key) Then rowX.Item(PropertyItem.Key) = PropertyItem.Value.ToString.Trim.Replace("'", "''")
                    Next
                    dbListX.Save()
                End If
                dbListX.Dispose()
                dbListX = Nothing
            End If

            MsgBox(Translation.Translate("Message.Database.Update", "Update completed successfully"), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete"))

            ' The file name is the last backslash segment of updFile.
            If File.Exists(Me.DataFolder & "\backups\updates\" & updFile.Split("\")(updFile.Split("\").GetUpperBound(0))) Then File.Delete(Me.DataFolder & "\backups\updates\" & updFile.Split("\")(updFile.Split("\").GetUpperBound(0)))
            File.Move(updFile, Me.DataFolder & "\backups\updates\" & updFile.Split("\")(updFile.Split("\").GetUpperBound(0)))
        End If

        Exit Sub
ErrorHandler:
        LogError("RepositoryInterface.ImportSettings Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Copies the first AppSetup row into Repository globals, each only when its column exists and
    ''' holds a non-blank value. Missing columns from older schemas therefore leave the defaults in
    ''' place. It then detects a first run and validates the chosen language.
    ''' </summary>
    Private Sub LoadSettings()
        On Error GoTo ErrorHandler
        Dim dvAppSetup As DataView = Database.DataView("SELECT * FROM AppSetup")
        If dvAppSetup.Count > 0 Then
            Dim rowAppSetup As DataRowView = dvAppSetup(0)

            If dvAppSetup.Table.Columns.Contains("ComputerID") Then
                If Not IsDBNull(rowAppSetup.Item("ComputerID")) Then
                    If rowAppSetup.Item("ComputerID").ToString.Trim.Length > 0 Then Repository.ComputerID = rowAppSetup.Item("ComputerID")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("InstallDate") Then
                If Not IsDBNull(rowAppSetup.Item("InstallDate")) Then
                    If rowAppSetup.Item("InstallDate").ToString.Trim.Length > 0 Then Repository.InstallDt = rowAppSetup.Item("InstallDate")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("InstallVersion") Then
                If Not IsDBNull(rowAppSetup.Item("InstallVersion")) Then
                    If rowAppSetup.Item("InstallVersion").ToString.Trim.Length > 0 Then Repository.InstallVs = rowAppSetup.Item("InstallVersion")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("Disclaimer") Then
                If Not IsDBNull(rowAppSetup.Item("Disclaimer")) Then
                    If rowAppSetup.Item("Disclaimer").ToString.Trim.Length > 0 Then Repository.Disclaimer = rowAppSetup.Item("Disclaimer")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("Improvement") Then
                If Not IsDBNull(rowAppSetup.Item("Improvement")) Then
                    If rowAppSetup.Item("Improvement").ToString.Trim.Length > 0 Then Repository.Improvement = rowAppSetup.Item("Improvement")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("ColorCode") Then
                If Not IsDBNull(rowAppSetup.Item("ColorCode")) Then
                    If rowAppSetup.Item("ColorCode").ToString.Trim.Length > 0 Then Repository.ColorCode = rowAppSetup.Item("ColorCode")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("FontSize") Then
                If Not IsDBNull(rowAppSetup.Item("FontSize")) Then
                    If rowAppSetup.Item("FontSize").ToString.Trim.Length > 0 Then Repository.FontSize = rowAppSetup.Item("FontSize")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("RegionName") Then
                If (Not IsDBNull(rowAppSetup.Item("RegionName"))) AndAlso (rowAppSetup.Item("RegionName").ToString.Trim.Length > 0) Then
                    Repository.RegionName = rowAppSetup.Item("RegionName").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("ReqLogin") Then
                If Not IsDBNull(rowAppSetup.Item("ReqLogin")) Then
                    ' The stored value is converted to Boolean implicitly, so it must hold
                    ' something convertible such as True, False, 1 or 0.
                    If rowAppSetup.Item("ReqLogin").ToString.Trim.Length > 0 Then ReqLogin = rowAppSetup.Item("ReqLogin")
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("CountryName") Then
                If (Not IsDBNull(rowAppSetup.Item("CountryName"))) AndAlso (rowAppSetup.Item("CountryName").ToString.Trim.Length > 0) Then
                    Repository.CountryName = rowAppSetup.Item("CountryName").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("Language") Then
                If (Not IsDBNull(rowAppSetup.Item("Language"))) AndAlso (rowAppSetup.Item("Language").ToString.Trim.Length > 0) Then
                    Repository.LanguageName = rowAppSetup.Item("Language").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("Currency") Then
                If (Not IsDBNull(rowAppSetup.Item("Currency"))) AndAlso (rowAppSetup.Item("Currency").ToString.Trim.Length > 0) Then
                    Repository.CurrencySymbol = rowAppSetup.Item("Currency").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("AmountUOM") Then
                If (Not IsDBNull(rowAppSetup.Item("AmountUOM"))) AndAlso (rowAppSetup.Item("AmountUOM").ToString.Trim.Length > 0) Then
                    Repository.AmountUOM = rowAppSetup.Item("AmountUOM").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("EnergyUOM") Then
                If (Not IsDBNull(rowAppSetup.Item("EnergyUOM"))) AndAlso (rowAppSetup.Item("EnergyUOM").ToString.Trim.Length > 0) Then
                    Repository.EnergyUOM = rowAppSetup.Item("EnergyUOM").ToString
                End If
            End If
            If dvAppSetup.Table.Columns.Contains("BulkUOM") Then
                If (Not IsDBNull(rowAppSetup.Item("BulkUOM"))) AndAlso (rowAppSetup.Item("BulkUOM").ToString.Trim.Length > 0) Then
                    Repository.BulkUOM = rowAppSetup.Item("BulkUOM").ToString
                End If
            End If

            ' Comparing a Date with Nothing tests for the default Date value, which means
            ' InstallDate was absent or blank.
            If Repository.InstallDt = Nothing Then
                Repository.IsFirstTime = True

                Repository.InstallDt = Now()
                ' Stamps the row with the database server's own clock through getdate(), while the
                ' in-memory value uses the local clock.
                Database.Execute("UPDATE AppSetup SET InstallDate=getdate()")
            Else
                Repository.IsFirstTime = False
            End If
        End If
        dvAppSetup.Dispose()
        dvAppSetup = Nothing

        ' Falls back to English when AppTranslations has no Trans<Language> column, or when that
        ' column has fewer than 50 non-null rows. For example, "French" with 30 filled rows in
        ' TransFrench becomes "English".
        If Repository.LanguageName.ToLower <> "english" Then
            Dim dvAppTranslations As DataView = Database.DataView("SELECT * FROM AppTranslations")
            If (Repository.LanguageName.ToLower <> "english") And (Not dvAppTranslations.Table.Columns.Contains("Trans" & Repository.LanguageName)) Then
                Repository.LanguageName = "English"
            End If
            If (Repository.LanguageName.ToLower <> "english") And (dvAppTranslations.Table.Columns.Contains("Trans" & Repository.LanguageName)) Then
                If Database.DataView("SELECT 'Trans'" & Repository.LanguageName.Replace("'", "''") & " FROM AppTranslations WHERE Trans" & Repository.LanguageName.Replace("'", "''") & " IS NOT NULL").Count < 50 Then Repository.LanguageName = "English"
            End If
            dvAppTranslations.Dispose()
            dvAppTranslations = Nothing
        End If

        Exit Sub
ErrorHandler:
        LogError("Repository.LoadSettings Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs every *.ncu file in the updates folder through ImportUpdateFile, in GetFiles order.
    ''' Successfully applied files are moved away, so they are not run again.
    ''' </summary>
    Private Sub ImportUpdatePack()
        On Error GoTo ErrorHandler
        If Directory.Exists(Me.DataFolder & "\updates") Then
            Dim updFile As String
            For Each updFile In Directory.GetFiles(Me.DataFolder & "\updates", "*.ncu")
                ImportUpdateFile(updFile)
            Next
        End If

        Exit Sub
ErrorHandler:
        LogError("Repository.ImportUpdatePack Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' With no path, a file dialog asks for one; cancelling returns an empty name and nothing is
    ''' run. Each non-blank line is executed as a separate SQL statement, in order. If a statement
    ''' fails, the earlier ones stay applied, the file stays in the updates folder, and the whole
    ''' file runs again on the next start.
    ''' </summary>
    Friend Sub ImportUpdateFile(Optional ByVal UpdFile As String = "")
        On Error GoTo ErrorHandler
        If UpdFile.ToString.Length = 0 Then
            Dim importxFile As New OpenFileDialog
            importxFile.InitialDirectory = Me.DataFolder & "\updates"
            importxFile.Filter = "Data Update Files (*.ncu)|*.ncu|All Files (*.*)|*.*"
            importxFile.ShowDialog(mdiMain)
            UpdFile = importxFile.FileName.ToString
            importxFile.Dispose()
            importxFile = Nothing
        End If
        ' The wait cursor is set even when no file was chosen. Both the normal exit and the
        ' handler reset it.
        mdiMain.Cursor = Cursors.WaitCursor

        If UpdFile.ToString.Length > 0 Then
            If File.Exists(UpdFile) Then
                Dim sqlLine As String
                Dim sqlLines As String()
                sqlLines = File.ReadAllLines(UpdFile, System.Text.Encoding.Default)
                For Each sqlLine In sqlLines
                    If sqlLine.ToString.Trim.Length > 0 Then Database.Execute(sqlLine)
                Next

                MsgBox(Translation.Translate("Message.Database.Update", "Update completed successfully"), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete"))

                'Move file
                If File.Exists(Me.DataFolder & "\backups\updates\" & Path.GetFileName(UpdFile)) Then File.Delete(Me.DataFolder & "\backups\updates\" & Path.GetFileName(UpdFile))
                File.Move(UpdFile, Me.DataFolder & "\backups\updates\" & Path.GetFileName(UpdFile))
            End If
        End If

        mdiMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translation.Translate("Error.Database.Update"), MsgBoxStyle.OkOnly, Translation.Translate("Title.Failed"))
        ' The extra False argument differs from the other handlers' LogError calls.
        LogError("Repository.ImportUpdateFile Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' Runs every *.nct file in the updates folder through ImportLanguageFile. Imported files are
    ''' moved to backups, so each is applied once.
    ''' </summary>
    Private Sub ImportLanguagePack()
        On Error GoTo ErrorHandler
        If Directory.Exists(Me.DataFolder & "\updates") Then
            Dim LangFile As String
            For Each LangFile In Directory.GetFiles(Me.DataFolder & "\updates", "*.nct")
                ImportLanguageFile(LangFile)
            Next
        End If

        Exit Sub
ErrorHandler:
        LogError("Repository.ImportLanguagePack Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' The first line names the language, and the column Trans&lt;name&gt; must already exist in
    ''' AppTranslations. Later lines are tab-separated: reference, English text, translation, for
    ''' example "Menu.File&lt;TAB&gt;File&lt;TAB&gt;Fichier". Lines with fewer than three fields,
    ''' including a tab-free header, are skipped.
    ''' </summary>
    Friend Sub ImportLanguageFile(Optional ByVal LangFile As String = "")
        On Error GoTo ErrorHandler
        ' Get the import file
        If LangFile.ToString.Length = 0 Then
            Dim importxFile As New OpenFileDialog
            ' The dialog here opens in DataFolder itself, not in its updates subfolder.
            importxFile.InitialDirectory = Me.DataFolder
            importxFile.Filter = "Language Files (*.nct)|*.nct|All Files (*.*)|*.*"
            importxFile.ShowDialog(mdiMain)
            LangFile = importxFile.FileName.ToString
            importxFile.Dispose()
            importxFile = Nothing
        End If

        If LangFile.ToString.Length > 0 Then
            If File.Exists(LangFile) Then
                ' Import the file
                Dim lang As String
                Dim strXLCnts As String() = File.ReadAllLines(LangFile, System.Text.Encoding.Default)
                If strXLCnts.Length = 0 Then
                    ' An empty file, a blank language line or a missing column exits through
                    ' CleanUp without moving the file.
                    GoTo CleanUp
                Else
                    lang = strXLCnts(0)
                End If
                If lang.ToString.Length = 0 Then
                    GoTo CleanUp
                Else
                    Dim dvLangColumns As DataView = Database.DataView("SELECT * FROM AppTranslations")
                    Dim hasLangColumn As Boolean = dvLangColumns.Table.Columns.Contains("Trans" & lang)
                    dvLangColumns.Dispose()
                    dvLangColumns = Nothing
                    If Not hasLangColumn Then GoTo CleanUp

                    mdiMain.Cursor = Cursors.WaitCursor

                    Dim iTrns As String
                    Dim iTrnX As String()
                    Dim languageCommandList As New List(Of String)
                    For Each iTrns In strXLCnts
                        If iTrns.ToString.Trim.Length > 0 Then
                            If InStr(iTrns, vbTab) > 0 Then
                                iTrnX = iTrns.Split(vbTab)
                                If iTrnX.Length >= 3 Then
                                    ' One lookup per line decides between updating only the
                                    ' language column of an existing reference and inserting a new
                                    ' row that also carries the English text.
                                    If Database.DataView("SELECT * FROM AppTranslations WHERE TransRef='" & iTrnX(0).Replace("'", "''") & "'").Count > 0 Then
                                        languageCommandList.Add("UPDATE AppTranslations SET Trans" & lang & "='" & iTrnX(2).Replace("'", "''") & "' WHERE TransRef='" & iTrnX(0).Replace("'", "''") & "'")
                                    Else
                                        languageCommandList.Add("INSERT INTO AppTranslations (TransRef,TransEnglish,Trans" & lang & ") VALUES ('" & iTrnX(0).Replace("'", "''") & "','" & iTrnX(1).Replace("'", "''") & "','" & iTrnX(2).Replace("'", "''") & "')")
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' All collected statements go to the database in one BatchUpdate call after
                    ' the scan.
                    If languageCommandList.Count > 0 Then Database.BatchUpdate("AppTranslations", languageCommandList)

                    MsgBox(Translation.Translate("Message.Database.Update", "Update completed successfully"), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete"))
                    If File.Exists(Me.DataFolder & "\backups\updates\" & Path.GetFileName(LangFile)) Then File.Delete(Me.DataFolder & "\backups\updates\" & Path.GetFileName(LangFile))
                    File.Move(LangFile, Me.DataFolder & "\backups\updates\" & Path.GetFileName(LangFile))

                    mdiMain.Cursor = Cursors.Default
                End If
            End If
        End If

' Shared exit for the early-out paths, so the cursor is reset however the import ends.
CleanUp:
        mdiMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        mdiMain.Cursor = Cursors.Default
        LogError("Repository.ImportLanguageFile Line " & Err.Erl, Err.Number, Err.Description)
    End Sub

#End Region
End Class
