''' <summary>
''' Holds the typed field values of a feed record (numeric, string, boolean and date), each built on
''' an iFieldDef whose flags and settings decide how values are stored and shown. The numeric field
''' keeps a live value alongside balance, calculated and user values that use -1 for "not set".
''' Callers switch the live value among these with the Use... methods and ask IsOverridden whether
''' the user's entry beats the calculation. DispValue converts units or translates text for display,
''' while DataValue reads and writes the stored form. Fixed lists of feed sources, feed types and
''' feed classes get translated captions when each collection is created, can be looked up by name
''' and are exported as DataTables.
''' </summary>
Friend Class iFieldNum
    Inherits iFieldDef
    ''' <summary>
    ''' Supplies the amount, energy and bulk units that DispValue uses to pick the display unit, so
    ''' it must be set before DispValue is read.
    ''' </summary>
    Private _UOMInt As UOMInt = Nothing
    ''' <summary>
    ''' -1 is the unset marker for the balance, calculated and user values, and every check below
    ''' compares against it.
    ''' </summary>
    Private _BalnValue As Decimal = -1
    Public _CalcValue As Decimal = -1
    Public _UserValue As Decimal = -1
    ''' <summary>
    ''' The value currently in effect; it starts at 0 rather than at the -1 marker.
    ''' </summary>
    Private _LiveValue As Decimal = 0
    Public Property BalnValue() As Decimal
        Get
            Try
                ' For fields other than DMAmt and AsFedAmt, the balance follows the live value
                ' whenever it is unset or the field is not calculated. For example, a
                ' non-calculated field with live 5 and balance 3 returns 5 and stores it as the
                ' balance.
                If (_BalnValue = -1 Or Not IsCalculated) And
                        (Me.FieldName <> "DMAmt") And
                        (Me.FieldName <> "AsFedAmt") Then
                    _BalnValue = _LiveValue
                End If
                ' DMAmt and AsFedAmt never copy the live value, so an unset balance on them reads
                ' as 0.
                If _BalnValue = -1 And
                        (Me.FieldName = "DMAmt" Or
                        Me.FieldName = "AsFedAmt") Then
                    _BalnValue = 0
                End If
                Return _BalnValue
            Catch
                Logging.LogError("iFieldNum.BalnValue.Get Line " & Err.Erl, Err.Number, Err.Description, True)
                ' Any failure is logged and read as 0 rather than thrown to the caller.
                Return 0
            Finally
            End Try
        End Get
        Set(value As Decimal)
            Try
                _BalnValue = value
            Catch
                Logging.LogError("iFieldNum.BalnValue.Set Line " & Err.Erl, Err.Number, Err.Description, True)
            Finally
            End Try
        End Set
    End Property
    Public Property DataValue() As Decimal
        Get
            Try
                Return _LiveValue
            Catch
                Logging.LogError("iFieldNum.DataValue.Get Line " & Err.Erl, Err.Number, Err.Description, True)
                Return 0
            Finally
            End Try
        End Get
        Set(value As Decimal)   'value=data value
            Try
                If Me.IsCalculated And _CalcValue = -1 Then
                    _CalcValue = value
                End If
                ' IsOverridden runs before _CalcValue is refreshed, so it compares against the
                ' previous calculated value. While the field counts as overridden, the user's
                ' entry stays live and only the calculated value is updated.
                If Not IsOverridden Then _LiveValue = value
                _CalcValue = value
            Catch
                Logging.LogError("iFieldNum.DataValue.Set Line " & Err.Erl, Err.Number, Err.Description, True)
            Finally
            End Try
        End Set
    End Property
    Public Property DispValue() As Decimal
        Get
            ' Converts the stored value from the field's own unit to the display unit that
            ' ConvertUOM picks from the field's unit and the UOMInt's amount, energy and bulk
            ' units.
            Dim vValue As Decimal = Conversion.ConvertUOMValue(_LiveValue, Me.UOMName,
                                          Conversion.UOMs.ConvertUOM(Me.UOMName, _UOMInt.AmountUOM,
                                              _UOMInt.EnergyUOM, _UOMInt.BulkUOM), 15)
            ' Rounds to the field's precision with a leading zero, no parentheses for negatives,
            ' and digit grouping.
            Return FormatNumber(IIf(vValue = 0, 0, vValue), Me.Precision, TriState.True, TriState.False, TriState.True)
        End Get
        Set(value As Decimal)   'value=disp value
            ' Runs the conversion in reverse, from the display unit back to the field's own unit,
            ' before storing.
            Dim vValue As Decimal = Conversion.ConvertUOMValue(value,
                                              Conversion.UOMs.ConvertUOM(Me.UOMName, _UOMInt.AmountUOM,
                                                  _UOMInt.EnergyUOM, _UOMInt.BulkUOM), Me.UOMName, 15)
            ' An entry made through the display becomes both the user value and the live value at
            ' once, which is what IsOverridden and UserValAvailable later test.
            _UserValue = vValue
            _LiveValue = vValue
        End Set
    End Property
    Public ReadOnly Property IsOverridden As Boolean
        Get
            Dim vIsOverridden As Boolean = False
            ' These five fields never count as overridden, whatever values they hold.
            If Me.FieldName = "AsFedAmt" Or
                    Me.FieldName = "DMAmt" Or
                    Me.FieldName = "LactationNo" Or
                    Me.FieldName = "RDPPct" Or
                    Me.FieldName = "RUPPct" Then
                vIsOverridden = False
            ElseIf _UserValue <> -1 And _CalcValue <> -1 Then
                If Me.IsEditable And Me.IsCalculated Then
                    ' Example at precision 2 with user 10, live 10 and calculated 9.5: the rounded
                    ' user value equals the live value and the rounded calculated value differs,
                    ' so the percentage test below runs.
                    If Math.Round(_UserValue, Me.Precision) = Math.Round(_LiveValue, Me.Precision) And
                            Math.Round(_CalcValue, Me.Precision) <> Math.Round(_LiveValue, Me.Precision) Then
                        ' Each difference is taken as a percentage of the live value, rounded to
                        ' two places, with 1000 as the divisor when the live value is 0. In the
                        ' example, the user gap is 0% (under 0.01) and the calculated gap is
                        ' 0.5/10*100 = 5% (over 0.01), so the field is overridden.
                        If (Math.Round(((Math.Abs(_LiveValue - _UserValue)) /
                                                    IIf(_LiveValue = 0, 1000, _LiveValue)) * 100, 2) < 0.01) And
                                (Math.Round(((Math.Abs(_LiveValue - _CalcValue)) /
                                                    IIf(_LiveValue = 0, 1000, _LiveValue)) * 100, 2) > 0.01) Then
                            vIsOverridden = True
                        End If
                    End If
                End If
            End If
            Return vIsOverridden
        End Get
    End Property
    Public ReadOnly Property CalcValAvailable As Boolean
        Get
            ' Reports true only when a calculated value exists and differs from the live value, so
            ' UseCalcValue does nothing when they already match.
            If _CalcValue <> -1 Then
                Return _LiveValue <> _CalcValue
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property UserValAvailable As Boolean
        Get
            ' A user value counts only on fields that are both editable and calculated.
            If _UserValue <> -1 And Me.IsEditable And Me.IsCalculated Then
                Return _LiveValue <> _UserValue
            Else
                Return False
            End If
        End Get
    End Property
    Public Sub New(ByVal iFieldDef As iFieldDef,
                   ByRef iUOMInt As UOMInt,
                   Optional ByVal iValue As Decimal = 0.0)
        MyBase.New(iFieldDef)
        _UOMInt = iUOMInt
        ' A zero starting value leaves the live value at 0 and the user value unset. A nonzero
        ' value on an editable field is also recorded as the user value.
        If iValue <> 0 Then
            _LiveValue = iValue
            If iFieldDef.IsEditable Then
                If _UserValue = -1 Then _UserValue = iValue
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the field directly rather than the BalnValue getter, so an unset balance leaves the
    ''' live value unchanged.
    ''' </summary>
    Public Sub UseBalnValue()
        If _BalnValue <> -1 Then
            _LiveValue = _BalnValue
        End If
    End Sub
    Public Sub UseCalcValue()
        ' After this runs, live equals calculated, so CalcValAvailable turns false until either
        ' value changes again.
        If Me.CalcValAvailable Then
            _LiveValue = _CalcValue
        End If
    End Sub
    Public Sub UseUserValue()
        ' Has no effect on fields that are not both editable and calculated.
        If Me.UserValAvailable Then
            _LiveValue = _UserValue
        End If
    End Sub
End Class
''' <summary>
''' A string field keeps the raw data text and a separate display text, which is translated for
''' visible fields that allow translation.
''' </summary>
Friend Class iFieldStr
    Inherits iFieldDef
    Private _LiveValue As String = ""
    Private _DispValue As String = ""
    Public Sub New(ByVal iFieldDef As iFieldDef,
                   Optional ByVal iValue As String = "",
                   Optional ByVal iOverrideTrans As Boolean = False,
                   Optional ByVal iRef As String = "")
        MyBase.New(iFieldDef)
        Dim vTransKey As String
        ' Turns off translation for this field before its display text is built, so the display
        ' text is just the raw value.
        If iOverrideTrans Then Me.DoTranslation = False
        ' An empty value leaves both the data text and the display text empty.
        If iValue <> "" Then _LiveValue = iValue
        If iValue <> "" Then
            If Me.DoTranslation And Me.IsVisible Then
                vTransKey = iValue
                ' A non-empty iRef replaces the value in the key, but the untranslated iValue is
                ' still the fallback text.
                vTransKey = TransKey(IIf(iRef.Length > 0, iRef, iValue))
                _DispValue = Translation.Translate(vTransKey, iValue, True)
            Else
                _DispValue = iValue
            End If
        End If
    End Sub
    ' The translation key's prefix depends on the field: Feed. for feed names, UOM. for unit
    ' fields, and Title. for everything else.
    Private Function TransKey(ByVal sKey As String) As String
        Select Case Me.FieldName
            Case "FeedName" : Return "Feed." & sKey
            Case "CostUOM", "AmountUOM", "EnergyUOM", "BulkUOM",
                "Custom01_UOM", "Custom02_UOM", "Custom03_UOM", "Custom04_UOM",
                "Custom05_UOM", "Custom06_UOM", "Custom07_UOM", "Custom08_UOM",
                "Custom09_UOM", "Custom10_UOM"
                Return "UOM." & sKey
            Case Else
                Return "Title." & sKey
        End Select
    End Function
    Public Property DataValue() As String
        Get
            Try
                Return _LiveValue
            Catch
                Logging.LogError("iFieldStr.DataValue.Get Line " & Err.Erl, Err.Number, Err.Description, True)
                Return ""
            Finally
            End Try
        End Get
        Set(value As String)   'value=data value
            Try
                _LiveValue = value
                ' Every data assignment rebuilds the display text, so the display always follows
                ' the latest data value.
                If Me.DoTranslation And Me.IsVisible Then
                    _DispValue = Translation.Translate(TransKey(value), value, True)
                Else
                    _DispValue = value
                End If
            Catch
                Logging.LogError("iFieldStr.DataValue.Set Line " & Err.Erl, Err.Number, Err.Description, True)
            Finally
            End Try
        End Set
    End Property
    Public Property DispValue() As String
        Get
            ' A Nothing display text is returned as an empty string.
            Return IIf(_DispValue = Nothing, "", _DispValue)
        End Get
        Set(value As String)
            _LiveValue = value
            _DispValue = value
        End Set
    End Property
End Class
Friend Class iFieldBool
    Inherits iFieldDef
    Private _LiveValue As Boolean = False
    Public Sub New(ByVal iFieldDef As iFieldDef,
                   Optional ByVal iValue As Boolean = False)
        MyBase.New(iFieldDef)
        ' Only a True argument changes the value; False keeps the default of False.
        If iValue = True Then _LiveValue = iValue
    End Sub
    Public Property DataValue() As Boolean
        Get
            Return _LiveValue
        End Get
        Set(value As Boolean)
            _LiveValue = value
        End Set
    End Property
    Public Property DispValue() As Boolean
        Get
            Return IIf(_LiveValue = False, False, _LiveValue)
        End Get
        Set(value As Boolean)
            _LiveValue = value
        End Set
    End Property
End Class
Friend Class iFieldDate
    Inherits iFieldDef
    ''' <summary>
    ''' A date field defaults to the current date at the moment it is created.
    ''' </summary>
    Private _LiveValue As Date = Today
    Public Sub New(ByVal iFieldDef As iFieldDef,
                   Optional ByVal iValue As Date = Nothing)
        MyBase.New(iFieldDef)
        ' A Nothing date means no value was given, which keeps the default of the current date.
        If Not iValue = Nothing Then _LiveValue = iValue
    End Sub
    Public Property DataValue() As Date
        Get
            Return _LiveValue
        End Get
        Set(value As Date)
            _LiveValue = value
        End Set
    End Property
    Public Property DispValue() As Date
        Get
            ' Shown in the short date format, with a Nothing value shown as the current date.
            Return FormatDateTime(IIf(_LiveValue = Nothing, Today, _LiveValue), DateFormat.ShortDate)
        End Get
        Set(value As Date)
            _LiveValue = value
        End Set
    End Property
