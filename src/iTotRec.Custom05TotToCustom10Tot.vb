Partial Friend Class iTotRec

    ''' <summary>
    ''' Custom05Tot through Custom10Tot all follow this pattern. The string key must match the
    ''' total's name in _TotRec, so a copied block needs both the property name and the key changed.
    ''' </summary>
    Property Custom05Tot() As Decimal
        Get
            ' The With block looks up the "Custom05Tot" entry once, and each branch below reads
            ' its field from that one entry.
            With _TotRec("Custom05Tot")
                ' _PropertyName is shared state on the instance, not an argument, so the caller
                ' sets it before reading. The same total can return three different numbers
                ' depending on that setting.
                If _PropertyName = ePropertyName.DispValue Then
                    ' Math.Round on a Decimal rounds half to even. At Precision 2, 2.345 reads as
                    ' 2.34 and 2.355 as 2.36. A Precision outside 0 to 28 throws.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' The balance and data forms are returned as stored, without rounding.
                    Return .BalnValue
                Else
                    ' Any _PropertyName other than DispValue and BalnValue lands here. A new enum
                    ' member would therefore read the data form unless a branch is added for it.
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            ' The setter branches on the same _PropertyName as the getter. Each branch writes only
            ' one field and leaves the other two forms of the total as they were.
            If _PropertyName = ePropertyName.DispValue Then
                ' The value is stored unrounded and rounded only when read. Writing 2.345 here
                ' reads back as 2.34 at Precision 2, while the stored value keeps all its digits.
                _TotRec("Custom05Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom05Tot").BalnValue = Value
            Else
                ' Example: with _PropertyName at DataValue, writing 5 stores it in DataValue only.
                ' Switching to DispValue afterwards reads whatever DispValue already held, not 5.
                _TotRec("Custom05Tot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Custom05Tot, keyed "Custom06Tot".
    ''' </summary>
    Property Custom06Tot() As Decimal
        Get
            With _TotRec("Custom06Tot")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec turns DispValue into a Decimal before the call, so the same Decimal
                    ' rounding by Precision applies here as in Custom05Tot.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The setter indexes _TotRec again in each branch instead of holding the entry.
                ' The key string therefore appears four times in each property, and all four must
                ' agree.
                _TotRec("Custom06Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom06Tot").BalnValue = Value
            Else
                _TotRec("Custom06Tot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Custom05Tot, keyed "Custom07Tot".
    ''' </summary>
    Property Custom07Tot() As Decimal
        Get
            With _TotRec("Custom07Tot")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Reading in display mode never writes back, so the rounded figure exists only
                    ' in the returned value.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom07Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom07Tot").BalnValue = Value
            Else
                _TotRec("Custom07Tot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Custom05Tot, keyed "Custom08Tot".
    ''' </summary>
    Property Custom08Tot() As Decimal
        Get
            With _TotRec("Custom08Tot")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom08Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom08Tot").BalnValue = Value
            Else
                _TotRec("Custom08Tot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Custom05Tot, keyed "Custom09Tot".
    ''' </summary>
    Property Custom09Tot() As Decimal
        Get
            With _TotRec("Custom09Tot")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom09Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom09Tot").BalnValue = Value
            Else
                _TotRec("Custom09Tot").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Custom05Tot, keyed "Custom10Tot". A further total copied from this block
    ''' needs its property name and all four key strings changed.
    ''' </summary>
    Property Custom10Tot() As Decimal
        Get
            With _TotRec("Custom10Tot")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom10Tot").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Writing the balance form does not touch DispValue or DataValue, so reads in the
                ' other modes keep their earlier values.
                _TotRec("Custom10Tot").BalnValue = Value
            Else
                ' No branch of any setter here checks Precision, so any Decimal is stored as
                ' given; a Precision outside its range only shows up later, on a display-mode
                ' read.
                _TotRec("Custom10Tot").DataValue = Value
            End If
        End Set
    End Property

End Class
