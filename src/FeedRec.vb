''' <summary>
''' Wraps one feed row as a keyed collection of typed field objects, built from the feed field
''' layout, edited in memory and written back on request. The constructor calls Load, which copies
''' row values into Fields and fills in defaults; ration and mix IDs given to the constructor then
''' replace the loaded values. Update copies Fields back onto the row and stamps the log columns.
''' Delete either removes the row at once or marks it so that the next Update removes it.
''' </summary>
Friend Class FeedRec

	Private _dbTable As String = "SetFeeds"
	Private _dbRecord As DataRowView
	Private _UOMInt As UOMInt
	Private _RationID As Integer = -1
	Private _MixID As Integer = -1
	Private _MixRef As String = "-1"
	Private _IsMix As Boolean = False
	Private _IsDeleted As Boolean = False
	Friend Fields As New Collection

	Friend Sub New(ByRef iFeedRow As DataRowView, ByRef iUOMInt As UOMInt, Optional ByVal iRationID As Integer = -1, Optional ByVal iMixID As Integer = -1, Optional ByVal iMixRef As String = "-1")
		_dbRecord = iFeedRow
		' Commits any pending edit on a row whose FeedID is set before its values are read.
		If Not IsDBNull(_dbRecord("FeedID")) Then _dbRecord.EndEdit()
		' The table name decides below whether FeedName is treated as a primary key.
		_dbTable = _dbRecord.Row.Table.TableName
		_UOMInt = iUOMInt
		_RationID = iRationID
		_MixID = iMixID
		_MixRef = iMixRef
		Load()
	End Sub

	Friend Sub Load()
		On Error GoTo L1

		Fields.Clear()

		Dim FoundValue As String = ""
		' A layout field whose column is absent from the table still gets a field object, holding
		' its default value.
		For Each iField As iFieldDef In Layout.TabFields.List(eFieldSource.Feed)
			Dim DataValue As String = Nothing

			If _dbRecord.DataView.Table.Columns.Contains(iField.FieldName) Then
				If Not IsDBNull(_dbRecord(iField.FieldName)) Then DataValue = _dbRecord(iField.FieldName)
			End If

			Select Case iField.FieldType
				Case eFieldType.eInteger, eFieldType.eDecimal
					' A null or non-numeric value becomes "0".
					If Not IsNumeric(DataValue) Then DataValue = "0"
					Dim newField As New iFieldNum(iField, _UOMInt, DataValue)
					Fields.Add(newField, iField.FieldName)
				Case eFieldType.eDateTime
					If Not IsDate(DataValue) Then DataValue = Today.ToString
					' Missing, unparseable or pre-2000 dates are all replaced by today's date.
					If Year(DataValue) < 2000 Then DataValue = Today.ToString
					Dim newField As New iFieldDate(iField, DataValue)
					Fields.Add(newField, iField.FieldName)
				Case eFieldType.eBoolean
					' A null boolean becomes "0".
					If DataValue = Nothing Then DataValue = "0"
					Dim newField As New iFieldBool(iField, DataValue)
					Fields.Add(newField, iField.FieldName)
				Case eFieldType.eString
					Dim iPrimaryKey As Boolean = False

					' FeedName receives this value only if FeedRef comes before it in the layout;
					' otherwise FoundValue is still empty.
					If iField.FieldName = "FeedRef" Then FoundValue = DataValue

					' FeedName is a key unless the row is a "Standard" feed in SetFeeds. For
					' example, SetFeeds with source "Standard" gives False, and any other table
					' gives True. Concatenating with "" turns a null source into an empty string.
					If iField.FieldName = "FeedName" And (_dbTable <> "SetFeeds" Or "" & _dbRecord("FeedSource") <> "Standard") Then
						iPrimaryKey = True
					End If
					If iField.FieldName = "FeedName" Then
						Dim newField As New iFieldStr(iField, DataValue, iPrimaryKey, FoundValue)
						Fields.Add(newField, iField.FieldName)
					Else
						Dim newField As New iFieldStr(iField, DataValue, iPrimaryKey, "")
						Fields.Add(newField, iField.FieldName)
					End If
				End Select
		Next

		' -1 and "-1" mean "not given". Applying these after the loop lets constructor IDs
		' override row values.
		If _RationID <> -1 Then Me("RationID").DataValue = _RationID
		If _MixID <> -1 Then Me("MixID").DataValue = _MixID
		If _MixRef <> "-1" Then Me("MixRef").DataValue = _MixRef
		Exit Sub

L1:     LogError("FeedRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)
	End Sub

	Friend Sub Update(Optional ByVal iRationID As Integer = -1, Optional ByVal iMixID As Integer = -1)
		On Error GoTo L0

		If _IsDeleted Then
			Delete(True)
		Else
			' A row already linked to a different mix is left untouched. For example, a row MixID
			' of 5 against a _MixID of -1 exits here.
			If _dbRecord.DataView.Table.Columns.Contains("MixID") AndAlso Not IsDBNull(_dbRecord("MixID")) AndAlso _dbRecord("MixID") <> _MixID Then Exit Sub
			' Any supplied ID other than -1 replaces the stored one.
			If iRationID <> -1 And (_RationID = -1 Or _RationID <> iRationID) Then _RationID = iRationID
			If iMixID <> -1 And (_MixID = -1 Or _MixID <> iMixID) Then _MixID = iMixID

			For Each iField As Object In Fields
				If TypeOf iField Is iFieldNum Then
					If _dbRecord.DataView.Table.Columns.Contains(CType(iField, iFieldNum).FieldName) Then _dbRecord(CType(iField, iFieldNum).FieldName) = CType(iField, iFieldNum).DataValue
				ElseIf TypeOf iField Is iFieldStr Then
					If _dbRecord.DataView.Table.Columns.Contains(CType(iField, iFieldStr).FieldName) Then _dbRecord(CType(iField, iFieldStr).FieldName) = CType(iField, iFieldStr).DataValue
				ElseIf TypeOf iField Is iFieldDate Then
					If _dbRecord.DataView.Table.Columns.Contains(CType(iField, iFieldDate).FieldName) Then _dbRecord(CType(iField, iFieldDate).FieldName) = CType(iField, iFieldDate).DataValue
				ElseIf TypeOf iField Is iFieldBool Then
					' Booleans are stored as 1 or 0.
					If _dbRecord.DataView.Table.Columns.Contains(CType(iField, iFieldBool).FieldName) Then _dbRecord(CType(iField, iFieldBool).FieldName) = IIf(CType(iField, iFieldBool).DataValue, 1, 0)
				Else
					If _dbRecord.DataView.Table.Columns.Contains(iField.FieldName) Then _dbRecord(iField.FieldName) = iField.DataValue
				End If
			Next

			' Unlike MixID, RationID is overwritten whenever it is known.
			If _dbRecord.DataView.Table.Columns.Contains("RationID") And _RationID <> -1 Then _dbRecord("RationID") = _RationID
			' MixID is filled only while the row still holds -1 or null, so an existing mix link is never
			' overwritten.
			If _dbRecord.DataView.Table.Columns.Contains("MixID") AndAlso ((IsDBNull(_dbRecord("MixID")) OrElse _dbRecord("MixID") = -1) And _MixID <> -1) Then _dbRecord("MixID") = _MixID
			' Every non-delete Update refreshes the audit stamp, even when no field changed.
			If _dbRecord.DataView.Table.Columns.Contains("LogDate") Then _dbRecord("LogDate") = Now
			If _dbRecord.DataView.Table.Columns.Contains("LogUser") Then _dbRecord("LogUser") = User.LoginUser
		End If
		Exit Sub

L0:     LogError("FeedRec.Update Line " & Err.Erl, Err.Number, Err.Description, True)
	End Sub

	''' <summary>
	''' Delete(False) only sets a flag; the row is deleted when Update runs later.
	''' </summary>
	Friend Function Delete(ByVal Force As Boolean)
		On Error GoTo L0

		If Force Then
			_dbRecord.Delete()
		Else
			_IsDeleted = True
		End If

		Return True