End Class
''' <summary>
''' Pairs a feed source's internal name with a caption translated from the key "Title." plus the
''' name, using the name itself as the fallback text.
''' </summary>
Friend Class iFeedSource
    Friend SourceName As String = ""
    Friend SourceTrans As String = ""
    Friend Sub New(ByVal iSourceName As String)
        SourceName = iSourceName
        SourceTrans = Translation.Translate("Title." & SourceName, SourceName, False)
    End Sub
End Class
Friend Class FeedSourceDefs
    Implements IEnumerable
    ''' <summary>
    ''' The four sources, in this fixed order, which both enumeration and DataTable follow.
    ''' </summary>
    Private eFeedSources() As iFeedSource = {New iFeedSource("Commercial"),
                                             New iFeedSource("Mill"),
                                             New iFeedSource("Standard"),
                                             New iFeedSource("User")}
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return eFeedSources.GetEnumerator
    End Function
    ''' <summary>
    ''' A linear search by name that returns the first match, or Nothing when no source has that
    ''' name.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal SourceName As String) As iFeedSource
        Get
            Dim vFeedSource As iFeedSource = Nothing
            Dim eFeedSource As iFeedSource
            For Each eFeedSource In eFeedSources
                If eFeedSource.SourceName = SourceName Then
                    vFeedSource = eFeedSource
                    Exit For
                End If
            Next eFeedSource
            Return vFeedSource
        End Get
    End Property
    ''' <summary>
    ''' Builds a new table on each read, with one row per source.
    ''' </summary>
    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim vTable As New DataTable
            Dim eFeedSource As iFeedSource
            vTable.Columns.Add("SourceName", GetType(System.String))
            vTable.Columns.Add("SourceTrans", GetType(System.String))
            For Each eFeedSource In eFeedSources
                vTable.Rows.Add()
                ' Rows.Add() appends an empty row, which is then filled through its index Count -
                ' 1.
                vTable.Rows(vTable.Rows.Count - 1)("SourceName") = eFeedSource.SourceName
                vTable.Rows(vTable.Rows.Count - 1)("SourceTrans") = eFeedSource.SourceTrans
            Next eFeedSource
            Return vTable
        End Get
    End Property
End Class
''' <summary>
''' Pairs a feed type name with its translated caption; class definitions inherit these two fields.
''' </summary>
Friend Class iFeedTypeDef
    Friend TypeName As String = ""
    Friend TypeTrans As String = ""
    Friend Sub New(ByVal iFeedType As String)
        TypeName = iFeedType
        TypeTrans = Translation.Translate("Title." & TypeName, TypeName, False)
    End Sub
