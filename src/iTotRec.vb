' Presents the named total entries of a held TotRec as Decimal properties, each looked up in that
' record by the string key matching the property. The mode fixed at construction chooses which of
' three values every getter and setter works on: the display value, the balance value or, for any
' other mode, the data value. Display reads are rounded to the entry's own precision, and the
' ArgTot display read also clamps negatives to zero. Label supplies a translated heading for the
' totals.
Partial Friend Class iTotRec


  ''' <summary>
  ''' The record every property reads and writes through; it stays Nothing until the constructor
  ''' assigns it, so properties must not be used before then.
  ''' </summary>
  Private _TotRec As TotRec = Nothing
  ''' <summary>
  ''' Selects the value slot; any mode other than DispValue or BalnValue falls through to DataValue
  ''' in both getters and setters.
  ''' </summary>
  Private _PropertyName As ePropertyName = ePropertyName.DataValue

  ''' <summary>
  ''' The mode cannot be changed later, so using another slot of the same record needs another
  ''' instance.
  ''' </summary>
  Friend Sub New(ByRef iTotRec As TotRec, _
    ByVal iPropertyName As ePropertyName)
    _TotRec = iTotRec
    _PropertyName = iPropertyName
  End Sub

  ''' <summary>
  ''' Looks up the "Title.Total" key and passes "Total" as the fallback text.
  ''' </summary>
  Public ReadOnly Property Label() As String
    Get
      Return Translation.Translate("Title.Total", "Total", False)
    End Get
  End Property

  ''' <summary>
  ''' Shows the pattern the later totals repeat: the key string must match an entry in the record,
  ''' and the getter and setter must use the same key.
  ''' </summary>
  Public Property AcetateTot() As Decimal
    Get
      With _TotRec("AcetateTot")
        ' Only the display read is rounded; balance and data values come back exactly as stored.
        If _PropertyName = ePropertyName.DispValue Then
          ' Math.Round uses banker's rounding by default, so with Precision 2 a display value of
          ' 2.445 reads as 2.44 and 2.455 as 2.46.
          Return Math.Round(CDec(.DispValue), .Precision)
        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return .BalnValue
        Else
          Return .DataValue
        End If
      End With
    End Get

    Set(ByVal Value As Decimal)
      ' Setters store Value unrounded; in display mode the rounding happens on the next read.
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("AcetateTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("AcetateTot").BalnValue = Value

      Else
        _TotRec("AcetateTot").DataValue = Value
      End If
    End Set
  End Property

  Public Property ADFTot() As Decimal
    Get
      With _TotRec("ADFTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("ADFTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("ADFTot").BalnValue = Value

      Else
        _TotRec("ADFTot").DataValue = Value
      End If
    End Set
  End Property

  Public Property ADICPTot() As Decimal
    Get
      With _TotRec("ADICPTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("ADICPTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("ADICPTot").BalnValue = Value

      Else
        _TotRec("ADICPTot").DataValue = Value
      End If
    End Set
  End Property

  Public Property AftTot() As Decimal
    Get
      With _TotRec("AftTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("AftTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("AftTot").BalnValue = Value

      Else
        _TotRec("AftTot").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Unlike the other totals, the display read here never goes below zero.
  ''' </summary>
  Public Property ArgTot() As Decimal
    Get
      With _TotRec("ArgTot")
        If _PropertyName = ePropertyName.DispValue Then
          ' IIf evaluates both branches before choosing and returns Object, which is converted to
          ' Decimal on return; a display value of -0.4 reads as 0, and 3.14159 with Precision 2
          ' reads as 3.14.
          Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return .BalnValue
        Else
          Return .DataValue
        End If
      End With
    End Get

    Set(ByVal Value As Decimal)
      ' A negative value can still be stored; the clamp applies only when the display value is
      ' read.
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("ArgTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("ArgTot").BalnValue = Value

      Else
        _TotRec("ArgTot").DataValue = Value
      End If
    End Set
  End Property

  Public Property AsFedTot() As Decimal
    Get
      With _TotRec("AsFedTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("AsFedTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("AsFedTot").BalnValue = Value

      Else
        _TotRec("AsFedTot").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Follows the same three-way choice as AcetateTot, using the "AshTot" key.
  ''' </summary>
  Public Property AshTot() As Decimal
    Get

      With _TotRec("AshTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("AshTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("AshTot").BalnValue = Value

      Else
        _TotRec("AshTot").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Same pattern with the "BiotinTot" key; keep the getter and setter keys identical if the name
  ''' changes.
  ''' </summary>
  Public Property BiotinTot() As Decimal
    Get
      With _TotRec("BiotinTot")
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
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("BiotinTot").DispValue = Value

      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("BiotinTot").BalnValue = Value

      Else
        _TotRec("BiotinTot").DataValue = Value
      End If
    End Set
  End Property
End Class
