' Wraps the result of one SQL query as an editable, bindable table, and writes groups of tables
' out as tab-separated text files. The nested binder opens its connection and fills a dataset in
' its constructor. It also derives insert, update and delete commands from the select and exposes
' the rows through a binding source and a lazily built view. Callers add, delete or edit rows,
' then call Save to push the changes or Cancel to revert them, and Dispose last. The export class
' is driven by name through its default property, and each export method writes one or more query
' results into a single file via ExportTable.
Partial Friend Class DB_SQLExpress
  Implements intDatabase


  '''===========================================================================
  '''   Class Name: Database_Access
  '''          Type: VB.NET Class
  '''===========================================================================
  Private Class iDataBind
    Implements intDataBind
    '----------------------------------------------------------------------------
    '   Class Privates Declarations
    '----------------------------------------------------------------------------
    Private _SQLConnection As New SqlClient.SqlConnection(DB_SQLExpress.dbConnection)
    ''' <summary>
    ''' Bound in New to the dataset's table by name, so controls bound to it edit the same rows that
    ''' Save and Cancel act on.
    ''' </summary>
    Private _BindingSource As New BindingSource
    Private _DataAdapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Replaced in New by the table the adapter fills, so Insert, Save, Cancel and the view all act
    ''' on the rows the binding source shows.
    ''' </summary>
    Private _DataTable As New DataTable
    ''' <summary>
    ''' Built on the first call to DataView and then reused, so a filter or sort a caller sets on it
    ''' stays in place for later calls and for Save.
    ''' </summary>
    Private _DataView As DataView

    '''=========================================================================
    '''   Class  : New(strTable, tblKeys)
    '''   Method : New
    '''   Purpose: Initializes connection to the database and creates table
    '''            Open line.
    '''=========================================================================
    Friend Sub New(ByVal strQuery As String, ByVal strTable As String, ByVal tblKeys As List(Of String))
      ' Any failure below is logged, and the object keeps whatever fields were set before the
      ' failing step.
      On Error GoTo ErrorHandler
      Dim SQLCommand As SqlClient.SqlCommand
      Dim SQLCommandBuilder As SqlClient.SqlCommandBuilder
      Dim SQLDataset As New DataSet
      Dim SQLDataTable As New DataTable

      SQLCommand = New SqlClient.SqlCommand(strQuery, _SQLConnection)
      ' The builder generates its change commands from the adapter's select command;
      ' SqlCommandBuilder needs the query to return a key or unique column to build the update and
      ' delete commands.
      SQLCommandBuilder = New SqlClient.SqlCommandBuilder(_DataAdapter)

      ' The connection is opened before Fill, so Fill leaves it open afterwards; it stays open
      ' until Dispose.
      _SQLConnection.Open()

      ' Fill Dataset from Table in Database
      SQLDataTable.TableName = strTable
      SQLDataTable.Clear()
      SQLDataset.Tables.Clear()
      ' The named table is added first so that Fill, given the same name, loads rows into this
      ' very table object, which is then kept as _DataTable.
      SQLDataset.Tables.Add(SQLDataTable)
      _DataAdapter.SelectCommand = SQLCommand
      _DataAdapter.Fill(SQLDataset, strTable)

      ' The generated commands are fixed onto the adapter here so that Save's Update has SQL for
      ' added, deleted and modified rows.
      _DataAdapter.InsertCommand = SQLCommandBuilder.GetInsertCommand()
      _DataAdapter.DeleteCommand = SQLCommandBuilder.GetDeleteCommand()
      _DataAdapter.UpdateCommand = SQLCommandBuilder.GetUpdateCommand()

      If _BindingSource.DataMember Is Nothing Then _BindingSource = New BindingSource
      ' Binding to the dataset plus the table name, rather than to a separate copy, lets bound
      ' controls see the same rows held in _DataTable.
      _BindingSource.DataSource = SQLDataset
      _BindingSource.DataMember = strTable
      _DataTable = SQLDataTable

      Exit Sub

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    '''=========================================================================
    '''   Class  : Dispose()
    '''   Method : Dispose
    '''   Purpose: Cleans up objects before closing.
    '''=========================================================================
    Friend Sub Dispose() Implements intDataBind.Dispose
      On Error Resume Next
      ' Resume Next lets the connection still be disposed when disposing the table fails.
      _DataTable.Dispose()
      _SQLConnection.Dispose()
    End Sub

    '''=========================================================================
    '''   Class  : DataView()
    '''   Method : DataView
    '''   Purpose: Returns a DataView object to group and/or filter rows in the
    '''            data table and/or setup Entity Binding.
    '''=========================================================================
    Friend Function DataView() As DataView Implements intDataBind.DataView
      On Error GoTo ErrorHandler
      ' CurrentRows hides rows marked deleted, so rows passed to Delete drop out of the view but
      ' stay in the table until Save.
      If _DataView Is Nothing Then _DataView = New DataView(_DataTable, "", "", DataViewRowState.CurrentRows)
      Return _DataView

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.DataView Line " & Err.Erl, Err.Number, Err.Description, True)
      Return Nothing
    End Function

    '''=========================================================================
    '''   Class  : Insert()
    '''   Method : Insert
    '''   Purpose: Inserts a new row in the data table.
    '''=========================================================================
    Friend Function Insert() As DataRow Implements intDataBind.Insert
      On Error GoTo ErrorHandler
      Dim InsRow As DataRow

      ' NewRow only shapes the row to the table's columns; adding it marks it Added, so Save sends
      ' an INSERT with whatever values the caller sets on the returned row before saving.
      InsRow = _DataTable.NewRow
      _DataTable.Rows.Add(InsRow)

      Return InsRow

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.Insert Line " & Err.Erl, Err.Number, Err.Description, True)
      Return Nothing
    End Function

    '''=========================================================================
    '''   Class  : Delete(DelRow)
    '''   Method : Delete
    '''   Purpose: Deletes a data row from the data table.
    '''=========================================================================
    Friend Sub Delete(ByRef DelRow As DataRow) Implements intDataBind.Delete
      ' A row that was added and never saved is removed outright by DataRow.Delete, so Save sends
      ' nothing for it.
      On Error GoTo ErrorHandler

      ' Marked deleted, not removed, so the next Save sends its DELETE.
      DelRow.Delete()

      Exit Sub

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    '''=========================================================================
    '''   Class  : Save()
    '''   Method : Save
    '''   Purpose: Saves changes to the data table to the data source.
    '''=========================================================================
    Friend Sub Save() Implements intDataBind.Save
      On Error GoTo ErrorHandler

      ' Edits still open on rows of the view are ended first; otherwise their proposed values
      ' would not yet be in the table and Update would miss them.
      If _DataView IsNot Nothing Then
        Dim dvRow As DataRowView
        For Each dvRow In _DataView
          If dvRow.IsEdit Or dvRow.IsNew Then dvRow.EndEdit()
        Next
        _DataView.EndInit()
      End If

      ' The binding source's pending edit is ended too, for rows edited through bound controls
      ' rather than through the view.
      _BindingSource.EndEdit()
      ' With this set, a row whose command fails gets its RowError set and the remaining rows are
      ' still sent, instead of Update raising an error into the handler.
      _DataAdapter.ContinueUpdateOnError = True
      ' Update runs the insert, update or delete command matching each row's state and accepts the
      ' changes of each row that succeeds.
      _DataAdapter.Update(_DataTable)
      Exit Sub

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.Save Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    '''=========================================================================
    '''   Class  : Cancel()
    '''   Method : Cancel
    '''   Purpose: Cancels all changes to the data table.
    '''=========================================================================
    Friend Sub Cancel() Implements intDataBind.Cancel
      On Error GoTo ErrorHandler

      ' Reverts every change since the fill or the last accepted changes: added rows are removed,
      ' deleted rows come back and edited values return to their originals.
      _DataTable.RejectChanges()

      Exit Sub

ErrorHandler:
      LogError("DB_SQLExpress.iDataBind.Cancel Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

  End Class

End Class

'''===========================================================================
'''   Class Name: Database_Export
'''          Type: VB.NET Class
'''===========================================================================
Friend Class DB_SQLExpress_Export

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Default(ExportName) As String
  '''   Purpose: Executes one of the available Export functions.
  '''=========================================================================
  Friend Default ReadOnly Property [Export](ByVal ExportName As String) As String
    Get
      ' CallByName runs the method whose name matches ExportName at run time, so Export("Rations")
      ' calls Rations and returns its file path; a name with no matching method raises an error to
      ' the caller, since this property has no handler.
      Return CallByName(Me, ExportName, CallType.Method)
    End Get
  End Property

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Catalogs
  '''   Purpose: Export catalog tables to flat files.
  '''=========================================================================
  Function Catalogs() As String
    On Error GoTo ErrorHandler

    ' When the transfer lookup for this name equals False, no file is touched and the empty string
    ' is returned.
    If Transfer.Transfers("Catalogs") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Catalogs")

    ' The file name comes from the transfer definition and is placed under the database\data
    ' subfolder of the data folder.
    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    ' Any earlier file was deleted, so the output holds only this run's tables, written in the
    ' system's default encoding.
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ' Both tables go into one file, each block headed by its own TABLE NAME line, with the listed
    ' log columns left out of that block.
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM RatCatalogs"), "LogTS|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM RatCatalogsUsers"), "LogTS|LogID")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    ' The file exists once the writer is created, so the path is returned even when every table
    ' was empty and nothing was written; the empty string means the export was skipped or failed.
    If IO.File.Exists(FileName) Then Return FileName

    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Catalog Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Rations
  '''   Purpose: Export rations tables to flat files.
  '''=========================================================================
  Function Rations() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Rations") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Rations")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM RatRations"), "LogTS|LogUser")
    ' The feed rows also drop LogDate, so their block has different excluded columns from the
    ' rations and totals blocks.
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM RatFeeds"), "LogTS|LogDate|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM RatTotals"), "LogTS|LogUser")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Rations Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Mixes
  '''   Purpose: Export mixes tables to flat files.
  '''=========================================================================
  Function Mixes() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Mixes") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Mixes")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM MixMixes"), "LogTS|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM MixFeeds"), "LogTS|LogDate|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM MixTotals"), "LogTS|LogUser")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Mixes Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Feeds
  '''   Purpose: Export feeds tables to flat files.
  '''=========================================================================
  Function Feeds() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Feeds") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Feeds")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ' Only feeds whose FeedSource is neither Standard nor Commercial are exported.
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedSource<>'Standard' AND FeedSource<>'Commercial'"), "LogTS|LogDate|LogUser")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Feeds Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Samples
  '''   Purpose: Export samples tables to flat files.
  '''=========================================================================
  Function Samples() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Samples") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Samples")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetSamples"), "LogTS|LogDate|LogUser")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Samples Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Clients
  '''   Purpose: Export clients tables to flat files.
  '''=========================================================================
  Function Clients() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Clients") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Clients")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ' Same two-block layout as Catalogs, with the users table dropping LogID instead of LogUser.
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetClients"), "LogTS|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetClientsUsers"), "LogTS|LogID")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Clients Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : Mills
  '''   Purpose: Export Mill tables to flat files.
  '''=========================================================================
  Function Mills() As String
    On Error GoTo ErrorHandler

    If Transfer.Transfers("Mills") = False Then Return ""

    Dim FileName As String
    Dim TransferDef As iTransferDef = Transfer.Transfers.Item("Mills")

    FileName = LocalRep.DataFolder & "\database\data\" & TransferDef.ExportFile
    If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
    Dim FileStream As IO.StreamWriter = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)

    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetMills"), "LogTS|LogUser")
    ExportTable(FileStream, ActiveRep.Database.DataView("SELECT * FROM SetMillsUsers"), "LogTS|LogID")

    With FileStream
      .Close()
      .Dispose()
    End With
    FileStream = Nothing

    If IO.File.Exists(FileName) Then Return FileName
    Return ""

ErrorHandler:
    LogError("DB_SQLExpress_Export.Mills Line " & Err.Erl, Err.Number, Err.Description, True)
    Return ""
  End Function

  '''=========================================================================
  '''   Class  : Database_Export
  '''   Method : ExportTable(FileStream, ExportView, IgnoreFields)
  '''   Purpose: Export specific table to a flat file.
  '''=========================================================================
  Private Sub ExportTable(ByRef FileStream As IO.StreamWriter, ByVal ExportView As DataView, Optional ByVal IgnoreFields As String = "")
    ' Writes one block: a TABLE NAME line, a tab-separated header of the kept column names, then
    ' one tab-separated line per row in the view's current order and filter.
    On Error GoTo ErrorHandler

    ' A missing or empty view writes nothing, not even the table name or header.
    If ExportView Is Nothing Then Exit Sub
    If ExportView.Count = 0 Then Exit Sub

    Dim FieldHeader As String
    Dim IgnoreList As New Collection

    ' Ignored names are stored lower-cased as collection keys, so matching is case-insensitive; a
    ' name listed twice makes Add raise an error, which the handler logs, and that table's block
    ' is not written.
    If IgnoreFields.Length > 0 Then
      Dim sFields As String() = IgnoreFields.Split("|"c)
      Dim s As String
      For Each s In sFields
        IgnoreList.Add(s, s.ToLower)
      Next
    End If

    FileStream.WriteLine("TABLE NAME: " & vbTab & ExportView.Table.TableName)
    FieldHeader = ""
    ' The header reads the columns of the view's underlying table, the same columns the row loop
    ' reads, so header and values stay aligned.
    For Each col As DataColumn In ExportView(0).DataView.Table.Columns
      If Not IgnoreList.Contains(col.ColumnName.ToString.ToLower) Then
        If FieldHeader.Length > 0 Then FieldHeader &= vbTab
        ' Embedded CR LF pairs become the $vbCrLf$ marker so each header and row stays on a single
        ' line of the file.
        FieldHeader &= col.ColumnName.ToString.Replace(vbCrLf, "$vbCrLf$")
      End If
    Next
    FileStream.WriteLine(FieldHeader)

    For Each dvRow As DataRowView In ExportView
      ' Starting from Nothing rather than an empty string marks the first kept column, so no
      ' leading tab is written; after that, even an empty value makes the next column add its tab.
      FieldHeader = Nothing
      For Each col As DataColumn In ExportView.Table.Columns
        If Not IgnoreList.Contains(col.ColumnName.ToString.ToLower) Then
          If FieldHeader IsNot Nothing Then FieldHeader &= vbTab
          Dim s As String = ""
          ' DBNull is written as the word NULL. Example: with LogTS ignored and a row where Name
          ' is "A" & vbCrLf & "B" and Qty is DBNull, the line is A$vbCrLf$B, a tab, then NULL.
          If IsDBNull(dvRow(col.ColumnName)) Then s = "NULL"
          If IsDBNull(dvRow(col.ColumnName)) = False Then s = dvRow(col.ColumnName).ToString.Replace(vbCrLf, "$vbCrLf$")
          FieldHeader &= s
        End If
      Next
      FileStream.WriteLine(FieldHeader)
    Next

    Exit Sub

ErrorHandler:
    ' An error part way through leaves the lines already written in the file, and the calling
    ' export goes on to its next table.
    LogError("DB_SQLExpress_Export.ExportTable Line " & Err.Erl, Err.Number, Err.Description, False)
  End Sub

End Class
