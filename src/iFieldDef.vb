''' <summary>
''' Holds one field's settings: where it comes from, its names, its flags, its data type with the
''' matching .NET type, its precision and its unit of measure. An instance is built either by
''' copying another definition value by value, or from separate settings, where the constructor
''' works out the display name through translation, the system type from the field type, and the
''' unit type from the unit name.
''' </summary>
Class iFieldDef
    Public FieldSource As eFieldSource = eFieldSource.Feed
    Public FieldName As String = ""
    Public FieldTrans As String = ""
    Public IsCalculated As Boolean = False
    Public IsEditable As Boolean = False
    Public IsVisible As Boolean = False
    Public DoTranslation As Boolean = True
    Public DoCalculation As Boolean = True
    Public FieldType As eFieldType = eFieldType.eDecimal
    ''' <summary>
    ''' Matches the default FieldType of eDecimal; the second constructor keeps the two in step.
    ''' </summary>
    Public SystemType As Type = GetType(Decimal)
    Public Precision As Integer = 4
    Public UOMName As String = ""
    Public UOMType As eUOMType = eUOMType.Number

    ''' <summary>
    ''' Passing Nothing throws at the first read of FieldDef.
    ''' </summary>
    Public Sub New(ByVal FieldDef As iFieldDef)
        Me.FieldSource = FieldDef.FieldSource
        Me.FieldName = FieldDef.FieldName
        Me.FieldTrans = FieldDef.FieldTrans
        Me.IsCalculated = FieldDef.IsCalculated
        Me.IsEditable = FieldDef.IsEditable
        Me.IsVisible = FieldDef.IsVisible
        Me.DoTranslation = FieldDef.DoTranslation
        Me.DoCalculation = FieldDef.DoCalculation
        Me.FieldType = FieldDef.FieldType
        Me.SystemType = FieldDef.SystemType
        Me.Precision = FieldDef.Precision
        Me.UOMName = FieldDef.UOMName
        Me.UOMType = FieldDef.UOMType
    End Sub
    ''' <summary>
    ''' iIsEditable and iIsVisible are strings converted with CBool, so they must be "True", "False"
    ''' or numeric text; any other text throws InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal iFieldSource As eFieldSource, ByVal iFieldName As String, ByVal iIsCalculated As Boolean, ByVal iIsEditable As String, ByVal iIsVisible As String, ByVal iDoTranslation As Boolean, ByVal iDoCalculation As Boolean, ByVal iFieldType As eFieldType, ByVal iPrecision As Integer, Optional ByVal iUOMName As String = "", Optional ByVal FieldNameForTranslation As String = "")
        Me.FieldSource = iFieldSource
        Me.FieldName = iFieldName
        Me.FieldTrans = iFieldName
        ' Only visible fields are translated; hidden ones keep FieldTrans equal to FieldName.
        If CBool(iIsVisible) Then
            ' Breed, Mix and Ration sources use the "Label." prefix and all others use "Title.";
            ' e.g. a Feed field "DM" with no FieldNameForTranslation gives key "Title.DM", with
            ' "DM" as the second argument.
            Me.FieldTrans = Translation.Translate(CStr(IIf(iFieldSource = eFieldSource.Breed Or iFieldSource = eFieldSource.Mix Or iFieldSource = eFieldSource.Ration, "Label.", "Title.") & IIf(FieldNameForTranslation.Length > 0, FieldNameForTranslation, iFieldName)), CStr(IIf(FieldNameForTranslation.Length > 0, FieldNameForTranslation, iFieldName)), False)
        End If
        Me.IsCalculated = iIsCalculated
        Me.IsEditable = CBool(iIsEditable)
        Me.IsVisible = CBool(iIsVisible)
        Me.DoTranslation = iDoTranslation
        Me.DoCalculation = iDoCalculation
        Me.FieldType = iFieldType
        ' A field type outside these five cases leaves SystemType at its Decimal default.
        Select Case iFieldType
            Case eFieldType.eBoolean : Me.SystemType = GetType(Boolean)
            Case eFieldType.eDateTime : Me.SystemType = GetType(Date)
            Case eFieldType.eDecimal : Me.SystemType = GetType(Decimal)
            Case eFieldType.eInteger : Me.SystemType = GetType(Integer)
            Case eFieldType.eString : Me.SystemType = GetType(String)
        End Select
        Me.Precision = iPrecision
        Me.UOMName = iUOMName
        ' The lookup runs even when iUOMName is empty.
        Me.UOMType = Conversion.UOMs.Type(iUOMName)
    End Sub
End Class
