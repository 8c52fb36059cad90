Partial Friend Class iDifRec

    Public Property IDif() As Decimal
        Get
            ' Each property looks up the totals record by a key equal to its own name; a new
            ' figure should follow the same pattern.
            With Me._TotRec("IDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Only display mode rounds, and only on read. Math.Round on a Decimal rounds
                    ' half to even, so with Precision 2 a stored 2.345 reads as 2.34 and 2.355 as
                    ' 2.36. Precision must lie between 0 and 28 or Math.Round throws.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' The balancing slot is returned exactly as stored, without rounding, so it
                    ' can carry more decimal places than the record's Precision.
                    Return .BalnValue
                Else
                    ' Any mode other than display or balancing falls through to the raw data
                    ' value, for both get and set.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' Setters store the value unrounded, so in display mode writing 1.236 with Precision 2
            ' reads back as 1.24 while the record keeps 1.236.
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("IDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Each mode writes only its own slot. A balancing-mode write leaves the record's
                ' display and data values as they were, as far as this code goes.
                Me._TotRec("IDif").BalnValue = value
            Else
                Me._TotRec("IDif").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' DMDif handles modes exactly as IDif does, and only the totals key differs. A change to the
    ''' mode handling must be repeated in all eight properties to keep them consistent.
    ''' </summary>
    Public Property DMDif() As Decimal
        Get
            With Me._TotRec("DMDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With Precision 0, a display value of 2.5 reads as 2 and 3.5 reads as 4,
                    ' because the half goes to the even neighbour.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The mode comes from the shared _PropertyName field on every call, so callers must
            ' set it before each get or set. If it changes between a read and a write, the two go
            ' to different slots.
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("DMDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("DMDif").BalnValue = value
            Else
                Me._TotRec("DMDif").DataValue = value
            End If
        End Set
    End Property

    Public Property FatDif() As Decimal
        Get
            With Me._TotRec("FatDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision belongs to each record, so FatDif can round to a different number
                    ' of places than IDif. With Precision 1, 0.25 reads as 0.2 and 0.35 reads as
                    ' 0.4.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Reading in display mode and writing the result back replaces the unrounded
                ' value. With Precision 2, a stored 0.236 reads as 0.24, and writing that back
                ' leaves 0.24 in the record.
                Me._TotRec("FatDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("FatDif").BalnValue = value
            Else
                Me._TotRec("FatDif").DataValue = value
            End If
        End Set
    End Property

    Public Property FeDif() As Decimal
        Get
            With Me._TotRec("FeDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec turns the display value into a Decimal first, so the Decimal overload
                    ' of Math.Round, with its half-to-even rule, is the one called.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The getter evaluates the lookup once through With. The setter looks the record
                ' up only in the branch that runs, so each write also makes a single lookup.
                Me._TotRec("FeDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("FeDif").BalnValue = value
            Else
                Me._TotRec("FeDif").DataValue = value
            End If
        End Set
    End Property

    Public Property GlucoseDif() As Decimal
        Get
            With Me._TotRec("GlucoseDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Negative values round by magnitude in the same way. With Precision 2, -1.235
                    ' reads as -1.24 and -1.245 also reads as -1.24.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("GlucoseDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("GlucoseDif").BalnValue = value
            Else
                ' In data mode a value is stored and read back unchanged, so a data-mode read
                ' followed by a write keeps full precision.
                Me._TotRec("GlucoseDif").DataValue = value
            End If
        End Set
    End Property

    Public Property HisDif() As Decimal
        Get
            With Me._TotRec("HisDif")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Rounding happens afresh on every display read and the result is not kept.
                    ' Only the unrounded value lives in the record.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("HisDif").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("HisDif").BalnValue = value
            Else
                Me._TotRec("HisDif").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' DonMax and FumMax are limits rather than differences, but they use the same three-mode
    ''' access as the difference figures.
    ''' </summary>
    Public Property DonMax() As Decimal
        Get
            With Me._TotRec("DonMax")
                If _PropertyName = ePropertyName.DispValue Then
                    ' A limit read in display mode is rounded like the differences. With Precision
                    ' 0, a stored 12.5 shows as 12, so a check against the displayed limit can
                    ' give a different answer than one against the stored limit.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("DonMax").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("DonMax").BalnValue = value
            Else
                Me._TotRec("DonMax").DataValue = value
            End If
        End Set
    End Property

    Public Property FumMax() As Decimal
        Get
            With Me._TotRec("FumMax")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With Precision 2, a FumMax of 7.125 reads as 7.12 and 7.135 reads as 7.14.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' No setter here rounds or checks its value, so any Decimal, including zero and
            ' negatives, reaches the record as given.
            If _PropertyName = ePropertyName.DispValue Then
                Me._TotRec("FumMax").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("FumMax").BalnValue = value
            Else
                Me._TotRec("FumMax").DataValue = value
            End If
        End Set
    End Property

End Class