L0:     LogError("FeedRec.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
		Return False
	End Function

	Default Public ReadOnly Property Item(ByVal FieldName As String) As Object
		Get
			Dim iRet As iFieldDef = Nothing
			' Returns Nothing for an unknown name, so the assignments in Load jump to the error
			' handler if the layout lacks that field.
			If Fields.Contains(FieldName) Then iRet = CType(Fields(FieldName), iFieldDef)
			Return iRet
		End Get
	End Property

	Public ReadOnly Property IsAvailable() As Boolean
		Get
			Return Not _IsDeleted
		End Get
	End Property

	''' <summary>
	''' Strips a trailing numeric word from FeedRef. For example, "Barley 2" gives "Barley", while
	''' "Mix A" and "Barley" stay unchanged.
	''' </summary>
	Public ReadOnly Property OrigRef() As String
		Get
			Dim iRet As String = ""
			If Fields.Contains("FeedRef") Then iRet = Fields("FeedRef")

			If iRet.Contains(" ") Then
				Dim iPieces() As String = iRet.Split(" "c)
				If IsNumeric(iPieces(iPieces.Length - 1)) Then iRet = iRet.Substring(0, iRet.Length - iPieces(iPieces.Length - 1).Length - 1)
			End If

			Return iRet
		End Get
	End Property

End Class
