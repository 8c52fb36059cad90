' Exposes eight decimal concentration properties. Each one reads or writes one named item in
' _TotRec, and _PropertyName decides which of that item's three values is used. Each getter looks
' the item up by the property's own name with the ! operator. It then returns DispValue rounded to
' the item's Precision, or BalnValue, or DataValue. Each setter writes the matching slot without
' rounding. Because _PropertyName is checked on every access, the caller must set it first, and
' one property can serve display, balance or data values.
Friend Partial Class iConRec

#Region " item value as string (tp layer) "

    ''' <value>get/set value for this concentration</value>
    Public Property CaCon() As Decimal
        Get

            ' _TotRec!CaCon means _TotRec("CaCon"). The key is literal text, so renaming this
            ' property does not change which item is read. The item is held as Object, so its
            ' members are resolved at run time.
            Dim oItemValue As Object = _TotRec!CaCon
            If (_PropertyName = ePropertyName.DispValue) Then
                ' CDec converts DispValue before rounding. Math.Round on a Decimal rounds half to
                ' even, so with Precision 2 the value 12.3456 gives 12.35 and 0.125 gives 0.12.
                ' Precision must be between 0 and 28, or Math.Round throws.
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' The balance value is returned unrounded and is converted to Decimal on return.
                Return oItemValue.BalnValue
            End If
            ' Any _PropertyName other than DispValue or BalnValue lands here, so DataValue is the
            ' default.
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            ' The branches mirror the getter so that a write and a later read under the same
            ' _PropertyName touch the same slot. Nothing is rounded on write. For example, setting
            ' 1.239 with Precision 2 stores 1.239, and a later display read returns 1.24.
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CaCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CaCon.BalnValue = Value
            Else
                ' This is the default slot, matching the getter's fall-through.
                _TotRec!CaCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property CaroteneCon() As Decimal
        Get

            ' Same pattern as CaCon, keyed by "CaroteneCon". The display read still uses this
            ' item's own Precision.
            Dim oItemValue As Object = _TotRec!CaroteneCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            ' The three writes below each repeat the key, so a copied block needs the key changed
            ' in four places: one read and three writes.
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CaroteneCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CaroteneCon.BalnValue = Value
            Else
                _TotRec!CaroteneCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property CholineCon() As Decimal
        Get

            ' Keyed by "CholineCon". The rounding depends on this item's Precision, not on any
            ' shared setting.
            Dim oItemValue As Object = _TotRec!CholineCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CholineCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CholineCon.BalnValue = Value
            Else
                _TotRec!CholineCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property ClCon() As Decimal
        Get

            ' Keyed by "ClCon", and its branches follow the same order as CaCon.
            Dim oItemValue As Object = _TotRec!ClCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!ClCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!ClCon.BalnValue = Value
            Else
                _TotRec!ClCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property CoCon() As Decimal
        Get

            ' Keyed by "CoCon". Its getter and setter pick the same slot for each _PropertyName
            ' value.
            Dim oItemValue As Object = _TotRec!CoCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CoCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CoCon.BalnValue = Value
            Else
                _TotRec!CoCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property CPCon() As Decimal
        Get

            ' Keyed by "CPCon". A DispValue that cannot be converted by CDec makes this read throw
            ' before any rounding is done.
            Dim oItemValue As Object = _TotRec!CPCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CPCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CPCon.BalnValue = Value
            Else
                _TotRec!CPCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property CuCon() As Decimal
        Get

            ' Keyed by "CuCon", using the same three-way choice.
            Dim oItemValue As Object = _TotRec!CuCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!CuCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!CuCon.BalnValue = Value
            Else
                _TotRec!CuCon.DataValue = Value
            End If

        End Set
    End Property
    ''' <value>get/set value for this concentration</value>
    Public Property DonCon() As Decimal
        Get

            ' Keyed by "DonCon", the last property in this block.
            Dim oItemValue As Object = _TotRec!DonCon
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(oItemValue.DispValue), oItemValue.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return oItemValue.BalnValue
            End If
            Return oItemValue.DataValue

        End Get
        Set(ByVal Value As Decimal)

            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec!DonCon.DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec!DonCon.BalnValue = Value
            Else
                ' Any _PropertyName value other than the two checked above writes DataValue,
                ' matching the default branch of the getter.
                _TotRec!DonCon.DataValue = Value
            End If

        End Set
    End Property

#End Region

End Class
