' Exposes eight Decimal properties, each backed by the _TotRec entry whose key matches the
' property's own name. The shared _PropertyName field works as a mode switch that callers set
' before any get or set, choosing DispValue, BalnValue or DataValue. Every property here follows
' that same mode, so one change to it redirects all eight at once. Reads in DispValue mode are
' rounded to the entry's Precision, while writes in that mode store the value as given.
Option Strict Off
Option Explicit On

Partial Friend Class iConRec

    ''' <summary>
    ''' The getter looks the key up once through With, while the setter repeats the lookup in each
    ''' branch, so all four key strings must match exactly or reads and writes would reach different
    ''' entries.
    ''' </summary>
    Public Property StarchCon() As Decimal
        Get
            With _TotRec("StarchCon")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Math.Round on a Decimal uses banker's rounding by default, so with Precision
                    ' 2 a stored 2.345 reads back as 2.34 and 2.355 as 2.36; a Precision outside 0
                    ' to 28 makes Math.Round throw.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    ' Any mode other than DispValue and BalnValue falls through here, so an
                    ' unexpected _PropertyName value reads the data value.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' No rounding is applied on write, so a value set in display mode keeps full
                ' precision and only comes back rounded when read.
                _TotRec("StarchCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchCon").BalnValue = Value
            Else
                _TotRec("StarchCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The mode is read at call time, so changing _PropertyName between a set and a get reads a
    ''' different slot from the one written.
    ''' </summary>
    Public Property StarchDegCon() As Decimal
        Get
            With _TotRec("StarchDegCon")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec makes sure the Decimal overload of Math.Round is used, whatever type
                    ' DispValue holds, so the result keeps the property's Decimal type.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("StarchDegCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchDegCon").BalnValue = Value
            Else
                ' As in the getter, every mode that is neither DispValue nor BalnValue writes
                ' DataValue.
                _TotRec("StarchDegCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on StarchDigCon.
    ''' </summary>
    Public Property StarchDigCon() As Decimal
        Get
            With _TotRec("StarchDigCon")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With Precision 0 this returns a whole number, for example 3.5 reads as 4 and
                    ' 2.5 as 2 under banker's rounding.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("StarchDigCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchDigCon").BalnValue = Value
            Else
                _TotRec("StarchDigCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on SugarCon.
    ''' </summary>
    Public Property SugarCon() As Decimal
        Get
            With _TotRec("SugarCon")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' Balance values are returned unrounded, even though display values for the
                    ' same entry are rounded.
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("SugarCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("SugarCon").BalnValue = Value
            Else
                _TotRec("SugarCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on T2Con.
    ''' </summary>
    Public Property T2Con() As Decimal
        Get
            With _TotRec("T2Con")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("T2Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("T2Con").BalnValue = Value
            Else
                _TotRec("T2Con").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on TDNCon.
    ''' </summary>
    Public Property TDNCon() As Decimal
        Get
            With _TotRec("TDNCon")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("TDNCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("TDNCon").BalnValue = Value
            Else
                _TotRec("TDNCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on ThrCon.
    ''' </summary>
    Public Property ThrCon() As Decimal
        Get
            With _TotRec("ThrCon")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ThrCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ThrCon").BalnValue = Value
            Else
                _TotRec("ThrCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the StarchCon pattern, keyed on TrpCon.
    ''' </summary>
    Public Property TrpCon() As Decimal
        Get
            With _TotRec("TrpCon")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("TrpCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("TrpCon").BalnValue = Value
            Else
                ' The fallback branch writes DataValue for any mode value it does not recognise,
                ' matching the getter's fallback read.
                _TotRec("TrpCon").DataValue = Value
            End If
        End Set
    End Property

End Class
