' Partial DB_CustomZip class holding a nested binding class that edits an in-memory copy of one
' table and posts it back to the owning DB_CustomZip on Save, plus a small structure pairing a
' table with a flag and a file string. The constructor copies the source table, finds the identity
' column from the field definitions, and adds placeholder columns named by the select list.
' DataView, Insert, Update and Delete then work on that copy; Save commits pending edits, fills
' missing or non-positive keys, and posts the table, while Cancel rolls it back. Each intDataBind
' member delegates to a Friend method, and every method logs errors through LogError and returns a
' default instead of throwing.
Partial Friend Class DB_CustomZip
    Implements intDatabase

    ''' <summary>
    ''' Because all edits go to a private copy, the caller's table is unaffected until Save posts
    ''' this copy through the owning object.
    ''' </summary>
    Private Class iDataBind
        Implements intDataBind

        Private _CommandDefs As New dbCommandDefs
        ''' <summary>
        ''' Field definitions for the command's table, looked up by field name; used to find the
        ''' identity column and to convert Boolean values in UpdateRow.
        ''' </summary>
        Private _TableDefs As New Collection
        ''' <summary>
        ''' Stays empty when the table has no identity field, and every key-numbering step below is
        ''' then skipped.
        ''' </summary>
        Private _TableKey As String = ""
        Private _Interface As DB_CustomZip
        Private _DataTable As DataTable
        Private _DataView As DataView

        Friend Sub New(ByRef dbInterface As DB_CustomZip, ByRef dbTable As DataTable, ByRef dbCommandDefs As dbCommandDefs)
On Error GoTo SubError
            _Interface = dbInterface
            ' Copy means that RejectChanges and Dispose act only on this instance's table.
            _DataTable = dbTable.Copy()
            _CommandDefs = dbCommandDefs
            _TableDefs = _Interface.dbFields.Fields(_CommandDefs.SQLTable)
            ' If several fields are identity fields, the last one in the collection becomes the
            ' key.
            For Each tblDef As dbFieldDef In _TableDefs
                If tblDef.FieldType = eFieldType.eIdentity Then _TableKey = tblDef.FieldName
            Next
            AppendColumns(_DataTable, _CommandDefs)

            Exit Sub
SubError:
            LogError("DB_CustomZip.iDataBind.New Line " & Err().Erl, Err().Number, Err().Description, True)
        End Sub

        Friend Sub Dispose()
On Error Resume Next
            _DataTable.Dispose()
        End Sub

        Private Sub intDataBind_Dispose() Implements intDataBind.Dispose
            Dispose()
        End Sub

        Private Function TableKey() As String
On Error GoTo SubError
            Return _TableKey
