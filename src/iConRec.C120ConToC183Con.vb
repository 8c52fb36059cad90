' Exposes eight Decimal totals, each backed by the entry of the same name in _TotRec, and picks
' one of three value slots on that entry. The shared _PropertyName setting chooses the slot for
' every get and set: DispValue, BalnValue, or DataValue for any other setting. Callers set
' _PropertyName first and then read or write a property, and that choice applies to every later
' access until it changes. Entries are held as Object, so slot and Precision lookups are
' late-bound and resolved at run time.
Option Explicit On

Partial Friend Class iConRec

#Region " Members "

    ''' <summary>
    ''' The key string passed to _TotRec matches the property name; the two must change together to
    ''' keep this property tied to the same entry.
    ''' </summary>
    Public Property C120Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C120Con")
            ' Only the display slot is rounded, and only on read, to the entry's Precision digits
            ' with Math.Round's default banker's rounding: a display value of 12.345 with
            ' Precision 2 returns 12.34, and 12.355 returns 12.36. A Precision outside 0 to 28
            ' makes Math.Round throw.
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            ' Balance and data slots come back unrounded, converted to Decimal at run time.
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            ' A display-mode write stores the value as given, without rounding, and exits before
            ' the data slot, so each set touches exactly one slot.
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C120Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C120Con").BalnValue = value : Exit Property
            ' Reached for any _PropertyName value other than the two handled above.
            _TotRec("C120Con").DataValue = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as C120Con against its own entry; a change to the mode handling has to be
    ''' repeated in each property here to keep them consistent.
    ''' </summary>
    Public Property C140Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C140Con")
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C140Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C140Con").BalnValue = value : Exit Property
            _TotRec("C140Con").DataValue = value
        End Set
    End Property
    Public Property C160Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C160Con")
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C160Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C160Con").BalnValue = value : Exit Property
            _TotRec("C160Con").DataValue = value
        End Set
    End Property
    Public Property C161Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C161Con")
            ' A display value written as 3.14159 reads back as 3.14 when Precision is 2, because
            ' the set above it stores the full value and only this read rounds.
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C161Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C161Con").BalnValue = value : Exit Property
            _TotRec("C161Con").DataValue = value
        End Set
    End Property
    Public Property C180Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C180Con")
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C180Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C180Con").BalnValue = value : Exit Property
            _TotRec("C180Con").DataValue = value
        End Set
    End Property
    Public Property C181Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C181Con")
            ' The mode checks run in a fixed order, display first, then balance, so a mode that
            ' matched neither returns the data slot.
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C181Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C181Con").BalnValue = value : Exit Property
            _TotRec("C181Con").DataValue = value
        End Set
    End Property
    Public Property C182Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C182Con")
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C182Con").DispValue = value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C182Con").BalnValue = value : Exit Property
            _TotRec("C182Con").DataValue = value
        End Set
    End Property
    Public Property C183Con() As Decimal
        Get
            Dim vField As Object
            vField = _TotRec("C183Con")
            ' As in the other getters, rounding uses the entry's own Precision, so two entries
            ' holding equal display values can read back differently.
            If _PropertyName = ePropertyName.DispValue Then Return System.Math.Round(CDec(vField.DispValue), vField.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return vField.BalnValue
            Return vField.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("C183Con").DispValue = value : Exit Property
            ' A balance-mode write leaves the display and data slots of the entry unchanged.
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("C183Con").BalnValue = value : Exit Property
            _TotRec("C183Con").DataValue = value
        End Set
    End Property

#End Region

End Class
