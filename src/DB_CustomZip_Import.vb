''' <summary>
''' Turns a tab-separated export text file into DataTables, or for feeds into database rows, with
''' one public method per transfer kind chosen by name through the default Import property. Each
''' method checks its transfer flag and reads the whole file named by the transfer definition under
''' the local data folder. It then asks ImportBlock for the lines of one named table, which are the
''' header line followed by its data lines. Each data line is mapped onto a table built by
''' GetDataTable, matching by header name, and the table is handed to PutDataTable, which appends it
''' to the shared TableList that Import returns. Feeds instead deletes and reinserts rows through a
''' database binding and adds nothing to the list.
''' </summary>
Friend Class DB_CustomZip_Import
    ''' <summary>
    ''' Shared by every import method and returned by Import. It is created once in New and never
    ''' cleared, so calling Import twice on one instance returns the tables of both calls, in the
    ''' order they were added.
    ''' </summary>
    Private TableList As List(Of DataTable)
    Public Sub New()
        TableList = New List(Of DataTable)
    End Sub
    ''' <summary>
    ''' Runs the public method whose name is ImportName, such as "Rations", on this instance and
    ''' then returns TableList. Each method logs its own errors, so a failed import still returns
    ''' whatever tables it added before the failure. A name that matches no public method makes
    ''' CallByName throw, and this property has no handler, so that exception reaches the caller.
    ''' </summary>
    Friend Default ReadOnly Property Import(ByVal ImportName As String) As List(Of DataTable)
        Get
            ' Late-bound call. Renaming a public import method breaks callers that pass the old
            ' name as a string, because nothing checks the name at compile time.
            CallByName(Me, ImportName, CallType.Method)
            Return TableList
        End Get
    End Property
    ''' <summary>
    ''' Builds an empty table whose columns follow the field definitions for TableName in their
    ''' listed order, so that rows can later be filled by column name. If anything fails, the
    ''' handler logs it and returns the table with whatever columns were added before the failure.
    ''' </summary>
    Private Function GetDataTable(ByVal TableName As String) As DataTable
        On Error GoTo Err_Handler

        Dim FieldDefs As New dbFieldDefs
        Dim DT As New DataTable
        ' Column names and types come from dbFieldDefs for TableName, so the table has exactly the
        ' columns those definitions list, whatever the file's header contains.
        Dim _Fields As Collection = FieldDefs.Fields(TableName)
        DT.TableName = TableName

        For Each field As dbFieldDef In _Fields
            Dim col As DataColumn = New DataColumn(field.FieldName, field.SystemType)
            ' Identity fields are forced to Integer whatever SystemType says. Their DataType name
            ' is then Int32, so the short-row fill in the callers sets them to zero.
            If field.FieldType = eFieldType.eIdentity Then col.DataType = GetType(Integer)
            DT.Columns.Add(col)
        Next
        Return DT
