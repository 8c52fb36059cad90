Option Strict Off
Option Explicit On

Partial Friend Class iTotRec

    ''' <summary>
    ''' Every property below repeats this pattern with its own key string.
    ''' </summary>
    Public Property RUPTot() As Decimal
        Get
            ' Each property finds its record by looking up its key string in _TotRec. The With
            ' block makes the getter do that lookup only once. The same key literal must appear in
            ' the getter and in all three setter branches, or a read and a write would not reach
            ' the same record.
            With _TotRec("RUPTot")
                ' Any mode other than DispValue or BalnValue falls through to DataValue, for both
                ' reads and writes.
                If _PropertyName = ePropertyName.DispValue Then
                    ' Rounding happens only on read and follows Math.Round's default
                    ' round-half-to-even rule: 2.345 at precision 2 gives 2.34, while 2.355 gives
                    ' 2.36. A precision outside 0 to 28 makes Math.Round throw.
                    RUPTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' The balance and data values are returned as stored, without rounding.
                    RUPTot = .BalnValue
                Else
                    ' _PropertyName is a field shared by every property on the instance, so the
                    ' same read of RUPTot returns a different slot depending on the mode set
                    ' beforehand. A caller must set the mode before a read or write, and that mode
                    ' stays in effect for later calls on any property.
                    RUPTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The display value is stored as given, not rounded, so writing 1.236 at precision 2
            ' reads back as 1.24, while the stored value stays 1.236.
            If _PropertyName = ePropertyName.DispValue Then
                ' Under Option Strict Off, any narrowing conversion between Decimal and the slot's
                ' type happens implicitly here and in the getter's BalnValue and DataValue
                ' branches. A type mismatch therefore shows up only at run time.
                _TotRec("RUPTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Writing the balance slot leaves the display and data slots of the same record
                ' untouched. The three values can differ until each one is written.
                _TotRec("RUPTot").BalnValue = Value
            Else
                _TotRec("RUPTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "RUPDigTot".
    ''' </summary>
    Public Property RUPDigTot() As Decimal
        Get
            ' Reads follow the same rounding rule as RUPTot. At precision 0, a display value of
            ' 7.5 reads as 8 and 6.5 reads as 6.
            With _TotRec("RUPDigTot")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec turns the display slot into a Decimal before rounding. That selects the
                    ' Decimal overload of Math.Round, so digits are rounded in base ten rather
                    ' than as binary floating point.
                    RUPDigTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    RUPDigTot = .BalnValue
                Else
                    RUPDigTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("RUPDigTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("RUPDigTot").BalnValue = Value
            Else
                _TotRec("RUPDigTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "STot". With precision 1, a stored display value of 3.25
    ''' reads back as 3.2 in display mode. Data mode returns the data slot exactly as it was
    ''' written.
    ''' </summary>
    Public Property STot() As Decimal
        Get
            With _TotRec("STot")
                If _PropertyName = ePropertyName.DispValue Then
                    STot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    STot = .BalnValue
                Else
                    STot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("STot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("STot").BalnValue = Value
            Else
                _TotRec("STot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "SeTot".
    ''' </summary>
    Public Property SeTot() As Decimal
        Get
            With _TotRec("SeTot")
                If _PropertyName = ePropertyName.DispValue Then
                    SeTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    SeTot = .BalnValue
                Else
                    SeTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("SeTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("SeTot").BalnValue = Value
            Else
                _TotRec("SeTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "SIPTot". In balance mode the balance slot comes back
    ''' unrounded, so 0.125 stays 0.125 even when the record's precision is 2.
    ''' </summary>
    Public Property SIPTot() As Decimal
        Get
            With _TotRec("SIPTot")
                If _PropertyName = ePropertyName.DispValue Then
                    SIPTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    SIPTot = .BalnValue
                Else
                    SIPTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("SIPTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("SIPTot").BalnValue = Value
            Else
                _TotRec("SIPTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "SolNDTot". Negative display values round the same way as
    ''' positive ones: -1.005 at precision 2 reads as -1.00, and -1.015 reads as -1.02.
    ''' </summary>
    Public Property SolNDTot() As Decimal
        Get
            With _TotRec("SolNDTot")
                If _PropertyName = ePropertyName.DispValue Then
                    SolNDTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    SolNDTot = .BalnValue
                Else
                    SolNDTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("SolNDTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("SolNDTot").BalnValue = Value
            Else
                _TotRec("SolNDTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "StarchTot". At precision 3, a display value of 0.0005
    ''' reads as 0.000 and 0.0015 reads as 0.002.
    ''' </summary>
    Public Property StarchTot() As Decimal
        Get
            With _TotRec("StarchTot")
                If _PropertyName = ePropertyName.DispValue Then
                    StarchTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    StarchTot = .BalnValue
                Else
                    StarchTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("StarchTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchTot").BalnValue = Value
            Else
                _TotRec("StarchTot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same dispatch as RUPTot, keyed on "StarchDegTot".
    ''' </summary>
    Public Property StarchDegTot() As Decimal
        Get
            With _TotRec("StarchDegTot")
                If _PropertyName = ePropertyName.DispValue Then
                    StarchDegTot = System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    StarchDegTot = .BalnValue
                Else
                    ' The data slot is returned without rounding, just as in the other properties.
                    ' Code that compares display and data values of the same record can therefore
                    ' see a small difference caused only by rounding.
                    StarchDegTot = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("StarchDegTot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchDegTot").BalnValue = Value
            Else
                ' No setter reads Precision, so a value with more digits than the precision is
                ' kept whole in every slot. Only a display-mode read shortens it.
                _TotRec("StarchDegTot").DataValue = Value
            End If
        End Set
    End Property
End Class
