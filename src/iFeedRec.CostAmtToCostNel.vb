Option Strict Off
Option Explicit On 

Partial Friend Class iFeedRec
	
	
	
	''' <summary>
	''' Each cost property repeats this pattern, and its key string must match the field name inside
	''' _FeedRec.
	''' </summary>
	Public Property CostAmt() As Decimal
		Get
			' T is late-bound under Option Strict Off, so DispValue, Precision and the other
			' members are resolved only when called, and a mistyped key or member surfaces at run
			' time, never at compile time.
			Dim T As Object = _FeedRec("CostAmt")
			' _PropertyName is state shared by every property in the class, so callers must set
			' the mode before reading or writing; the same property returns a different slot
			' depending on it.
			If _PropertyName = ePropertyName.DispValue Then
				' Only display reads are rounded, to the item's own Precision. Decimal Math.Round
				' rounds halves to even, so 2.345 at Precision 2 gives 2.34, not 2.35. CDec throws
				' if DispValue holds something non-numeric, such as an empty string.
				CostAmt = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				' Balancing and data values are returned unrounded and converted to Decimal
				' implicitly.
				CostAmt = T.BalnValue
			Else
				' Any mode other than DispValue or BalnValue falls through to DataValue.
				CostAmt = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			' Setters store Value as given. Display values are not rounded on the way in, only on
			' the way out.
			If _PropertyName = ePropertyName.DispValue Then
				' Stored values round on read, so storing 1.005 at Precision 2 reads back as 1.00,
				' because the half goes to the even digit.
				_FeedRec("CostAmt").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostAmt").BalnValue = Value
			Else
				' Each setter writes exactly one of the three slots, leaving the other two
				' unchanged; a write in DispValue mode does not update DataValue.
				_FeedRec("CostAmt").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostAsFed() As Decimal
		Get
			Dim T As Object = _FeedRec("CostAsFed")
			If _PropertyName = ePropertyName.DispValue Then
				' Precision is read from each item, so costs can round to different places;
				' Decimal Math.Round throws ArgumentOutOfRangeException unless Precision is
				' between 0 and 28.
				CostAsFed = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				' The implicit conversion from Object to Decimal throws InvalidCastException if
				' BalnValue holds something that cannot convert.
				CostAsFed = T.BalnValue
			Else
				CostAsFed = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				' The key here must match the one in the getter, or reads and writes will address
				' different items.
				_FeedRec("CostAsFed").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostAsFed").BalnValue = Value
			Else
				_FeedRec("CostAsFed").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostCP() As Decimal
		Get
			Dim T As Object = _FeedRec("CostCP")
			If _PropertyName = ePropertyName.DispValue Then
				' With Precision 0, a display value of 2.5 reads as 2 and 3.5 reads as 4, because
				' halves round to even.
				CostCP = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				CostCP = T.BalnValue
			Else
				CostCP = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostCP").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostCP").BalnValue = Value
			Else
				_FeedRec("CostCP").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostDM() As Decimal
		Get
			' The getter looks up _FeedRec once and reuses T; each setter branch indexes _FeedRec
			' itself, but only one branch runs per call.
			Dim T As Object = _FeedRec("CostDM")
			If _PropertyName = ePropertyName.DispValue Then
				CostDM = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				CostDM = T.BalnValue
			Else
				CostDM = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostDM").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostDM").BalnValue = Value
			Else
				_FeedRec("CostDM").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostLys() As Decimal
		Get
			' The getter converts DispValue with CDec but takes BalnValue and DataValue through
			' implicit conversion, so only display reads are rounded.
			Dim T As Object = _FeedRec("CostLys")
			If _PropertyName = ePropertyName.DispValue Then
				CostLys = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				CostLys = T.BalnValue
			Else
				CostLys = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostLys").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostLys").BalnValue = Value
			Else
				_FeedRec("CostLys").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostMet() As Decimal
		Get
			Dim T As Object = _FeedRec("CostMet")
			If _PropertyName = ePropertyName.DispValue Then
				CostMet = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				' An unrounded BalnValue keeps its full Decimal scale, so balancing arithmetic is
				' not affected by display Precision.
				CostMet = T.BalnValue
			Else
				CostMet = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostMet").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostMet").BalnValue = Value
			Else
				_FeedRec("CostMet").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	Public Property CostNDF() As Decimal
		Get
			Dim T As Object = _FeedRec("CostNDF")
			If _PropertyName = ePropertyName.DispValue Then
				CostNDF = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				' The else branch also covers any mode value added to ePropertyName later.
				CostNDF = T.BalnValue
			Else
				CostNDF = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostNDF").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostNDF").BalnValue = Value
			Else
				_FeedRec("CostNDF").DataValue = Value
			End If
		End Set
	End Property
	
	
	
	''' <summary>
	''' A new cost property copies this block and changes the key in all six places, the getter
	''' lookup and the three setter branches.
	''' </summary>
	Public Property CostNel() As Decimal
		Get
			Dim T As Object = _FeedRec("CostNel")
			If _PropertyName = ePropertyName.DispValue Then
				CostNel = Math.Round(CDec(T.DispValue), T.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				CostNel = T.BalnValue
			Else
				CostNel = T.DataValue
			End If
		End Get
		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_FeedRec("CostNel").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then 
				_FeedRec("CostNel").BalnValue = Value
			Else
				' Value is stored as given, with no rounding or range check; validation, if any,
				' rests with the item behind _FeedRec.
				_FeedRec("CostNel").DataValue = Value
			End If
		End Set
	End Property
	
	
End Class