Err_Handler:
        LogError("DB_CustomZip_Import.GetDataTable Line " & Err.Erl, Err.Number, Err.Description, True)
        Return DT
    End Function
    ''' <summary>
    ''' Appends the table to TableList. The list holds the same table object, so the caller's later
    ''' Dispose and clearing of its local variable do not take it out of the list.
    ''' </summary>
    Private Sub PutDataTable(ByRef dbTable As DataTable)
        On Error GoTo Err_Handler

        TableList.Add(dbTable)

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.PutDataTable Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Imports the RatCatalogs block and then the RatCatalogsUsers block from one file, each into
    ''' its own table, in that order. The row loop here is repeated for every block in this class:
    ''' split on tabs, match values to columns by header name, fill missing trailing fields with
    ''' type defaults, and add the row.
    ''' </summary>
    Public Sub Catalogs()
        On Error GoTo Err_Handler

        ' The import runs only when Transfer.Transfers("Catalogs") evaluates as true; otherwise
        ' nothing is added to TableList.
        If Not Transfer.Transfers("Catalogs") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String
        Dim ColNamesFeed() As String

        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Catalogs")
        ' The file name comes from the transfer definition and is looked for under database\data
        ' inside the local repository's data folder. A missing or empty file ends the import
        ' quietly, with no log entry.
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ' Read without an encoding argument, so File.ReadAllLines decodes as UTF-8 unless the file
        ' starts with a byte order mark, unlike Feeds and Samples, which pass Encoding.Default.
        ImportTxt = IO.File.ReadAllLines(ImportFN)
        If ImportTxt.Length = 0 Then Exit Sub

        ' ImportBlock returns Nothing when the table is absent or has a header but no data lines.
        ' That exits before any table is added, so RatCatalogsUsers is then not read either.
        ExportTxt = ImportBlock(ImportTxt, "RatCatalogs")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        ' Column names come from the block's own header line, so their order decides which field
        ' of each data line goes to which column.
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        ' Schema for RatCatalogs. A schema column that the header never names is not assigned and
        ' stays DBNull in every row.
        Dim DT As DataTable = GetDataTable("RatCatalogs")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer

        For Each sData In ExportTxt
            ' Blank or whitespace-only lines, which ImportBlock can pass through, produce no row.
            If sData.Trim.Length > 0 Then
                ' Values map to columns by header name, not position, and header names missing
                ' from the schema are skipped. TrimEnd drops trailing tabs, so trailing empty fields
                ' vanish and reach the short-row branch below. With a header of A, B and C and a
                ' line of 1, 2 and a trailing tab, C gets its default.
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    ' The line has fewer fields than the header has names. Only Decimal, Int32,
                    ' DateTime and Boolean columns get a value; a missing field for any other
                    ' column type, such as String, stays DBNull.
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            ' The string "0" is converted to the column's type on assignment, so
                            ' Decimal and Int32 columns receive zero.
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            ' A missing date gets the time of the import, so importing the same
                            ' file twice gives different values in this column.
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        ' A field reading exactly NULL leaves the column DBNull. Any other text,
                        ' including an empty field between two tabs, is assigned and converted to
                        ' the column type after the literal $vbCrLf$ is turned back into a line
                        ' break. Text that cannot convert raises an error, and the handler then
                        ' ends the whole method.
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        ' The catalog table goes into TableList before the users block is looked for, so a missing
        ' users block still leaves the catalogs imported.
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        ' Rescans the whole file from its first line, because ImportBlock keeps no position
        ' between calls.
        ExportTxt = ImportBlock(ImportTxt, "RatCatalogsUsers")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        swHead = ExportTxt(0).Trim
        ColNamesFeed = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        DT = GetDataTable("RatCatalogsUsers")
        Dim ColDataFeed() As String
        Dim iColFeed As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColDataFeed = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iColFeed = 0 To ColNamesFeed.Length - 1
                    If iColFeed > ColDataFeed.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) Then
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNamesFeed(iColFeed)) = Now()
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNamesFeed(iColFeed)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) AndAlso ColDataFeed(iColFeed) <> "NULL" Then
                        DR(ColNamesFeed(iColFeed)) = ColDataFeed(iColFeed).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        ' Any error above lands here, and the method ends after logging. Tables already passed to
        ' PutDataTable stay in TableList, so a caller can receive the catalogs without their
        ' users.
        LogError("DB_CustomZip_Import.Catalogs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Imports rations together with their feeds and totals. For each ration row with a positive
    ''' RationID, a separate RatFeeds table holding only that ration's feed lines is added to
    ''' TableList. The list then holds one RatFeeds table per qualifying ration in file order,
    ''' followed by RatRations, then RatTotals if present.
    ''' </summary>
    Public Sub Rations()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Rations") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ExportTxtFeed As List(Of String)
        Dim ExportTxtTotal As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String
        Dim ColNamesFeed() As String
        Dim ColNamesTotal() As String
        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Rations")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ImportTxt = IO.File.ReadAllLines(ImportFN)
        If ImportTxt.Length = 0 Then Exit Sub

        ' A missing or empty RatRations block ends the import before RatFeeds is looked for.
        ExportTxt = ImportBlock(ImportTxt, "RatRations")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        ExportTxtFeed = ImportBlock(ImportTxt, "RatFeeds")
        ' RatFeeds must also have data lines. Without it the method exits before any table is
        ' added, even when rations exist.
        If ExportTxtFeed Is Nothing OrElse ExportTxtFeed.Count = 0 Then Exit Sub
        swHead = ExportTxtFeed(0).Trim
        ColNamesFeed = swHead.Split(vbTab)
        ExportTxtFeed.RemoveAt(0)

        ' Position of the RationID field in each feed line, found from the RatFeeds header. If the
        ' header has no such name it stays -1, and the first non-blank feed line read for a
        ' qualifying ration fails at ColDataFeed(-1), so the handler ends the import.
        Dim intFeed As Integer = -1
        Dim iColFeed As Integer
        For iColFeed = 0 To ColNamesFeed.Length - 1
            ' Case-insensitive match, so a header of "rationid" is found too.
            If ColNamesFeed(iColFeed).ToUpper = "RationID".ToUpper Then
                intFeed = iColFeed
                Exit For
            End If
        Next

        Dim DT As DataTable = GetDataTable("RatRations")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer
        Dim intRatID As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next

                intRatID = -1
                ' The RatRations schema must have a RationID column, or this lookup throws. A
                ' DBNull, zero or negative id gives that ration no feed table.
                If Not IsDBNull(DR("RationID")) Then intRatID = DR("RationID")
                If intRatID > 0 Then
                    ' A new RatFeeds table is built for each qualifying ration, so a ration with
                    ' no matching feed lines still adds an empty RatFeeds table to the list.
                    Dim DTFeed As DataTable = GetDataTable("RatFeeds")
                    Dim DRFeed As DataRow
                    Dim sDataFeed As String
                    Dim ColDataFeed() As String
                    Dim iColFeed2 As Integer
                    ' The whole feed block is rescanned for every ration, so the work grows with
                    ' the number of rations times the number of feed lines.
                    For Each sDataFeed In ExportTxtFeed
                        If sDataFeed.Trim.Length > 0 Then
                            ColDataFeed = sDataFeed.TrimEnd.Split(vbTab)
                            ' Compares text with an Integer, so Visual Basic converts the text to
                            ' a number. With intRatID 12, the fields "12" and "12.0" both match,
                            ' while non-numeric text throws and ends the import. A feed line too
                            ' short to reach intFeed also throws here.
                            If ColDataFeed(intFeed) = intRatID Then
                                DRFeed = DTFeed.NewRow
                                For iColFeed2 = 0 To ColNamesFeed.Length - 1
                                    If iColFeed2 > ColDataFeed.Length - 1 Then
                                        If DRFeed.Table.Columns.Contains(ColNamesFeed(iColFeed2)) Then
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DRFeed(ColNamesFeed(iColFeed2)) = "0"
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "INT32" Then DRFeed(ColNamesFeed(iColFeed2)) = "0"
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "DATETIME" Then DRFeed(ColNamesFeed(iColFeed2)) = Now()
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DRFeed(ColNamesFeed(iColFeed2)) = False
                                        End If
                                    ElseIf DRFeed.Table.Columns.Contains(ColNamesFeed(iColFeed2)) AndAlso ColDataFeed(iColFeed2) <> "NULL" Then
                                        DRFeed(ColNamesFeed(iColFeed2)) = ColDataFeed(iColFeed2).Replace("$vbCrLf$", vbCrLf)
                                    End If
                                Next
                                DTFeed.Rows.Add(DRFeed)
                            End If
                        End If
                    Next
                    ' This ration's feed table enters TableList before its ration row is added to
                    ' DT below.
                    PutDataTable(DTFeed)
                    DTFeed.Dispose()
                    DTFeed = Nothing
                End If

                DT.Rows.Add(DR)
            End If
        Next
        ' RatRations is added only after all its feed tables, and only if the loop finished
        ' without an error.
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        ' RatTotals is optional. Without it the method ends after RatRations has been added.
        ExportTxtTotal = ImportBlock(ImportTxt, "RatTotals")
        If ExportTxtTotal Is Nothing OrElse ExportTxtTotal.Count = 0 Then Exit Sub
        swHead = ExportTxtTotal(0).Trim
        ColNamesTotal = swHead.Split(vbTab)
        ExportTxtTotal.RemoveAt(0)

        DT = GetDataTable("RatTotals")
        Dim ColDataTotal() As String
        Dim iColTotal As Integer

        For Each sData In ExportTxtTotal
            If sData.Trim.Length > 0 Then
                ColDataTotal = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iColTotal = 0 To ColNamesTotal.Length - 1
                    If iColTotal > ColDataTotal.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNamesTotal(iColTotal)) Then
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNamesTotal(iColTotal)) = "0"
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNamesTotal(iColTotal)) = "0"
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNamesTotal(iColTotal)) = Now()
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNamesTotal(iColTotal)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNamesTotal(iColTotal)) AndAlso ColDataTotal(iColTotal) <> "NULL" Then
                        DR(ColNamesTotal(iColTotal)) = ColDataTotal(iColTotal).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Rations Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Same flow as Rations, using MixMixes, MixFeeds and MixTotals keyed by MixID. The list
    ''' receives one MixFeeds table per mix with a positive MixID, then MixMixes, then MixTotals if
    ''' present.
    ''' </summary>
    Public Sub Mixes()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Mixes") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ExportTxtFeed As List(Of String)
        Dim ExportTxtTotal As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String
        Dim ColNamesFeed() As String
        Dim ColNamesTotal() As String
        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Mixes")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ImportTxt = IO.File.ReadAllLines(ImportFN)
        If ImportTxt.Length = 0 Then Exit Sub

        ExportTxt = ImportBlock(ImportTxt, "MixMixes")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        ExportTxtFeed = ImportBlock(ImportTxt, "MixFeeds")
        ' Without a MixFeeds block the method exits before adding anything, even when mixes exist.
        If ExportTxtFeed Is Nothing OrElse ExportTxtFeed.Count = 0 Then Exit Sub
        swHead = ExportTxtFeed(0).Trim
        ColNamesFeed = swHead.Split(vbTab)
        ExportTxtFeed.RemoveAt(0)

        Dim intFeed As Integer = -1
        Dim iColFeed As Integer
        For iColFeed = 0 To ColNamesFeed.Length - 1
            ' The MixFeeds header must name a MixID field, matched case-insensitively. Otherwise
            ' intFeed stays -1 and the first qualifying mix fails into the handler.
            If ColNamesFeed(iColFeed).ToUpper = "MixID".ToUpper Then
                intFeed = iColFeed
                Exit For
            End If
        Next

        Dim DT As DataTable = GetDataTable("MixMixes")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer
        Dim intRatID As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next

                intRatID = -1
                ' intRatID holds the MixID of the current row. A DBNull, zero or negative id skips
                ' the feed table for that mix.
                If Not IsDBNull(DR("MixID")) Then intRatID = DR("MixID")
                If intRatID > 0 Then
                    Dim DTFeed As DataTable = GetDataTable("MixFeeds")
                    Dim DRFeed As DataRow
                    Dim sDataFeed As String
                    Dim ColDataFeed() As String
                    Dim iColFeed2 As Integer
                    For Each sDataFeed In ExportTxtFeed
                        If sDataFeed.Trim.Length > 0 Then
                            ColDataFeed = sDataFeed.TrimEnd.Split(vbTab)
                            ' Numeric comparison of the text field with the MixID, as in Rations,
                            ' so non-numeric text or a too-short line ends the import.
                            If ColDataFeed(intFeed) = intRatID Then
                                DRFeed = DTFeed.NewRow
                                For iColFeed2 = 0 To ColNamesFeed.Length - 1
                                    If iColFeed2 > ColDataFeed.Length - 1 Then
                                        If DRFeed.Table.Columns.Contains(ColNamesFeed(iColFeed2)) Then
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DRFeed(ColNamesFeed(iColFeed2)) = "0"
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "INT32" Then DRFeed(ColNamesFeed(iColFeed2)) = "0"
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "DATETIME" Then DRFeed(ColNamesFeed(iColFeed2)) = Now()
                                            If DRFeed.Table.Columns(ColNamesFeed(iColFeed2)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DRFeed(ColNamesFeed(iColFeed2)) = False
                                        End If
                                    ElseIf DRFeed.Table.Columns.Contains(ColNamesFeed(iColFeed2)) AndAlso ColDataFeed(iColFeed2) <> "NULL" Then
                                        DRFeed(ColNamesFeed(iColFeed2)) = ColDataFeed(iColFeed2).Replace("$vbCrLf$", vbCrLf)
                                    End If
                                Next
                                DTFeed.Rows.Add(DRFeed)
                            End If
                        End If
                    Next
                    PutDataTable(DTFeed)
                    DTFeed.Dispose()
                    DTFeed = Nothing
                End If

                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        ' MixTotals is optional; its absence ends the method after MixMixes is added.
        ExportTxtTotal = ImportBlock(ImportTxt, "MixTotals")
        If ExportTxtTotal Is Nothing OrElse ExportTxtTotal.Count = 0 Then Exit Sub
        swHead = ExportTxtTotal(0).Trim
        ColNamesTotal = swHead.Split(vbTab)
        ExportTxtTotal.RemoveAt(0)

        DT = GetDataTable("MixTotals")
        Dim ColDataTotal() As String
        Dim iColTotal As Integer

        For Each sData In ExportTxtTotal
            If sData.Trim.Length > 0 Then
                ColDataTotal = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iColTotal = 0 To ColNamesTotal.Length - 1
                    If iColTotal > ColDataTotal.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNamesTotal(iColTotal)) Then
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNamesTotal(iColTotal)) = "0"
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNamesTotal(iColTotal)) = "0"
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNamesTotal(iColTotal)) = Now()
                            If DR.Table.Columns(ColNamesTotal(iColTotal)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNamesTotal(iColTotal)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNamesTotal(iColTotal)) AndAlso ColDataTotal(iColTotal) <> "NULL" Then
                        DR(ColNamesTotal(iColTotal)) = ColDataTotal(iColTotal).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Mixes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Unlike the other imports, writes directly to the active repository's database and adds
    ''' nothing to TableList. Feed rows whose FeedSource is neither Standard nor Commercial are
    ''' deleted, and the SetFeeds lines from the file are inserted in their place, with one Save at
    ''' the end.
    ''' </summary>
    Public Sub Feeds()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Feeds") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String

        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Feeds")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ' Encoding.Default is passed here, so text is decoded with the system default encoding
        ' instead of the UTF-8 and byte-order-mark handling the other imports get.
        ImportTxt = IO.File.ReadAllLines(ImportFN, System.Text.Encoding.Default)
        If ImportTxt.Length = 0 Then Exit Sub

        ExportTxt = ImportBlock(ImportTxt, "SetFeeds")
        ' A missing or empty SetFeeds block exits before the binding is opened, so the existing
        ' feeds are left as they are.
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        ' Only the rows to be replaced are selected. Standard and Commercial feeds are never
        ' loaded into this binding, so this method does not delete them.
        Dim FeedDB As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetFeeds WHERE FeedSource NOT IN ('Standard','Commercial')")
        Dim DVSet As DataRowView
        ' DataRowView.Delete marks each bound row as deleted in memory. The inserts below go into
        ' the same binding.
        For Each DVSet In FeedDB.DataView
            DVSet.Delete()
        Next

        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                ' FeedDB.Insert supplies the new row, so the column checks below use the SetFeeds
                ' columns returned by the query rather than a GetDataTable schema.
                DR = FeedDB.Insert
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
            End If
        Next
        ' Save is reached only if every row converted. Any error jumps to the handler past Save,
        ' and the handler disposes the binding.
        FeedDB.Save()
        FeedDB.Dispose()
        FeedDB = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Feeds Line " & Err.Erl, Err.Number, Err.Description, True)
        ' FeedDB is still Nothing when the error comes before the binding is opened, which is why
        ' it is checked.
        If FeedDB IsNot Nothing Then FeedDB.Dispose()
    End Sub
    ''' <summary>
    ''' Imports the single SetSamples block into one table for TableList. This method reads no
    ''' second block.
    ''' </summary>
    Public Sub Samples()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Samples") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String

        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Samples")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ' Read with Encoding.Default, like Feeds.
        ImportTxt = IO.File.ReadAllLines(ImportFN, System.Text.Encoding.Default)
        If ImportTxt.Length = 0 Then Exit Sub

        ExportTxt = ImportBlock(ImportTxt, "SetSamples")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        Dim DT As DataTable = GetDataTable("SetSamples")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Samples Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Imports SetClients and then SetClientsUsers into two tables, in that order. A missing users
    ''' block leaves only the clients table added.
    ''' </summary>
    Public Sub Clients()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Clients") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String
        Dim ColNamesFeed() As String

        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Clients")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ImportTxt = IO.File.ReadAllLines(ImportFN)
        If ImportTxt.Length = 0 Then Exit Sub

        ExportTxt = ImportBlock(ImportTxt, "SetClients")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        Dim DT As DataTable = GetDataTable("SetClients")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        ' ColNamesFeed and ColDataFeed hold the users block's header and fields here.
        ExportTxt = ImportBlock(ImportTxt, "SetClientsUsers")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        swHead = ExportTxt(0).Trim
        ColNamesFeed = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        DT = GetDataTable("SetClientsUsers")
        Dim ColDataFeed() As String
        Dim iColFeed As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColDataFeed = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iColFeed = 0 To ColNamesFeed.Length - 1
                    If iColFeed > ColDataFeed.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) Then
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNamesFeed(iColFeed)) = Now()
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNamesFeed(iColFeed)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) AndAlso ColDataFeed(iColFeed) <> "NULL" Then
                        DR(ColNamesFeed(iColFeed)) = ColDataFeed(iColFeed).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Clients Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Imports SetMills and then SetMillsUsers into two tables, in that order. A missing users
    ''' block leaves only the mills table added.
    ''' </summary>
    Public Sub Mills()
        On Error GoTo Err_Handler

        If Not Transfer.Transfers("Mills") Then Exit Sub

        Dim ExportTxt As List(Of String)
        Dim ImportFN As String
        Dim ImportTxt() As String
        Dim ColNames() As String
        Dim ColNamesFeed() As String

        Dim _iTransfer As iTransferDef = Transfer.Transfers.Item("Mills")
        ImportFN = Repository.LocalRep.DataFolder & "\database\data\" & _iTransfer.ExportFile
        If Not IO.File.Exists(ImportFN) Then Exit Sub
        ImportTxt = IO.File.ReadAllLines(ImportFN)
        If ImportTxt.Length = 0 Then Exit Sub

        ExportTxt = ImportBlock(ImportTxt, "SetMills")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        Dim swHead As String = ExportTxt(0).Trim
        ColNames = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        Dim DT As DataTable = GetDataTable("SetMills")
        Dim DR As DataRow
        Dim sData As String
        Dim ColData() As String
        Dim iCol As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColData = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iCol = 0 To ColNames.Length - 1
                    If iCol > ColData.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNames(iCol)) Then
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNames(iCol)) = "0"
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNames(iCol)) = Now()
                            If DR.Table.Columns(ColNames(iCol)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNames(iCol)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNames(iCol)) AndAlso ColData(iCol) <> "NULL" Then
                        DR(ColNames(iCol)) = ColData(iCol).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        ' Rescans the file for the users block; the mills table is already in TableList if this
        ' block is absent.
        ExportTxt = ImportBlock(ImportTxt, "SetMillsUsers")
        If ExportTxt Is Nothing OrElse ExportTxt.Count = 0 Then Exit Sub
        swHead = ExportTxt(0).Trim
        ColNamesFeed = swHead.Split(vbTab)
        ExportTxt.RemoveAt(0)

        DT = GetDataTable("SetMillsUsers")
        Dim ColDataFeed() As String
        Dim iColFeed As Integer

        For Each sData In ExportTxt
            If sData.Trim.Length > 0 Then
                ColDataFeed = sData.TrimEnd.Split(vbTab)
                DR = DT.NewRow
                For iColFeed = 0 To ColNamesFeed.Length - 1
                    If iColFeed > ColDataFeed.Length - 1 Then
                        If DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) Then
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DECIMAL" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "INT32" Then DR(ColNamesFeed(iColFeed)) = "0"
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "DATETIME" Then DR(ColNamesFeed(iColFeed)) = Now()
                            If DR.Table.Columns(ColNamesFeed(iColFeed)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then DR(ColNamesFeed(iColFeed)) = False
                        End If
                    ElseIf DR.Table.Columns.Contains(ColNamesFeed(iColFeed)) AndAlso ColDataFeed(iColFeed) <> "NULL" Then
                        DR(ColNamesFeed(iColFeed)) = ColDataFeed(iColFeed).Replace("$vbCrLf$", vbCrLf)
                    End If
                Next
                DT.Rows.Add(DR)
            End If
        Next
        PutDataTable(DT)
        DT.Dispose()
        DT = Nothing

        Exit Sub
Err_Handler:
        LogError("DB_CustomZip_Import.Mills Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Finds the block for TableName in the whole file and returns its header line, followed by
    ''' every line up to the next marker or the end of file. Returns Nothing when there is no usable
    ''' block. Example: the lines "Table Name:&lt;tab&gt;RatFeeds", "A&lt;tab&gt;B",
    ''' "1&lt;tab&gt;2", "" and "Table Name:&lt;tab&gt;RatTotals" give idxStart 2 and idxEnd 3, so
    ''' the result is the header, "1&lt;tab&gt;2" and the blank line.
    ''' </summary>
    Private Function ImportBlock(ByRef _ImportTxt() As String, ByVal TableName As String) As List(Of String)
        On Error GoTo Err_Handler
        Dim idxStart As Integer
        Dim idxEnd As Integer
        Dim swHeader As String
        Dim Columns() As String
        Dim Txt As New List(Of String)

        swHeader = ""
        idxStart = -1
        idxEnd = -1
        ' Each call scans from the first line. The first matching marker that has a line after its
        ' header ends the search, so a later block with the same name is ignored.
        For rx As Integer = 0 To _ImportTxt.Length - 1
            ' A marker is any line beginning with "Table Name:" in any letter case; its second
            ' tab-separated field holds the table name.
            If _ImportTxt(rx).ToUpper.StartsWith("TABLE NAME:") Then
                ' A marker line with no tab has no Columns(1), so the access throws. If that line
                ' comes before the wanted block, the handler returns Nothing and the caller treats
                ' the table as missing.
                Columns = _ImportTxt(rx).Trim.Split(CType(vbTab, Char))
                ' Ignores case and the spaces around the marker's name field; TableName itself is
                ' not trimmed.
                If Columns(1).Trim.ToUpper = TableName.ToUpper Then
                    ' The header is taken untrimmed, and callers trim it. A matching marker on the
                    ' very last line makes this index throw, which gives Nothing.
                    swHeader = _ImportTxt(rx + 1)
                    ' At least one line must follow the header. A matching marker on the
                    ' second-to-last line sets no range and the scan continues, so the result is
                    ' Nothing unless a later marker matches.
                    If _ImportTxt.Length > rx + 2 Then
                        ' A marker right after the header means the table has no rows. The range
                        ' stays unset and the result is Nothing, which callers handle like a
                        ' missing table.
                        If Not _ImportTxt(rx + 2).ToUpper.StartsWith("TABLE NAME:") Then
                            idxStart = rx + 2
                            idxEnd = rx + 2
                            ' Extends idxEnd over each following line until the next marker, so
                            ' blank lines inside or after the block are included and left for
                            ' callers to skip.
                            Do While idxEnd + 1 < _ImportTxt.Length
                                If _ImportTxt(idxEnd + 1).ToUpper.StartsWith("TABLE NAME:") Then
                                    Exit Do
                                Else
                                    idxEnd += 1
                                End If
                            Loop
                        End If
                        Exit For
                    End If
                End If
            End If
        Next rx

        ' Both indexes are set together, so this branch is taken exactly when a block with at
        ' least one line after its header was found.
        If Not swHeader Is Nothing And idxStart <> -1 And idxEnd <> -1 Then
            If idxStart <= idxEnd Then
                Txt.Add(swHeader)
                For rx As Integer = idxStart To idxEnd
                    Txt.Add(_ImportTxt(rx))
                Next
                Return Txt
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

' Any exception during the scan, such as an index past the end of the array, returns Nothing
' without logging, unlike the other methods here.
Err_Handler:
        Return Nothing
    End Function
End Class
