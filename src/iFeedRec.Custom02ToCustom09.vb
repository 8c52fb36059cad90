' Exposes eight Decimal properties, Custom02 through Custom09, each of which fronts the _FeedRec
' entry keyed by its own name. Every getter and setter checks the shared _PropertyName field to
' choose which of the entry's three values it works on: DispValue, BalnValue or DataValue. A
' caller must therefore set _PropertyName before touching any of these properties. Entries are
' held as Object, so their members are resolved late-bound at run time. Only reads of DispValue
' are rounded, and writes store the value unchanged.
Imports System.Math

Partial Friend Class iFeedRec
#Region "FeedRec Properties 20-29"
    Public Property Custom02() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom02")
            ' The display value is rounded to the entry's own Precision. Math.Round on Decimal
            ' rounds halves to even, so 2.345 at Precision 2 gives 2.34, while 2.346 gives 2.35.
            ' CDec is needed because o is late-bound and the type of its DispValue is not known
            ' here.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            ' Any _PropertyName other than DispValue or BalnValue falls through to DataValue. The
            ' late-bound result is converted to Decimal on return.
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            ' The setter makes the same three-way choice as the getter but stores value without
            ' rounding. A DispValue written with more decimals than Precision allows therefore
            ' reads back rounded.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom02").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom02").BalnValue = value
            Else
                ' This fallback write mirrors the getter's fallback. A set followed by a get under
                ' the same _PropertyName returns the same value, except for the display rounding.
                _FeedRec("Custom02").DataValue = value
            End If
        End Set
    End Property
	''' <summary>
	''' Same pattern as Custom02, keyed on "Custom03".
	''' </summary>
	Public Property Custom03() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom03")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom03").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom03").BalnValue = value
            Else
                _FeedRec("Custom03").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern, keyed on "Custom04"; the key string appears four times in the block, and all
    ''' four must agree.
    ''' </summary>
    Public Property Custom04() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom04")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom04").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom04").BalnValue = value
            Else
                _FeedRec("Custom04").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern, keyed on "Custom05".
    ''' </summary>
    Public Property Custom05() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom05")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom05").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom05").BalnValue = value
            Else
                _FeedRec("Custom05").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern, keyed on "Custom06".
    ''' </summary>
    Public Property Custom06() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom06")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom06").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom06").BalnValue = value
            Else
                _FeedRec("Custom06").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern, keyed on "Custom07".
    ''' </summary>
    Public Property Custom07() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom07")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom07").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom07").BalnValue = value
            Else
                _FeedRec("Custom07").DataValue = value
            End If
        End Set
    End Property    
    ''' <summary>
    ''' Same pattern, keyed on "Custom08".
    ''' </summary>
    Public Property Custom08() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom08")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom08").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom08").BalnValue = value
            Else
                _FeedRec("Custom08").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern, keyed on "Custom09", as the last property of the region.
    ''' </summary>
    Public Property Custom09() As Decimal
        Get
            Dim o As Object = _FeedRec("Custom09")
            ' As in the other properties, rounding uses this entry's own Precision, so different
            ' custom fields may display different numbers of decimals.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(o.DispValue), o.Precision) 'HD714
            If _PropertyName = ePropertyName.BalnValue Then Return o.BalnValue
            Return o.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom09").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom09").BalnValue = value
            Else
                ' Writes here go only to the Custom09 entry; the other entries in _FeedRec are
                ' left untouched.
                _FeedRec("Custom09").DataValue = value
            End If
        End Set
    End Property

#End Region 'FeedRec Properties 20-29
End Class
