''' <summary>
''' Loads one mix record into a collection of typed field objects keyed by field name, and writes it
''' back. The record is either a MixMixes row chosen by mix ID or, for the Ration source, the
''' mixed-feed RatFeeds row for a ration ID and feed reference. The constructor calls Load, which
''' binds the query, ensures a row exists, copies the row's unit settings into the shared UOMInt and
''' builds one field per definition in the Mix layout list. Callers read and change fields through
''' the default Item property. Save then copies the values back, stamps the ration and log columns,
''' saves the binding and, for a new record, finds its assigned ID and reloads.
''' </summary>
Friend Class MixRec

    ''' <summary>
    ''' Load overwrites this with the table that matches the source.
    ''' </summary>
    Private _dbTable As String = "MixMixes"
    Private _dbBind As intDataBind
    Private _tbSource As eFieldSource = eFieldSource.Mix
    Private _UOMInt As UOMInt

    ''' <summary>
    ''' The -1 defaults mark an unknown record; a mix ID below 1 makes Save look up the ID and
    ''' reload.
    ''' </summary>
    Private _MixID As Integer = -1
    Private _MixRef As String = "-1"
    Private _RationID As Integer = -1

    ''' <summary>
    ''' Holds one field object per layout definition, keyed by FieldName, and is rebuilt on every
    ''' Load.
    ''' </summary>
    Friend Fields As New Collection

    Friend Sub New(ByVal iTableSource As eFieldSource, ByRef iUOMInt As UOMInt, Optional ByVal iMixID As Integer = -1, Optional ByVal iMixRef As String = "-1", Optional ByVal iRationID As Integer = -1)

        _tbSource = iTableSource
        _UOMInt = iUOMInt
        _MixID = iMixID
        _MixRef = iMixRef
        _RationID = iRationID

        Load()

    End Sub

    ''' <summary>
    ''' Fields is left as Nothing, so Item, Load and Save cannot be used on this instance
    ''' afterwards.
    ''' </summary>
    Friend Sub Dispose()

        Fields.Clear()
        Fields = Nothing

        _dbBind.Dispose()
        _dbBind = Nothing
        _tbSource = eFieldSource.All
        _UOMInt = Nothing

    End Sub

    Default Friend ReadOnly Property Item(ByVal FieldName As String) As Object
        Get
            Item = Nothing
            ' A name that is not in the layout gives Nothing instead of raising an error.
            If Fields.Contains(FieldName) Then Item = CType(Fields.Item(FieldName), iFieldDef)
        End Get
    End Property

    Friend Function Load() As Boolean

        If _dbBind IsNot Nothing Then _dbBind.Dispose()
        Select Case _tbSource
            Case eFieldSource.Mix
                _dbTable = "MixMixes"
                ' The mix ID is concatenated, so the default -1 matches no row, and a new row is
                ' added below.
                _dbBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM " & _dbTable & " WHERE MixID = " & _MixID)
            Case eFieldSource.Ration
                _dbTable = "RatFeeds"
                ' Quotes in the reference are doubled so the value stays one SQL literal;
                ' FeedMixed 1 or -1 selects the mixed-feed entry.
                _dbBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM " & _dbTable & " WHERE RationID=" & _RationID & " AND FeedRef = '" & _MixRef.Replace("'", "''") & "' AND (FeedMixed=1 OR FeedMixed=-1)")
        End Select

        ' With no matching row, a blank one is added so that row 0 exists for reading here and for
        ' writing in Save.
        If _dbBind.DataView.Count = 0 Then
            _dbBind.DataView.AddNew()
        Else
            ' The units are set before the fields are built, so numeric fields get the record's
            ' units through _UOMInt.
            If _dbBind.DataView.Table.Columns.Contains("AmountUOM") Then _UOMInt.AmountUOM = _dbBind.DataView(0)("AmountUOM")
            If _dbBind.DataView.Table.Columns.Contains("EnergyUOM") Then _UOMInt.EnergyUOM = _dbBind.DataView(0)("EnergyUOM")
        End If

        Fields.Clear()
        ' Definitions always come from the Mix list, whatever the source; a column missing from
        ' the table leaves FieldData as Nothing.
        For Each iFieldDef As iFieldDef In Layout.TabFields.List(eFieldSource.Mix)

            Dim FieldData As String = Nothing
            If _dbBind.DataView.Table.Columns.Contains(iFieldDef.FieldName) Then
                If Not IsDBNull(_dbBind.DataView(0).Item(iFieldDef.FieldName)) Then
                    FieldData = _dbBind.DataView(0).Item(iFieldDef.FieldName)
                End If
            End If

            Select Case iFieldDef.FieldType
                Case eFieldType.eDecimal, eFieldType.eInteger
                    ' Missing or non-numeric data becomes 0.
                    If Not IsNumeric(FieldData) Then FieldData = 0
                    Dim iFieldValue As New iFieldNum(iFieldDef, _UOMInt, FieldData)
                    Fields.Add(iFieldValue, iFieldDef.FieldName)

                Case eFieldType.eDateTime
                    If Not IsDate(FieldData) Then FieldData = Today.ToString
                    ' A stored 1999 date fails this check and becomes today, just as an unreadable
                    ' or missing date does.
                    If Year(FieldData) < 2000 Then FieldData = Today.ToString
                    Dim iFieldValue As New iFieldDate(iFieldDef, FieldData)
                    Fields.Add(iFieldValue, iFieldDef.FieldName)

                Case eFieldType.eBoolean
                    If FieldData = Nothing Then FieldData = 0
                    Dim iFieldValue As New iFieldBool(iFieldDef, FieldData)
                    Fields.Add(iFieldValue, iFieldDef.FieldName)

                Case eFieldType.eString
                    Dim iFieldValue As New iFieldStr(iFieldDef, FieldData, False, "")
                    Fields.Add(iFieldValue, iFieldDef.FieldName)

                Case Else
                    GoTo Err_Handler

            End Select

        Next (iFieldDef)

        Return True

