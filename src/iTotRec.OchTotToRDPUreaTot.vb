' Exposes a set of nutrient totals as Decimal properties, each backed by one named entry of
' _TotRec that holds three parallel values: a display value, a balance value and a data value. The
' shared field _PropertyName picks which of the three every getter returns and every setter
' writes. Callers must set _PropertyName before touching a property, and that one setting applies
' to all properties until it changes. Display reads are rounded to the entry's own Precision,
' while writes store the value unrounded, and PheTot also clamps negative display values to zero.
Partial Friend Class iTotRec

    Public Property OchTot() As Decimal
        Get
            ' The entry is looked up by a string key that must match the entry's name exactly; the
            ' With block does one lookup shared by all three branches.
            With _TotRec("OchTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' CDec converts DispValue to Decimal before rounding, and Math.Round on a
                        ' Decimal uses banker's rounding. With Precision 2, a stored 2.345 reads
                        ' as 2.34 and 2.355 reads as 2.36.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    ' Any _PropertyName other than DispValue or BalnValue, including DataValue
                    ' itself, reads the raw data value.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' Setters mirror the getter's selection but never round, so a display value written
            ' with more digits than Precision keeps them and is only trimmed on the next display
            ' read.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("OchTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("OchTot").BalnValue = value
                Case Else
                    ' Every other _PropertyName writes DataValue, matching the getter's default
                    ' branch.
                    _TotRec("OchTot").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Each remaining property repeats this pattern with its own key string, so copying one to add
    ''' a property means changing the key in all four places it appears.
    ''' </summary>
    Public Property OmegaTot() As Decimal
        Get
            With _TotRec("OmegaTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("OmegaTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("OmegaTot").BalnValue = value
                Case Else
                    _TotRec("OmegaTot").DataValue = value
            End Select
        End Set
    End Property

    Public Property PTot() As Decimal
        Get
            With _TotRec("PTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("PTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("PTot").BalnValue = value
                Case Else
                    _TotRec("PTot").DataValue = value
            End Select
        End Set
    End Property

    Public Property PheTot() As Decimal
        Get
            With _TotRec("PheTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' IIf evaluates both branches before choosing, so Math.Round runs even for
                        ' negative values, and its Object result is converted back to Decimal. A
                        ' display value of -0.4 reads as 0, while 1.256 with Precision 2 reads as
                        ' 1.26. BalnValue and DataValue are returned even when negative.
                        Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' The clamp applies only on read, so a negative display value is stored here
                    ' as given.
                    _TotRec("PheTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("PheTot").BalnValue = value
                Case Else
                    _TotRec("PheTot").DataValue = value
            End Select
        End Set
    End Property

    Public Property PropionateTot() As Decimal
        Get
            With _TotRec("PropionateTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("PropionateTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("PropionateTot").BalnValue = value
                Case Else
                    _TotRec("PropionateTot").DataValue = value
            End Select
        End Set
    End Property

    Public Property RDPTot() As Decimal
        Get
            With _TotRec("RDPTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RDPTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("RDPTot").BalnValue = value
                Case Else
                    _TotRec("RDPTot").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Rounding here uses the Precision of the RDPDigTot entry, not a value shared across
    ''' properties, so totals can show different numbers of decimals.
    ''' </summary>
    Public Property RDPDigTot() As Decimal
        Get
            With _TotRec("RDPDigTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RDPDigTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("RDPDigTot").BalnValue = value
                Case Else
                    _TotRec("RDPDigTot").DataValue = value
            End Select
        End Set
    End Property

    Public Property RDPUreaTot() As Decimal
        Get
            With _TotRec("RDPUreaTot")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' A display value that has no more digits than Precision reads back
                        ' unchanged; for example, 3.5 with Precision 2 stays 3.5.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' As in every setter, _PropertyName must already name the intended field, or the value
            ' lands in DataValue by default.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RDPUreaTot").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("RDPUreaTot").BalnValue = value
                Case Else
                    _TotRec("RDPUreaTot").DataValue = value
            End Select
        End Set
    End Property

End Class
