' Exposes named feed record values as Decimal properties, each backed by the item in _FeedRec
' stored under a matching string key. The shared _PropertyName field selects which of three slots
' every getter and setter uses: DispValue, BalnValue, or DataValue. Callers must set _PropertyName
' before reading or writing, because the same property returns different numbers depending on that
' mode. Display reads are rounded to the item's Precision. Writes are stored as given.
Partial Friend Class iFeedRec

  Public Property ADFPct() As Decimal
    Get
      ' The item is fetched once and held as Object, so DispValue, BalnValue, DataValue and
      ' Precision are resolved at run time through late binding. A missing key or member only
      ' shows up when the getter runs.
      Dim wItem As Object = _FeedRec.Item("ADFPct")
      ' Only the display view is rounded, to the item's own Precision, using Math.Round's default
      ' banker's rounding. With Precision 2, 12.345 becomes 12.34 and 12.355 becomes 12.36.
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      ' The balance view is returned as stored and converted to Decimal without rounding.
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      ' Any mode other than display or balance falls through to the underlying data value.
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      ' The setter writes to the same slot the getter reads in the current mode. It stores the
      ' value unrounded, so reading it back in display mode can give a different number from the
      ' one written.
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("ADFPct").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("ADFPct").BalnValue = value
      Else
        ' Writing in any other mode goes to the data value, matching the getter's fallback.
        _FeedRec.Item("ADFPct").DataValue = value
      End If
    End Set
  End Property

  Public Property ADICPPct() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("ADICPPct")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("ADICPPct").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("ADICPPct").BalnValue = value
      Else
        _FeedRec.Item("ADICPPct").DataValue = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Each property in this class repeats the same pattern with a different key. The string literal
  ''' must match the key in _FeedRec exactly, and a mismatch is caught only at run time.
  ''' </summary>
  Public Property AftRat() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("AftRat")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("AftRat").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("AftRat").BalnValue = value
      Else
        _FeedRec.Item("AftRat").DataValue = value
      End If
    End Set
  End Property

  Public Property ArgF1() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("ArgF1")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("ArgF1").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("ArgF1").BalnValue = value
      Else
        _FeedRec.Item("ArgF1").DataValue = value
      End If
    End Set
  End Property

  Public Property ArgF2() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("ArgF2")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("ArgF2").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("ArgF2").BalnValue = value
      Else
        _FeedRec.Item("ArgF2").DataValue = value
      End If
    End Set
  End Property

  Public Property ArgPct() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("ArgPct")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("ArgPct").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("ArgPct").BalnValue = value
      Else
        _FeedRec.Item("ArgPct").DataValue = value
      End If
    End Set
  End Property

  Public Property AsFedAmt() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("AsFedAmt")
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("AsFedAmt").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("AsFedAmt").BalnValue = value
      Else
        _FeedRec.Item("AsFedAmt").DataValue = value
      End If
    End Set
  End Property

  Public Property AsFedCon() As Decimal
    Get
      Dim wItem As Object = _FeedRec.Item("AsFedCon")
      ' As with the other properties, a display read of 1.5 at Precision 0 returns 2, and 2.5 also
      ' returns 2.
      If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(wItem.DispValue), wItem.Precision)
      If _PropertyName = ePropertyName.BalnValue Then Return wItem.BalnValue
      Return wItem.DataValue
    End Get
    Set(ByVal value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _FeedRec.Item("AsFedCon").DispValue = value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _FeedRec.Item("AsFedCon").BalnValue = value
      Else
        ' Each key literal appears four times in a property, once in the getter and three times in
        ' the setter, so renaming a key means changing all four.
        _FeedRec.Item("AsFedCon").DataValue = value
      End If
    End Set
  End Property

End Class
