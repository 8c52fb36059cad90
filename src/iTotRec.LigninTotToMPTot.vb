Partial Class iTotRec

    ''' <summary>
    ''' Each read or write goes to one of three stored values on the "LigninTot" entry of _TotRec.
    ''' The value of _PropertyName at the time of the call picks which one. The display value is
    ''' rounded on read but not clamped, so a negative total shows as negative.
    ''' </summary>
    Public Property LigninTot() As Decimal
        Get
            ' The ! operator looks up the entry by the string key "LigninTot" through the default
            ' property, so a misspelled key fails only at run time.
            With _TotRec!LigninTot
                ' Only DispValue and BalnValue get their own branch. Any other _PropertyName
                ' value, including an enum value with no case here, falls through to DataValue.
                Select Case _PropertyName
                    ' Math.Round on a Decimal rounds midpoints to even by default, so 2.345 with
                    ' Precision 2 shows as 2.34 and 2.355 as 2.36. A Precision outside 0 to 28
                    ' throws.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    ' The balance value comes back as stored, without rounding to Precision, so it
                    ' can carry more decimal places than the display value.
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The setter stores the value as given, unrounded and unclamped. Rounding and clamping
            ' happen only on read.
            Select Case _PropertyName
                ' The three values are independent. For example, setting 5.678 under DispValue and
                ' then reading under DataValue returns the earlier data value, while reading under
                ' DispValue with Precision 2 returns 5.68.
                Case ePropertyName.DispValue : _TotRec!LigninTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!LigninTot.BalnValue = value
                Case Else : _TotRec!LigninTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' LysTot uses the same three-way dispatch on _PropertyName, but its display read clamps
    ''' negative totals to zero.
    ''' </summary>
    Public Property LysTot() As Decimal
        Get
            With _TotRec!LysTot
                Select Case _PropertyName
                    ' The test uses the unrounded value, so -0.004 shows as 0. IIf evaluates both
                    ' branches, so the rounding runs even for negatives, and its Object result is
                    ' converted back to Decimal.
                    Case ePropertyName.DispValue : Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' A negative value is stored as given. The clamp applies only to the display read, so
            ' DataValue and BalnValue can hold a negative total while the display shows 0.
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!LysTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!LysTot.BalnValue = value
                Case Else : _TotRec!LysTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The display value is clamped to zero, the same as LysTot.
    ''' </summary>
    Public Property McrbCPTot() As Decimal
        Get
            With _TotRec!McrbCPTot
                Select Case _PropertyName
                    ' The zero branch of IIf returns an Integer boxed as Object, which is
                    ' converted to Decimal 0 on return.
                    Case ePropertyName.DispValue : Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' A write under DispValue does not change DataValue or BalnValue, so the clamp never
            ' feeds back into the stored value.
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!McrbCPTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!McrbCPTot.BalnValue = value
                Case Else : _TotRec!McrbCPTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' There is no clamp here, so a negative total can show below zero.
    ''' </summary>
    Public Property METot() As Decimal
        Get
            With _TotRec!METot
                Select Case _PropertyName
                    ' With Precision 2, a stored -1.256 shows as -1.26, because no clamp is
                    ' applied.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!METot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!METot.BalnValue = value
                Case Else : _TotRec!METot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' MetTot clamps negative display values to zero, the same as LysTot and McrbCPTot. Its entry
    ''' key differs from METot's, and METot does not clamp.
    ''' </summary>
    Public Property MetTot() As Decimal
        Get
            With _TotRec!MetTot
                Select Case _PropertyName
                    ' A stored -0.5 shows as 0. A stored 12.345 with Precision 2 shows as 12.34.
                    Case ePropertyName.DispValue : Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!MetTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!MetTot.BalnValue = value
                Case Else : _TotRec!MetTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' MgTot rounds its display value but does not clamp it, the same as LigninTot and METot.
    ''' </summary>
    Public Property MgTot() As Decimal
        Get
            With _TotRec!MgTot
                Select Case _PropertyName
                    ' A stored -0.015 with Precision 2 shows as -0.02.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!MgTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!MgTot.BalnValue = value
                Case Else : _TotRec!MgTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' MnTot rounds but does not clamp. A negative stored total therefore stays negative on every
    ''' one of the three reads.
    ''' </summary>
    Public Property MnTot() As Decimal
        Get
            With _TotRec!MnTot
                Select Case _PropertyName
                    ' With Precision 0, a stored 2.5 shows as 2 and 3.5 shows as 4.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!MnTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!MnTot.BalnValue = value
                Case Else : _TotRec!MnTot.DataValue = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' MPTot clamps negative display values to zero, like LysTot, McrbCPTot and MetTot.
    ''' </summary>
    Public Property MPTot() As Decimal
        Get
            With _TotRec!MPTot
                Select Case _PropertyName
                    ' A stored -7 shows as 0. A stored 7.005 with Precision 2 shows as 7.00.
                    Case ePropertyName.DispValue : Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The value is stored as given under the slot _PropertyName selects, so the rounding
            ' and clamping seen on the display read happen only when it is read.
            Select Case _PropertyName
                Case ePropertyName.DispValue : _TotRec!MPTot.DispValue = value
                Case ePropertyName.BalnValue : _TotRec!MPTot.BalnValue = value
                Case Else : _TotRec!MPTot.DataValue = value
            End Select
        End Set
    End Property
End Class
