Partial Class iTotRec

   ''' <summary>
   ''' Every property here works the same way: the shared _PropertyName field picks which of three
   ''' stored values of one _TotRec entry is read or written. Callers must set _PropertyName to the
   ''' wanted view before getting or setting, and changing it redirects every property at once.
   ''' </summary>
   Public Property FumTot() As Decimal
      Get
         ' The key string must match the one used in the setter, or reads and writes reach
         ' different entries.
         With _TotRec("FumTot")
            ' Because of the branch order, any _PropertyName other than DispValue or BalnValue
            ' falls through to the raw DataValue.
            If _PropertyName = ePropertyName.DispValue Then
               ' Math.Round on Decimal rounds half to even: with Precision 2, 2.345 gives 2.34 and
               ' 2.355 gives 2.36. Unlike GlucoseTot, negative totals are shown as they are.
               Return Math.Round(CDec(.DispValue), .Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               ' Balance and raw values are returned unrounded and may be negative; only the
               ' display view is rounded or clamped.
               Return .BalnValue
            Else
               ' This Else also serves an unexpected enumeration value, so a mis-set _PropertyName
               ' reads raw data instead of raising an error.
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         ' The setter tests the same two values in the same order as the getter, so a value
         ' written under one view is read back only under that view.
         If _PropertyName = ePropertyName.DispValue Then
            ' The value is stored as given; rounding and clamping happen only when the display
            ' value is read back.
            _TotRec.Item("FumTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("FumTot").BalnValue = value
         Else
            ' With _PropertyName at BalnValue or DispValue this branch is skipped, so raw data is
            ' written only when neither of those views is selected.
            _TotRec.Item("FumTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' GlucoseTot, HisTot, IleTot and LeuTot clamp negative display values to zero; FumTot, ITot,
   ''' ISOTot and KTot keep the sign.
   ''' </summary>
   Public Property GlucoseTot() As Decimal
      Get
         With _TotRec("GlucoseTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' IIf evaluates both branches, so Math.Round runs even when DispValue is negative;
               ' an out-of-range Precision (outside 0 to 28) throws even though 0 would be
               ' returned. Negative display totals show as 0, e.g. -0.4 gives 0.
               Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               Return .BalnValue
            Else
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         ' A negative display value is accepted and stored, but it reads back as 0, so a write
         ' followed by a read does not round-trip: -1.5 is stored and 0 is returned.
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec.Item("GlucoseTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("GlucoseTot").BalnValue = value
         Else
            _TotRec.Item("GlucoseTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' HisTot uses the "HisTot" entry with the same three-view selection as the others.
   ''' </summary>
   Public Property HisTot() As Decimal
      Get
         With _TotRec("HisTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' Same zero clamp as GlucoseTot; the rounding is still evaluated for negative
               ' values.
               Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               Return .BalnValue
            Else
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec.Item("HisTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("HisTot").BalnValue = value
         Else
            _TotRec.Item("HisTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' ITot keeps the sign of negative display totals after rounding.
   ''' </summary>
   Public Property ITot() As Decimal
      Get
         With _TotRec("ITot")
            If _PropertyName = ePropertyName.DispValue Then
               ' With Precision 0 the rounding is half to even, so 2.5 gives 2, 3.5 gives 4 and
               ' -2.5 gives -2.
               Return Math.Round(CDec(.DispValue), .Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               Return .BalnValue
            Else
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         ' Each branch assigns to one member of the "ITot" entry; the other two members are
         ' written only by their own branches.
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec.Item("ITot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("ITot").BalnValue = value
         Else
            _TotRec.Item("ITot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' IleTot clamps like GlucoseTot, so its display view never returns a negative total.
   ''' </summary>
   Public Property IleTot() As Decimal
      Get
         With _TotRec("IleTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' IIf returns Object, and Return converts it back to Decimal, so the 0 branch
               ' yields Decimal zero. For example, DispValue 1.236 with Precision 2 gives 1.24.
               Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               Return .BalnValue
            Else
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec.Item("IleTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("IleTot").BalnValue = value
         Else
            _TotRec.Item("IleTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' ISOTot reads and writes the "ISOTot" entry and does not clamp.
   ''' </summary>
   Public Property ISOTot() As Decimal
      Get
         With _TotRec("ISOTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' With Precision 1, 0.15 rounds to 0.2 and 0.25 rounds to 0.2, because each goes to
               ' the even neighbour.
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
            _TotRec.Item("ISOTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("ISOTot").BalnValue = value
         Else
            _TotRec.Item("ISOTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' KTot keeps negative display totals as they are, like ITot.
   ''' </summary>
   Public Property KTot() As Decimal
      Get
         With _TotRec("KTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' Precision comes from the entry itself, so the number of decimals shown can differ
               ' between totals.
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
            _TotRec.Item("KTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("KTot").BalnValue = value
         Else
            _TotRec.Item("KTot").DataValue = value
         End If
      End Set
   End Property
   ''' <summary>
   ''' LeuTot clamps negative display totals to zero.
   ''' </summary>
   Public Property LeuTot() As Decimal
      Get
         With _TotRec("LeuTot")
            If _PropertyName = ePropertyName.DispValue Then
               ' An exact zero is not below zero, so it still passes through Math.Round and
               ' returns the rounded 0.
               Return IIf(.DispValue < 0, 0, Math.Round(CDec(.DispValue), .Precision))
            ElseIf _PropertyName = ePropertyName.BalnValue Then
               Return .BalnValue
            Else
               Return .DataValue
            End If
         End With
      End Get
      Set(ByVal value As Decimal)
         ' The display value is stored unclamped here; the zero clamp is applied only when the
         ' getter reads it.
         If _PropertyName = ePropertyName.DispValue Then
            _TotRec.Item("LeuTot").DispValue = value
         ElseIf _PropertyName = ePropertyName.BalnValue Then
            _TotRec.Item("LeuTot").BalnValue = value
         Else
            _TotRec.Item("LeuTot").DataValue = value
         End If
      End Set
   End Property
End Class
