' Exposes eight Decimal properties that each read and write one named entry of _TotRec, looked up
' by a string key equal to the property's own name. The shared member _PropertyName picks which of
' the entry's three values a get returns and a set updates: DispValue, BalnValue or DataValue.
' Callers therefore set _PropertyName first, and the same property can yield different data
' depending on that mode. Only a DispValue get rounds, using the entry's Precision; every set
' stores the value as given.
Partial Class iConRec


#Region " Public Properties "

    ''' <summary>
    ''' Pairs with the _TotRec entry keyed "LysCon". Renaming the property or the key string without
    ''' the other breaks that pairing, since the string is the only link between them.
    ''' </summary>
    Public Property LysCon() As Decimal
        Get
            ' With evaluates the dictionary-style lookup once, and every branch of the get then
            ' works on that same entry.
            With _TotRec("LysCon")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec converts DispValue before Math.Round applies Precision decimal places
                    ' with the default to-even rule. For example, 2.456 at Precision 2 gives 2.46,
                    ' while 2.345 gives 2.34.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    ' Any mode other than DispValue or BalnValue falls through to DataValue, so an
                    ' unrecognised mode reads the data value rather than failing.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The value is stored unrounded, so a later DispValue get can differ from what was
                ' set. Setting 1.005 with Precision 2 reads back as 1.00.
                _TotRec("LysCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("LysCon").BalnValue = Value
            Else
                ' As in the get, every mode not matched above writes DataValue, which keeps the
                ' setter's branches aligned with the getter's.
                _TotRec("LysCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mode-switched accessor as LysCon, bound to the "MECon" entry. Rounding, fall-through
    ''' and unrounded storage behave identically.
    ''' </summary>
    Public Property MECon() As Decimal
        Get
            With _TotRec("MECon")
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
                _TotRec("MECon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("MECon").BalnValue = Value
            Else
                _TotRec("MECon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "MetCon" entry. The get and set branch on _PropertyName in the same order, so a
    ''' value written in one mode is read back only in that mode.
    ''' </summary>
    Public Property MetCon() As Decimal
        Get
            With _TotRec("MetCon")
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
                _TotRec("MetCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("MetCon").BalnValue = Value
            Else
                _TotRec("MetCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "MgCon" entry, with a rounded get only when _PropertyName is DispValue.
    ''' </summary>
    Public Property MgCon() As Decimal
        Get
            With _TotRec("MgCon")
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
                _TotRec("MgCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("MgCon").BalnValue = Value
            Else
                _TotRec("MgCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "MnCon" entry. Its BalnValue and DataValue branches return the stored value
    ''' with no rounding.
    ''' </summary>
    Public Property MnCon() As Decimal
        Get
            With _TotRec("MnCon")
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
                _TotRec("MnCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("MnCon").BalnValue = Value
            Else
                _TotRec("MnCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "NaCon" entry, following the same three-way mode switch as the other properties
    ''' here.
    ''' </summary>
    Public Property NaCon() As Decimal
        Get
            With _TotRec("NaCon")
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
                _TotRec("NaCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NaCon").BalnValue = Value
            Else
                _TotRec("NaCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "NDFCon" entry, which is separate from the "NDFDigCon" entry below. Writing one
    ''' does not change the other in the shown code.
    ''' </summary>
    Public Property NDFCon() As Decimal
        Get
            With _TotRec("NDFCon")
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
                _TotRec("NDFCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFCon").BalnValue = Value
            Else
                _TotRec("NDFCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bound to the "NDFDigCon" entry. Like every property in this region, its result depends on
    ''' _PropertyName at the moment of the call.
    ''' </summary>
    Public Property NDFDigCon() As Decimal
        Get
            With _TotRec("NDFDigCon")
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
                ' DispValue mode writes only the display value, leaving the entry's BalnValue and
                ' DataValue unchanged.
                _TotRec("NDFDigCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFDigCon").BalnValue = Value
            Else
                _TotRec("NDFDigCon").DataValue = Value
            End If
        End Set
    End Property

#End Region

End Class
