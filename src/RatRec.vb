''' <summary>
''' Wraps one row of the RatRations table, chosen by ration ID, as a Collection of typed field
''' objects keyed by field name and built from the ration field definitions. The constructor calls
''' Load, which binds the row (adding a blank one when none matches), copies the stored ration type
''' and units into the shared UOMInt, then creates one field object per definition with defaults for
''' missing values. Callers read and edit fields through the default Item property. Save writes
''' every field back to row 0, stamps log columns, persists, and for a new record looks up the
''' assigned ID and reloads.
''' </summary>
Friend Class RatRec
    ''' <summary>
    ''' Load replaces this binding, and Save writes through it, so every field value lands in
    ''' DataView row 0.
    ''' </summary>
    Private _dbBind As intDataBind
    ''' <summary>
    ''' Load overwrites AmountUOM and EnergyUOM on this caller-supplied object from the stored row,
    ''' so anyone sharing it sees the ration's units.
    ''' </summary>
    Private _UOMInt As UOMInt
    ''' <summary>
    ''' -1 marks an unsaved ration; Save treats any value below 1 as new.
    ''' </summary>
    Private _RationID As Integer = -1
    Private _RationType As eRationType = eRationType.Ration
    Friend Fields As New Collection
    Friend Sub New(ByRef iUOMInt As UOMInt, Optional ByVal iRationID As Integer = -1, Optional ByVal iRationType As eRationType = eRationType.Ration)
        _UOMInt = iUOMInt
        _RationID = iRationID
        _RationType = iRationType
        Load()
    End Sub
    Friend Sub Dispose()
        Fields.Clear() : Fields = Nothing
        _dbBind.Dispose() : _dbBind = Nothing
        _UOMInt = Nothing
        _RationType = Nothing
    End Sub
    ''' <summary>
    ''' Returns Nothing for a name without a field object, including identity fields, which Load
    ''' never adds, so check before reading DataValue.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal FieldName As String) As Object
        Get
            Dim tFld As iFieldDef = Nothing
            If Fields.Contains(FieldName) Then tFld = Fields.Item(FieldName)
            Return tFld
        End Get
    End Property
    Private Function Load() As Boolean
        If _dbBind IsNot Nothing Then _dbBind.Dispose()
        ' With the default ID of -1 no row matches, giving the empty view that triggers AddNew.
        _dbBind = ActiveRep.Database.DataBind("SELECT * FROM RatRations WHERE RationID=" & _RationID)
        With _dbBind.DataView()
            If .Count = 0 Then
                ' Adding a blank row guarantees row 0 exists for the reads below and for Save.
                .AddNew()
            Else
                ' The stored ration type replaces the constructor argument only when a row already
                ' exists.
                If .Table.Columns.Contains("RationType") Then _RationType = .Item(0)("RationType")
                If .Table.Columns.Contains("AmountUOM") Then _UOMInt.AmountUOM = .Item(0)("AmountUOM")
                If .Table.Columns.Contains("EnergyUOM") Then _UOMInt.EnergyUOM = .Item(0)("EnergyUOM")
            End If
        End With

        Fields.Clear()
        For Each DefFld As iFieldDef In TabFields.List(eFieldSource.Ration)
            Dim tmpVar As String = Nothing
            ' tmpVar stays Nothing when the column is absent or DBNull, which triggers each
            ' branch's default.
            If _dbBind.DataView().Table.Columns.Contains(DefFld.FieldName) AndAlso Not IsDBNull(_dbBind.DataView()(0)(DefFld.FieldName)) Then tmpVar = _dbBind.DataView()(0)(DefFld.FieldName)
            If DefFld.FieldName = "RationType" Then tmpVar = _RationType
            Select Case DefFld.FieldType
                Case eFieldType.eIdentity
                Case eFieldType.eInteger, eFieldType.eDecimal
                    ' Nothing or non-numeric text becomes "0", e.g. "abc" gives 0.
                    If Not IsNumeric(tmpVar) Then tmpVar = "0"
                    Dim tFld As New iFieldNum(DefFld, _UOMInt, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eDateTime
                    If Not IsDate(tmpVar) Then tmpVar = DateAndTime.Today.ToString
                    ' Stored dates before 2000 also become today, e.g. 1/1/1900.
                    If DateAndTime.Year(tmpVar) < 2000 Then tmpVar = DateAndTime.Today.ToString
                    Dim tFld As New iFieldDate(DefFld, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eBoolean
                    ' CalculateNel and AdjustMP default to true only when no value was stored; a
                    ' stored 0 stays false.
                    If DefFld.FieldName.ToUpper = "CalculateNel".ToUpper And IsNothing(tmpVar) Then tmpVar = "1"
                    If DefFld.FieldName.ToUpper = "AdjustMP".ToUpper And IsNothing(tmpVar) Then tmpVar = "1"
                    If tmpVar = vbNullString Then tmpVar = "0"
                    Dim tFld As New iFieldBool(DefFld, CBool(tmpVar))
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eString
                    Dim tFld As New iFieldStr(DefFld, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case Else
                    ' An unrecognised field type stops the loop, so Fields is left partly built
                    ' and Load returns False.
                    GoTo ErrorHndlr
            End Select
        Next DefFld
        Return True
ErrorHndlr:
        LogError("RatRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    Friend Function Save(Optional ByRef iRationID As Integer = -1) As Boolean
        On Error GoTo ErrorHndlr
        ' Each field class is cast to reach its own DataValue; fields whose column is missing from
        ' the table are skipped.
        For Each dbFld In Me.Fields
            If TypeOf dbFld Is iFieldNum Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldNum).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldNum).FieldName) = DirectCast(dbFld, iFieldNum).DataValue
            ElseIf TypeOf dbFld Is iFieldStr Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldStr).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldStr).FieldName) = DirectCast(dbFld, iFieldStr).DataValue
            ElseIf TypeOf dbFld Is iFieldDate Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldDate).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldDate).FieldName) = DirectCast(dbFld, iFieldDate).DataValue
            ElseIf TypeOf dbFld Is iFieldBool Then
                ' Booleans are stored as 1 or 0.
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldBool).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldBool).FieldName) = IIf(DirectCast(dbFld, iFieldBool).DataValue, 1, 0)
            Else
                If _dbBind.DataView().Table.Columns.Contains(dbFld.FieldName) Then _dbBind.DataView()(0)(dbFld.FieldName) = dbFld.DataValue
            End If
        Next
        If _dbBind.DataView().Table.Columns.Contains("LogDate") Then _dbBind.DataView()(0)("LogDate") = Now()
        If _dbBind.DataView().Table.Columns.Contains("LogUser") Then _dbBind.DataView()(0)("LogUser") = User.LoginUser
        _dbBind.Save() 'save
        ' Captured before _RationID changes so only a new record triggers the reload.
        Dim LoadNeeded As Boolean = IIf(_RationID < 1, True, False)
        ' The new ID is found by name, with quotes doubled, e.g. Cow's mix is sent as 'Cow''s
        ' mix'; with duplicate names the highest RationID wins.
        If _RationID < 1 Then _RationID = ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE RationName='" & Me.Item("RationName").DataValue.Replace("'", "''") & "' ORDER BY RationID DESC")
        iRationID = _RationID
        ' Rebinding to the saved row by its ID makes later Saves update that row instead of adding
        ' another.
        If LoadNeeded Then Load()
        Return True
ErrorHndlr:
        LogError("RatRec.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
End Class
