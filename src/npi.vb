''' <summary>
''' Holds a SQL command as separate text fragments plus two string lists for selected fields and
''' values, and describes a table column by logical field type, matching .NET type and precision. A
''' column description is either built from its parts, with the .NET type derived from the field
''' type, or copied from another description.
''' </summary>
Friend Class dbCommandDefs
    Friend SQLType As eCommandType
    Friend SQLFields As String = ""
    Friend SQLValues As String = ""
    Friend SQLUpdates As String = ""
    Friend SQLTable As String = ""
    Friend SQLWhere As String = ""
    Friend SQLGroup As String = ""
    Friend SQLOrder As String = ""
    Friend SELFields As New List(Of String)
    Friend SELValues As New List(Of String)
End Class

Friend Class dbFieldDef
    Public TableName As String = ""
    Public FieldName As String = ""
    Public FieldType As eFieldType = eFieldType.eString
    Public SystemType As Type = GetType(String)
    Public Precision As Integer = 4

    ''' <summary>
    ''' Copies all five fields from FieldDef, so the new instance starts equal to it.
    ''' </summary>
    Friend Sub New(ByVal FieldDef As dbFieldDef)
        TableName = FieldDef.TableName
        FieldName = FieldDef.FieldName
        FieldType = FieldDef.FieldType
        SystemType = FieldDef.SystemType
        Precision = FieldDef.Precision
    End Sub

    Friend Sub New(ByVal iTableName As String, ByVal iFieldName As String, ByVal iFieldType As eFieldType, ByVal iPrecision As Integer)
        TableName = iTableName
        FieldName = iFieldName
        FieldType = iFieldType
        ' A field type not listed here leaves SystemType at its String initializer, because field
        ' initializers run before this body.
        Select Case iFieldType
            Case eFieldType.eBoolean
                SystemType = GetType(Boolean)
            Case eFieldType.eDateTime
                SystemType = GetType(DateTime)
            Case eFieldType.eDecimal
                SystemType = GetType(Decimal)
            Case eFieldType.eInteger
                SystemType = GetType(Integer)
            Case eFieldType.eString
                SystemType = GetType(String)
        End Select
        ' The given precision always replaces the default of 4.
        Precision = iPrecision
    End Sub
End Class