End Class
Friend Class FeedTypeDef
    Implements IEnumerable
    ''' <summary>
    ''' The six feed types, in the order used for enumeration and for DataTable.
    ''' </summary>
    Private eFeedTypeDef() As iFeedTypeDef = {New iFeedTypeDef("ByProduct"),
                                              New iFeedTypeDef("Forage"),
                                              New iFeedTypeDef("Grain"),
                                              New iFeedTypeDef("TMR"),
                                              New iFeedTypeDef("Vitamin/Mineral"),
                                              New iFeedTypeDef("Water")}
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return eFeedTypeDef.GetEnumerator
    End Function
    ''' <summary>
    ''' Returns the first type with an exactly equal name, or Nothing when none matches.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal TypeName As String) As iFeedTypeDef
        Get
            Dim vFeedTypeDef As iFeedTypeDef = Nothing
            Dim eFeedTypeDef As iFeedTypeDef
            For Each eFeedTypeDef In Me.eFeedTypeDef
                If eFeedTypeDef.TypeName = TypeName Then
                    vFeedTypeDef = eFeedTypeDef
                    Exit For
                End If
            Next eFeedTypeDef
            Return vFeedTypeDef
        End Get
    End Property
    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim vTable As New DataTable
            Dim eFeedTypeDef As iFeedTypeDef
            vTable.Columns.Add("TypeName", GetType(System.String))
            vTable.Columns.Add("TypeTrans", GetType(System.String))
            For Each eFeedTypeDef In Me.eFeedTypeDef
                vTable.Rows.Add()
                vTable.Rows(vTable.Rows.Count - 1)("TypeName") = eFeedTypeDef.TypeName
                vTable.Rows(vTable.Rows.Count - 1)("TypeTrans") = eFeedTypeDef.TypeTrans
            Next eFeedTypeDef
            Return vTable
        End Get
    End Property
End Class
''' <summary>
''' Adds a class name, its translated caption and the integer PrFact to the type fields it inherits.
''' The base constructor also translates the type caption again for each class.
''' </summary>
Friend Class iFeedClassDef
    Inherits iFeedTypeDef
    Friend ClassName As String = ""
    Friend ClassTrans As String = ""
    Friend PrFact As Integer = 0
    Friend Sub New(ByVal iFeedType As String,
                   ByVal iFeedClass As String,
                   ByVal iPrFact As Integer)
        MyBase.New(iFeedType)
        ClassName = iFeedClass
        ClassTrans = Translation.Translate("Title." & ClassName, ClassName, False)
        PrFact = iPrFact
    End Sub
End Class
Friend Class FeedClassDef
    Implements IEnumerable
    ''' <summary>
    ''' Each class names one of the six type names listed in FeedTypeDef; several classes share a
    ''' type.
    ''' </summary>
    Private eFeedClassDef() As iFeedClassDef = {
        New iFeedClassDef("ByProduct", "BPAVG", 1),
        New iFeedClassDef("ByProduct", "BPF", 1),
        New iFeedClassDef("ByProduct", "BPGLY", 0),
        New iFeedClassDef("ByProduct", "BPS", 1),
        New iFeedClassDef("ByProduct", "FAN", 2),
        New iFeedClassDef("ByProduct", "FRI", 3),
        New iFeedClassDef("ByProduct", "FVEG", 2),
        New iFeedClassDef("ByProduct", "PAN", 4),
        New iFeedClassDef("ByProduct", "UREA", 0),
        New iFeedClassDef("Forage", "AHY", 1),
        New iFeedClassDef("Forage", "ASIL", 1),
        New iFeedClassDef("Forage", "BRASS", 1),
        New iFeedClassDef("Forage", "CS", 1),
        New iFeedClassDef("Forage", "CSP", 1),
        New iFeedClassDef("Forage", "GHY", 1),
        New iFeedClassDef("Forage", "GPAS", 1),
        New iFeedClassDef("Forage", "GRNSH", 1),
        New iFeedClassDef("Forage", "GRNSP", 1),
        New iFeedClassDef("Forage", "GRNSS", 1),
        New iFeedClassDef("Forage", "GSIL", 1),
        New iFeedClassDef("Forage", "LHY", 1),
        New iFeedClassDef("Forage", "LPST", 1),
        New iFeedClassDef("Forage", "LSIL", 1),
        New iFeedClassDef("Forage", "MHY", 1),
        New iFeedClassDef("Forage", "MSIL", 1),
        New iFeedClassDef("Forage", "SRHY", 1),
        New iFeedClassDef("Forage", "SRPS", 1),
        New iFeedClassDef("Forage", "SRSIL", 1),
        New iFeedClassDef("Forage", "STR", 1),
        New iFeedClassDef("Forage", "TRGP", 1),
        New iFeedClassDef("Forage", "TRHY", 1),
        New iFeedClassDef("Forage", "TRSIL", 1),
        New iFeedClassDef("Grain", "GRN", 1),
        New iFeedClassDef("TMR", "TMR", 1),
        New iFeedClassDef("Vitamin/Mineral", "ADD", 0),
        New iFeedClassDef("Vitamin/Mineral", "MIN", 0),
        New iFeedClassDef("Vitamin/Mineral", "VIT", 0),
        New iFeedClassDef("Water", "WATER", 0)}
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return eFeedClassDef.GetEnumerator
    End Function
    ''' <summary>
    ''' Looks up by class name only, returning the first match or Nothing.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal ClassName As String) As iFeedClassDef
        Get
            Dim vFeedClassDef As iFeedClassDef = Nothing
            Dim eFeedClassDef As iFeedClassDef
            For Each eFeedClassDef In Me.eFeedClassDef
                If eFeedClassDef.ClassName = ClassName Then
                    vFeedClassDef = eFeedClassDef
                    Exit For
                End If
            Next eFeedClassDef
            Return vFeedClassDef
        End Get
    End Property
    ''' <summary>
    ''' An empty FeedType returns every class. Otherwise only classes of that type are included, so
    ''' "Grain" gives the single GRN row, and an unknown type gives a table with its columns but no
    ''' rows.
    ''' </summary>
    Friend ReadOnly Property DataTable(Optional ByVal FeedType As String = "") As DataTable
        Get
            Dim vTable As New DataTable
            Dim eFeedClassDef As iFeedClassDef
            vTable.Columns.Add("ClassName", GetType(System.String))
            vTable.Columns.Add("ClassTrans", GetType(System.String))
            vTable.Columns.Add("TypeName", GetType(System.String))
            vTable.Columns.Add("TypeTrans", GetType(System.String))
            vTable.Columns.Add("PrFact", GetType(Integer))
            For Each eFeedClassDef In Me.eFeedClassDef
                If FeedType = "" Or FeedType = eFeedClassDef.TypeName Then
                    vTable.Rows.Add()
                    vTable.Rows(vTable.Rows.Count - 1)("ClassName") = eFeedClassDef.ClassName
                    vTable.Rows(vTable.Rows.Count - 1)("ClassTrans") = eFeedClassDef.ClassTrans
                    vTable.Rows(vTable.Rows.Count - 1)("TypeName") = eFeedClassDef.TypeName
                    vTable.Rows(vTable.Rows.Count - 1)("TypeTrans") = eFeedClassDef.TypeTrans
                    vTable.Rows(vTable.Rows.Count - 1)("PrFact") = eFeedClassDef.PrFact
                End If
            Next eFeedClassDef
            Return vTable
        End Get
    End Property
End Class
