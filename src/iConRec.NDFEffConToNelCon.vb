Partial Friend Class iConRec

    ''' <summary>
    ''' Each property follows the same pattern under its own item key. The key string must match in
    ''' the getter and in all three setter branches, or reads and writes reach different items.
    ''' </summary>
    Public Property NDFEffCon() As Decimal
        Get
            ' The getter looks the item up once and then returns one of its three values. The
            ' field _PropertyName chooses which one, and every property in this class shares that
            ' field, so it must hold the wanted mode before the read.
            Dim o = _TotRec.Item("NDFEffCon")
            If _PropertyName = ePropertyName.DispValue Then
                ' Rounding happens only on read, to o.Precision places. Math.Round on a Decimal
                ' rounds a midpoint to the even digit, so 2.345 at precision 2 gives 2.34 and
                ' 2.355 gives 2.36. A precision outside 0 to 28 throws
                ' ArgumentOutOfRangeException.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data values are returned exactly as stored, with no rounding.
                Return o.BalnValue
            Else
                ' Any _PropertyName other than DispValue and BalnValue falls through to here, so
                ' DataValue is the default value for reads.
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The setter tests the same mode in the same order as the getter, so a write followed
            ' by a read under one mode meets the same value. A write under one mode leaves the
            ' item's other two values unchanged.
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored unrounded and rounded again on each read. A value
                ' set with more places than Precision therefore reads back shorter, while the
                ' stored value keeps every place.
                _TotRec.Item("NDFEffCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDFEffCon").BalnValue = value
            Else
                ' As in the getter, every mode other than DispValue and BalnValue writes
                ' DataValue.
                _TotRec.Item("NDFEffCon").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' NDF00to01Con and each property after it repeat NDFEffCon's pattern exactly. Each one works
    ''' under the item key that matches its own property name.
    ''' </summary>
    Public Property NDF00to01Con() As Decimal
        Get
            Dim o = _TotRec.Item("NDF00to01Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts whatever DispValue holds to Decimal before Math.Round. A value
                ' that CDec cannot convert throws InvalidCastException instead of returning.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' Here is an example. With _PropertyName at BalnValue, assigning 3.5 changes only
            ' BalnValue. If the mode is then switched to DispValue, a read returns the item's
            ' earlier display value, not 3.5.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NDF00to01Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDF00to01Con").BalnValue = value
            Else
                _TotRec.Item("NDF00to01Con").DataValue = value
            End If
        End Set
    End Property
    Public Property NDF01to08Con() As Decimal
        Get
            Dim o = _TotRec.Item("NDF01to08Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision is read from the item on every call. A change to Precision therefore
                ' alters what this getter returns, even with no new write to the value.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NDF01to08Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDF01to08Con").BalnValue = value
            Else
                _TotRec.Item("NDF01to08Con").DataValue = value
            End If
        End Set
    End Property
    Public Property NDF08to19Con() As Decimal
        Get
            Dim o = _TotRec.Item("NDF08to19Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' Here is a worked case. With DispValue at 7.1284 and Precision at 2, this returns
                ' 7.13. With Precision at 0, it returns 7.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NDF08to19Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDF08to19Con").BalnValue = value
            Else
                _TotRec.Item("NDF08to19Con").DataValue = value
            End If
        End Set
    End Property
    Public Property NDF19to99Con() As Decimal
        Get
            ' Each access goes through _TotRec.Item again, in the getter and in every setter
            ' branch. Whatever item _TotRec holds under this key at the time of the call is the
            ' one that is read or written.
            Dim o = _TotRec.Item("NDF19to99Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NDF19to99Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDF19to99Con").BalnValue = value
            Else
                _TotRec.Item("NDF19to99Con").DataValue = value
            End If
        End Set
    End Property
    Public Property NDICPCon() As Decimal
        Get
            Dim o = _TotRec.Item("NDICPCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data reads skip Precision. Under BalnValue or DataValue mode, the
                ' result can therefore carry more decimal places than the display value would
                ' show.
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NDICPCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NDICPCon").BalnValue = value
            Else
                _TotRec.Item("NDICPCon").DataValue = value
            End If
        End Set
    End Property
    Public Property NegCon() As Decimal
        Get
            Dim o = _TotRec.Item("NegCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The setter stores the given value as it is, with no rounding and no range check in
            ' any branch.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("NegCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NegCon").BalnValue = value
            Else
                _TotRec.Item("NegCon").DataValue = value
            End If
        End Set
    End Property
    Public Property NelCon() As Decimal
        Get
            Dim o = _TotRec.Item("NelCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return o.BalnValue
            Else
                Return o.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' NelCon follows the same rules as the properties above it. Only a read under
                ' DispValue mode rounds, and only the value selected by the current mode is
                ' written.
                _TotRec.Item("NelCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("NelCon").BalnValue = value
            Else
                _TotRec.Item("NelCon").DataValue = value
            End If
        End Set
    End Property

End Class
