Class DB_SQLExpress_Import

#Region "Imports"
    Default Friend ReadOnly Property Import(ByVal ImportName As String) As Boolean
        'Call the import method by name.
        Get
            ' Invokes the public Sub with this name on this instance, such as "Catalogs" or
            ' "Rations". A name with no matching method raises the error to the caller.
            CallByName(Me, ImportName, CallType.Method)
            ' Always True; a skipped or failed import still reports True, because each import logs
            ' its own errors.
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Replaces RatCatalogs and RatCatalogsUsers and fills _CatalogMap with old-to-new catalog IDs.
    ''' The map is cleared before the transfer check, so a skipped transfer or a missing file leaves
    ''' it empty for the Rations import that follows. That is why this must run before Rations.
    ''' </summary>
    Public Sub Catalogs()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'CLEAR ID MAPPING
        '-------------------------------------------------------------------------------------------
        Call DB_SQLExpress_IDMaps._CatalogMap.Clear()

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Catalogs" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Catalogs") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim RatCatalogs(), RatCatalogsUsers(), ImportFile, ImportText() As String

        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Catalogs")
        ' Every import reads from the database\data folder under the local repository, using the
        ' transfer's ExportFile name.
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ' Encoding.Default is the machine's ANSI code page, so the file must have been written in
        ' that same code page for its text to read back unchanged.
        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "RatCatalogs" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "RatCatalogs")
        ' Returning here also skips RatCatalogsUsers, so that table keeps its existing rows.
        ' RatCatalogs is not cleared in this case, because the delete comes later.
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, rowName, TextImport As String, catalogID_OLD, CatalogID_NEW As Integer, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i, fieldindex, NewID As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        ' Dropping the field list leaves only data lines. Each value in a row is matched to a
        ' field name by its position.
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM RatCatalogs")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                ' TrimEnd also strips tab characters. Trailing empty values are lost, which can leave
                ' a row with fewer values than the field list. The columns past its end then take
                ' the type defaults below.
                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                ' A fresh binding and a Save for every row let the name lookup after the Save find
                ' this row's new ID. If saves were batched, the earlier rows would not yet be in
                ' the table to look up.
                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs")
                dRow = iCONTROL.Insert

                ' These start values apply when the file has no CatalogID or CatalogName column.
                catalogID_OLD = -1
                rowName = ""

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1
                    ' These reads come before the length check below. Every row must carry a value
                    ' at the ID and name positions, and the ID must convert to Integer, or the
                    ' error ends the whole import.
                    If fieldArray(i).ToUpper = "CATALOGID" Then catalogID_OLD = fieldValues(i)
                    If fieldArray(i).ToUpper = "CATALOGNAME" Then rowName = fieldValues(i)

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "CATALOGID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            ' The literal text NULL leaves the column as the new row holds it.
                            ' "$vbCrLf$" is turned back into a line break so that a multi-line
                            ' value fits on one file line. Positions past the end of the row take
                            ' defaults: 0 for Decimal and Int32, the current time for DateTime,
                            ' and False for Boolean; other types stay as inserted. A value that
                            ' does not convert to the column type raises an error and stops the
                            ' import.
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value

                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values

                        End If

                    End If
                Next

                'The Primary Key ID should be set to NULL.
                dRow("CatalogID") = -1

                ' Writes the row with the -1 placeholder key. The ID actually stored is not read
                ' from this row but looked up by name below.
                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

                'Re-establish any foreign key references.  This is why adding is processed by ONE ROW at a time.

                'Store ID mapping for the row processed.
                'catalogID_OLD, CatalogID_NEW
                NewID = Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs WHERE CatalogName='" & rowName.Replace("'", "''") & "' ORDER BY CatalogID DESC", Nothing)
                ' NewID is the highest CatalogID with this name. Because rows are saved one at a
                ' time, that is the row just written, even when earlier rows in the file share the
                ' name. If the query gives back Nothing, NewID becomes 0, which the
                ' RatCatalogsUsers block treats as unmapped.
                Call DB_SQLExpress_IDMaps._CatalogMap.Add(catalogID_OLD, NewID)

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "RatCatalogsUsers" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "RatCatalogsUsers")
        ' RatCatalogs has already been replaced at this point. If this block is missing,
        ' RatCatalogsUsers keeps its old rows, which still carry the previous catalog IDs.
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        ' Field lists are read per block, because each table has its own columns.
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM RatCatalogsUsers")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                ' Each child row is bound and saved on its own, in the same way as the parent
                ' rows.
                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogsUsers")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "CATALOGID" Then
                        ' True only when the parent block above mapped this exported CatalogID in
                        ' the same run.
                        If DB_SQLExpress_IDMaps._CatalogMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._CatalogMap.Item(fieldValues(i)).NewID

                        Else
                            ' 0 marks the row as unmapped, and the check before saving drops it.
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "CATALOGID" And fieldArray(i).ToUpper <> "LOGID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("LogID") = -1

                'delete row if no primary key.
                If dRow("CatalogID") = 0 Then
                    ' Deleting the row before any Save means the unmapped row is never written.
                    dRow.Delete()
                Else
                    ' Only rows with a mapped CatalogID are saved.
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        ' Keeps the normal path from falling through into the error logging.
        Return

Err_Renamed:
        ' The method name in the message is the only way to tell which import failed.
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Catalogs Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces RatRations, RatFeeds and RatTotals. RatRations reads _CatalogMap, so Catalogs must
    ''' run earlier in the same transfer, or every ration gets CatalogID 0. _RationMap is rebuilt
    ''' here and used by the two child blocks below.
    ''' </summary>
    Public Sub Rations()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'CLEAR ID MAPPING
        '-------------------------------------------------------------------------------------------
        Call DB_SQLExpress_IDMaps._RationMap.Clear()

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Rations" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Rations") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim ImportFile, ImportText() As String, RatRations(), RatFeeds(), RatTotals() As String
        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Rations")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "RatRations" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "RatRations")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, rowName, TextImport As String, rationID_OLD, RationID_NEW As Integer, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i, fieldindex, NewID As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM RatRations")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatRations")
                dRow = iCONTROL.Insert

                rationID_OLD = -1
                rowName = ""

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1
                    ' Same precondition as for catalogs: every row needs a numeric RationID and a
                    ' RationName value.
                    If fieldArray(i).ToUpper = "RATIONID" Then rationID_OLD = fieldValues(i)
                    If fieldArray(i).ToUpper = "RATIONNAME" Then rowName = fieldValues(i)

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "CATALOGID" Then
                        ' An unmapped catalog gives CatalogID 0. Unlike the child blocks, this
                        ' block has no check for 0, so the ration is still saved with that value.
                        If DB_SQLExpress_IDMaps._CatalogMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._CatalogMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "CATALOGID" And fieldArray(i).ToUpper <> "RATIONID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'The Primary Key ID should be set to NULL.
                dRow("RationID") = -1

                ' The placeholder key is saved; the new RationID is found by the lookup below.
                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

                'Re-establish any foreign key references.  This is why adding is processed by ONE ROW at a time.

                'Store ID mapping for the row processed.
                'rationID_OLD, RationID_NEW
                NewID = Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE CatalogID=" & dRow("CatalogID") & " AND RationName='" & rowName.Replace("'", "''") & "' ORDER BY RationID DESC", -1)
                ' The lookup is limited to the remapped catalog, so equal ration names in
                ' different catalogs resolve to their own rows. RatFeeds and RatTotals drop only
                ' rows mapped to 0, so any other value stored here, such as -1, is written into
                ' them as a ration ID.
                Call DB_SQLExpress_IDMaps._RationMap.Add(rationID_OLD, NewID)

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "RatFeeds" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "RatFeeds")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM RatFeeds")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatFeeds")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "RATIONID" Then
                        ' RatFeeds rows point at rations through RationID, which is taken from
                        ' _RationMap. The exported value is excluded in the next test, so it
                        ' cannot overwrite the remapped ID.
                        If DB_SQLExpress_IDMaps._RationMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._RationMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "RATIONID" And fieldArray(i).ToUpper <> "FEEDID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("FeedID") = -1

                ' RatFeeds rows whose ration was not mapped are dropped before saving.
                If dRow("RationID") = 0 Then
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "RatTotals" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "RatTotals")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM RatTotals")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatTotals")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "RATIONID" Then
                        If DB_SQLExpress_IDMaps._RationMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._RationMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "RATIONID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                ' RatTotals has no own key reset. Every column except RationID is copied as
                ' exported, and rows with an unmapped ration are dropped.
                If dRow("RationID") = 0 Then
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        ' Same partial-import behaviour as Catalogs: a failure in RatFeeds or RatTotals leaves
        ' RatRations already replaced.
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Rations Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces MixMixes, MixFeeds and MixTotals and rebuilds _MixMap for the two child blocks.
    ''' This is independent of the catalog and ration maps.
    ''' </summary>
    Public Sub Mixes()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'CLEAR ID MAPPING
        '-------------------------------------------------------------------------------------------
        Call DB_SQLExpress_IDMaps._MixMap.Clear()

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Mixes" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Mixes") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim ImportFile, ImportText() As String, MixMixes(), MixFeeds(), MixTotals() As String
        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Mixes")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "MixMixes" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "MixMixes")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, rowName, TextImport As String, mixID_OLD, MixID_NEW As Integer, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i, fieldindex, NewID As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM MixMixes")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixMixes")
                dRow = iCONTROL.Insert

                mixID_OLD = -1
                rowName = ""

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1
                    If fieldArray(i).ToUpper = "MIXID" Then mixID_OLD = fieldValues(i)
                    ' FeedName is the name used to find each mix's new MixID.
                    If fieldArray(i).ToUpper = "FEEDNAME" Then rowName = fieldValues(i)

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "MIXID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value

                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values

                        End If

                    End If
                Next

                'The Primary Key ID should be set to NULL.
                dRow("MixID") = -1

                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

                'Re-establish any foreign key references.  This is why adding is processed by ONE ROW at a time.

                'Store ID mapping for the row processed.
                'mixID_OLD, MixID_NEW
                NewID = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedName='" & rowName.Replace("'", "''") & "' ORDER BY MixID DESC", -1)
                ' MixMixes rows are matched on the FeedName value read above. Equal names resolve
                ' to the most recent row, in the same way as the other lookups.
                Call DB_SQLExpress_IDMaps._MixMap.Add(mixID_OLD, NewID)

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "MixFeeds" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "MixFeeds")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM MixFeeds")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixFeeds")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "MIXID" Then
                        ' MixFeeds and MixTotals take their MixID from _MixMap; rows whose mix was
                        ' not mapped get 0 and are dropped.
                        If DB_SQLExpress_IDMaps._MixMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._MixMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "MIXID" And fieldArray(i).ToUpper <> "FEEDID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("FeedID") = -1

                ' Dropped rows are never saved, so no MixFeeds row can point at a missing mix.
                If dRow("MixID") = 0 Then
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "MixTotals" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "MixTotals")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM MixTotals")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixTotals")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "MIXID" Then
                        If DB_SQLExpress_IDMaps._MixMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._MixMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "MIXID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                ' Same rule for MixTotals: rows with an unmapped MixID are dropped.
                If dRow("MixID") = 0 Then
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Mixes Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Adds derived and custom feeds to SetFeeds without building an ID map. The new FeedIDs are
    ''' not recorded, so nothing imported later is remapped to them.
    ''' </summary>
    Public Sub Feeds()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Feeds" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Feeds") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim ImportFile, ImportText() As String, SetFeeds() As String
        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Feeds")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetFeeds" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "SetFeeds")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, TextImport As String, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        ' The delete below keeps Standard and Commercial rows. Under SQL NOT IN rules, rows with a
        ' NULL FeedSource are kept too. An imported row with one of those sources is added beside
        ' the kept rows, not in place of them.
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetFeeds WHERE FeedSource NOT IN ('Standard','Commercial')") 'Only delete DERIVED/CUSTOM FEEDS.  The EXPORT will NOT contain STANDARD/COMMERCIAL FEEDS.

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetFeeds")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "FEEDID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("FeedID") = -1

                ' FeedID is never copied from the file; each saved row gets its key from the -1
                ' placeholder path.
                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Feeds Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces every SetSamples row. FeedID is not carried over and no map is kept, so imported
    ''' samples keep only their other columns as exported.
    ''' </summary>
    Public Sub Samples()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Samples" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Samples") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim ImportFile, ImportText() As String, SetFeeds() As String
        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Samples")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetSamples" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "SetSamples")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, TextImport As String, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetSamples")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetSamples")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "FEEDID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("FeedID") = -1

                ' Rows are saved one at a time, with FeedID left at the -1 placeholder.
                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Samples Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces SetClients and SetClientsUsers and rebuilds _ClientMap. The map is cleared even
    ''' when the transfer is skipped.
    ''' </summary>
    Public Sub Clients()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'CLEAR ID MAPPING
        '-------------------------------------------------------------------------------------------
        Call DB_SQLExpress_IDMaps._ClientMap.Clear()

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Clients" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Clients") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim SetClients(), SetClientsUsers(), ImportFile, ImportText() As String

        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Clients")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetClients" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "SetClients")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, rowName, TextImport As String, ClientID_OLD, ClientID_NEW As Integer, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i, fieldindex, NewID As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetClients")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetClients")
                dRow = iCONTROL.Insert

                ClientID_OLD = -1
                rowName = ""

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1
                    ' Each row needs a numeric ClientID and a ClientName value; a failed
                    ' conversion ends the import.
                    If fieldArray(i).ToUpper = "CLIENTID" Then ClientID_OLD = fieldValues(i)
                    If fieldArray(i).ToUpper = "CLIENTNAME" Then rowName = fieldValues(i)

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "CLIENTID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value

                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values

                        End If

                    End If
                Next

                'The Primary Key ID should be set to NULL.
                dRow("ClientID") = -1

                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

                'Re-establish any foreign key references.  This is why adding is processed by ONE ROW at a time.

                'Store ID mapping for the row processed.
                'ClientID_OLD, ClientID_NEW
                NewID = Repository.ActiveRep.Database.DataValue("SELECT ClientID FROM SetClients WHERE ClientName='" & rowName.Replace("'", "''") & "' ORDER BY ClientID DESC", -1)
                ' The highest ClientID with this name is the row just saved. SetClientsUsers drops
                ' only rows mapped to 0, so any other value stored here, such as -1, is written as
                ' a client ID.
                Call DB_SQLExpress_IDMaps._ClientMap.Add(ClientID_OLD, NewID)

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetClientsUsers" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "SetClientsUsers")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetClientsUsers")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetClientsUsers")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "CLIENTID" Then
                        ' SetClientsUsers rows take their ClientID from _ClientMap; LogID is
                        ' excluded below and reset, so each row gets a new key.
                        If DB_SQLExpress_IDMaps._ClientMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._ClientMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "CLIENTID" And fieldArray(i).ToUpper <> "LOGID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("LogID") = -1

                'delete row.  This should NEVER happen however.
                If dRow("ClientID") = 0 Then
                    ' Unmapped user rows are removed before saving and never reach
                    ' SetClientsUsers.
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Clients Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces SetMills and SetMillsUsers and rebuilds _MillMap. The map is cleared even when the
    ''' transfer is skipped.
    ''' </summary>
    Public Sub Mills()
        'Imports that requires special handling

        On Error GoTo Err_Renamed

        '-------------------------------------------------------------------------------------------
        'CLEAR ID MAPPING
        '-------------------------------------------------------------------------------------------
        Call DB_SQLExpress_IDMaps._MillMap.Clear()

        '-------------------------------------------------------------------------------------------
        'DETERMINE IF TRANSFER SHOULD BE PROCESSED
        '-------------------------------------------------------------------------------------------
        'If "Mills" is a selected Transfer.
        If TorroVik.Transfer.Transfers("Mills") = False Then Return

        '-------------------------------------------------------------------------------------------
        'READ THE IMPORT FILE
        '-------------------------------------------------------------------------------------------
        Dim SetMills(), SetMillsUsers(), ImportFile, ImportText() As String

        'Set file to import from.
        Dim iTransfer As iTransferDef = TorroVik.Transfer.Transfers.Item("Mills")
        ImportFile = Repository.LocalRep.DataFolder & "\database\data\" & iTransfer.ExportFile

        'Check for file.
        If IO.File.Exists(ImportFile) = False Then Return

        ImportText = IO.File.ReadAllLines(ImportFile, System.Text.Encoding.Default)

        'If file empty, return.
        If ImportText.Length = 0 Then Return

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetMills" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        Dim TableImport As List(Of String) = ImportBlock(ImportText, "SetMills")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        Dim fieldList As String = TableImport(0).Trim

        'Process Fields
        Dim rowData, rowName, TextImport As String, MillID_OLD, MillID_NEW As Integer, iCONTROL As intDataBind, dRow As DataRow, fieldArray(), fieldValues() As String, i, fieldindex, NewID As Integer

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetMills")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetMills")
                dRow = iCONTROL.Insert

                MillID_OLD = -1
                rowName = ""

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1
                    ' Each row needs a numeric MillID and a MillName value; a failed conversion
                    ' ends the import.
                    If fieldArray(i).ToUpper = "MILLID" Then MillID_OLD = fieldValues(i)
                    If fieldArray(i).ToUpper = "MILLNAME" Then rowName = fieldValues(i)

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "MILLID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value

                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values

                        End If

                    End If
                Next

                'The Primary Key ID should be set to NULL.
                dRow("MillID") = -1

                iCONTROL.Save()
                iCONTROL.Dispose()
                iCONTROL = Nothing

                'Re-establish any foreign key references.  This is why adding is processed by ONE ROW at a time.

                'Store ID mapping for the row processed.
                'MillID_OLD, MillID_NEW
                NewID = Repository.ActiveRep.Database.DataValue("SELECT MillID FROM SetMills WHERE MillName='" & rowName.Replace("'", "''") & "' ORDER BY MillID DESC", -1)
                ' The highest MillID with this name is the row just saved. SetMillsUsers drops
                ' only rows mapped to 0, so any other value stored here, such as -1, is written as
                ' a mill ID.
                Call DB_SQLExpress_IDMaps._MillMap.Add(MillID_OLD, NewID)

            End If

        Next

        '-------------------------------------------------------------------------------------------
        'PROCESS "SetMillsUsers" IMPORT BLOCK
        '-------------------------------------------------------------------------------------------
        TableImport = ImportBlock(ImportText, "SetMillsUsers")
        If TableImport Is Nothing = True Then Return

        'Check if data to import.
        If TableImport.Count = 0 Then Return

        'First row of import is field list
        fieldList = TableImport(0).Trim

        'Remove first line.
        fieldArray = fieldList.Split(vbTab)
        TableImport.RemoveAt(0)

        'Remove all current data.
        Repository.ActiveRep.Database.Execute("DELETE FROM SetMillsUsers")

        'Process data from file.
        For Each rowData In TableImport

            'Process values
            If rowData.Trim.Length > 0 Then

                TextImport = rowData.TrimEnd
                fieldValues = TextImport.Split(vbTab)

                iCONTROL = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetMillsUsers")
                dRow = iCONTROL.Insert

                'Set data to Control fields.
                For i = 0 To fieldArray.Length - 1

                    'Process Primary Keys.  We need to re-map these ID's for existing matrices.
                    If fieldArray(i).ToUpper = "MILLID" Then
                        ' SetMillsUsers rows take their MillID from _MillMap; LogID is excluded
                        ' below and reset, so each row gets a new key.
                        If DB_SQLExpress_IDMaps._MillMap(fieldValues(i)) = True Then
                            dRow(fieldArray(i)) = DB_SQLExpress_IDMaps._MillMap.Item(fieldValues(i)).NewID

                        Else
                            dRow(fieldArray(i)) = 0 'This foreign key ID is invalid; Indicates a data refential integrity issue with old export file being imported.

                        End If

                    End If

                    'Process fields in "Import File" that exists in "Control"
                    If fieldArray(i).ToUpper <> "MILLID" And fieldArray(i).ToUpper <> "LOGID" And dRow.Table.Columns.Contains(fieldArray(i)) = True Then

                        'Process Values.  If Value Missing or NULL then use defaults
                        If i <= fieldValues.Length - 1 Then
                            If fieldValues(i) <> "NULL" Then dRow(fieldArray(i)) = fieldValues(i).Replace(("$vbCrLf$"), vbCrLf) 'Real Value
                        Else
                            'Default values
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DECIMAL" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "INT32" Then dRow(fieldArray(i)) = "0"
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "DATETIME" Then dRow(fieldArray(i)) = Now()
                            If dRow.Table.Columns(fieldArray(i)).DataType.Name.ToString.ToUpper = "BOOLEAN" Then dRow(fieldArray(i)) = False 'Default values
                        End If

                    End If
                Next

                'NULL the Primary Key ID
                dRow("LogID") = -1

                'delete row.  This should NEVER happen however.
                If dRow("MillID") = 0 Then
                    ' Unmapped user rows are removed before saving and never reach SetMillsUsers.
                    dRow.Delete()
                Else
                    iCONTROL.Save()
                End If

                iCONTROL.Dispose()
                iCONTROL = Nothing

            End If

        Next

        Return

