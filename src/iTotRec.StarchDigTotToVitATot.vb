Partial Friend Class iTotRec

#Region "Composition"
#End Region

    ''' <summary>
    ''' Reads or writes the StarchDigTot entry of _TotRec through one of three views, display,
    ''' balancing or data, chosen by the current value of _PropertyName rather than by any argument,
    ''' so the same property on the same instance can return different numbers as that field
    ''' changes.
    ''' </summary>
    Public Property StarchDigTot() As Decimal
        Get
            ' Late-bound through Object, so a misspelled key or member fails only at run time. The
            ' key string must match the name TotRec holds the total under.
            Dim tempObj As Object = _TotRec("StarchDigTot")
            ' The branch is taken anew on every read, and each of the three views is a separate
            ' member of the stored entry, so a value read through one view is not the value held
            ' in the others.
            If _PropertyName = ePropertyName.DispValue Then
                ' Decimal Math.Round rounds midpoints to even, so at precision 2, 2.345 gives 2.34
                ' and 2.355 gives 2.36. A precision outside 0 to 28 throws.
                Return Math.Round(CDec(tempObj.DispValue), tempObj.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balancing and data values come back unrounded and may be negative.
                Return tempObj.BalnValue
            Else
                ' Any _PropertyName other than DispValue or BalnValue lands here, which makes
                ' DataValue the default view.
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The setter branches on the same field, so a write changes only the one member picked
            ' by _PropertyName and leaves the other two untouched by this code.
            If _PropertyName = ePropertyName.DispValue Then
                ' Written values are stored as given, without rounding or clamping. Reading back
                ' through the display view can differ: writing -2 to ThrTot reads back 0.
                _TotRec("StarchDigTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("StarchDigTot").BalnValue = value
            Else
                ' As in the getter, every other selector value writes DataValue.
                _TotRec("StarchDigTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Identical in shape to StarchDigTot. The key string appears once in the getter and three
    ''' times in the setter, so renaming the total means changing all four literals or reads and
    ''' writes will hit different entries.
    ''' </summary>
    Public Property SugarTot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("SugarTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' At precision 0, 3.5 rounds to 4 while 2.5 rounds to 2, because midpoints go to
                ' the even digit.
                Return Math.Round(CDec(tempObj.DispValue), tempObj.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' The late-bound result is converted to Decimal on return, so a stored value that
                ' cannot convert throws at this line rather than when it was stored.
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("SugarTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("SugarTot").BalnValue = value
            Else
                _TotRec("SugarTot").DataValue = value
            End If
        End Set
    End Property

    Public Property T2Tot() As Decimal
        Get
            ' The entry is looked up once and held in tempObj for the getter, while each setter
            ' branch indexes _TotRec again.
            Dim tempObj As Object = _TotRec("T2Tot")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec forces the Decimal overload of Math.Round whatever type DispValue actually
                ' holds, so rounding follows Decimal rules rather than Double ones.
                Return Math.Round(CDec(tempObj.DispValue), tempObj.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("T2Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("T2Tot").BalnValue = value
            Else
                _TotRec("T2Tot").DataValue = value
            End If
        End Set
    End Property

    Public Property TDNTot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("TDNTot")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(tempObj.DispValue), tempObj.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Because the write is not rounded, extra digits survive. Writing 1.236 at
                ' precision 2 stores 1.236, and a display read returns 1.24.
                _TotRec("TDNTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("TDNTot").BalnValue = value
            Else
                _TotRec("TDNTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike StarchDigTot, SugarTot, T2Tot, TDNTot and VitATot, this total and the two after it
    ''' never display below zero.
    ''' </summary>
    Public Property ThrTot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("ThrTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' IIf evaluates both branches, so the rounding always runs. The sign test uses the
                ' unrounded value: -1.5 shows as 0, while 1.234 at precision 2 shows as 1.23. IIf
                ' returns Object, hence the outer CDec.
                Return CDec(IIf(tempObj.DispValue < 0, 0, Math.Round(CDec(tempObj.DispValue), tempObj.Precision)))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Only the display view is clamped. If the balancing value is -1.5, this branch
                ' returns -1.5 while a display value of -1.5 would read as 0.
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ThrTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ThrTot").BalnValue = value
            Else
                _TotRec("ThrTot").DataValue = value
            End If
        End Set
    End Property

    Public Property TrpTot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("TrpTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' A value of exactly 0 fails the test and is rounded, which still gives 0. A value
                ' of -0.001 is clamped to 0 before any rounding.
                Return CDec(IIf(tempObj.DispValue < 0, 0, Math.Round(CDec(tempObj.DispValue), tempObj.Precision)))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("TrpTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("TrpTot").BalnValue = value
            Else
                _TotRec("TrpTot").DataValue = value
            End If
        End Set
    End Property

    Public Property ValTot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("ValTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' Since both branches run, a Precision outside 0 to 28 throws even when the value
                ' is negative and would have shown as 0.
                Return CDec(IIf(tempObj.DispValue < 0, 0, Math.Round(CDec(tempObj.DispValue), tempObj.Precision)))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ValTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ValTot").BalnValue = value
            Else
                _TotRec("ValTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This total is not clamped, so negative display values pass through rounded: -1.234 at
    ''' precision 2 reads as -1.23.
    ''' </summary>
    Public Property VitATot() As Decimal
        Get
            Dim tempObj As Object = _TotRec("VitATot")
            If _PropertyName = ePropertyName.DispValue Then
                ' The same midpoint rule applies to negatives, so -2.345 at precision 2 gives
                ' -2.34.
                Return Math.Round(CDec(tempObj.DispValue), tempObj.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return tempObj.BalnValue
            Else
                Return tempObj.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitATot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitATot").BalnValue = value
            Else
                _TotRec("VitATot").DataValue = value
            End If
        End Set
    End Property

End Class