Err_Handler:
        LogError("MixRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    Friend Function Save(Optional ByVal iRationID As Integer = -1, Optional ByRef iMixID As Integer = -1, Optional ByRef iMixRef As String = "-1") As Boolean

        On Error GoTo Err_Handler

        Dim ReadAgain As Boolean

        ' Any ration ID other than -1 that is passed in replaces the stored one.
        If iRationID <> -1 And (_RationID = -1 Or Not _RationID = iRationID) Then _RationID = iRationID

        Dim iField As Object
        For Each iField In Fields
            If TypeOf iField Is iFieldNum Then
                If _dbBind.DataView.Table.Columns.Contains(CType(iField, iFieldNum).FieldName) Then
                    _dbBind.DataView(0).Item(CType(iField, iFieldNum).FieldName) = CType(iField, iFieldNum).DataValue
                End If
            ElseIf TypeOf iField Is iFieldStr Then
                If _dbBind.DataView.Table.Columns.Contains(CType(iField, iFieldStr).FieldName) Then
                    _dbBind.DataView(0).Item(CType(iField, iFieldStr).FieldName) = CType(iField, iFieldStr).DataValue
                End If
            ElseIf TypeOf iField Is iFieldDate Then
                If _dbBind.DataView.Table.Columns.Contains(CType(iField, iFieldDate).FieldName) Then
                    _dbBind.DataView(0).Item(CType(iField, iFieldDate).FieldName) = CType(iField, iFieldDate).DataValue
                End If
            ElseIf TypeOf iField Is iFieldBool Then
                If _dbBind.DataView.Table.Columns.Contains(CType(iField, iFieldBool).FieldName) Then
                    ' Booleans are stored as 1 or 0.
                    _dbBind.DataView(0).Item(CType(iField, iFieldBool).FieldName) = IIf(CType(iField, iFieldBool).DataValue, 1, 0)
                End If
            Else
                If _dbBind.DataView.Table.Columns.Contains(iField.FieldName) Then
                    _dbBind.DataView(0).Item(iField.FieldName) = iField.DataValue
                End If
            End If
        Next (iField)

        If _dbBind.DataView.Table.Columns.Contains("RationID") And Not _RationID = -1 Then _dbBind.DataView(0).Item("RationID") = _RationID
        If _dbBind.DataView.Table.Columns.Contains("LogDate") Then _dbBind.DataView(0).Item("LogDate") = Now
        If _dbBind.DataView.Table.Columns.Contains("LogUser") Then _dbBind.DataView(0).Item("LogUser") = User.LoginUser
        _dbBind.Save()

        ' Decided after the save: a record that had no ID is reloaded once its new ID is known.
        ReadAgain = IIf(_MixID < 1, True, False)
        If _dbBind.DataView.Table.Columns.Contains("FeedRef") Then
            ' The reference is read back from the saved row and used for the ID lookup and the
            ' caller's copy.
            _MixRef = _dbBind.DataView.Table.Rows(0)("FeedRef")
        End If

        ' The descending order puts the highest MixID for this reference first, which picks the
        ' newest row with that reference.
        If _MixID < 1 Then _MixID = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" & _MixRef.Replace("'", "''") & "' ORDER BY MixID DESC", Nothing)
        ' The ByRef arguments hand the final ID and reference back to the caller.
        iMixID = _MixID
        iMixRef = _MixRef

        If ReadAgain Then Load()

        Return True

Err_Handler:
        LogError("MixRec.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

End Class
