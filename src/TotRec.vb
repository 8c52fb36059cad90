''' <summary>
''' Wraps one totals row for either a ration or a mix: Load maps the Mix source to MixTotals keyed
''' by MixID and the Ration source to RatTotals keyed by RationID. Fields come from the Con, Req,
''' Tot and Dif definition groups and are stored in a Collection keyed by field name, with missing
''' values replaced by defaults. Save copies every field back to row 0, writes the key column once
''' the record ID is known, stamps log columns, persists, and reloads when a new ID was supplied.
''' The twelve read-only properties each construct a new view object over this record, one for each
''' pairing of the four groups with the Baln, Data and Disp value kinds.
''' </summary>
Friend Class TotRec
    Private _tbSource As eFieldSource = eFieldSource.Ration
    ''' <summary>
    ''' These defaults only hold until Load; a source other than Mix or Ration leaves whatever table
    ''' and key were set last.
    ''' </summary>
    Private _dbTable As String = "RatTotals"
    Private _dbRecID As String = "RationID"
    Private _dbBind As intDataBind
    Private _UOMInt As UOMInt
    ''' <summary>
    ''' -1 means no record ID yet, so Load binds no row and Save leaves the key column unset.
    ''' </summary>
    Private _RecID As Integer = -1
    Friend Fields As New Collection
    ''' <summary>
    ''' iRecID is declared ByRef but only read.
    ''' </summary>
    Friend Sub New(ByVal iTableSource As eFieldSource, ByRef iUOMInt As UOMInt, ByRef iRecID As Integer)
        _tbSource = iTableSource
        ' When no UOMInt is passed, one is built from the repository's amount, energy and bulk
        ' units.
        If Not iUOMInt Is Nothing Then _UOMInt = iUOMInt Else _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        _RecID = iRecID
        Load()
    End Sub
    Friend Sub Dispose()
        Fields.Clear() : Fields = Nothing
        _dbBind.Dispose() : _dbBind = Nothing
    End Sub
    Friend Function Load() As Boolean
        On Error GoTo ErrorHndlr
        Select Case _tbSource
            Case eFieldSource.Mix : _dbTable = "MixTotals" : _dbRecID = "MixID"
            Case eFieldSource.Ration : _dbTable = "RatTotals" : _dbRecID = "RationID"
        End Select

        If Not _dbBind Is Nothing Then _dbBind.Dispose()
        ' With an ID of -1 no row matches, so the view is empty and a blank row is added below.
        _dbBind = ActiveRep.Database.DataBind("SELECT * FROM " & _dbTable & " WHERE " & _dbRecID & " = " & _RecID)
        With _dbBind.DataView()
            ' Row 0 must exist for the field reads here and for every write in Save.
            If .Count = 0 Then .AddNew()
        End With

        Fields.Clear()
        Dim tSources As New List(Of eFieldSource)
        tSources.Add(eFieldSource.Con)
        tSources.Add(eFieldSource.Req)
        tSources.Add(eFieldSource.Tot)
        tSources.Add(eFieldSource.Dif)
        ' One list covers all four groups, so field names must be unique across them or Fields.Add
        ' fails.
        For Each DefFld As iFieldDef In TabFields.List(tSources)
            Dim tmpVar As String = Nothing
            ' tmpVar stays Nothing when the column is absent or DBNull, which triggers each
            ' branch's default.
            If _dbBind.DataView().Table.Columns.Contains(DefFld.FieldName) AndAlso Not IsDBNull(_dbBind.DataView()(0)(DefFld.FieldName)) Then tmpVar = _dbBind.DataView()(0)(DefFld.FieldName)
            Select Case DefFld.FieldType
                Case eFieldType.eIdentity
                Case eFieldType.eInteger, eFieldType.eDecimal
                    ' Nothing or non-numeric text becomes "0".
                    If Not IsNumeric(tmpVar) Then tmpVar = "0"
                    Dim tFld As New iFieldNum(DefFld, _UOMInt, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eDateTime
                    If Not IsDate(tmpVar) Then tmpVar = DateAndTime.Today.ToString
                    ' Dates before 2000 are replaced with today, as are unparseable ones.
                    If DateAndTime.Year(tmpVar) < 2000 Then tmpVar = DateAndTime.Today.ToString
                    Dim tFld As New iFieldDate(DefFld, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eBoolean
                    ' Every missing boolean becomes false; unlike ration records there are no
                    ' fields that default to true.
                    If tmpVar = vbNullString Then tmpVar = "0"
                    Dim tFld As New iFieldBool(DefFld, CBool(tmpVar))
                    Fields.Add(tFld, DefFld.FieldName)
                Case eFieldType.eString
                    Dim tFld As New iFieldStr(DefFld, tmpVar)
                    Fields.Add(tFld, DefFld.FieldName)
                Case Else
                    ' Raising error 5 sends control to the handler, which logs the field name and
                    ' returns False with Fields partly built.
                    Err.Raise(5, "TotRec.Load", "Unknown field type for " & DefFld.FieldName)
            End Select
        Next DefFld
        Return True
ErrorHndlr:
        LogError("TotRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    Friend Function Save(Optional ByVal iRecID As Integer = -1) As Boolean
        On Error GoTo ErrorHndlr
        Dim LoadNeeded As Boolean = False
        ' A new ID is adopted only when one is passed and it differs, e.g. _RecID -1 and iRecID 12
        ' sets 12 and reloads; saving again with 12 changes nothing.
        If iRecID <> -1 And (_RecID = -1 Or Not _RecID = iRecID) Then _RecID = iRecID : LoadNeeded = True
        For Each dbFld In Me.Fields
            If TypeOf dbFld Is iFieldNum Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldNum).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldNum).FieldName) = DirectCast(dbFld, iFieldNum).DataValue
            ElseIf TypeOf dbFld Is iFieldStr Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldStr).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldStr).FieldName) = DirectCast(dbFld, iFieldStr).DataValue
            ElseIf TypeOf dbFld Is iFieldDate Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldDate).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldDate).FieldName) = DirectCast(dbFld, iFieldDate).DataValue
            ElseIf TypeOf dbFld Is iFieldBool Then
                If _dbBind.DataView().Table.Columns.Contains(DirectCast(dbFld, iFieldBool).FieldName) Then _dbBind.DataView()(0)(DirectCast(dbFld, iFieldBool).FieldName) = IIf(DirectCast(dbFld, iFieldBool).DataValue, 1, 0)
            Else
                If _dbBind.DataView().Table.Columns.Contains(dbFld.FieldName) Then _dbBind.DataView()(0)(dbFld.FieldName) = dbFld.DataValue
            End If
        Next
        ' Writing the key links a blank row added by Load to its ration or mix; it is skipped
        ' while the ID is still -1.
        If _dbBind.DataView().Table.Columns.Contains(_dbRecID) And _RecID <> -1 Then _dbBind.DataView()(0)(_dbRecID) = _RecID
        If _dbBind.DataView().Table.Columns.Contains("LogDate") Then _dbBind.DataView()(0)("LogDate") = Now()
        If _dbBind.DataView().Table.Columns.Contains("LogUser") Then _dbBind.DataView()(0)("LogUser") = User.LoginUser
        _dbBind.Save()
        ' Reloading rebinds the query to the new key so the fields reflect the stored row.
        If LoadNeeded Then Load()
        Return True
ErrorHndlr:
        LogError("TotRec.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Returns Nothing for unknown names and for identity fields, which Load never adds.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal FieldName As String) As Object
        Get
            Dim tFld As iFieldDef = Nothing
            If Fields.Contains(FieldName) Then tFld = Fields.Item(FieldName)
            Return tFld
        End Get
    End Property
    ''' <summary>
    ''' Every access constructs a new wrapper from this record and a value-kind selector; the twelve
    ''' accessors differ only in wrapper class and selector.
    ''' </summary>
    Friend ReadOnly Property ConBalnValues As iConRec
        Get
            Return New iConRec(Me, ePropertyName.BalnValue)
        End Get
    End Property
    Friend ReadOnly Property ConDataValues As iConRec
        Get
            Return New iConRec(Me, ePropertyName.DataValue)
        End Get
    End Property
    Friend ReadOnly Property ConDispValues As iConRec
        Get
            Return New iConRec(Me, ePropertyName.DispValue)
        End Get
    End Property
    ''' <summary>
    ''' Tot group wrappers, same pattern as the Con ones above.
    ''' </summary>
    Friend ReadOnly Property TotBalnValues As iTotRec
        Get
            Return New iTotRec(Me, ePropertyName.BalnValue)
        End Get
    End Property
    Friend ReadOnly Property TotDataValues As iTotRec
        Get
            Return New iTotRec(Me, ePropertyName.DataValue)
        End Get
    End Property
    Friend ReadOnly Property TotDispValues As iTotRec
        Get
            Return New iTotRec(Me, ePropertyName.DispValue)
        End Get
    End Property
    ''' <summary>
    ''' Req group wrappers, same pattern.
    ''' </summary>
    Friend ReadOnly Property ReqBalnValues As iReqRec
        Get
            Return New iReqRec(Me, ePropertyName.BalnValue)
        End Get
    End Property
    Friend ReadOnly Property ReqDataValues As iReqRec
        Get
            Return New iReqRec(Me, ePropertyName.DataValue)
        End Get
    End Property
    Friend ReadOnly Property ReqDispValues As iReqRec
        Get
            Return New iReqRec(Me, ePropertyName.DispValue)
        End Get
    End Property
    ''' <summary>
    ''' Dif group wrappers, same pattern.
    ''' </summary>
    Friend ReadOnly Property DifBalnValues As iDifRec
        Get
            Return New iDifRec(Me, ePropertyName.BalnValue)
        End Get
    End Property
    Friend ReadOnly Property DifDataValues As iDifRec
        Get
            Return New iDifRec(Me, ePropertyName.DataValue)
        End Get
    End Property
    Friend ReadOnly Property DifDispValues As iDifRec
        Get
            Return New iDifRec(Me, ePropertyName.DispValue)
        End Get
    End Property
End Class
