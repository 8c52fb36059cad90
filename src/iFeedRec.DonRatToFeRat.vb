' Exposes eight fields of a feed record as Decimal properties, each reading and writing an element
' that _FeedRec holds under a string key equal to the property name. The shared _PropertyName
' field picks which of the element's three values every getter and setter touches: display,
' balance or data. Callers must set that mode before each read or write, and the same property can
' return different numbers between calls. Elements are reached through late-bound Object calls,
' and display values are rounded on read but never on write.
Partial Friend Class iFeedRec

  Public Property DonRat() As Decimal
    Get
      ' The element is looked up once into D so the branches share it. Because D is typed Object,
      ' DispValue, Precision and the other members are bound at run time.
      Dim D As Object = _FeedRec("DonRat")
      Select Case _PropertyName
        ' Math.Round on a Decimal rounds half to even at the element's Precision. With Precision
        ' 2, a display value of 2.345 reads as 2.34 and 2.355 reads as 2.36.
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        ' Any _PropertyName value other than display or balance falls through to the raw data
        ' value.
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        ' The display value is stored exactly as given. Rounding to Precision happens only in the
        ' getter, so a later read can differ from what was written here.
        Case ePropertyName.DispValue : _FeedRec("DonRat").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("DonRat").BalnValue = Value
        ' Writes follow the same mode choice as reads, so a value written in one mode is not seen
        ' when reading in another.
        Case Else : _FeedRec("DonRat").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FatPct() As Decimal
    Get
      ' Each property repeats the DonRat pattern. Its string key must match the element's name in
      ' _FeedRec exactly, since nothing checks it at compile time.
      Dim D As Object = _FeedRec("FatPct")
      Select Case _PropertyName
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FatPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FatPct").BalnValue = Value
        Case Else : _FeedRec("FatPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FatOPct() As Decimal
    Get
      Dim D As Object = _FeedRec("FatOPct")
      Select Case _PropertyName
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FatOPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FatOPct").BalnValue = Value
        Case Else : _FeedRec("FatOPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FatSPct() As Decimal
    Get
      Dim D As Object = _FeedRec("FatSPct")
      Select Case _PropertyName
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FatSPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FatSPct").BalnValue = Value
        Case Else : _FeedRec("FatSPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FatUPct() As Decimal
    Get
      Dim D As Object = _FeedRec("FatUPct")
      Select Case _PropertyName
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FatUPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FatUPct").BalnValue = Value
        Case Else : _FeedRec("FatUPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FattyAcidPct() As Decimal
    Get
      Dim D As Object = _FeedRec("FattyAcidPct")
      Select Case _PropertyName
        ' The rounding uses the Precision of this element alone, so two fields with the same
        ' stored value can display differently.
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FattyAcidPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FattyAcidPct").BalnValue = Value
        Case Else : _FeedRec("FattyAcidPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FattyAcidDigPct() As Decimal
    Get
      Dim D As Object = _FeedRec("FattyAcidDigPct")
      Select Case _PropertyName
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FattyAcidDigPct").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FattyAcidDigPct").BalnValue = Value
        Case Else : _FeedRec("FattyAcidDigPct").DataValue = Value
      End Select
    End Set
  End Property

  Public Property FeRat() As Decimal
    Get
      Dim D As Object = _FeedRec("FeRat")
      Select Case _PropertyName
        ' As in the other getters, the rounded result is returned without being written back, so
        ' DispValue itself keeps its full precision.
        Case ePropertyName.DispValue : Return Math.Round(CDec(D.DispValue), D.Precision)
        Case ePropertyName.BalnValue : Return D.BalnValue
        Case Else : Return D.DataValue
      End Select
    End Get
    Set(ByVal Value As Decimal)
      Select Case _PropertyName
        Case ePropertyName.DispValue : _FeedRec("FeRat").DispValue = Value
        Case ePropertyName.BalnValue : _FeedRec("FeRat").BalnValue = Value
        ' With no mode set to display or balance, this setter changes the data value that the
        ' getter returns in that same default mode.
        Case Else : _FeedRec("FeRat").DataValue = Value
      End Select
    End Set
  End Property

End Class
