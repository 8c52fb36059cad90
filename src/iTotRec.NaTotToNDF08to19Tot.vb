Partial Class iTotRec

    ''' <summary>
    ''' Every property here repeats this pattern with its own key. The key must match the entry's
    ''' name in the record exactly, because it is only looked up at run time.
    ''' </summary>
    Public Property NaTot() As Decimal
        Get

            ' Declared As Object, so DispValue, BalnValue, DataValue and Precision are bound late.
            ' A misspelled member fails only when this line runs.
            Dim fld As Object = _TotRec("NaTot")
            ' _PropertyName is shared instance state, so changing it once switches which member
            ' every total shown here reads and writes.
            If _PropertyName = ePropertyName.DispValue Then
                ' Only the displayed value is rounded, and Math.Round uses banker's rounding by
                ' default. With Precision 2, 2.345 gives 2.34 and 2.355 gives 2.36. A Precision
                ' outside 0 to 28 throws.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balanced and raw values come back unrounded and are converted to Decimal on
                ' return.
                Return fld.BalnValue
            Else
                ' Any mode besides DispValue and BalnValue reaches this branch, which makes the
                ' raw data value the fallback.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' Writes are stored as given, with no rounding even for the displayed value. A read
            ' right after a write can therefore differ from what was set.
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 2, storing 1.005 here keeps 1.005, while the next display-mode
                ' read returns 1.00 by banker's rounding.
                _TotRec("NaTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Only the balance member changes, and the entry's display and data members keep
                ' their earlier values.
                _TotRec("NaTot").BalnValue = value
            Else
                ' One branch runs per write, so each set does a single lookup on _TotRec and
                ' updates a single member.
                _TotRec("NaTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NDFTot through NDF08to19Tot below follow NaTot exactly and differ only in the key string.
    ''' </summary>
    Public Property NDFTot() As Decimal
        Get

            ' Nothing here checks that the key exists, so the outcome for a missing name is
            ' whatever _TotRec's indexer does.
            Dim fld As Object = _TotRec("NDFTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, a stored 0.5 reads as 0 and 1.5 as 2, since halves round to
                ' the even neighbour.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("NDFTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFTot").BalnValue = value
            Else
                _TotRec("NDFTot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDFDigTot() As Decimal
        Get

            Dim fld As Object = _TotRec("NDFDigTot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                ' If DispValue and DataValue both hold 1.234 under Precision 2, display mode reads
                ' 1.23 while this path returns 1.234.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("NDFDigTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFDigTot").BalnValue = value
            Else
                _TotRec("NDFDigTot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDFEffTot() As Decimal
        Get

            Dim fld As Object = _TotRec("NDFEffTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the late-bound display value before Math.Round, and one it cannot
                ' convert throws InvalidCastException at this line.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("NDFEffTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFEffTot").BalnValue = value
            Else
                _TotRec("NDFEffTot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDFForTot() As Decimal
        Get

            Dim fld As Object = _TotRec("NDFForTot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' A BalnValue lacking a Decimal conversion fails here at the return, not when it
                ' was written.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("NDFForTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDFForTot").BalnValue = value
            Else
                _TotRec("NDFForTot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDF00to01Tot() As Decimal
        Get

            Dim fld As Object = _TotRec("NDF00to01Tot")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Precision of 28 returns the display value unchanged, because a Decimal holds
                ' at most 28 fractional digits.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A display write leaves DataValue alone, so a later data-mode read of
                ' NDF00to01Tot still returns the earlier number.
                _TotRec("NDF00to01Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDF00to01Tot").BalnValue = value
            Else
                _TotRec("NDF00to01Tot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDF01to08Tot() As Decimal
        Get

            Dim fld As Object = _TotRec("NDF01to08Tot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance mode returns the member untouched, so Precision never shifts a balanced
                ' total, whatever number of places it allows.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The key here must match the getter's key character for character, or writes land
                ' in a different entry from the one reads come from.
                _TotRec("NDF01to08Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDF01to08Tot").BalnValue = value
            Else
                _TotRec("NDF01to08Tot").DataValue = value
            End If
        End Set
    End Property

    Public Property NDF08to19Tot() As Decimal
        Get

            ' The entry is fetched once into fld and only the member read from it depends on the
            ' mode, so every mode costs the same single lookup.
            Dim fld As Object = _TotRec("NDF08to19Tot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Writes under the DispValue mode feed only display reads, and balance and data
                ' reads of NDF08to19Tot are unaffected.
                _TotRec("NDF08to19Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("NDF08to19Tot").BalnValue = value
            Else
                ' This is the last branch: any other mode sends the write to the raw data value.
                _TotRec("NDF08to19Tot").DataValue = value
            End If
        End Set
    End Property

End Class
