Partial Class iReqRec
    ''' <summary>
    ''' Each get or set works on one of three values held by the "IleReq" entry of _TotRec. The
    ''' shared _PropertyName mode picks which one, so callers must set that mode first. The same
    ''' call returns a different figure once the mode changes.
    ''' </summary>
    Public Property IleReq() As Decimal
        Get
            ' Declared As Object so DispValue, Precision, BalnValue and DataValue are bound late.
            ' A member missing on the entry fails only at run time, not at compile time.
            Dim oReq As Object = _TotRec.Item("IleReq")
            ' Any mode other than DispValue or BalnValue falls through to DataValue, including any
            ' value the enum gains later.
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on Decimal rounds midpoints to even: with Precision 2, 2.345 gives
                ' 2.34 and 2.355 gives 2.36. Precision must lie between 0 and 28 or Round throws.
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Returned without rounding. The Object result is converted to Decimal on return,
                ' so a value that cannot convert throws here rather than at the caller.
                Return oReq.BalnValue
            Else
                ' Like BalnValue, DataValue comes back unrounded and is converted to Decimal on
                ' return, so the full stored precision reaches the caller.
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' The display figure is passed to the entry unrounded. Rounding happens only in the
            ' getter, on every read.
            If _PropertyName = ePropertyName.DispValue Then
                ' Only the value for the current mode changes; the other two on the entry keep
                ' what they held. Writing 2.345 here and then reading in BalnValue mode still
                ' returns the earlier balance figure.
                _TotRec.Item("IleReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("IleReq").BalnValue = Value
            Else
                ' The entry is looked up again in each branch rather than reused from a local.
                ' Each write therefore goes to whatever _TotRec holds under the key at that
                ' moment.
                _TotRec.Item("IleReq").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' KReq through MnReq repeat the IleReq pattern exactly; only the key string differs, and it
    ''' must match the property name.
    ''' </summary>
    Public Property KReq() As Decimal
        Get
            ' The key must name an entry present in _TotRec. It is looked up anew on every get and
            ' set, and this class keeps no copy of the entry or its values.
            Dim oReq As Object = _TotRec.Item("KReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision arrives as Object, and the Integer argument of Round is resolved at
                ' run time. With Precision 1, 0.25 gives 0.2 and 0.35 gives 0.4.
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("KReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("KReq").BalnValue = Value
            Else
                _TotRec.Item("KReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property LeuReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("LeuReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, display mode reads 2.5 as 2 and 3.5 as 4, while DataValue mode
                ' still returns 2.5 and 3.5.
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A display write followed by a display read can differ from what was written.
                ' 1.005 stored with Precision 2 reads back as 1.00, because the midpoint rounds to
                ' the even digit 0.
                _TotRec.Item("LeuReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("LeuReq").BalnValue = Value
            Else
                _TotRec.Item("LeuReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property LysReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("LysReq")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' BalnValue reads keep every stored digit, so a balance of 12.3456 comes back
                ' whole even where the display precision is 2.
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("LysReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("LysReq").BalnValue = Value
            Else
                _TotRec.Item("LysReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property MEReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("MEReq")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("MEReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("MEReq").BalnValue = Value
            Else
                ' Writing in DataValue mode does not change what display mode shows. The display
                ' getter rounds DispValue, never DataValue, so the two can drift apart.
                _TotRec.Item("MEReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property MetReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("MetReq")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("MetReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("MetReq").BalnValue = Value
            Else
                _TotRec.Item("MetReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property MgReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("MgReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 3, display mode turns 0.0125 into 0.012 and 0.0135 into 0.014.
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("MgReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("MgReq").BalnValue = Value
            Else
                _TotRec.Item("MgReq").DataValue = Value
            End If
        End Set
    End Property
    Public Property MnReq() As Decimal
        Get
            Dim oReq As Object = _TotRec.Item("MnReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' Reads and writes here touch only the "MnReq" entry. Writes to the other
                ' properties in the same mode leave these figures unchanged.
                Return Math.Round(CDec(oReq.DispValue), oReq.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return oReq.BalnValue
            Else
                Return oReq.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("MnReq").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("MnReq").BalnValue = Value
            Else
                ' A DataValue write here does not refresh DispValue or BalnValue. A caller that
                ' needs all three in step must set the mode and write once for each.
                _TotRec.Item("MnReq").DataValue = Value
            End If
        End Set
    End Property
End Class
