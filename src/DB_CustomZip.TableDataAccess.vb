' Reads and writes whole tables kept as tab-separated text files inside a password-protected zip
' archive, and builds DataTable, DataView, binding and single-value results from them.
' GetTableData extracts one entry into a temp folder, parses it into a typed DataTable and deletes
' the temp copy. PutTableData writes a table back to a temp file and replaces the entry in the
' archive. DataBind, DataView and DataValue share one path: GetCommandDefs parses the query, the
' class's default member supplies the table, and the result is shaped from the command
' definitions. Both table methods retry file access on error 57 before logging.
Imports System.IO

Imports Ionic.Zip

Partial Class DB_CustomZip
  Implements intDatabase

#Region "Table/Column Level Methods "
#Region "  Get/Put Data"

    ''' <summary>
    ''' Column names and types always come from the field definitions for strTable; strTableFile
    ''' only changes which archive entry the rows are read from, so one table's layout can be loaded
    ''' from another entry's data.
    ''' </summary>
    Private Function GetTableData( _
                 ByVal strTable As String, _
      Optional ByVal strTableFile As String = "" _
            ) _
                 As DataTable
        '// Read Entire Table From the Database
        '
        '   Purpose     : read Entire Table From the Database
        '               :
        '   Parameters  : Table Name
        '               : Table File (Optional) - to be used if table being read is different from table being written
        '   Returns     : System.Data.DataTable of dt structure
        '   Assumptions : - db is open
        '                   - dt structure 'always' exists (is created when db is opened)

    On Error GoTo Err_Handler
        ' The counter is declared above Try_again so a Resume does not reset it. Five consecutive
        ' error-57 failures end the retries.
        Dim dbtry As Int32 = 0
Try_again:
        '   If strTable Is nothing then throw error
        Dim strTableNm As String = strTable.Trim
        ' With no strTableFile the entry name is the table name, e.g. table "Orders" reads the
        ' entry "Orders".
        Dim strTblFileNm As String = IIf(strTableFile.Length > 0, _
                                         strTableFile.Trim, _
                                         strTable.Trim)

        '   Set Default Result (empty table)
        Dim cnt As Integer
        ' The result is returned even when no entry or rows are found, giving an empty table that
        ' still has every defined column.
        Dim dtResult As DataTable = New DataTable

        '   Get Fields For table
        Dim tblFields As Collection = Me.dbFields _
                                          .Fields(strTableNm)

        '   Add Field Columns
        Dim dbFld As dbFieldDef
        Dim dtCol As DataColumn
        dtResult.TableName = strTableNm
        For Each dbFld In tblFields
            dtCol = New DataColumn( _
                     dbFld.FieldName, _
                     dbFld.SystemType)
            ' Identity fields are loaded as Int32 whatever SystemType says, so the INT32 branch
            ' below converts their text with CInt.
            If dbFld.FieldType = eFieldType.eIdentity Then
                dtCol.DataType = GetType(Int32)
            End If
            dtResult.Columns.Add(dtCol)
        Next


        ' The temp folder is the local repository's DataFolder plus "\database\temp" when one is
        ' set. Otherwise it sits beside the archive: "C:\data\db.zip" loses its last path segment,
        ' becoming "C:\data\", then the trailing slash is trimmed and "\temp" is appended, giving
        ' "C:\data\temp".
        Dim strTempRep As String = ""
        If Not Repository.LocalRep Is Nothing Then
            If Repository.LocalRep.DataFolder.Length > 0 Then
                strTempRep = Repository.LocalRep.DataFolder & "\database\temp"
            End If
        End If

        If strTempRep.Length = 0 Then
            strTempRep = _
                _ZipFile.Replace( _
                         _ZipFile.Split("\")(_ZipFile.Split("\").GetUpperBound(0)), _
                         "")
            If Right(strTempRep, 1) = "\" Then
                strTempRep = Left(strTempRep, strTempRep.Length - 1)
            End If
            strTempRep &= "\temp"
        End If
        If Not Directory.Exists(strTempRep) Then
            Directory.CreateDirectory(strTempRep)
        End If
        ' The temp file's name is the entry name, so it matches the path the zip extraction below
        ' produces for an entry stored at the archive root.
        Dim TmpFile As String = strTempRep & "\" & strTblFileNm

        '   If table file doesnot exist...read it from file
        If Not File.Exists(TmpFile) Then
            ' Extraction only happens when no temp copy already exists. A leftover file of the
            ' same name is read as-is instead of the archive entry.
            Using zp As ZipFile = New ZipFile(_ZipFile)
                zp.Password = _ZipPwd
                zp.Encryption = _ZipEnc
                For Each ze As ZipEntry In zp.Entries
                    ' Entry names are compared exactly and case-sensitively. If no entry matches,
                    ' nothing is extracted, tblFile stays Nothing, and the empty typed table is
                    ' returned.
                    If ze.FileName = strTblFileNm Then
                        ze.Extract(strTempRep)
                        Exit For
                    End If
                Next
            End Using
        End If

        '   Read from the table file (It will exist by now)
        Dim tblFile() As String = Nothing
        Dim rowFields As String = ""
        If File.Exists(TmpFile) Then
            tblFile = File.ReadAllLines(TmpFile, System.Text.Encoding.Default)
        End If

        If Not tblFile Is Nothing Then
            If tblFile.Length > 0 Then
                ' The first line is a header of tab-separated field names. Values in later lines
                ' are matched to columns by these names, not by position, so the file's column
                ' order may differ from the field definitions.
                rowFields = tblFile(0)
                For cnt = 1 To tblFile.Length - 1
                    ' Lines holding only tabs, line breaks or spaces are skipped, so they never
                    ' become empty rows.
                    If tblFile(cnt).Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "").ToString.Trim.Length > 0 Then
                        ' This reverses the escaping in PutTableData: "<NL>" turns back into a
                        ' line break here and "<TAB>" turns back into a tab per value below.
                        ' Splitting on real tabs happens before "<TAB>" is restored, so embedded
                        ' tabs do not shift later columns.
                        Dim data As String = tblFile(cnt).Replace("<NL>", vbCrLf)
                        ' The slot array is sized to the column count and indexed by column
                        ' ordinal. Columns absent from the header stay Nothing and end up DBNull
                        ' in the row.
                        Dim dr() As String = New String(tblFields.Count - 1) {}
                        Dim rf As Int32
                        For rf = 0 To rowFields.Split(vbTab).Length - 1
                            If rowFields.Split(vbTab).Length > rf Then
                                ' Header names with no matching column are ignored, as are values
                                ' past the end of a short data line.
                                If Not dtResult.Columns.Contains(rowFields.Split(vbTab)(rf)) Then
                                Else
                                    If data.Split(vbTab).Length > rf Then
                                        Dim tmpVal As String = data.Split(vbTab)(rf).Replace("<TAB>", vbTab)
                                        ' Empty text is given a per-type default before
                                        ' conversion: "false" for Boolean, today's short date for
                                        ' DateTime, "0" for Integer or Decimal. This keeps CBool,
                                        ' CDate and CDec below from failing on empty input.
                                        If tmpVal.Length = 0 Then
                                            '   Set Default Value for specific field types
                                            '       If Boolean then set row value to 'False'
                                            If dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eBoolean Then
                                                tmpVal = "false"
                                                '   Elseif DateTime then set row value to 'Now'
                                            ElseIf dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eDateTime Then
                                                tmpVal = FormatDateTime(Now, DateFormat.ShortDate)
                                                '   Elseif Integer or Decimal then set row value to '0'
                                            ElseIf dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eDecimal Or _
                                                   dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eInteger Then
                                                tmpVal = "0"
                                                '   Elseif String then set row value to ""
                                            ElseIf dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eString Then
                                                tmpVal = ""
                                            End If
                                        End If

                                        '   If Date field, and value not convertable to date then bad data was loaded, causing
                                        '       date conversion to fail and throw errors later.
                                        '       set it to today...
                                        If dbFields(rowFields.Split(vbTab)(rf), "").FieldType = eFieldType.eDateTime Then
                                            ' An unparseable date keeps only the text before its
                                            ' first space, e.g. a value with a stray trailing part
                                            ' is cut at the space. If it still is not a date, the
                                            ' current date and time is used.
                                            If Not IsDate(tmpVal) Then
                                                If tmpVal.Contains(" ") Then
                                                    tmpVal = tmpVal.Split(" ")(0)
                                                End If
                                                If Not IsDate(tmpVal) Then
                                                    tmpVal = Now
                                                End If
                                            End If
                                        End If

                                        ' The value is placed by the column's ordinal, which lines
                                        ' it up with the typed conversion loop below.
                                        dr(dtResult.Columns(rowFields.Split(vbTab)(rf)).Ordinal) = tmpVal
                                    End If
                                End If
                            End If
                        Next

                        '   Assign values into row
                        Dim dtRow As DataRow = dtResult.NewRow
                        For rf = 0 To dr.Length - 1
                            ' Conversion is chosen by the column's .NET type name. Any type not
                            ' listed is stored as the raw string.
                            Select Case dtResult.Columns(rf).DataType.Name.ToString.ToUpper
                                Case Is = "INT32"
                                    If Not dr(rf) Is Nothing Then dtRow(rf) = CInt(dr(rf))
                                Case Is = "DECIMAL"
                                    If Not dr(rf) Is Nothing Then dtRow(rf) = CDec(dr(rf))
                                Case Is = "DATETIME"
                                    If Not dr(rf) Is Nothing Then dtRow(rf) = CDate(dr(rf))
                                Case Is = "BOOLEAN"
                                    If Not dr(rf) Is Nothing Then dtRow(rf) = CBool(dr(rf))
                                Case Else
                                    If Not dr(rf) Is Nothing Then dtRow(rf) = dr(rf)
                            End Select
                        Next

                        '   Add row into table
                        dtResult.Rows.Add(dtRow)
                    End If
                Next
            End If
        End If

        '   Delete file that was copied earlier
        File.Delete(TmpFile)

        '   Return the resulting table
Fin:
        ' On the error path control also arrives here, so a failure partway through returns
        ' whatever rows were added before it.
        Return dtResult

Err_Handler:
        ' Error 57 waits one second and restarts from Try_again, up to five attempts in all. Any
        ' other error, or the fifth failure, is logged and the temp file is removed.
        If Err.Number = 57 Then
            dbtry += 1
            System.Threading.Thread.Sleep(1000)
            If dbtry < 5 Then
                Resume Try_again
            End If
        End If
        Logging.LogError("DB_CustomZip.GetTableData Line " & Err.Erl, Err.Number, Err.Description, True)
        On Error Resume Next
        If File.Exists(TmpFile) Then _
        File.Delete(TmpFile)

        GoTo Fin
    End Function
    ''' <summary>
    ''' Writes every non-deleted row of dbDataTable back into the archive. It returns True on
    ''' success and False after a logged error.
    ''' </summary>
    Private Function PutTableData( _
                 ByRef dbDataTable As DataTable, _
      Optional ByVal strTableFile As String = "" _
            ) _
                 As Boolean
        '// Write Entire Table From the Database
        '
        '   Purpose     : Write Entire Table From the Database
        '               :
        '   Parameters  : Data Table
        '               : Table File (Optional) - to be used if table being written is different from table being read
        '   Returns     : (Boolean) true = successful,
        '               :           false = unsuccessful
        '   Assumptions : - db is open

    On Error GoTo Err_Handler
        ' As in GetTableData, the counter sits above Try_again, so at most five attempts are made
        ' on error 57.
        Dim dbtry As Int32 = 0
Try_again:
        '   Set up Local vars
        Dim dtData As DataTable = dbDataTable
        ' The entry name defaults to the DataTable's TableName. Fields always come from the
        ' definitions for that TableName, even when strTableFile is given.
        Dim tblFileNm As String = IIf(strTableFile.Length > 0, _
                                      strTableFile, _
                                      dbDataTable.TableName)
        Dim dbFields As Collection = Me.dbFields _
                                          .Fields(dbDataTable.TableName)

        Dim strTempRep As String = ""
        If Not Repository.LocalRep Is Nothing Then
            If Repository.LocalRep.DataFolder.Length > 0 Then
                strTempRep = Repository.LocalRep.DataFolder & "\database\temp"
            End If
        End If
        If strTempRep.Length = 0 Then
            strTempRep = _
                _ZipFile.Replace( _
                         _ZipFile.Split("\")(_ZipFile.Split("\").GetUpperBound(0)), _
                         "")
            If Right(strTempRep, 1) = "\" Then
                strTempRep = Left(strTempRep, strTempRep.Length - 1)
            End If
            strTempRep &= "\temp"
        End If
        If Not Directory.Exists(strTempRep) Then
            Directory.CreateDirectory(strTempRep)
        End If
        ' Append is False, so the temp file is overwritten on each attempt, including retries.
        Dim sw As IO.StreamWriter = New IO.StreamWriter(strTempRep & "\" & tblFileNm, False, System.Text.Encoding.Default)

        '   Create the Table file and write the fields line
        Dim rowOut As String = ""
        Dim dbFld As dbFieldDef
        ' The header is written in field-definition order, which GetTableData later uses to map
        ' values back to columns.
        For Each dbFld In dbFields
            rowOut &= IIf(rowOut.Length > 0, vbTab, "") & dbFld.FieldName
        Next
        sw.WriteLine(rowOut)

        '   Write out each data row (unless being marked 'Delete')
        Dim dtRow As DataRow
        ' Rows marked Deleted are left out of the file, so they disappear from the archive once it
        ' is saved.
        For Each dtRow In dtData.Rows
            If Not dtRow.RowState = DataRowState.Deleted Then
                ' Each written row has AcceptChanges called on it, which clears its Added or
                ' Modified state in the caller's table.
                dtRow.AcceptChanges()
                rowOut = ""
                Dim firstField As Boolean = True
                For Each dbFld In dbFields
                    rowOut &= IIf(firstField, "", vbTab)
                    firstField = False
                    Dim getDefault As Boolean = True
                    ' A field missing from the DataTable, or holding DBNull, is written as its
                    ' type default, matching the defaults GetTableData applies on read.
                    If dtRow.Table.Columns.Contains(dbFld.FieldName) Then
                        If Not IsDBNull(dtRow.Item(dbFld.FieldName)) Then
                            getDefault = False
                            ' Tabs and CRLF pairs inside a value are escaped so each row stays on
                            ' one tab-separated line.
                            rowOut &= dtRow.Item(dbFld.FieldName).ToString.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<NL>")
                        End If
                    End If
                    ' A row is written only when its text is non-empty. With two or more fields
                    ' the separators alone make it non-empty, so only a single-field row with an
                    ' empty value is dropped.
                    If getDefault Then
                        '   Set Default Value for specific field types
                        '       If Boolean then set row value to 'False'
                        If dbFld.FieldType = eFieldType.eBoolean Then
                            rowOut &= "false"
                            '   Elseif DateTime then set row value to 'Now'
                        ElseIf dbFld.FieldType = eFieldType.eDateTime Then
                            rowOut &= FormatDateTime(Now, DateFormat.ShortDate)
                            '   Elseif Integer or Decimal then set row value to '0'
                        ElseIf dbFld.FieldType = eFieldType.eDecimal Or _
                               dbFld.FieldType = eFieldType.eInteger Then
                            rowOut &= "0"
                            '   Elseif String then set row value to ""
                        ElseIf dbFld.FieldType = eFieldType.eString Then
                            rowOut &= ""
                        End If
                    End If
                Next

                '   Write the row to the table
                If rowOut.Length > 0 Then _
                    sw.WriteLine(rowOut)
            End If
        Next
        sw.Close()
        sw.Dispose()
        sw = Nothing

        ' The archive is reopened with its password, encryption and compression settings.
        ' UpdateFile with an empty archive directory adds or replaces the entry at the root, where
        ' GetTableData looks for it.
        Using zp As ZipFile = New ZipFile(_ZipFile)
            zp.Password = _ZipPwd
            zp.Encryption = _ZipEnc
            zp.CompressionLevel = _ZipCmpr
            zp.UpdateFile(strTempRep & "\" & tblFileNm, "")
            zp.Save()
        End Using
        ' The temp copy is deleted only after Save completes. On an error path other than 57 it is
        ' left in place.
        File.Delete(strTempRep & "\" & tblFileNm)

        '   Successful...return true
        Return True

Err_Handler:
        ' The writer is closed before retrying, so the next attempt can reopen the same temp file.
        If Err.Number = 57 Then
            dbtry += 1
            If Not sw Is Nothing Then
                sw.Close()
                sw = Nothing
            End If
            System.Threading.Thread.Sleep(1000)
            If dbtry < 5 Then
                Resume Try_again
            End If
        End If
        Logging.LogError("DB_CustomZip.PutTableData Line " & Err.Erl, Err.Number, Err.Description, True)
        On Error Resume Next
        If Not sw Is Nothing Then
            sw.Close()
            sw.Dispose()
            sw = Nothing
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns Nothing when any step fails, because the error is logged and control falls through
    ''' to Exit Function.
    ''' </summary>
    Friend Function DataBind( _
             ByVal strQuery As String _
            ) _
                 As intDataBind Implements intDatabase.DataBind
        '// Bind to Database Table
        On Error GoTo Err_Handler
        '   Get Command Definitions
        Dim cmdDefs As dbCommandDefs = GetCommandDefs(strQuery)
        ' The table comes from the class's default member, indexed by the parsed command
        ' definitions.
        Dim dt As DataTable = _
            Me(cmdDefs)

        ' A missing table is raised as error -100, which the handler below logs.
        If dt Is Nothing Then _
            Err.Raise(-100, "DataView", "No data table found")

        Return New iDataBind(Me, dt, cmdDefs)

Fin:
        Exit Function

Err_Handler:
        Logging.LogError("DB_CustomZip.DataBind Line " & Err.Erl, Err.Number, Err.Description, True)
        GoTo Fin
    End Function

    ''' <summary>
    ''' The row filter and sort come from the query's SQLWhere and SQLOrder. Only current,
    ''' non-deleted rows are shown.
    ''' </summary>
    Friend Function DataView( _
             ByVal strQuery As String _
            ) _
                 As DataView Implements intDatabase.DataView
        '// Retrieve Data View from database
        On Error GoTo Err_Handler
        '   Get Command Definitions
        Dim cmdDefs As dbCommandDefs = GetCommandDefs(strQuery)
        Dim dt As DataTable = _
             Me(cmdDefs)

        If dt Is Nothing Then _
            Err.Raise(-100, "DataView", "No data table found")

        '   Get Result DataView
        AppendColumns(dt, cmdDefs)
        ' AppendColumns runs first, so aliased or constant select fields exist as columns before
        ' the filter and sort expressions are applied.
        DataView = New DataView( _
                        dt, _
                        cmdDefs.SQLWhere, _
                        cmdDefs.SQLOrder, _
                        DataViewRowState.CurrentRows)

Fin:
        Exit Function

Err_Handler:
        Logging.LogError("DB_CustomZip.DataView Line " & Err.Erl, Err.Number, Err.Description, True)
        GoTo Fin
    End Function
    ''' <summary>
    ''' Adds columns for select fields that are aliases or constants rather than plain column names.
    ''' It changes the passed table in place.
    ''' </summary>
    Private Sub AppendColumns( _
         ByRef _DataTable As DataTable, _
         ByRef _CommandDefs As dbCommandDefs)
        On Error GoTo Err_Handler
        Dim Fld As String
        ' Matching on "AS" is case-insensitive. A select field that is already a column name, or
        ' that has no " AS ", is left alone.
        For Each Fld In _CommandDefs.SELFields
            If Not _DataTable.Columns.Contains(Fld) Then
                ' "'' AS Note" adds a string column "Note" filled with "" (the prefix is 6
                ' characters long).
                If Fld.ToUpper.StartsWith("'' AS ") Then
                    Dim fldName As String = Fld.Substring(6).Trim
                    If Not _DataTable.Columns.Contains(fldName) Then
                        _DataTable.Columns.Add(fldName, GetType(String))
                        Dim row As DataRow
                        For Each row In _DataTable.Rows
                            row.Item(fldName) = ""
                        Next
                    End If
                Else
                    ' "0 AS Qty" adds an Int32 column "Qty". The string "0" given to each row is
                    ' converted by the DataRow to the column type.
                    If Fld.ToUpper.StartsWith("0 AS ") Then
                        Dim fldName As String = Fld.Substring(5).Trim
                        If Not _DataTable.Columns.Contains(fldName) Then
                            _DataTable.Columns.Add(fldName, GetType(Int32))
                        End If
                        Dim row As DataRow
                        For Each row In _DataTable.Rows
                            row.Item(fldName) = "0"
                        Next
                    Else
                        ' "Name AS Label" copies Name into a new Label column of the same type. If
                        ' Name is not a column, the left side is treated as a literal string
                        ' instead.
                        If Fld.ToUpper.Contains(" AS ") Then
                            Dim fldFrom As String = Left(Fld, Fld.ToUpper.IndexOf(" AS ")).Trim
                            Dim fldName As String = Fld.Substring(Fld.ToUpper.IndexOf(" AS ") + 4).Trim

                            If _DataTable.Columns.Contains(fldFrom) Then
                                '   Add New Column
                                If Not _DataTable.Columns.Contains(fldName) Then
                                    _DataTable.Columns.Add(fldName, _DataTable.Columns(fldFrom).DataType)
                                End If
                                '   Set Values
                                Dim row As DataRow
                                For Each row In _DataTable.Rows
                                    row.Item(fldName) = row.Item(fldFrom)
                                Next
                            Else
                                '   Add New Column
                                If Not _DataTable.Columns.Contains(fldName) Then
                                    _DataTable.Columns.Add(fldName, GetType(String))
                                End If
                                '   Set Values
                                Dim setVal As String = fldFrom
                                ' Surrounding single quotes are stripped, so "'Open' AS Status"
                                ' fills Status with Open.
                                If setVal.StartsWith("'") And setVal.EndsWith("'") Then
                                    setVal = Mid(setVal, 2, setVal.Length - 2)
                                End If
                                Dim row As DataRow
                                For Each row In _DataTable.Rows
                                    row.Item(fldName) = setVal
                                Next
                            End If
                        Else
                            '       unrecognized condition...skip it for now
                        End If
                    End If
                End If
            End If
        Next
Fin:
        Exit Sub


Err_Handler:
        Logging.LogError("DB_CustomZip.AppendColumns Line " & Err.Erl, Err.Number, Err.Description, True)
        GoTo Fin

    End Sub

    ''' <summary>
    ''' Returns the first selected field from the first row matching the query's where and order.
    ''' objDefaultVal is returned when there is no select field, the column is missing, no row
    ''' matches, or the value is DBNull.
    ''' </summary>
    Friend Function DataValue(ByVal strQuery As String, _
                     Optional ByVal objDefaultVal As Object = Nothing) _
                 As Object Implements intDatabase.DataValue

        '// Read DataValue from database
        On Error GoTo Err_Handler
        '   Get command Defitions
        Dim cmdDefs As dbCommandDefs = GetCommandDefs(strQuery)


        ' A query with no select fields goes straight to the default value.
        If cmdDefs.SELFields.Count = 0 Then
        Else
            Dim dbData As DataTable = Me(cmdDefs)
            ' A missing table jumps to the handler, which logs and exits with Nothing rather than
            ' objDefaultVal.
            If dbData Is Nothing Then _
                GoTo Err_Handler

            ' Select runs on a copy of the table, and only the copy is disposed afterwards.
            Dim dtCopy As DataTable = dbData.Copy
            If Not dtCopy.Columns.Contains(cmdDefs.SELFields.Item(0)) Then
            Else
                ' Only rows(0) is used, so SQLOrder decides which matching row supplies the value.
                Dim rows() As DataRow = dtCopy.Select(cmdDefs.SQLWhere, _
                                                      cmdDefs.SQLOrder, _
                                                      DataViewRowState.CurrentRows)
                dtCopy.Dispose()
                dtCopy = Nothing
                If rows Is Nothing Then
                ElseIf rows.Length = 0 Then
                ElseIf IsDBNull(rows(0)(cmdDefs.SELFields.Item(0))) Then
                Else
                    Return rows(0)(cmdDefs.SELFields.Item(0))
                End If
            End If
        End If

        Return objDefaultVal

Fin:
        Exit Function

Err_Handler:
        ' Every error ends at Exit Function, so the caller gets Nothing here, not objDefaultVal.
        Logging.LogError("DB_CustomZip.DataValue Line " & Err.Erl, Err.Number, Err.Description, True)
        GoTo Fin

    End Function

#End Region
#End Region
End Class
