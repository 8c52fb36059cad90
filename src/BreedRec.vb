''' <summary>
''' Wraps one SetBreeds row and exposes its columns as typed field objects, keyed by field name and
''' built from the Breed tab layout. One constructor takes a row from the caller's view. The other
''' looks the row up by type, name and lactation number, and adds a new row to its own view when
''' none matches. Load fills Fields from the row, with per-type defaults. Update writes the field
''' values back into the row and queues AppTranslations SQL for the breed name.
''' </summary>
Friend Class BreedRec

    Private _dbRow As DataRowView
    Private _UOMInt As UOMInt

    ''' <summary>
    ''' These key values are cached at construction; Update uses _BreedName to find the breed's
    ''' 'Title.' translation row.
    ''' </summary>
    Private _BreedType As String = ""
    Private _BreedName As String = ""
    Private _LactationNo As Integer = 0
 
    Private Fields As New Collection

    Friend Sub New(ByRef iUOMInt As UOMInt, ByRef dbRow As DataRowView)
        If iUOMInt IsNot Nothing Then
            _UOMInt = iUOMInt
        Else
            _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        End If

        _dbRow = dbRow
        ' Null key columns are filled in the row itself before they are cached, so the row and the
        ' cache agree.
        If IsDBNull(_dbRow("BreedType")) = True Then dbRow("BreedType") = "Lactating"
        If IsDBNull(_dbRow("BreedName")) = True Then dbRow("BreedName") = ""
        If IsDBNull(_dbRow("LactationNo")) = True Then dbRow("LactationNo") = 1

        _BreedType = _dbRow("BreedType")
        _BreedName = _dbRow("BreedName")
        _LactationNo = _dbRow("LactationNo")

        Load()
    End Sub
    friend Sub New(ByRef iUOMInt As UOMInt, ByVal iBreedType As String, ByVal iBreedName As String, ByVal iLactationNo As Integer)

        If iUOMInt IsNot Nothing Then
            _UOMInt = iUOMInt
        Else
            _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        End If
        _BreedType = iBreedType
        _BreedName = iBreedName
        _LactationNo = iLactationNo

        ' Single quotes are doubled so the values can sit inside the SQL text.
        Dim dbView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetBreeds WHERE BreedType='" & _BreedType.Replace("'", "''") & "' AND BreedName='" & _BreedName.Replace("'", "''") & "' AND LactationNo=" & _LactationNo)
        If dbView.Count = 0 Then
            _dbRow = dbView.AddNew
            _dbRow("BreedType") = _BreedType
            _dbRow("BreedName") = _BreedName
            _dbRow("LactationNo") = _LactationNo
        Else 
            _dbRow = dbView(0)
        End If
        Load()
    End Sub

    Friend Sub Dispose()
        Fields.Clear()
        Fields = Nothing
    End Sub

    Private Function Load() As Boolean
        On Error GoTo ehErr

        Fields.Clear()
        Dim field As iFieldDef
        ' One field is built for each Breed layout definition. A column that is missing or null
        ' loads as Nothing and then gets its type's default.
        For Each field In Layout.TabFields.List(eFieldSource.Breed)
            Dim iValue As String = Nothing
            If _dbRow.DataView.Table.Columns.Contains(field.FieldName) = True Then
                If IsDBNull(_dbRow(field.FieldName)) = False Then
                    iValue = _dbRow(field.FieldName)
                End If
            End If

            Select Case field.FieldType
                Case eFieldType.eInteger, eFieldType.eDecimal
                    ' Missing or non-numeric values become "0".
                    If IsNumeric(iValue) = False Then iValue = "0"
                    Dim iField As New iFieldNum(field, _UOMInt, iValue)
                    ' The Collection rejects duplicate keys, so a repeated field name raises an
                    ' error and leaves Fields only partly filled.
                    Fields.Add(iField, field.FieldName)
                Case eFieldType.eDateTime
                    ' Missing, invalid or pre-2000 dates become today's date; for example,
                    ' 1999-05-01 becomes today.
                    If IsDate(iValue) = False Then iValue = Today.ToString
                    If Year(iValue) < 2000 Then iValue = Today.ToString
                    Dim iField As New iFieldDate(field, iValue)
                    Fields.Add(iField, field.FieldName)
                Case eFieldType.eBoolean
                    ' A string compared with Nothing by = also matches "", so an empty value also
                    ' becomes "0".
                    If iValue = Nothing Then iValue = "0"
                    Dim iField As New iFieldBool(field, iValue)
                    Fields.Add(iField, field.FieldName)
                Case eFieldType.eString
                    Dim iField As New iFieldStr(field, iValue, False, "")
                    Fields.Add(iField, field.FieldName)
            End Select
        Next

        Return True
ehErr:
        LogError("BreedRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    
    friend Sub Update(byval updLang as List(Of String))
        On Error GoTo ehErr
        Dim field As Object, sqlUpd As String

        ' The fields are late-bound as Object, so FieldName and DataValue are resolved at run
        ' time.
        For Each field In Fields
            If field.FieldName = "BreedName" Then
                ' Or does not short-circuit, so the lookup runs even when _BreedName is empty. For
                ' example, a new breed "Jersey" with French active queues INSERT
                ' (TransRef,TransEnglish,TransFrench) VALUES ('Title.Jersey','Jersey',DispValue).
                If _BreedName.Length = 0 Or Repository.ActiveRep.Database.DataView("SELECT * FROM AppTranslations WHERE TransRef='Title." & _BreedName.Replace("'", "''") & "'").Count = 0 Then
                    sqlUpd = "INSERT INTO AppTranslations (TransRef,TransEnglish"
                    If Repository.LanguageName.ToString.ToLower <> "english" Then sqlUpd &= ",Trans" & Repository.LanguageName
                    sqlUpd &= ") VALUES ('Title." & CType(field, iFieldStr).DataValue.Replace("'", "''") & "','" & CType(field, iFieldStr).DataValue.Replace("'", "''") & "'"
                    If Repository.LanguageName.ToString.ToLower <> "english" Then sqlUpd &= ",'" & CType(field, iFieldStr).DispValue.Replace("'", "''") & "'"
                    sqlUpd &= ")"
                    ' The Contains check keeps identical statements out of the batch that all
                    ' records share.
                    If updLang.Contains(sqlUpd) = False Then updLang.Add(sqlUpd)
                Else
                    ' The UPDATE is keyed on the cached name, not on the edited value, so only the
                    ' current language's text of the existing title row changes.
                    sqlUpd = "UPDATE AppTranslations SET Trans" & Repository.LanguageName & "='" & CType(field, iFieldStr).DispValue.Replace("'", "''") & "' WHERE TransRef='Title." & _BreedName.Replace("'", "''") & "'"
                    If updLang.Contains(sqlUpd) = False Then updLang.Add(sqlUpd)
                End If

                ' The cached name is set only while it is empty.
                If _BreedName.Length = 0 Then
                    _BreedName = CType(field, iFieldStr).DataValue
                End If

                ' The BreedName column is written only when it is empty, so Update never
                ' overwrites a stored name.
                If ("" & _dbRow(field.FieldName)).ToString.Length = 0 Then
                    _dbRow(CType(field, iFieldStr).FieldName) = CType(field, iFieldStr).DataValue
                End If
            Else
                If TypeOf field Is iFieldNum Then
                    If _dbRow.DataView.Table.Columns.Contains(CType(field, iFieldNum).FieldName) = True Then _dbRow(CType(field, iFieldNum).FieldName) = CType(field, iFieldNum).DataValue
                ElseIf TypeOf field Is iFieldStr
                    If _dbRow.DataView.Table.Columns.Contains(CType(field, iFieldStr).FieldName) = True Then _dbRow(CType(field, iFieldStr).FieldName) = CType(field, iFieldStr).DataValue
                ElseIf TypeOf field Is iFieldDate
                    If _dbRow.DataView.Table.Columns.Contains(CType(field, iFieldDate).FieldName) = True Then _dbRow(CType(field, iFieldDate).FieldName) = CType(field, iFieldDate).DataValue
                ElseIf TypeOf field Is iFieldBool
                    ' Booleans are stored as 1 or 0.
                    If _dbRow.DataView.Table.Columns.Contains(CType(field, iFieldBool).FieldName) = True Then _dbRow(CType(field, iFieldBool).FieldName) = IIf(CType(field, iFieldBool).DataValue, 1, 0)
                Else
                    If _dbRow.DataView.Table.Columns.Contains(field.FieldName) = True Then _dbRow(field.FieldName) = field.DataValue
                End If
            End If
        Next

        ' These audit stamps come after the loop, so they replace any LogDate or LogUser value a
        ' field wrote.
        If _dbRow.DataView.Table.Columns.Contains("LogDate") Then _dbRow("LogDate") = Now
        If _dbRow.DataView.Table.Columns.Contains("LogUser") Then _dbRow("LogUser") = [Authorization].User.LoginUser
ehExit:
        Exit Sub
ehErr:
        LogError("BreedRec.Update Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    Friend  Sub Delete()
        On Error GoTo ehErr
        If _dbRow IsNot Nothing Then _dbRow.Delete
ehExit:
        Exit Sub
ehErr:
        LogError("BreedRec.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    Default Friend ReadOnly Property Field(ByVal FieldName As String)
        Get
            Dim comp As iFieldDef = Nothing
            ' An unknown name returns Nothing. BreedInt.Save reads DataValue from "BreedName", so
            ' the layout must define that field.
            If Fields.Contains(FieldName) Then
                comp = Fields(FieldName)
            End If
            Field = comp
        End Get
    End Property


End Class
