Partial Friend Class iTotRec


    ''' <summary>
    ''' The getter and setter both branch on _PropertyName, an instance field shared by every total
    ''' here, so one mode switch redirects all reads and writes on this instance at once.
    ''' </summary>
    Public Property C183Tot() As Decimal
        Get
            ' Because fld is an Object, DispValue, BalnValue, DataValue and Precision are
            ' resolved only at run time. The compiler will not catch a misspelled key or member.
            Dim fld As Object = _TotRec("C183Tot")

            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal uses banker's rounding, so with Precision 2, 2.345
                ' becomes 2.34 and 2.355 becomes 2.36. A Precision outside 0 to 28 throws
                ' ArgumentOutOfRangeException.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data values come back unrounded and are converted to Decimal at run
                ' time.
                Return fld.BalnValue

            Else
                ' Any _PropertyName other than DispValue or BalnValue ends here, so the raw data
                ' value is also what an unrecognised mode returns.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored unrounded and rounded only when read back. A write
                ' followed by a read can return a different number.
                _TotRec("C183Tot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Writing the balance member leaves the display and data members of the same entry
                ' unchanged, because nothing here copies the value across.
                _TotRec("C183Tot").BalnValue = value

            Else
                ' Only one branch runs per set, so each write indexes _TotRec exactly once and
                ' touches exactly one member.
                _TotRec("C183Tot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every total below repeats the C183Tot pattern. The string key copies the property name by
    ''' hand, so renaming one does not rename the other.
    ''' </summary>
    Public Property CaTot() As Decimal
        Get
            ' No check guards the lookup, so a caller of CaTot sees whatever _TotRec's indexer
            ' does with a key it lacks.
            Dim fld As Object = _TotRec("CaTot")

            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, a stored 0.5 reads as 0 and 1.5 reads as 2, since a half goes
                ' to the even neighbour.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue

            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CaTot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CaTot").BalnValue = value

            Else
                _TotRec("CaTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CaroteneTot, CholineTot, ClTot and CoTot below differ from CaTot only in their key string.
    ''' </summary>
    Public Property CaroteneTot() As Decimal
        Get
            Dim fld As Object = _TotRec("CaroteneTot")

            If _PropertyName = ePropertyName.DispValue Then
                ' CDec runs first, so a display value held in another numeric type becomes a
                ' Decimal before rounding, and a value CDec cannot convert throws
                ' InvalidCastException.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue

            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CaroteneTot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CaroteneTot").BalnValue = value

            Else
                _TotRec("CaroteneTot").DataValue = value
            End If
        End Set
    End Property

    Public Property CholineTot() As Decimal
        Get
            Dim fld As Object = _TotRec("CholineTot")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue

            Else
                ' The data value is returned without rounding. If DispValue and DataValue both
                ' hold 1.234 with Precision 2, display mode reads 1.23 while this path gives
                ' 1.234.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CholineTot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CholineTot").BalnValue = value

            Else
                _TotRec("CholineTot").DataValue = value
            End If
        End Set
    End Property

    Public Property ClTot() As Decimal
        Get
            Dim fld As Object = _TotRec("ClTot")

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
                ' Precision plays no part in this write. Storing 1.005 with Precision 2 keeps
                ' 1.005, and the next display read gives 1.00.
                _TotRec("ClTot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ClTot").BalnValue = value

            Else
                _TotRec("ClTot").DataValue = value
            End If
        End Set
    End Property

    Public Property CoTot() As Decimal
        Get
            Dim fld As Object = _TotRec("CoTot")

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
                _TotRec("CoTot").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CoTot").BalnValue = value

            Else
                _TotRec("CoTot").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CostMargin and CostMilk keep the same three-way shape as the totals above, even though their
    ''' names lack the Tot suffix.
    ''' </summary>
    Public Property CostMargin() As Decimal
        Get
            Dim fld As Object = _TotRec("CostMargin")

            If _PropertyName = ePropertyName.DispValue Then
                ' At Precision 28 the display value comes back unchanged, because a Decimal never
                ' carries more than 28 fractional digits.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue

            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CostMargin").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CostMargin").BalnValue = value

            Else
                _TotRec("CostMargin").DataValue = value
            End If
        End Set
    End Property

    Public Property CostMilk() As Decimal
        Get
            ' The same entry object serves all three modes and only the member read from it
            ' changes, so the lookup cost is the same whichever mode is set.
            Dim fld As Object = _TotRec("CostMilk")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' If BalnValue holds something with no Decimal conversion, the failure surfaces at
                ' this return, not when the value was stored.
                Return fld.BalnValue

            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Setting CostMilk in display mode changes only what display reads return, and a
                ' later data-mode read still sees the previous data value.
                _TotRec("CostMilk").DispValue = value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CostMilk").BalnValue = value

            Else
                ' This is the last branch: with any other mode set, the write goes to the raw data
                ' value.
                _TotRec("CostMilk").DataValue = value
            End If
        End Set
    End Property


End Class
