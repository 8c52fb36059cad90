Partial Friend Class iFeedRec

    ''' <summary>
    ''' Reads and writes one of three values kept under the key "CostPurchase" in _FeedRec. The
    ''' class field _PropertyName, as it stands at the moment of the call, picks the value. The same
    ''' field steers every property in this file, so changing it once changes what all of them read
    ''' and write.
    ''' </summary>
    Public Property CostPurchase() As Decimal
        Get
            With _FeedRec("CostPurchase")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Only the displayed value is rounded, and Math.Round on Decimal rounds half
                    ' to even. At Precision 2, 2.345 reads back as 2.34 and 2.355 as 2.36. A
                    ' Precision outside 0 to 28 makes Math.Round throw
                    ' ArgumentOutOfRangeException. CDec turns Nothing into 0 and throws
                    ' InvalidCastException for a value it cannot convert.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' Balanced and stored values come back unrounded.
                    Return .BalnValue
                Else
                    ' Any _PropertyName other than DispValue or BalnValue lands here and reads the
                    ' stored DataValue unrounded.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The value is written as given and rounding happens only on read, so reading it
                ' back in this view can differ from what was set.
                _FeedRec("CostPurchase").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CostPurchase").BalnValue = Value
            Else
                ' A set writes only the slot chosen by _PropertyName and leaves the other two
                ' unchanged. After a write, the display, balanced and stored values of one entry
                ' can therefore differ.
                _FeedRec("CostPurchase").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirrors CostPurchase over the "CostStarch" entry, with the same three views chosen by
    ''' _PropertyName.
    ''' </summary>
    Public Property CostStarch() As Decimal
        Get
            ' The With block looks up the entry once, so the chosen branch and .Precision both
            ' refer to that single entry.
            With _FeedRec("CostStarch")
                If _PropertyName = ePropertyName.DispValue Then
                    ' The same view choice and display rounding apply to each property below. A
                    ' new property needs the key string to match its name in both the getter and
                    ' the setter.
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
                ' Like CostPurchase, this stores the unrounded value. Only the getter rounds it.
                _FeedRec("CostStarch").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CostStarch").BalnValue = Value
            Else
                _FeedRec("CostStarch").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "CostSugar" entry.
    ''' </summary>
    Public Property CostSugar() As Decimal
        Get
            With _FeedRec("CostSugar")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Half-to-even rounding at Precision 0 turns 2.5 into 2 and 3.5 into 4, not 3
                    ' and 4.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    ' The stored value is returned whatever Precision holds.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CostSugar").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CostSugar").BalnValue = Value
            Else
                _FeedRec("CostSugar").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "CPPct" entry.
    ''' </summary>
    Public Property CPPct() As Decimal
        Get
            With _FeedRec("CPPct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' At Precision 1, a DispValue of 12.25 reads as 12.2 and 12.35 reads as 12.4,
                    ' because the kept digit is rounded to even.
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
                _FeedRec("CPPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Writing the balanced view leaves DispValue as it was, so the displayed figure
                ' does not follow this write.
                _FeedRec("CPPct").BalnValue = Value
            Else
                _FeedRec("CPPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "CuRat" entry.
    ''' </summary>
    Public Property CuRat() As Decimal
        Get
            With _FeedRec("CuRat")
                If _PropertyName = ePropertyName.DispValue Then
                    ' At Precision 3, both 0.1235 and 0.1245 read back as 0.124. The first rounds
                    ' up to an even digit and the second stays on one.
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
                _FeedRec("CuRat").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CuRat").BalnValue = Value
            Else
                _FeedRec("CuRat").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "DMAmt" entry.
    ''' </summary>
    Public Property DMAmt() As Decimal
        Get
            With _FeedRec("DMAmt")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' This view does no rounding. A BalnValue of 2.345 comes back as 2.345
                    ' whatever the entry's Precision is.
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("DMAmt").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("DMAmt").BalnValue = Value
            Else
                _FeedRec("DMAmt").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "DMPct" entry.
    ''' </summary>
    Public Property DMPct() As Decimal
        Get
            With _FeedRec("DMPct")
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
            ' A display value set to 7.125 reads back as 7.12 at Precision 2, because 2 is even.
            ' It reads back as 7.125 at Precision 3 or more.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("DMPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("DMPct").BalnValue = Value
            Else
                _FeedRec("DMPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern over the "DMCon" entry.
    ''' </summary>
    Public Property DMCon() As Decimal
        Get
            With _FeedRec("DMCon")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision is read from the entry on every get. Changing it changes later
                    ' reads without altering the stored DispValue.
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
                _FeedRec("DMCon").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("DMCon").BalnValue = Value
            Else
                ' DataValue also receives the write for any _PropertyName value that the two tests
                ' above do not match.
                _FeedRec("DMCon").DataValue = Value
            End If
        End Set
    End Property

End Class
