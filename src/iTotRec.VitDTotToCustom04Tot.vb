Imports NittanyCow.ObjectOutputTd
Imports NittanyCowCli
Partial Friend Class iTotRec
#Region "TOT FIELDS"
    ''' <summary>
    ''' All eight totals repeat this same three-way pattern. A change to the mode handling has to be
    ''' made in every getter and setter.
    ''' </summary>
    Public Property VitDTot() As Decimal
        Get
            ' The field is fetched once, so the display value and its Precision come from the same
            ' entry.
            Dim CurrField = _TotRec("VitDTot")
            ' The mode comes from the shared _PropertyName field, read fresh on every access, so
            ' one setting of it decides which stored value all eight totals read and write until
            ' it changes again.
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal rounds half to even by default. With Precision 2, 2.345
                ' gives 2.34 and 2.355 gives 2.36. A Precision outside 0 to 28 throws
                ' ArgumentOutOfRangeException.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance values come back unrounded.
                Return CurrField.BalnValue
            End If
            ' Any mode other than DispValue or BalnValue falls through to the raw data value.
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            ' The mode is checked again at write time, and each call assigns only one of the
            ' entry's three values, leaving the other two as this setter found them.
            If _PropertyName = ePropertyName.DispValue Then
                ' The value is stored as given, with no rounding here. A later read in display
                ' mode can therefore return a different number than was set.
                _TotRec("VitDTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' A balance written here reads back unchanged while the mode stays BalnValue,
                ' because the getter returns it without rounding.
                _TotRec("VitDTot").BalnValue = Value
            Else
                ' As in the getter, every mode other than DispValue or BalnValue writes the raw
                ' data value.
                _TotRec("VitDTot").DataValue = Value
            End If
        End Set

    End Property
    ''' <summary>
    ''' Same shape keyed by "VitETot"; the string literal is the only link between this property and
    ''' its entry in _TotRec, so renaming one without the other breaks the pairing.
    ''' </summary>
    Public Property VitETot() As Decimal
        Get
            Dim CurrField = _TotRec("VitETot")
            If _PropertyName = ePropertyName.DispValue Then
                ' Worked example with Precision 0: a DispValue of 2.5 reads as 2 and 3.5 reads as
                ' 4, since ties go to the even digit.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            ' Unlike the getter, the setter does not cache the entry; it looks up
            ' _TotRec("VitETot") inside the branch it takes, so there is still one lookup per
            ' write.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitETot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitETot").BalnValue = Value
            Else
                _TotRec("VitETot").DataValue = Value
            End If
        End Set

    End Property
    Public Property ZarTot() As Decimal
        Get
            Dim CurrField = _TotRec("ZarTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the stored display value to Decimal before rounding, and the
                ' Precision used is the one held by the same "ZarTot" entry.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            ' Setting 1.005 here and reading it back with Precision 2 returns 1.00, not 1.01,
            ' because rounding happens only on read and uses half to even.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZarTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZarTot").BalnValue = Value
            Else
                _TotRec("ZarTot").DataValue = Value
            End If
        End Set

    End Property
    Public Property ZnTot() As Decimal
        Get
            Dim CurrField = _TotRec("ZnTot")
            ' Precision belongs to each entry, so two totals holding the same display value can
            ' read back with different numbers of decimal places.
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZnTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZnTot").BalnValue = Value
            Else
                ' Data mode bypasses Precision on both write and read, so the value set here is
                ' the value returned in that mode.
                _TotRec("ZnTot").DataValue = Value
            End If
        End Set

    End Property
    ''' <summary>
    ''' The four custom totals copy the same pattern under keys "Custom01Tot" to "Custom04Tot";
    ''' adding another needs a matching key in _TotRec and another copy of this block.
    ''' </summary>
    Public Property Custom01Tot() As Decimal
        Get
            Dim CurrField = _TotRec("Custom01Tot")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 3, a DispValue of 7.12345 reads as 7.123, since the first dropped
                ' digit is below 5 and no tie arises.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom01Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Writing a balance in BalnValue mode does not touch the display or data value, so
                ' switching the mode afterwards reads those untouched values.
                _TotRec("Custom01Tot").BalnValue = Value
            Else
                _TotRec("Custom01Tot").DataValue = Value
            End If
        End Set

    End Property
    Public Property Custom02Tot() As Decimal
        Get
            Dim CurrField = _TotRec("Custom02Tot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom02Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom02Tot").BalnValue = Value
            Else
                _TotRec("Custom02Tot").DataValue = Value
            End If
        End Set

    End Property
    Public Property Custom03Tot() As Decimal
        Get
            Dim CurrField = _TotRec("Custom03Tot")
            If _PropertyName = ePropertyName.DispValue Then
                ' The Decimal type keeps up to 28 decimal places, so a rounded result never gains
                ' digits; it only drops them beyond Precision.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom03Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom03Tot").BalnValue = Value
            Else
                _TotRec("Custom03Tot").DataValue = Value
            End If
        End Set

    End Property
    Public Property Custom04Tot() As Decimal
        Get
            Dim CurrField = _TotRec("Custom04Tot")
            If _PropertyName = ePropertyName.DispValue Then
                ' Negative ties also go to even: with Precision 1, a DispValue of -0.25 reads as
                ' -0.2 and -0.35 reads as -0.4.
                Return Math.Round(CDec(CurrField.DispValue), CurrField.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CurrField.BalnValue
            End If
            Return CurrField.DataValue
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom04Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom04Tot").BalnValue = Value
            Else
                ' This final fallback is reached for every mode value other than DispValue and
                ' BalnValue, matching the getter's fallthrough, so reads and writes in such a mode
                ' use the same stored value.
                _TotRec("Custom04Tot").DataValue = Value
            End If
        End Set

    End Property

#End Region

End Class