SubError:
            LogError("DB_CustomZip.iDataBind.DataTable Line " & Err().Erl, Err().Number, Err().Description, True)
            Return Nothing
        End Function

        ''' <summary>
        ''' The parameters shadow the fields of the same name. A select entry "'' AS Notes" adds a
        ''' String column Notes filled with "", and "0 AS Qty" adds an Int32 column Qty filled with
        ''' 0.
        ''' </summary>
        Private Sub AppendColumns(ByRef _DataTable As DataTable, ByRef _CommandDefs As dbCommandDefs)
On Error GoTo SubError
            For Each field As String In _CommandDefs.SELFields
                ' The check is on the whole expression text, so a plain column name that already
                ' exists is left alone.
                If Not _DataTable.Columns.Contains(field) Then
                    If field.ToUpper.StartsWith("'' AS ") Then
                        Dim fieldName As String = field.Substring(6).Trim
                        If Not _DataTable.Columns.Contains(fieldName) Then
                            _DataTable.Columns.Add(fieldName, System.Type.GetType("System.String"))
                            For Each fldRow As DataRow In _DataTable.Rows
                                ' Deleted rows are skipped because writing to a deleted row
                                ' throws.
                                If Not fldRow.RowState = DataRowState.Deleted Then fldRow(fieldName) = ""
                            Next
                        End If
                    Else
                        If field.ToUpper.StartsWith("0 AS ") Then
                            Dim fieldName As String = field.Substring(5).Trim
                            If Not _DataTable.Columns.Contains(fieldName) Then
                                _DataTable.Columns.Add(fieldName, System.Type.GetType("System.Int32"))
                            End If
                            ' Unlike the string branch, the zero fill runs even when the column
                            ' already existed.
                            For Each fldRow As DataRow In _DataTable.Rows
                                If Not fldRow.RowState = DataRowState.Deleted Then fldRow(fieldName) = "0"
                            Next
                        End If
                    End If
                End If
            Next
            Exit Sub
SubError:
            LogError("DB_CustomZip.iDataBind.AppendColumns Line " & Err().Erl, Err().Number, Err().Description, True)
        End Sub

        Friend Function DataView() As DataView
On Error GoTo SubError
            If _DataView Is Nothing Then
                ' Built only once, so the filter and sort are the ones from construction; SQLWhere
                ' and SQLOrder must be valid DataView RowFilter and Sort expressions.
                _DataView = New DataView(_DataTable, _CommandDefs.SQLWhere, _CommandDefs.SQLOrder, DataViewRowState.CurrentRows)
            End If
            Return _DataView
SubError:
            LogError("DB_CustomZip.iDataBind.DataView Line " & Err().Erl, Err().Number, Err().Description, True)
            Return Nothing
        End Function

        Private Function intDataBind_DataView() As DataView Implements intDataBind.DataView
            Return DataView()
        End Function

        Friend Function Insert() As DataRow
On Error GoTo SubError
            Dim _NewRow As DataRow = _DataTable.NewRow()
            ' A null key gets the placeholder 0, which Save later replaces with the next free
            ' number.
            If _TableKey.Length > 0 Then If IsDBNull(_NewRow(_TableKey)) Then _NewRow(_TableKey) = 0
            _DataTable.Rows.Add(_NewRow)
            Return _NewRow
SubError:
            LogError("DB_CustomZip.iDataBind.Insert Line " & Err().Erl, Err().Number, Err().Description, True)
            Return Nothing
        End Function

        Private Function intDataBind_Insert() As DataRow Implements intDataBind.Insert
            Return Insert()
        End Function

        ''' <summary>
        ''' Returns the number of rows added, changed or marked deleted; unknown command types and
        ''' invalid field/value lists return 0.
        ''' </summary>
        Friend Function Update(ByVal CommandDefs As dbCommandDefs) As Integer
On Error GoTo SubError
            Update = 0
            If _DataTable Is Nothing Then Exit Function
            Select Case CommandDefs.SQLType
                Case eCommandType.SQLUpdate, eCommandType.SQLInsert
                    If CommandDefs.SELFields.Count = 0 Then Exit Function
                    If CommandDefs.SELFields.Count <> CommandDefs.SELValues.Count Then Exit Function
                    Dim rowExists As DataRow() = _DataTable.Select(CommandDefs.SQLWhere)
                    ' An Insert command always adds a new row, while an Update command adds one
                    ' only when SQLWhere matches nothing, giving upsert behaviour.
                    If rowExists.Length = 0 Or CommandDefs.SQLType = eCommandType.SQLInsert Then
                        Dim newRow As DataRow = _DataTable.NewRow()
                        UpdateRow(newRow, CommandDefs)
                        Dim iPK As Integer = 0
                        If _TableKey.Length > 0 Then
                            ' The new key is one above the largest numeric key: with keys 3 and 7
                            ' present, a null or non-positive key becomes 8.
                            For Each testRow As DataRow In _DataTable.Rows
                                If Not IsDBNull(testRow(_TableKey)) Then
                                    If IsNumeric(testRow(_TableKey)) Then If iPK < testRow(_TableKey) Then iPK = testRow(_TableKey)
                                End If
                            Next
                            If IsDBNull(newRow(_TableKey)) Then newRow(_TableKey) = iPK + 1
                            If IsNumeric(newRow(_TableKey)) Then If newRow(_TableKey) <= 0 Then newRow(_TableKey) = iPK + 1
                        End If
                        _DataTable.Rows.Add(newRow)
                        Update += 1
                    Else
                        For Each existingRow As DataRow In rowExists
                            UpdateRow(existingRow, CommandDefs)
                            Update += 1
                        Next
                    End If
                Case eCommandType.SQLDelete
                    ' Delete only marks the rows, so they stay until Save's AcceptChanges removes
                    ' them, or Cancel restores them.
                    For Each deleteRow As DataRow In _DataTable.Select(CommandDefs.SQLWhere)
                        deleteRow.Delete()
                        Update += 1
                    Next
            End Select
            Exit Function
SubError:
            LogError("DB_CustomZip.iDataBind.Update Line " & Err().Erl, Err().Number, Err().Description, True)
            Exit Function
        End Function

        ''' <summary>
        ''' Returns how many of the listed fields exist as columns and were written; values are
        ''' always stored as strings and converted by the column type.
        ''' </summary>
        Private Function UpdateRow(ByRef dtDataRow As DataRow, CommandDefs As dbCommandDefs) As Integer
On Error GoTo SubError
            UpdateRow = 0
            Dim strValue As String
            For i As Integer = 0 To CommandDefs.SELFields.Count - 1
                strValue = CommandDefs.SELValues(i)
                If _TableDefs.Contains(CommandDefs.SELFields(i)) Then
                    ' Boolean fields are normalised through CBool, so "1" becomes "True".
                    If _TableDefs(CommandDefs.SELFields(i)).FieldType = eFieldType.eBoolean Then
                        Dim bValue As Boolean = CBool(strValue)
                        strValue = bValue.ToString
                    End If
                End If
                ' Any value beginning with "getdate", in any case, is replaced by the current
                ' local date and time.
                If strValue.ToString.ToLower.StartsWith("getdate") Then strValue = FormatDateTime(Now(), DateFormat.GeneralDate)
                ' One pair of enclosing single quotes is stripped: "'abc'" becomes abc, while a
                ' lone "'" is kept.
                If strValue.Length >= 2 Then If Left(strValue, 1) = "'" And Right(strValue, 1) = "'" Then strValue = Mid(strValue, 2, strValue.Length - 2)
                If dtDataRow.Table.Columns.Contains(CommandDefs.SELFields(i)) Then
                    dtDataRow.Item(CommandDefs.SELFields(i)) = strValue
                    UpdateRow += 1
                End If
            Next
            Exit Function
SubError:
            LogError("DB_CustomZip.iDataBind.UpdateRow Line " & Err().Erl, Err().Number, Err().Description, True)
            Exit Function
        End Function

        ''' <summary>
        ''' Remove drops the row at once instead of marking it, so Cancel cannot bring it back and
        ''' the posted table simply lacks it.
        ''' </summary>
        Friend Sub Delete(ByRef DelRow As DataRow)
On Error GoTo SubError
            _DataTable.Rows.Remove(DelRow)
            Exit Sub
SubError:
            LogError("DB_CustomZip.iDataBind.Delete Line " & Err().Erl, Err().Number, Err().Description, True)
            Exit Sub
        End Sub

        Private Sub intDataBind_Delete(ByRef DelRow As System.Data.DataRow) Implements intDataBind.Delete
            Delete(DelRow)
        End Sub

        Friend Sub Save()
On Error GoTo SubError
            If Not _DataView Is Nothing Then
                If _DataView.Count > 0 Then
                    For Each drView As DataRowView In _DataView
                        ' Pending edits and new rows from bound controls are ended first so
                        ' AcceptChanges commits them.
                        If drView.IsEdit Or drView.IsNew Then drView.EndEdit()
                    Next
                    _DataView.EndInit()
                End If
            End If
            ' Accepting before numbering drops rows marked deleted, so their keys do not count
            ' toward the maximum.
            _DataTable.AcceptChanges()
            Dim iPK As Integer = 0
            If _TableKey.Length > 0 Then
                For Each drRow As DataRow In _DataTable.Rows
                    If Not IsDBNull(drRow(_TableKey)) Then
                        If IsNumeric(drRow(_TableKey)) Then If iPK < drRow(_TableKey) Then iPK = drRow(_TableKey)
                    End If
                Next
                ' Null or non-positive keys are numbered in row order after the maximum: keys 5,
                ' 0, 0 become 5, 6, 7.
                For Each drRow As DataRow In _DataTable.Rows
                    If IsDBNull(drRow(_TableKey)) Then
                        iPK += 1
                        drRow(_TableKey) = iPK
                    End If
                    If IsNumeric(drRow(_TableKey)) Then
                        If drRow(_TableKey) <= 0 Then
                            iPK += 1
                            drRow(_TableKey) = iPK
                        End If
                    End If
                Next
            End If
            ' The whole table is handed to the owning object's indexer with a TBLPost command
            ' carrying the original filter.
            _Interface(New dbCommandDefs With {.SQLType = eCommandType.TBLPost, .SQLWhere = _CommandDefs.SQLWhere}) = _DataTable
            Exit Sub
SubError:
            LogError("DB_CustomZip.iDataBind.Save Line " & Err().Erl, Err().Number, Err().Description, True)
            Exit Sub
        End Sub

        Private Sub intDataBind_Save() Implements intDataBind.Save
            Save()
        End Sub

        Friend Sub Cancel()
On Error GoTo SubError
            ' Reverts every change made since the last AcceptChanges, including rows added by
            ' Insert or Update.
            _DataTable.RejectChanges()
            Exit Sub
SubError:
            LogError("DB_CustomZip.iDataBind.Cancel Line " & Err().Erl, Err().Number, Err().Description, True)
            Exit Sub
        End Sub

        Private Sub intDataBind_Cancel() Implements intDataBind.Cancel
            Cancel()
        End Sub

    End Class

    ''' <summary>
    ''' Pairs a DataTable with an updated flag and a file string.
    ''' </summary>
    Private Structure strZipTable
        Friend iUpdated As Boolean
        Friend iDataTable As DataTable
        Friend iTableFile As String
    End Structure

End Class
