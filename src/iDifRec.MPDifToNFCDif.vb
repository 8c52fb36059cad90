' Exposes eight decimal totals held in the shared _TotRec field collection, each property bound to
' one field by a fixed string key. Every getter and setter picks one of three slots on that field
' object from the shared _PropertyName mode: DispValue, BalnValue, or DataValue for any other
' mode. Callers must set _PropertyName before touching a property, because the same property reads
' or writes a different slot under each mode. The field objects are typed as Object, so their
' members are resolved by late binding at run time.
Partial Friend Class iDifRec
    ''' <summary>
    ''' Getter pattern shared by every property below: only display reads are rounded, using the
    ''' field's own Precision.
    ''' </summary>
    Public Property MPDif() As Decimal
        Get
            Dim fld As Object = _TotRec("MPDif")
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal rounds midpoints to even by default, so 12.3456 at
                ' Precision 2 gives 12.35, but 2.345 gives 2.34 rather than 2.35.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data reads are returned unrounded and converted to Decimal through
                ' late binding.
                Return fld.BalnValue
            Else
                ' Any mode other than DispValue or BalnValue lands here, so an unexpected mode
                ' silently reads the raw data slot.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Writes store Value exactly as passed, even in display mode; rounding happens only
            ' when the value is read back.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("MPDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("MPDif").BalnValue = Value
            Else
                _TotRec("MPDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same three-way mode routing as MPDif, bound to the "NaDif" key; the key string must match a
    ''' field present in _TotRec.
    ''' </summary>
    Public Property NaDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NaDif")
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
                _TotRec("NaDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NaDif").BalnValue = Value
            Else
                _TotRec("NaDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NDFDif" field, and the property name and key string stay
    ''' identical.
    ''' </summary>
    Public Property NDFDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NDFDif")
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
                _TotRec("NDFDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFDif").BalnValue = Value
            Else
                _TotRec("NDFDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NDFEffDif" field.
    ''' </summary>
    Public Property NDFEffDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NDFEffDif")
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
                _TotRec("NDFEffDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFEffDif").BalnValue = Value
            Else
                _TotRec("NDFEffDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NegDif" field.
    ''' </summary>
    Public Property NegDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NegDif")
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
                _TotRec("NegDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NegDif").BalnValue = Value
            Else
                _TotRec("NegDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NelDif" field.
    ''' </summary>
    Public Property NelDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NelDif")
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
                _TotRec("NelDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NelDif").BalnValue = Value
            Else
                _TotRec("NelDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NemDif" field.
    ''' </summary>
    Public Property NemDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NemDif")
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
                _TotRec("NemDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NemDif").BalnValue = Value
            Else
                _TotRec("NemDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the MPDif pattern for the "NFCDif" field, the last of the eight totals exposed here.
    ''' </summary>
    Public Property NFCDif() As Decimal
        Get
            Dim fld As Object = _TotRec("NFCDif")
            If _PropertyName = ePropertyName.DispValue Then
                ' As in the other getters, a display read of 7.125 at Precision 2 returns 7.12
                ' because the midpoint goes to the even digit.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Each branch looks up the field in _TotRec again rather than reusing one reference,
            ' so the write goes to whatever object the key maps to at that moment.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("NFCDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NFCDif").BalnValue = Value
            Else
                ' Outside display and balance modes the raw data slot is overwritten directly.
                _TotRec("NFCDif").DataValue = Value
            End If
        End Set
    End Property
End Class
