Option Strict Off
Option Explicit On

Partial Friend Class iReqRec
	
	
	''' <summary>
	''' Every nutrient property below follows this same pattern, differing only in its key.
	''' </summary>
	Public Property NFCReq() As Decimal
		Get
			
			' The record is found by a key equal to the property's own name, and With evaluates
			' that lookup once, so the mode test and the read below use the same record. Renaming
			' the property without its key, or the key without the property, separates them.
			With _TotRec.Item("NFCReq")
				
				' _PropertyName picks which of the three figures is read or written. Any mode
				' other than DispValue or BalnValue falls through to DataValue.
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        ' Math.Round on a Decimal uses banker's rounding by default. At Precision
                        ' 2, 2.345 shows as 2.34 and 2.355 as 2.36. A Precision outside 0 to 28
                        ' throws. CDec makes DispValue a Decimal first, so this Round overload is
                        ' the one used.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        ' With Option Strict Off, BalnValue and DataValue are converted to Decimal
                        ' on return without an explicit cast.
                        Return .BalnValue
					' Any ePropertyName value other than the two named ones lands here, so a
					' caller gets the raw DataValue figure, not a rounded one, unless the mode was
					' set first.
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			' The setter checks _PropertyName the same way as the getter. A caller must put the
			' class into the wanted mode before assigning, and reading back in that same mode
			' returns the figure just written.
			With _TotRec.Item("NFCReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        ' A display value is stored as given. It is only rounded when read back,
                        ' so writing 2.345 and reading it gives 2.34 at Precision 2.
                        .DispValue = Value
					' Writing one figure leaves the other two on this record untouched. Nothing
					' here copies a balance value into DataValue or DispValue.
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	
	
	''' <summary>
	''' MPReq repeats the NFCReq pattern against its own record. None of these properties calls a
	''' shared helper, so a change to the mode handling has to be made in each one.
	''' </summary>
	Public Property MPReq() As Decimal
		Get
			
			With _TotRec.Item("MPReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        ' At Precision 1, 0.25 reads back as 0.2 and 0.35 as 0.4, because ties go
                        ' to the even digit. If DispValue is Nothing, CDec yields 0, so the read
                        ' returns zero.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			' Each get and each set does its own keyed lookup on _TotRec. Reading and then writing
			' the same property therefore looks the record up twice.
			With _TotRec.Item("MPReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	Public Property NaReq() As Decimal
		Get
			
			' Precision is taken from the same record, so each entry rounds to its own number of
			' places. For example, 12.5 reads as 12 on a record at Precision 0 and stays 12.5 on
			' one at Precision 2.
			With _TotRec.Item("NaReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			With _TotRec.Item("NaReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	
	
	Public Property NDFReq() As Decimal
		Get
			
			' The key literal has to match the entry in _TotRec exactly, or this property reads a
			' different record or none.
			With _TotRec.Item("NDFReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			With _TotRec.Item("NDFReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	Public Property NDFEffReq() As Decimal
		Get
			
			' NDFEffReq has its own record, separate from NDFReq's, so setting one does not change
			' the other in this code.
			With _TotRec.Item("NDFEffReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			With _TotRec.Item("NDFEffReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	Public Property NegReq() As Decimal
		Get
			
			' _PropertyName is shared by every property here, so switching it once changes what
			' all of them read. After setting DispValue mode, NegReq and NelReq both return
			' rounded display values.
			With _TotRec.Item("NegReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			With _TotRec.Item("NegReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	
	
	
	Public Property NelReq() As Decimal
		Get
			
			With _TotRec.Item("NelReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			With _TotRec.Item("NelReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	

	Public Property NemReq() As Decimal
		Get
			
			' A new ePropertyName member would fall into the DataValue branch here and in the
			' setter unless a Case is added to each.
			With _TotRec.Item("NemReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
					Case ePropertyName.BalnValue
                        Return .BalnValue
					Case Else
                        Return .DataValue
				End Select
				
			End With
			
		End Get
		Set(ByVal Value As Decimal)
			
			' Value is written unrounded in every mode, so DataValue and BalnValue keep full
			' Decimal precision, and DispValue is only rounded on read.
			With _TotRec.Item("NemReq")
				
				Select Case _PropertyName
					Case ePropertyName.DispValue
                        .DispValue = Value
					Case ePropertyName.BalnValue
                        .BalnValue = Value
					Case Else
                        .DataValue = Value
				End Select
				
			End With
			
		End Set
	End Property
	

	
End Class
