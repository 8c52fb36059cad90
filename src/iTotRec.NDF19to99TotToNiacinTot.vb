Partial Friend Class iTotRec

#Region " Private Fields "

#End Region ' Private Fields

#Region " Properties "


  ''' <summary>
  ''' Every total follows this pattern with its own key string. The getter and setter must use the
  ''' same key, or reads and writes reach different records.
  ''' </summary>
  Public Property NDF19to99Tot() As Decimal
    Get

      ' The With block looks up the "NDF19to99Tot" entry once, and every branch below reads from
      ' that same entry, so the value and its Precision always come from one record.
      With _TotRec("NDF19to99Tot")

        ' _PropertyName is read again on each get and set, so the same property returns a
        ' different stored value depending on which selector is current at the time of the call.
        If _PropertyName = ePropertyName.DispValue Then
          ' Rounding happens only on read, and the setter stores the value unrounded. Math.Round
          ' on a Decimal rounds midpoints to even, so 2.345 at Precision 2 reads as 2.34 and 2.355
          ' as 2.36. Precision must be 0 to 28 or the call throws.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          ' Balance values come back exactly as stored, so 2.345 reads as 2.345 here even though a
          ' display-mode read of the same number would give 2.34.
          Return CDec(.BalnValue)

        Else
          ' Any selector other than DispValue or BalnValue falls through to the raw data value.
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      ' The setter branches on the same selector as the getter, so a value written while
      ' _PropertyName is BalnValue is seen only by a later read made under BalnValue.
      If _PropertyName = ePropertyName.DispValue Then
        ' Stored as given, so reading it back in display mode may return a different, rounded
        ' number.
        _TotRec("NDF19to99Tot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NDF19to99Tot").BalnValue = Value

      Else
        ' Writing under any selector other than DispValue or BalnValue updates the raw data value,
        ' which matches the getter's fall-through branch.
        _TotRec("NDF19to99Tot").DataValue = Value

      End If
    End Set
  End Property


  ''' <summary>
  ''' Same three-way selector pattern as NDF19to99Tot, keyed on "NDICPTot".
  ''' </summary>
  Public Property NDICPTot() As Decimal
    Get

      With _TotRec("NDICPTot")

        If _PropertyName = ePropertyName.DispValue Then
          ' Same read-time rounding as NDF19to99Tot.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NDICPTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NDICPTot").BalnValue = Value

      Else
        _TotRec("NDICPTot").DataValue = Value

      End If
    End Set
  End Property


  ''' <summary>
  ''' Same pattern, keyed on "NegTot"; the sign of a value is not checked, so negative and positive
  ''' decimals are stored and read alike.
  ''' </summary>
  Public Property NegTot() As Decimal
    Get

      With _TotRec("NegTot")

        If _PropertyName = ePropertyName.DispValue Then
          ' Same read-time rounding as NDF19to99Tot.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NegTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NegTot").BalnValue = Value

      Else
        _TotRec("NegTot").DataValue = Value

      End If
    End Set
  End Property


  Public Property NelTot() As Decimal
    Get

      With _TotRec("NelTot")

        If _PropertyName = ePropertyName.DispValue Then
          ' With Precision 0, a stored display value of 6.5 reads as 6 and 7.5 reads as 8, because
          ' midpoints go to the even neighbour.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          ' CDec turns whatever the record holds into a Decimal; Nothing becomes 0, while a value
          ' that cannot be converted makes the getter throw instead of returning a default.
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      ' Unlike the getter, the setter has no With block, so it looks up the key inside whichever
      ' branch runs; that is still only one lookup per set.
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NelTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NelTot").BalnValue = Value

      Else
        _TotRec("NelTot").DataValue = Value

      End If
    End Set
  End Property


  Public Property NemTot() As Decimal
    Get

      With _TotRec("NemTot")

        If _PropertyName = ePropertyName.DispValue Then
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          ' Data-mode reads skip rounding, so they keep every digit the setter stored.
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NemTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NemTot").BalnValue = Value

      Else
        _TotRec("NemTot").DataValue = Value

      End If
    End Set
  End Property


  ''' <summary>
  ''' Same pattern, keyed on "NFCTot".
  ''' </summary>
  Public Property NFCTot() As Decimal
    Get

      With _TotRec("NFCTot")

        If _PropertyName = ePropertyName.DispValue Then
          ' Same read-time rounding as NDF19to99Tot.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NFCTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NFCTot").BalnValue = Value

      Else
        _TotRec("NFCTot").DataValue = Value

      End If
    End Set
  End Property


  ''' <summary>
  ''' Same pattern, keyed on "NFCDigTot".
  ''' </summary>
  Public Property NFCDigTot() As Decimal
    Get

      With _TotRec("NFCDigTot")

        If _PropertyName = ePropertyName.DispValue Then
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NFCDigTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NFCDigTot").BalnValue = Value

      Else
        _TotRec("NFCDigTot").DataValue = Value

      End If
    End Set
  End Property


  ''' <summary>
  ''' Same pattern, keyed on "NiacinTot".
  ''' </summary>
  Public Property NiacinTot() As Decimal
    Get

      With _TotRec("NiacinTot")

        If _PropertyName = ePropertyName.DispValue Then
          ' With Precision 1, a display value of 0.25 reads as 0.2 and 0.35 reads as 0.4, since
          ' both are midpoints that round to the even tenth.
          Return Math.Round(CDec(.DispValue), .Precision)

        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return CDec(.BalnValue)

        Else
          Return CDec(.DataValue)

        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("NiacinTot").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("NiacinTot").BalnValue = Value

      Else
        ' Each property's key string appears once in its getter and three times in its setter, and
        ' all four must match for a new total built on this shape to work.
        _TotRec("NiacinTot").DataValue = Value

      End If
    End Set
  End Property


#End Region ' Properties

End Class
