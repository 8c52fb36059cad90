Option Explicit On

Partial Friend Class iReqRec

#Region " Properties "

   ''' <summary>
   ''' Reads or writes the "DMReq" entry in whichever slot _PropertyName selects. Every property
   ''' below follows the same pattern, each with its own key string.
   ''' </summary>
   Public Property DMReq() As Decimal
      Get
         ' Declared As Object, so DispValue, BalnValue, DataValue and Precision are bound late.
         ' A misspelled member fails at run time instead of at compile time.
         Dim tempTotalsItem As Object = _TotRec("DMReq")
         ' _PropertyName is state shared by every property in this class, so the caller must set
         ' the mode before reading. Changing it once switches all eight properties to the same
         ' slot together.
         If _PropertyName = ePropertyName.DispValue Then
            ' Math.Round on a Decimal rounds half to even. With Precision 2, 2.345 reads as
            ' 2.34 and 2.355 reads as 2.36. Precision must lie between 0 and 28, or the call
            ' throws.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            ' The balance slot comes back as stored, with no rounding, so it can carry more
            ' decimal places than the display slot shows for the same key.
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            ' Reached for any mode other than the two above, so an unexpected mode reads the
            ' raw data value.
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         ' The display slot stores Value unrounded, and rounding happens only on read. A stored
         ' 2.345 at Precision 2 therefore reads back as 2.34.
         If _PropertyName = ePropertyName.DispValue Then
            ' Only the display slot changes here. The balance and data slots for the same key keep
            ' their old values, so the three can differ until each is written in its own mode.
            _TotRec("DMReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            ' Unlike the getter, the setter looks the entry up again in each branch, but only one
            ' branch runs, so each write costs one lookup.
            _TotRec("DMReq").BalnValue = Value
         Else
            ' Each setter key must match its getter key exactly. A mismatch would write one
            ' entry and read another.
            _TotRec("DMReq").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same mode dispatch as DMReq, bound to the "DonMax" entry.
   ''' </summary>
   Public Property DonMax() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("DonMax")
         ' The mode is read on every call rather than captured, so two reads of DonMax around a
         ' mode change can return values from different slots.
         If _PropertyName = ePropertyName.DispValue Then
            ' Precision 0 shows whole numbers only: a stored 2.5 reads as 2 and 3.5 reads as 4,
            ' since halves go to the even neighbour.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            ' CType from Object turns a stored Nothing into 0, and it throws InvalidCastException
            ' if the stored value cannot be converted to Decimal.
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         ' The slot a write lands in depends on the mode at the moment of assignment, so code that
         ' means to write data values must first set _PropertyName to something other than
         ' DispValue and BalnValue.
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec("DonMax").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("DonMax").BalnValue = Value
         Else
            _TotRec("DonMax").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "FatReq" entry.
   ''' </summary>
   Public Property FatReq() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("FatReq")
         If _PropertyName = ePropertyName.DispValue Then
            ' Negative values round the same way by magnitude: at Precision 2, -2.345 reads as
            ' -2.34 and -2.355 reads as -2.36.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            ' Rounding uses the Precision in effect at read time, so a later change to Precision
            ' changes how this stored value displays.
            _TotRec("FatReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("FatReq").BalnValue = Value
         Else
            _TotRec("FatReq").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "FeReq" entry.
   ''' </summary>
   Public Property FeReq() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("FeReq")
         If _PropertyName = ePropertyName.DispValue Then
            ' At Precision 1, a stored 0.25 reads as 0.2 and 0.35 reads as 0.4.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec("FeReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("FeReq").BalnValue = Value
         Else
            _TotRec("FeReq").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "FumMax" entry.
   ''' </summary>
   Public Property FumMax() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("FumMax")
         If _PropertyName = ePropertyName.DispValue Then
            ' Precision is read late bound on each display read, so a bad Precision only shows up
            ' when a display read happens, not when Precision is assigned.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec("FumMax").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("FumMax").BalnValue = Value
         Else
            _TotRec("FumMax").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "GlucoseReq" entry.
   ''' </summary>
   Public Property GlucoseReq() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("GlucoseReq")
         If _PropertyName = ePropertyName.DispValue Then
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            ' In display mode the setter never reads Precision, so writes succeed even when later
            ' display reads would throw.
            _TotRec("GlucoseReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("GlucoseReq").BalnValue = Value
         Else
            _TotRec("GlucoseReq").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "HisReq" entry.
   ''' </summary>
   Public Property HisReq() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("HisReq")
         If _PropertyName = ePropertyName.DispValue Then
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            ' A data read returns the stored value at full scale, which suits calculations that
            ' must not carry display rounding into later totals.
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec("HisReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("HisReq").BalnValue = Value
         Else
            _TotRec("HisReq").DataValue = Value
         End If
      End Set
   End Property

   ''' <summary>
   ''' Same dispatch, bound to the "IReq" entry.
   ''' </summary>
   Public Property IReq() As Decimal
      Get
         Dim tempTotalsItem As Object = _TotRec("IReq")
         If _PropertyName = ePropertyName.DispValue Then
            ' Each display read rounds a copy of the stored Decimal, and the stored display value
            ' keeps all its digits, so reading at one Precision does not affect a later read at
            ' another.
            Return CType(Math.Round(CType(tempTotalsItem.DispValue, Decimal), tempTotalsItem.Precision), Decimal)
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            Return CType(tempTotalsItem.BalnValue, Decimal)
         Else
            Return CType(tempTotalsItem.DataValue, Decimal)
         End If
      End Get
      Set(ByVal Value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec("IReq").DispValue = Value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec("IReq").BalnValue = Value
         Else
            ' In data mode the value is stored exactly as given. This setter applies no rounding
            ' and no range check.
            _TotRec("IReq").DataValue = Value
         End If
      End Set
   End Property

#End Region

End Class
