' Exposes eight numeric fields of the feed record as Decimal properties. Each one is a thin
' accessor over the field object that _FeedRec returns for a matching key string. The shared
' _PropertyName setting decides, on every get and set, which of three values on that field is
' used: DispValue, BalnValue, or DataValue for any other setting. Callers must set _PropertyName
' before reading or writing, because the same property yields different numbers under different
' modes. Member access on the field objects is late bound, so a missing member or an unconvertible
' value fails only at run time.
Partial Friend Class iFeedRec

    Public Property NFCAmt() As Decimal
        Get
            ' The field is fetched once and held as Object, so DispValue, Precision and the other
            ' members are resolved at run time rather than checked when compiling.
            Dim fld As Object = _FeedRec("NFCAmt")
            If _PropertyName = ePropertyName.DispValue Then
                ' Only the display path rounds. Math.Round on a Decimal rounds half to even, so a
                ' DispValue of 12.3456 with Precision 2 returns 12.35, while 2.345 returns 2.34.
                ' Precision must convert to an integer from 0 to 28, or Math.Round throws.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                ' Any _PropertyName other than DispValue or BalnValue lands here, so DataValue is
                ' the default slot.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' The setter writes into exactly one slot and does no rounding. The field's other two
            ' values stay as they were, so a display edit does not by itself change DataValue in
            ' this code.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("NFCAmt").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("NFCAmt").BalnValue = Value
            Else
                _FeedRec("NFCAmt").DataValue = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the same three-way dispatch as NFCAmt, keyed on "NFCPct". The key string is a
    ''' literal that is separate from the property name, so the two must be kept in step by hand.
    ''' </summary>
    Public Property NFCPct() As Decimal
        Get
            Dim fld As Object = _FeedRec("NFCPct")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("NFCPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("NFCPct").BalnValue = Value
            Else
                _FeedRec("NFCPct").DataValue = Value
            End If
        End Set
    End Property


    Public Property NFCDigPct() As Decimal
        Get
            Dim fld As Object = _FeedRec("NFCDigPct")
            If _PropertyName = ePropertyName.DispValue Then
                ' With a Precision of 0, half-to-even rounding turns a DispValue of 4.5 into 4 and
                ' 5.5 into 6.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("NFCDigPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("NFCDigPct").BalnValue = Value
            Else
                _FeedRec("NFCDigPct").DataValue = Value
            End If
        End Set
    End Property


    Public Property NiacinRat() As Decimal
        Get
            Dim fld As Object = _FeedRec("NiacinRat")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' The balance value comes back unrounded, so it can carry more decimal places than
                ' the same field shows in display mode.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("NiacinRat").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("NiacinRat").BalnValue = Value
            Else
                _FeedRec("NiacinRat").DataValue = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' The getter and setter each do their own lookup, so renaming this key means changing all four
    ''' "OchRat" literals together.
    ''' </summary>
    Public Property OchRat() As Decimal
        Get
            Dim fld As Object = _FeedRec("OchRat")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("OchRat").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("OchRat").BalnValue = Value
            Else
                _FeedRec("OchRat").DataValue = Value
            End If
        End Set
    End Property


    Public Property OmegaPct() As Decimal
        Get
            Dim fld As Object = _FeedRec("OmegaPct")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("OmegaPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("OmegaPct").BalnValue = Value
            Else
                _FeedRec("OmegaPct").DataValue = Value
            End If
        End Set
    End Property


    Public Property PrFact() As Decimal
        Get
            Dim fld As Object = _FeedRec("PrFact")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                ' BalnValue and DataValue are converted to Decimal on return. A field holding
                ' Nothing yields 0, and a non-numeric string throws InvalidCastException.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("PrFact").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("PrFact").BalnValue = Value
            Else
                _FeedRec("PrFact").DataValue = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Like the other seven, this accessor keeps the DispValue branch as the only one that rounds.
    ''' Reading in display mode and writing the result back therefore stores the rounded figure.
    ''' </summary>
    Public Property PheF1() As Decimal
        Get
            Dim fld As Object = _FeedRec("PheF1")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("PheF1").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("PheF1").BalnValue = Value
            Else
                _FeedRec("PheF1").DataValue = Value
            End If
        End Set
    End Property


End Class