Err_Renamed:
        Call TorroVik.Logging.LogError("DB_SQLExpress_Import.Mills Line " & Err.Erl, Err.Number, Err.Description, True)
        If Not iCONTROL Is Nothing Then iCONTROL.Dispose()

    End Sub
#End Region

#Region "Functions/Procedures"
    Private Function ImportBlock(ByRef _ImportTxt As String(), ByVal TableName As String) As List(Of String)

        On Error GoTo Err_Renamed

        Dim ImportStartIndex As Integer, ImportStopIndex As Integer, FieldList As String, ReturnValue As New List(Of String)

        FieldList = ""
        ImportStartIndex = -1
        ImportStopIndex = -1

        Dim i, j As Integer, SplitRow As String()

        For i = 0 To _ImportTxt.Length - 1
            If _ImportTxt(i).ToUpper.StartsWith("TABLE NAME:") Then
                SplitRow = _ImportTxt(i).Trim.Split(vbTab)
                ' A header line with no tab has no second value, so this raises an error, and the
                ' handler below turns the whole lookup into Nothing.
                If SplitRow(1).Trim.ToUpper = TableName.ToUpper Then

                    ' When a matching header is the last line in the file, reading the line after
                    ' it raises an error and the result is Nothing.
                    FieldList = _ImportTxt(i + 1)

                    'Is there data?
                    If _ImportTxt.Length > i + 2 Then

                        'Is the line after the field list NOT the start of another block
                        If _ImportTxt(i + 2).ToUpper.StartsWith("TABLE NAME:") = False Then
                            ImportStartIndex = i + 2
                            ImportStopIndex = i + 2
                            Do While ImportStopIndex + 1 < _ImportTxt.Length
                                If _ImportTxt(ImportStopIndex + 1).ToUpper.StartsWith("TABLE NAME:") = True Then Exit Do
                                ImportStopIndex = ImportStopIndex + 1
                            Loop
                        End If
                        ' The scan stops at the first matching header that has any line after its
                        ' field list, even when that line starts another block. A matching header
                        ' with nothing after its field list lets the scan continue to a later
                        ' block of the same name.
                        Exit For

                    End If
                End If
            End If
        Next

        ' A block whose field list has no data line after it, or that is missing altogether,
        ' leaves the indexes at -1 and gives Nothing, not an empty list. Callers therefore see
        ' Nothing for "no rows" as well as for "no block", and a returned list always holds at
        ' least two lines.
        If Not FieldList Is Nothing = True And ImportStartIndex <> -1 And ImportStopIndex <> -1 And ImportStartIndex <= ImportStopIndex Then
            ReturnValue.Add(FieldList)
            For j = ImportStartIndex To ImportStopIndex
                ReturnValue.Add(_ImportTxt(j))
            Next
            Return ReturnValue

        Else
            Return Nothing

        End If

        Exit Function
Err_Renamed:
        ' Any error while scanning is reported as Nothing, which every caller treats like a
        ' missing block and answers by returning early.
        Return Nothing

    End Function
#End Region

End Class
