Partial Friend Class iConRec
    'created 08/20/2015 04:56:18 PM

    ''' <summary>
    ''' The string key, not the property name, picks the TotRec entry. Every property below follows
    ''' this same pattern with its own key, so renaming a property does not change which entry it
    ''' reaches.
    ''' </summary>
    Public Property NemCon As Decimal
        Get
            ' The With block evaluates the lookup once, so the mode test and the return all use
            ' the same entry.
            With Me._TotRec("NemCon")
                ' _PropertyName is one field that every property in this file reads, so a single
                ' mode setting decides which of the three figures all of them read and write until
                ' the mode changes.
                If Me._PropertyName = ePropertyName.DispValue Then
                    ' Only the display figure is rounded, to the entry's own Precision in decimal
                    ' places. Math.Round on Decimal defaults to banker's rounding, so at precision
                    ' 2, 1.125 becomes 1.12 and 1.135 becomes 1.14. A Precision outside 0 to 28
                    ' makes Math.Round throw.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    ' Balanced and raw figures are returned without rounding.
                    Return .BalnValue
                Else
                    ' Any mode that is neither DispValue nor BalnValue lands here, so the raw data
                    ' figure is the default for every other value of the enum.
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            ' No rounding is applied on write; it happens only when the display figure is read
            ' back.
            If Me._PropertyName = ePropertyName.DispValue Then
                ' Only one branch runs for each write, so each assignment looks up the key once,
                ' even without a With block.
                Me._TotRec("NemCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                ' Writing one figure leaves the other two figures of the same entry untouched,
                ' because each mode targets its own member of the entry.
                Me._TotRec("NemCon").BalnValue = value
            Else
                ' As in the getter, any mode other than display or balanced writes the raw data
                ' figure.
                Me._TotRec("NemCon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This property follows the same three-way dispatch as NemCon and reaches the NFCCon entry.
    ''' </summary>
    Public Property NFCCon As Decimal
        Get
            With Me._TotRec("NFCCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    ' Rounding on every read means a round trip is not exact: writing 1.237 in
                    ' display mode at Precision 2 stores 1.237, and reading it back gives 1.24
                    ' while the stored value stays 1.237.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            ' The mode is read at the moment of the write. If _PropertyName switches between a
            ' read and a write of this property, the new value goes to a different figure than the
            ' one just read.
            If Me._PropertyName = ePropertyName.DispValue Then
                Me._TotRec("NFCCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("NFCCon").BalnValue = value
            Else
                Me._TotRec("NFCCon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each property repeats its key in four places: once in the getter and three times in the
    ''' setter. All four must match, or reads and writes reach different entries.
    ''' </summary>
    Public Property NFCDigCon As Decimal
        Get
            With Me._TotRec("NFCDigCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    ' At Precision 0 the display figure rounds to a whole number, so 2.5 reads as
                    ' 2 and 3.5 reads as 4.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                Me._TotRec("NFCDigCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("NFCDigCon").BalnValue = value
            Else
                Me._TotRec("NFCDigCon").DataValue = value
            End If
        End Set
    End Property

    Public Property NiacinCon As Decimal
        Get
            With Me._TotRec("NiacinCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    ' Balanced reads skip rounding even though the entry has a Precision, so a
                    ' balanced figure may carry more decimal places than the display figure of the
                    ' same entry.
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                Me._TotRec("NiacinCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("NiacinCon").BalnValue = value
            Else
                Me._TotRec("NiacinCon").DataValue = value
            End If
        End Set
    End Property

    Public Property OchCon As Decimal
        Get
            ' The NiacinCon and OchCon properties differ only in their key string, so a change to
            ' the dispatch must be copied into every property here by hand.
            With Me._TotRec("OchCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                Me._TotRec("OchCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("OchCon").BalnValue = value
            Else
                Me._TotRec("OchCon").DataValue = value
            End If
        End Set
    End Property

    Public Property OmegaCon As Decimal
        Get
            With Me._TotRec("OmegaCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    ' CDec turns the stored display figure into a Decimal before rounding, and the
                    ' returned value has at most Precision decimal places.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                Me._TotRec("OmegaCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("OmegaCon").BalnValue = value
            Else
                Me._TotRec("OmegaCon").DataValue = value
            End If
        End Set
    End Property

    Public Property PCon As Decimal
        Get
            With Me._TotRec("PCon")
                If Me._PropertyName = ePropertyName.DispValue Then
                    ' A Precision larger than the figure's own scale leaves the figure as it is,
                    ' so 4.5 at Precision 3 still reads as 4.5.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                ' A display write stores the full value given; a later display read applies the
                ' entry's Precision to it.
                Me._TotRec("PCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("PCon").BalnValue = value
            Else
                Me._TotRec("PCon").DataValue = value
            End If
        End Set
    End Property

    Public Property PheCon As Decimal
        Get
            With Me._TotRec("PheCon")
                ' The tests run in a fixed order: display first, then balanced, then the raw data
                ' fallback. The setter below tests in the same order, so each mode reads and
                ' writes the same figure.
                If Me._PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If Me._PropertyName = ePropertyName.DispValue Then
                ' As with the other properties, a display write here does not touch BalnValue or
                ' DataValue, so those must be set separately under their own modes.
                Me._TotRec("PheCon").DispValue = value
            ElseIf Me._PropertyName = ePropertyName.BalnValue Then
                Me._TotRec("PheCon").BalnValue = value
            Else
                ' This is the last of the eight properties in this file, and all of them share the
                ' _TotRec entries and the _PropertyName mode.
                Me._TotRec("PheCon").DataValue = value
            End If
        End Set
    End Property


End Class
