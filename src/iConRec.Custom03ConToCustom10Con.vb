' Eight Decimal properties, Custom03Con through Custom10Con, each forward to the _TotRec entry
' keyed by the property's own name. The shared _PropertyName setting decides which member of that
' entry a get or set uses: DispValue, BalnValue, or DataValue for any other setting. The same
' property can therefore return three different numbers depending on that setting at the time of
' the call. Only a DispValue read is rounded, to the entry's own Precision, and every setter
' stores Value unrounded.
Partial Class iConRec
    Public Property Custom03Con() As Decimal
        Get
            ' fld is declared As Object, so its members are resolved at run time. This needs
            ' Option Strict Off, and a misspelled member fails only when the line runs.
            Dim fld As Object = _TotRec("Custom03Con")
            ' DispValue is tested first, then BalnValue, and any other _PropertyName value falls
            ' through to DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the late-bound DispValue, then Math.Round(Decimal, Integer) rounds
                ' to fld.Precision places, half to even, so 2.345 with Precision 2 gives 2.34
                ' while 2.355 gives 2.36; a Precision outside 0 to 28 throws
                ' ArgumentOutOfRangeException.
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' No rounding on this branch; the late-bound value is converted to Decimal only on
                ' return, so a non-numeric value throws InvalidCastException here.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' The written value is not rounded, so setting 1.005 under DispValue on an entry with
            ' Precision 2 reads back as 1.00 under the same setting.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom03Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom03Con").BalnValue = Value
            Else
                _TotRec("Custom03Con").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same three-way read and write as Custom03Con, differing only in the key; the key literal
    ''' must match in the getter and all three setter branches, or a read and a write would reach
    ''' different entries.
    ''' </summary>
    Public Property Custom04Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom04Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom04Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom04Con").BalnValue = Value
            Else
                _TotRec("Custom04Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom05Con() As Decimal
        Get
            ' The getter fetches the entry once into fld, while each setter branch indexes _TotRec
            ' again by the literal key.
            Dim fld As Object = _TotRec("Custom05Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom05Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom05Con").BalnValue = Value
            Else
                _TotRec("Custom05Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom06Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom06Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision is read from the entry on every call, so changing it changes later
                ' DispValue reads without changing the stored value.
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom06Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom06Con").BalnValue = Value
            Else
                _TotRec("Custom06Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom07Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom07Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' BalnValue is returned as stored, even when it carries more decimal places than
                ' the entry's Precision.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom07Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom07Con").BalnValue = Value
            Else
                _TotRec("Custom07Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom08Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom08Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' The setter branches on _PropertyName at the time of the write, so switching the
            ' setting between a set and a get reads a different member than the one just written.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom08Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom08Con").BalnValue = Value
            Else
                _TotRec("Custom08Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom09Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom09Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom09Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom09Con").BalnValue = Value
            Else
                ' DataValue is the fallback target for writes as well as reads, so any unlisted
                ' _PropertyName setting writes here.
                _TotRec("Custom09Con").DataValue = Value
            End If
        End Set
    End Property
    Public Property Custom10Con() As Decimal
        Get
            Dim fld As Object = _TotRec("Custom10Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' As in every getter, only this DispValue path applies Precision.
                Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom10Con").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom10Con").BalnValue = Value
            Else
                ' The final branch, as in the other setters, stores Value into DataValue
                ' unchanged.
                _TotRec("Custom10Con").DataValue = Value
            End If
        End Set
    End Property
End Class
