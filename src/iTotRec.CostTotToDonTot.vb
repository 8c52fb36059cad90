#Region "Imports"

Imports System.Data.SqlClient


#End Region

Partial Class iTotRec

#Region " Code 2"

#Region " Class Member Declarations "
#End Region

#Region "Properties"

	''' <summary>
	''' All properties follow one pattern; the string key must match the field name in _TotRec
	''' exactly, and a mismatch only fails at run time.
	''' </summary>
	Public Property CostTot() As Decimal
		Get
			' Declared As Object so DispValue, Precision and the other members are late bound;
			' this needs Option Strict Off, and member errors surface only at run time.
			Dim o As Object

			' The element is fetched once into o, so the mode test and the rounding below read the
			' same entry, and each call repeats the lookup by key.
			o = _TotRec("CostTot")

			' _PropertyName is not an argument but a member of the class, so whatever mode it
			' holds at call time picks which of the three values every property here reads or
			' writes; callers must set it first.
			If _PropertyName = ePropertyName.DispValue Then
				' Only the display read is rounded, with banker's rounding by default: 2.125 at
				' Precision 2 gives 2.12, not 2.13. A negative Precision throws.
				Return Math.Round(o.DispValue, o.Precision)

			ElseIf _PropertyName = ePropertyName.BalnValue Then
				' Any mode other than DispValue and BalnValue falls through to DataValue,
				' including an unset or unexpected one.
				Return o.BalnValue
			Else
				' Balance and stored values are returned unrounded and converted to Decimal on
				' return.
				Return o.DataValue
			End If
		End Get

		Set(ByVal Value As Decimal)
			' The display value is stored as given, unrounded, so reading it back can return a
			' different number than was written.
			If _PropertyName = ePropertyName.DispValue Then
				' Each write repeats the key lookup instead of keeping the element, and the
				' branches mirror the getter so a write and a read in the same mode touch the same
				' value.
				_TotRec("CostTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("CostTot").BalnValue = Value
			Else
				' As the catch-all branch, a mode the getter does not single out writes the stored
				' value, matching what the getter returns for that mode.
				_TotRec("CostTot").DataValue = Value
			End If
		End Set
	End Property


    ''' <summary>
    ''' Same pattern as CostTot with the key "CostDMTot"; any change to the branching must be made
    ''' in all eight properties of this class part to keep the modes consistent.
    ''' </summary>
    Public Property CostDMTot() As Decimal
        Get
			Dim o As Object

			o = _TotRec("CostDMTot")

			If _PropertyName = ePropertyName.DispValue Then
				' Precision comes from the same element, so each field rounds to its own setting;
				' at Precision 0 a display value of 12.5 reads back as 12.
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("CostDMTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("CostDMTot").BalnValue = Value
			Else
				_TotRec("CostDMTot").DataValue = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Follows the CostTot pattern, keyed by "CostPurchaseTot".
	''' </summary>
	Public Property CostPurchaseTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("CostPurchaseTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("CostPurchaseTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("CostPurchaseTot").BalnValue = Value
			Else
				_TotRec("CostPurchaseTot").DataValue = Value
			End If
		End Set
	End Property

	''' <summary>
	''' Keyed by "CPTot"; behaviour is identical to CostTot.
	''' </summary>
	Public Property CPTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("CPTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("CPTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("CPTot").BalnValue = Value
			Else
				_TotRec("CPTot").DataValue = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Keyed by "CuTot"; a display read here rounds to this entry's Precision, not to CostTot's.
	''' </summary>
	Public Property CuTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("CuTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("CuTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("CuTot").BalnValue = Value
			Else
				_TotRec("CuTot").DataValue = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Keyed by "DMAmtTot", with the same three-way mode dispatch.
	''' </summary>
	Public Property DMAmtTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("DMAmtTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("DMAmtTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("DMAmtTot").BalnValue = Value
			Else
				_TotRec("DMAmtTot").DataValue = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Keyed by "DMPctTot"; its value is rounded and converted the same way as the others, with no
	''' special handling.
	''' </summary>
	Public Property DMPctTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("DMPctTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("DMPctTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("DMPctTot").BalnValue = Value
			Else
				_TotRec("DMPctTot").DataValue = Value
			End If
		End Set
	End Property


	''' <summary>
	''' Keyed by "DonTot", the last property following this pattern.
	''' </summary>
	Public Property DonTot() As Decimal
		Get
			Dim o As Object

			o = _TotRec("DonTot")

			If _PropertyName = ePropertyName.DispValue Then
				Return Math.Round(o.DispValue, o.Precision)
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				Return o.BalnValue
			Else
				' The late-bound value is converted to Decimal on return: Nothing becomes 0, while
				' a DBNull or non-numeric value throws an InvalidCastException here.
				Return o.DataValue

			End If

		End Get

		Set(ByVal Value As Decimal)
			If _PropertyName = ePropertyName.DispValue Then
				_TotRec("DonTot").DispValue = Value
			ElseIf _PropertyName = ePropertyName.BalnValue Then
				_TotRec("DonTot").BalnValue = Value
			Else
				' A write in any mode but DispValue and BalnValue lands here, so setting a field
				' while the mode is unset changes its stored value.
				_TotRec("DonTot").DataValue = Value
			End If
		End Set
	End Property

#End Region

#End Region

End Class
