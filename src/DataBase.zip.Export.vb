''' <summary>
''' Writes chosen database tables to tab-separated text files, one file for each transfer category.
''' Each public function first checks that category's flag in Transfer.Transfers and builds its path
''' under the local data folder. It then recreates the file and hands DataViews to ExportTable in a
''' fixed order. The default Export property lets a caller run any of these functions by name at run
''' time. Rations and Mixes also open the active database file as a zip archive and use its entry
''' names to decide which per-ID feed rows to write. Each function returns the written path, or an
''' empty string when the category is not selected, the file is missing afterwards, or an error is
''' logged.
''' </summary>
Friend Class DB_CustomZip_Export


    ''' <summary>
    ''' Calls a function with the text passed in as the function name
    ''' </summary>
    ''' <value>Name of the function without parentheses</value>
    ''' <returns>String</returns>
    Friend Default ReadOnly Property Export(ByVal ExportName As String) As String
        Get
            ' CallByName looks up ExportName among this instance's public members at run time, so
            ' "Rations" runs Rations() and CStr converts its returned path. A name that matches no
            ' method raises a run-time error to the caller, because this property has no handler.
            Return CStr(CallByName(Me, ExportName, CallType.Method))
        End Get
    End Property
    ''' <summary>
    ''' Exports the Catalogs in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Catalogs() As String
        ' Any run-time error jumps to ErrHandler, which logs it and returns an empty string. The
        ' normal path returns before it reaches that label.
        On Error GoTo ErrHandler
        ' Indexing Transfers by name yields the category's selection flag. When it is False, no
        ' file is touched.
        If Transfer.Transfers("Catalogs") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Catalogs")
        ' The file name comes from the transfer definition. For example, a DataFolder of D:\Data
        ' with ExportFile Catalogs.txt gives D:\Data\database\data\Catalogs.txt.
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        ' Deleting first and opening with append False means the file holds only this run's
        ' output. The text is written in the system's default code page.
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ' The RatCatalogs block comes before the RatCatalogsUsers block, and each gets its own
        ' header. The pipe-separated list names columns left out of that table.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogs"), "LogTS|LogUser")
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogsUsers"), "LogTS|LogID")

        ' Closing flushes buffered text before the existence check. An export whose views are all
        ' empty still leaves an empty file, so the path is still returned.
        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Catalog Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Rations in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Rations() As String
        On Error GoTo ErrHandler
        ' Same selection check as Catalogs, keyed by "Rations".
        If Transfer.Transfers("Rations") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Rations")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM RatRations"), "LogTS|LogUser")

        'Export history also.  This requires looking inside the zip file for the history files.
        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(repository.ActiveRep.DatabaseFile)
            ' Password and encryption are taken from DB_CustomZip's shared fields and set on the
            ' archive before its entries are listed.
            zip.Password = DB_CustomZip._ZipPwd
            zip.Encryption = DB_CustomZip._ZipEnc

            Dim bOmitHeader As Boolean = False
            For Each z As Ionic.Zip.ZipEntry In zip.Entries
                ' Matching is case-insensitive on the entry name's prefix.
                If z.FileName.ToUpper.StartsWith("RatFeeds".ToUpper) = True Then
                    If z.FileName.Contains("_") = True Then
                        ' The piece after the first underscore is the RationID: an entry named
                        ' RatFeeds_12 gives 12. A piece that is not a whole number raises an
                        ' error, which ends the whole export through ErrHandler.
                        Dim ID As Integer = CType(z.FileName.Split("_"c)(1), Integer)
                        ' ID is an Integer, so the concatenated filter is always a numeric
                        ' literal.
                        Dim dvFeeds As DataView = repository.ActiveRep.Database.DataView("SELECT * FROM RatFeeds WHERE RationID=" & ID)
                        ' Passing bOmitHeader makes ExportTable skip the table-name and column
                        ' lines for every block after the first one that had rows.
                        ExportTable(FileStream, dvFeeds, "LogTS|LogDate|LogUser", bOmitHeader)
                        ' This is set after the first matching entry with rows, so every later
                        ' RationID block appends its rows under that first header.
                        If dvFeeds IsNot Nothing AndAlso dvFeeds.Count > 0 Then bOmitHeader = True
                    End If
                End If
            Next
        End Using

        ' RatTotals follows all feed blocks and gets its own header.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM RatTotals"), "LogTS|LogUser")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Rations Line " & Err.Erl, Err.Number, Err.Description, True)
        ' Releases the file handle. The file may keep partial output, but the caller gets an empty
        ' string.
        If FileStream IsNot Nothing Then FileStream.Close()
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Mixes in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Mixes() As String
        On Error GoTo ErrHandler
        If Transfer.Transfers("Mixes") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Mixes")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes"), "LogTS|LogUser")

        'Export history also.  This requires looking inside the zip file for the history files.
        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(repository.ActiveRep.DatabaseFile)
            zip.Password = DB_CustomZip._ZipPwd
            zip.Encryption = DB_CustomZip._ZipEnc

            Dim bOmitHeader As Boolean = False
            For Each z As Ionic.Zip.ZipEntry In zip.Entries
                If z.FileName.ToUpper.StartsWith("MixFeeds".ToUpper) = True Then
                    If z.FileName.Contains("_") = True Then
                        ' For an entry named MixFeeds_7, the second piece, 7, becomes the MixID. A
                        ' non-numeric piece sends control to ErrHandler.
                        Dim ID As Integer = CType(z.FileName.Split("_"c)(1), Integer)
                        Dim dvMixFeeds As DataView = repository.ActiveRep.Database.DataView("SELECT * FROM MixFeeds WHERE MixID=" & ID)
                        ExportTable(FileStream, dvMixFeeds, "LogTS|LogDate|LogUser", bOmitHeader)
                        ' Later MixID blocks append their rows under the header of the first
                        ' block with rows.
                        If dvMixFeeds IsNot Nothing AndAlso dvMixFeeds.Count > 0 Then bOmitHeader = True
                    End If
                End If
            Next
        End Using

        ' MixTotals follows the MixFeeds blocks and gets its own header.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM MixTotals"), "LogTS|LogUser")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Mixes Line " & Err.Erl, Err.Number, Err.Description, True)
        ' Closes the writer so the partially written file is not left locked.
        If FileStream IsNot Nothing Then FileStream.Close()
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Feeds in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Feeds() As String
        On Error GoTo ErrHandler
        If Transfer.Transfers("Feeds") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Feeds")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        ' Feeds, Samples, Clients and Mills repeat the Catalogs pattern with their own tables.
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)
        'Exclude standard and commercial feeds.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedSource<>'Standard' AND FeedSource<>'Commercial'"), "LogTS|LogDate|LogUser")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Feeds Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Forage Samples in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Samples() As String
        On Error GoTo ErrHandler
        If Transfer.Transfers("Samples") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Samples")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ' LogDate is left out here as well as LogTS and LogUser.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetSamples"), "LogTS|LogDate|LogUser")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Samples Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Clients in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Clients() As String
        On Error GoTo ErrHandler
        If Transfer.Transfers("Clients") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Clients")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetClients"), "LogTS|LogUser")
        ' For the users table, LogID is left out instead of LogUser.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetClientsUsers"), "LogTS|LogID")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Clients Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Exports the Mills in the database to a text file
    ''' </summary>
    ''' <returns>String - export filename</returns>
    Public Function Mills() As String
        On Error GoTo ErrHandler
        If Transfer.Transfers("Mills") = False Then Return ""

        Dim row As iTransferDef = Transfer.Transfers.Item("Mills")
        Dim sExportFile As String = repository.LocalRep.DataFolder + "\database\data\" + row.ExportFile
        If IO.File.Exists(sExportFile) Then IO.File.Delete(sExportFile)
        Dim FileStream As New IO.StreamWriter(sExportFile, False, System.Text.Encoding.Default)

        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetMills"), "LogTS|LogUser")
        ' As with Clients, the users table drops LogTS and LogID.
        ExportTable(FileStream, repository.ActiveRep.Database.DataView("SELECT * FROM SetMillsUsers"), "LogTS|LogID")

        FileStream.Close()
        FileStream.Dispose()
        FileStream = Nothing

        If IO.File.Exists(sExportFile) Then Return sExportFile
        Return ""

ErrHandler:
        LogError("DB_CustomZip_Export.Mills Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
    ''' <summary>
    ''' Exports a table to a text file stream
    ''' </summary>
    ''' <param name="FileStream">The file stream</param>
    ''' <param name="ExportView">The dataview to export</param>
    ''' <param name="IgnoreFields">The list of fields to ignore.  Seperate each field name with a pipe.</param>
    Friend Sub ExportTable(ByRef FileStream As IO.StreamWriter, ByVal ExportView As DataView, Optional ByVal IgnoreFields As String = "", Optional ByVal OmitHeader As Boolean = False)
        ' Errors are logged and the sub simply exits, so the caller goes on to write its next
        ' table. Lines written before the error stay in the file.
        On Error GoTo ErrHandler
        If ExportView Is Nothing Then Exit Sub
        ' A Nothing or empty view writes nothing at all, not even a header. Because of this,
        ' Rations and Mixes set their omit flag only after a block that had rows.
        If ExportView.Count = 0 Then Exit Sub

        Dim Ignored As New Collection  'Collection of fields to ignore.
        Dim s, sData As String
        If IgnoreFields.Length > 0 Then
            For Each s In IgnoreFields.Split("|"c)
                ' The key is the lowercased name, so the later Contains checks match columns
                ' regardless of case. Listing the same field twice raises a duplicate-key error,
                ' and nothing of this table is written.
                Ignored.Add(s, s.ToLower)
            Next
        End If

        'Write the headers first
        If OmitHeader = False Then
            ' The first line of each block is "TABLE NAME:", a tab, and the DataTable's name.
            FileStream.WriteLine("TABLE NAME: " & vbTab & ExportView.Table.TableName)
            s = ""
            ' ExportView(0).DataView.Table is the same table as ExportView.Table, so the header
            ' and the data rows follow the same column order and the same ignore list.
            For Each col As DataColumn In ExportView(0).DataView.Table.Columns

                If Ignored.Contains(col.ColumnName.ToString.ToLower) = False Then
                    If s.Length > 0 Then s += vbTab
                    ' Each CRLF pair is replaced by the marker $vbCrLf$ so every header and record
                    ' stays on one line. A lone CR or LF is left as it is.
                    s += col.ColumnName.ToString.Replace(vbCrLf, "$vbCrLf$")
                End If
            Next
            FileStream.WriteLine(s)
        End If

        For Each r As DataRowView In ExportView
            ' s starts as Nothing rather than "" so that an empty first value still gets its
            ' separator. For values "" and "A", the line becomes a tab followed by A, keeping the
            ' columns aligned with the header.
            s = Nothing
            For Each col As DataColumn In ExportView.Table.Columns
                If Ignored.Contains(col.ColumnName.ToString.ToLower) = False Then
                    If s IsNot Nothing Then s += vbTab
                    sData = ""
                    ' Database nulls are written as the word NULL rather than as an empty field.
                    If IsDBNull(r.Item(col.ColumnName)) = True Then sData = "NULL"
                    If IsDBNull(r.Item(col.ColumnName)) = False Then sData = r.Item(col.ColumnName).ToString.Replace(vbCrLf, "$vbCrLf$")
                    s += sData
                End If
            Next
            ' If every column is ignored, s stays Nothing and an empty line is written for the
            ' row.
            FileStream.WriteLine(s)
        Next
        Exit Sub
ErrHandler:
        ' The final argument here is False, while the public functions pass True when they log.
        LogError("DB_CustomZip_Export.ExportTable Line " & Err.Erl, Err.Number, Err.Description, False)
        Exit Sub
    End Sub
End Class
