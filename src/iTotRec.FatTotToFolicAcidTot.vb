' Exposes eight Decimal properties that each map to one entry of _TotRec, looked up with the `!`
' operator by a string key equal to the property's name. Each getter and setter picks one of three
' slots on that entry (DispValue, BalnValue or DataValue) from the shared _PropertyName mode.
' Callers must set _PropertyName before reading or writing, because the same property call reaches
' a different slot in each mode. Display reads are rounded to the entry's own Precision. Writes
' are stored as given, without rounding.
Partial Friend Class iTotRec

  Public Property FatTot() As Decimal
    Get
      With _TotRec!FatTot
        If _PropertyName = ePropertyName.DispValue Then
          ' CDec converts DispValue before rounding. Math.Round with no MidpointRounding argument
          ' rounds half to even, so a DispValue of 2.345 with Precision 2 returns 2.34, and 2.355
          ' returns 2.36.
          Return Math.Round(CDec(.DispValue), .Precision)
        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return .BalnValue
        Else
          ' The Else branch serves every _PropertyName value other than DispValue and BalnValue,
          ' so any other mode reads DataValue.
          Return .DataValue
        End If
      End With
    End Get
    Set(ByVal value As Decimal)
      ' The setter follows the same mode test as the getter but does not round. Storing 1.23456 in
      ' display mode with Precision 2 keeps all digits, and a later display read returns 1.23.
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec!FatTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FatTot.BalnValue = value
      Else
        ' Any mode other than display or balance writes DataValue, matching the getter's fallback,
        ' so a value written and read in one mode round-trips through the same slot.
        _TotRec!FatTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FatOTot uses the same three-way mode dispatch as FatTot, keyed on the entry named FatOTot.
  ''' </summary>
  Public Property FatOTot() As Decimal
    Get
      With _TotRec!FatOTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FatOTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FatOTot.BalnValue = value
      Else
        _TotRec!FatOTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FatSTot reads and writes the FatSTot entry with the same mode rules. Its display rounding uses
  ''' that entry's Precision, not FatTot's.
  ''' </summary>
  Public Property FatSTot() As Decimal
    Get
      With _TotRec!FatSTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FatSTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FatSTot.BalnValue = value
      Else
        _TotRec!FatSTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FatUTot follows the same pattern on its own FatUTot entry.
  ''' </summary>
  Public Property FatUTot() As Decimal
    Get
      With _TotRec!FatUTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FatUTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FatUTot.BalnValue = value
      Else
        _TotRec!FatUTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FattyAcidTot follows the same pattern. The key string must match the entry name exactly,
  ''' because the `!` lookup is by name.
  ''' </summary>
  Public Property FattyAcidTot() As Decimal
    Get
      With _TotRec!FattyAcidTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FattyAcidTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FattyAcidTot.BalnValue = value
      Else
        _TotRec!FattyAcidTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FattyAcidDigTot applies the same mode dispatch to the FattyAcidDigTot entry.
  ''' </summary>
  Public Property FattyAcidDigTot() As Decimal
    Get
      With _TotRec!FattyAcidDigTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FattyAcidDigTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FattyAcidDigTot.BalnValue = value
      Else
        _TotRec!FattyAcidDigTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FeTot applies the same mode dispatch to the FeTot entry. In display mode, a value with more
  ''' digits than its Precision is cut back only on read.
  ''' </summary>
  Public Property FeTot() As Decimal
    Get
      With _TotRec!FeTot
        If _PropertyName = ePropertyName.DispValue Then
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
        _TotRec!FeTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FeTot.BalnValue = value
      Else
        _TotRec!FeTot.DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' FolicAcidTot is the last property in this group and repeats the mode dispatch on the
  ''' FolicAcidTot entry.
  ''' </summary>
  Public Property FolicAcidTot() As Decimal
    Get
      With _TotRec!FolicAcidTot
        If _PropertyName = ePropertyName.DispValue Then
          ' As in the other getters, rounding happens only here on read, so the stored DispValue
          ' keeps its full precision.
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
        _TotRec!FolicAcidTot.DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec!FolicAcidTot.BalnValue = value
      Else
        _TotRec!FolicAcidTot.DataValue = value
      End If
    End Set
  End Property

End Class
