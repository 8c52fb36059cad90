' Exposes eight Decimal properties, Custom02Dif through Custom09Dif, each forwarding to the field
' object stored under the same name in _TotRec. The shared _PropertyName value acts as a mode that
' callers set before access. It decides whether a get or set touches the field's DispValue,
' BalnValue or DataValue, so one property can reach three different values. Only DispValue reads
' are rounded, to the field's own Precision. Writes and the other two reads pass the value through
' with an implicit conversion to Decimal.
Partial Friend Class iDifRec

  ''' <summary>
  ''' Reads and writes the "Custom02Dif" entry of _TotRec. The key string in the getter and in all
  ''' three setter branches must match, or reads and writes reach different fields.
  ''' </summary>
  Public Property Custom02Dif() As Decimal
    Get
      ' fld is typed Object, so DispValue, BalnValue, DataValue and Precision are resolved at run
      ' time. A misspelled member, or a value that will not convert to Decimal, fails only when
      ' the property is used.
      Dim fld As Object = _TotRec("Custom02Dif")
      ' _PropertyName is read on every call, so changing it between a set and a get makes them
      ' address different values of the same field.
      If _PropertyName = ePropertyName.DispValue Then
        ' Math.Round on a Decimal uses banker's rounding by default. With Precision 2, a DispValue
        ' of 12.345 reads back as 12.34 and 12.355 as 12.36. Precision must convert to an integer
        ' from 0 to 28, or Math.Round throws.
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        ' BalnValue is returned unrounded, so in this mode the result keeps whatever scale the
        ' field stores.
        Return fld.BalnValue
      Else
        ' The Else branch covers DataValue and any other _PropertyName value, so an unexpected
        ' mode reads the raw data rather than failing.
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      ' Setters never round. A value written in DispValue mode may read back different once it is
      ' rounded to Precision.
      If _PropertyName = ePropertyName.DispValue Then
        ' _TotRec is indexed again here rather than reusing a looked-up field, so each assignment
        ' resolves the name afresh.
        _TotRec("Custom02Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom02Dif").BalnValue = Value
      Else
        _TotRec("Custom02Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same mode switch as Custom02Dif, bound to the "Custom03Dif" entry.
  ''' </summary>
  Public Property Custom03Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom03Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom03Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom03Dif").BalnValue = Value
      Else
        _TotRec("Custom03Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern, bound to the "Custom04Dif" entry. DispValue reads round to that field's
  ''' own Precision.
  ''' </summary>
  Public Property Custom04Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom04Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom04Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom04Dif").BalnValue = Value
      Else
        _TotRec("Custom04Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern for "Custom05Dif". Its rounding depends only on this field's Precision,
  ''' not on any other field.
  ''' </summary>
  Public Property Custom05Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom05Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom05Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom05Dif").BalnValue = Value
      Else
        _TotRec("Custom05Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern for "Custom06Dif". Setter values are stored unrounded in every mode.
  ''' </summary>
  Public Property Custom06Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom06Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom06Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom06Dif").BalnValue = Value
      Else
        _TotRec("Custom06Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern for "Custom07Dif". BalnValue and DataValue reads return the stored value
  ''' unchanged.
  ''' </summary>
  Public Property Custom07Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom07Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom07Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom07Dif").BalnValue = Value
      Else
        _TotRec("Custom07Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern for "Custom08Dif". Any mode other than DispValue or BalnValue falls
  ''' through to DataValue.
  ''' </summary>
  Public Property Custom08Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom08Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom08Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom08Dif").BalnValue = Value
      Else
        _TotRec("Custom08Dif").DataValue = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uses the same pattern for "Custom09Dif", the last of the eight.
  ''' </summary>
  Public Property Custom09Dif() As Decimal
    Get
      Dim fld As Object = _TotRec("Custom09Dif")
      If _PropertyName = ePropertyName.DispValue Then
        Return Math.Round(CDec(fld.DispValue), fld.Precision)
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        Return fld.BalnValue
      Else
        Return fld.DataValue
      End If
    End Get
    Set(ByVal Value As Decimal)
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom09Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom09Dif").BalnValue = Value
      Else
        _TotRec("Custom09Dif").DataValue = Value
      End If
    End Set
  End Property

End Class
